Imports System.Reflection
Imports DordaNix.My

''' <summary>
''' Invoices (frmInvoice), opened from Main's Invoices menu after logging in as the shipped admin,
''' with three made-up charges of the General department and one customer.
''' </summary>
Public Class InvoicesTests

    Private Shared Function OpenInvoices() As frmInvoice
        TestDb.UseCopy()
        TestDb.LogIn()
        DordaNix.MoSch.Access_Invoices = True
        Scalar("insert into PATIENT_DETAILS(patient_firstname,patient_lastname,patient_doctor,Pet_Owner_SP) values('Ann','Lee',1,0)")
        Scalar("insert into Treatments(treatId,treat_name,treat_price,Charge_Id) values(1,'Consult',50,0)")
        Scalar("insert into Treatments(treatId,treat_name,treat_price,Charge_Id) values(2,'Filling',30,0)")
        Scalar("insert into Treatments(treatId,treat_name,treat_price,Charge_Id) values(3,'Xray',20.25,0)")
        Scalar("insert into Treate_Spec(Treate_Id,Spec_Id) select treatId,1 from Treatments")
        MyProject.Forms.Main.InvoicesToolStripMenuItem1.PerformClick()
        Application.DoEvents()
        Return MyProject.Forms.frmInvoice
    End Function

    <Fact>
    Public Sub AddAllAddsEveryChargeWithItsPrice()
        Dim f = OpenInvoices()
        Try
            Assert.Equal(4, f.CmbTreat.Items.Count)
            Click(f.AddAll)

            Assert.Equal(3, f.GRDT.Rows.Count)
            Assert.Equal("50|30|20.25", String.Join("|", {1, 2, 3}.Select(Function(id) CDbl(Scalar("select inv_price from TeMP_Treate where inv_treatid=" & id)))))
            Assert.Equal(100.25, Val(f.txtFees.Text))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ChargeAddedAgainKeepsItsCents()
        Dim f = OpenInvoices()
        Try
            f.CmbTreat.SelectedIndex = 3
            Click(f.LBLAdd)
            f.CmbTreat.SelectedIndex = 3
            Click(f.LBLAdd)
            Click(f.AddAll)

            Assert.Equal(60.75, CDbl(Scalar("select Amount from TeMP_Treate where inv_treatid=3")))
            Assert.Equal(140.75, Val(f.txtFees.Text))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LastChargeTakenOffThroughTheQuantityPanelLeavesFeesAtZero()
        Dim f = OpenInvoices()
        Try
            f.CmbTreat.SelectedIndex = 2
            Click(f.LBLAdd)
            ClickCell(f.GRDT, 0)
            Click(f.LBLQTY)
            f.TxtQTY.Text = "1"
            TestDb.Answered(Sub() Click(f.Label31))

            Assert.Equal(0L, CLng(Scalar("select count(*) from TeMP_Treate")))
            Assert.Equal("0", f.txtFees.Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PartlyPaidInvoiceSavesOnTheFirstClickAfterAFixAndIsFoundAsPartiallyPaid()
        Dim f = OpenInvoices()
        Try
            f.TextBox1.Text = "Lee"
            f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(1)
            GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.DataGridView1, New Object() {New DataGridViewCellEventArgs(1, 0)})
            f.CmbTreat.SelectedIndex = 1
            Click(f.LBLAdd)
            f.txtPaid.Text = "30"
            Assert.Equal("Partially Paid", f.txtStatus.Text)

            ' Saved once without a payment mode, then once after the mode is picked.
            TestDb.Answered(Sub() f.cmdSave.PerformClick())
            Assert.Equal(0L, CLng(Scalar("select count(*) from invoices")))
            f.cmbPayMode.SelectedIndex = 1
            Assert.Equal(1, TestDb.Answered(Sub() f.cmdSave.PerformClick()))

            Assert.Equal(2L, CLng(Scalar("select inv_status from invoices")))
            f.cmbSeStatus.SelectedIndex = f.cmbSeStatus.FindStringExact("Partially Paid")
            f.CmdSearch.PerformClick()
            Assert.Equal("00001", CStr(f.gridViewInv.Rows(0).Cells(0).Value))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ChargeGivenBackInPartOnTheDraftTakesItsProductOutOfStockOnce()
        Dim f = OpenInvoices()
        Try
            Scalar("insert into Products(Cat_Id,Item_Name,Item_Price,Retail_Price,Quantity,Sup_Id,Date_Created) values(1,'Aspirin',5,20,20,1,'2025-03-01 00:00:00')")
            Scalar("update Treatments set Product_Id=(select max(Product_Id) from Products) where treatId=1")
            f.TextBox1.Text = "Lee"
            ClickCell(f.DataGridView1, 0)
            f.CmbTreat.SelectedIndex = 1
            f.TxtAmount.Text = "3"
            Click(f.LBLAdd)
            ' One of the three is given back, which adds a line of -1 for the same charge.
            ClickCell(f.GRDT, 0)
            f.TxtAmount.Text = "1"
            Click(f.Label70)
            f.cmbPayMode.SelectedIndex = 1
            TestDb.Answered(Sub() f.cmdSave.PerformClick())

            Assert.Equal(18, CInt(Scalar("select Quantity from Products")))
            Assert.Equal(18, CInt(Scalar("select Closing_Stock from Stock")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ChargeWithAProductAddedInAnEditClosesItsStockAtWhatIsLeft()
        Dim f = OpenInvoices()
        Try
            Scalar("insert into Products(Cat_Id,Item_Name,Item_Price,Retail_Price,Quantity,Sup_Id,Date_Created) values(1,'Aspirin',5,20,20,1,'2025-03-01 00:00:00')")
            Scalar("update Treatments set Product_Id=(select max(Product_Id) from Products) where treatId=1")
            f.TextBox1.Text = "Lee"
            ClickCell(f.DataGridView1, 0)
            f.CmbTreat.SelectedIndex = 2
            Click(f.LBLAdd)
            f.cmbPayMode.SelectedIndex = 1
            TestDb.Answered(Sub() f.cmdSave.PerformClick())
            ClickCell(f.gridViewInv, 0)
            f.CmbTreat.SelectedIndex = 1
            f.TxtAmount.Text = "2"
            Click(f.LBLAdd)
            TestDb.Answered(Sub() f.cmdEdit.PerformClick())

            Assert.Equal(18, CInt(Scalar("select Quantity from Products")))
            Assert.Equal(18, CInt(Scalar("select Closing_Stock from Stock")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ChargeAddedAgainIsRefusedPastTheStockOfItsProduct()
        Dim f = OpenInvoices()
        Try
            Scalar("insert into Products(Cat_Id,Item_Name,Item_Price,Retail_Price,Quantity,Sup_Id,Date_Created) values(1,'Aspirin',5,20,5,1,'2025-03-01 00:00:00')")
            Scalar("update Treatments set Product_Id=(select max(Product_Id) from Products) where treatId=1")
            f.CmbTreat.SelectedIndex = 1
            f.TxtAmount.Text = "3"
            Click(f.LBLAdd)
            f.CmbTreat.SelectedIndex = 1
            f.TxtAmount.Text = "3"

            Assert.Equal(1, TestDb.Answered(Sub() Click(f.LBLAdd)))
            Assert.Equal("2", f.TxtAmount.Text)
            Assert.Equal(3, CInt(Scalar("select inv_qty from TeMP_Treate")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub QuotationMadeAnInvoiceTakesThePickedDate()
        Dim f = OpenInvoices()
        Try
            f.cmbScrType.SelectedIndex = 1
            f.TextBox1.Text = "Lee"
            ClickCell(f.DataGridView1, 0)
            f.CmbTreat.SelectedIndex = 1
            Click(f.LBLAdd)
            f.cmbPayMode.SelectedIndex = 1
            TestDb.Answered(Sub() f.cmdSave.PerformClick())
            ClickCell(f.gridViewInv, 0)
            f.cmbScrType.SelectedIndex = 0
            f.dtpDate.Value = Date.Today.AddDays(-7)
            TestDb.Answered(Sub() f.cmdEdit.PerformClick())

            Assert.Equal(Date.Today.AddDays(-7), CDate(Scalar("select inv_date from invoices where Inv_Inv = 0")))
            Assert.Equal(Date.Today.AddDays(-7), CDate(Scalar("select inv_pay_date from inv_payments")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub BalancePaidByCustomerAndInsurerLeavesWhatNeitherPaid()
        Dim f = OpenInvoices()
        Try
            f.TextBox1.Text = "Lee"
            ClickCell(f.DataGridView1, 0)
            f.CmbTreat.SelectedIndex = 1
            Click(f.LBLAdd)
            f.txtPaid.Text = "10"
            f.cmbPayMode.SelectedIndex = 1
            TestDb.Answered(Sub() f.cmdSave.PerformClick())
            ClickCell(f.gridViewInv, 0)
            f.cmbScrType.SelectedIndex = 3
            f.TxtPpaid.Text = "20"
            f.TxtInsPaid.Text = "10"
            TestDb.Answered(Sub() f.cmdEdit.PerformClick())

            Assert.Equal(10.0, CDbl(Scalar("select Inv_Balance from invoices")))
            ' A typo in the box is paid as the balance reads it.
            ClickCell(f.gridViewInv, 0)
            f.cmbScrType.SelectedIndex = 3
            f.TxtPpaid.Text = "5O"
            TestDb.Answered(Sub() f.cmdEdit.PerformClick())
            Assert.Equal(50.0, CDbl(Scalar("select (select sum(inv_pay_pat + inv_pay_ins) from inv_payments) + Inv_Balance from invoices")))
        Finally
            f.Close()
        End Try
    End Sub

End Class
