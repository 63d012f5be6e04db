Imports System.Reflection
Imports DordaNix.My

''' <summary>
''' Inventory screens opened from Main's menu after logging in as the shipped admin: a purchase
''' order with cents in its total, two lines of an order received in one Edit, a purchase return
''' of part of a received line, Products' quick find, and a sales order paid to the cent.
''' </summary>
Public Class InventoryTests

    Private Shared Function AddProduct(ByVal name As String, ByVal price As Double) As Integer
        Scalar("insert into Products(Cat_Id,Item_Name,Item_Price,Retail_Price,Quantity,Sup_Id,Date_Created) values(1,'" & name & "'," & price & ",20,0,1,'2025-03-01 00:00:00')")
        Return CInt(Scalar("Select max(Product_Id) from Products"))
    End Function

    ''' <summary>
    ''' Opens Purchase Orders for a new order of the supplier Acme by the admin, with the products
    ''' Aspirin (12.25) and Bandage (13) on offer.
    ''' </summary>
    Private Shared Function NewOrder(ByRef aspirin As Integer, ByRef bandage As Integer) As frmPurchases
        TestDb.UseCopy()
        TestDb.LogIn()
        Scalar("insert into Suppliers(Sup_name,Sup_country) values('Acme',1)")
        aspirin = AddProduct("Aspirin", 12.25)
        bandage = AddProduct("Bandage", 13)
        MyProject.Forms.Main.PurchaseToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmPurchases
        SelectCombo(f.cmbSupplier, 1, "")
        SelectCombo(f.cmbDoctor, EmpId, "")
        Return f
    End Function

    <Fact>
    Public Sub PurchaseOrder_SavesTheTotalWithCents()
        Dim aspirin, bandage As Integer
        Dim f = NewOrder(aspirin, bandage)
        Try
            SelectCombo(f.cmbProduct, aspirin, "")
            f.TxtAmount.Text = "2"
            Click(f.LBLAdd)
            SelectCombo(f.cmbProduct, bandage, "")
            f.TxtAmount.Text = "3"
            Click(f.LBLAdd)
            f.TxtPaid.Text = "63.5"
            Assert.Equal("Paid", f.TxtStatus.Text)
            Assert.Equal("0", f.TxtBalance.Text)
            TestDb.Answered(Sub() f.cmdSave.PerformClick())

            Assert.Equal(63.5, CDbl(Scalar("Select Total from Purchase")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseOrder_TwoLinesReceivedInOneEditRaiseBothStocks()
        Dim aspirin, bandage As Integer
        Dim f = NewOrder(aspirin, bandage)
        Try
            For Each line In {aspirin, bandage}
                SelectCombo(f.cmbProduct, line, "")
                f.TxtAmount.Text = "5"
                Click(f.LBLAdd)
            Next
            TestDb.Answered(Sub() f.cmdSave.PerformClick())

            ClickCell(f.PurchaseGrid, 0)
            For row = 0 To 1
                ClickCell(f.GRDT, row)
                f.RBRecieved.Checked = True
                f.DtpRecieved.Value = Today
                f.dtpExpire.Value = Today.AddYears(1)
                Click(f.LBLAdd)
            Next
            TestDb.Answered(Sub() f.cmdEdit.PerformClick())

            Assert.Equal(5, CInt(Scalar("Select Quantity from Products where Product_Id = " & aspirin)))
            Assert.Equal(5, CInt(Scalar("Select Quantity from Products where Product_Id = " & bandage)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseReturn_KeepsTheLineNotReceived()
        TestDb.UseCopy()
        TestDb.LogIn()
        Dim aspirin = AddProduct("Aspirin", 12.25)
        Dim bandage = AddProduct("Bandage", 13)
        Scalar("insert into Purchase(Purchase_Number,Total,MadeBy,Date_Created,Sup_Id,Discount,Tax,Net,Paid,Doc_Id) values('00001',63.5,1,'2025-03-01 00:00:00',1,0,0,63.5,63.5,1)")
        Dim order = CInt(Scalar("Select max(Purchase_Id) from Purchase"))
        ' Aspirin was received (Status 2), Bandage is still on order (Status 1).
        Scalar("insert into Purchase_Category(Product_Id,Product,Price,Quantity,Total,Purchase_Id,Retail,Status) values(" & aspirin & ",'Aspirin',12.25,2,24.5," & order & ",20,2)")
        Scalar("insert into Purchase_Category(Product_Id,Product,Price,Quantity,Total,Purchase_Id,Retail,Status) values(" & bandage & ",'Bandage',13,3,39," & order & ",20,1)")
        Scalar("insert into Stock(Product_Id,Opening_Stock,Purchase_Qty,Dispense_Qty,Purchase_Return,Dispense_Return,Closing_Stock,Purchase_Id,Dispense_Id,Status) values(" & aspirin & ",0,2,0,0,0,2," & order & ",0,2)")
        MyProject.Forms.Main.ReturnsToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.FrmReturns
        Try
            SelectCombo(f.CmbNo, order, "")
            ClickCell(f.GRDT, 0, 2)
            f.txtreturn.Text = "1"
            Click(f.LBLApply)
            TestDb.Answered(Sub() f.cmdEdit.PerformClick())

            Assert.Equal(3, CInt(Scalar("Select Quantity from Purchase_Category where Product_Id = " & bandage)))
            Assert.Equal(1, CInt(Scalar("Select Quantity from Purchase_Category where Product_Id = " & aspirin)))
            Assert.Equal(51.25, CDbl(Scalar("Select Total from Purchase where Purchase_Id = " & order)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ProductsQuickFind_PickFillsTheSearch()
        TestDb.UseCopy()
        TestDb.LogIn()
        Scalar("insert into Pharmacy_CATEGORY(Exp_Code,Exp_Name,Exp_ParentId,Exp_status) values('0|0','Drugs',0,1)")
        AddProduct("Aspirin", 12.25)
        MyProject.Forms.Main.ProductsToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmProducts
        Try
            f.txtseProduct.Text = "Asp"
            ClickCell(f.gridResult, 0, 2)

            Assert.Equal("Aspirin", f.txtseProduct.Text)
            Assert.Equal("Drugs", f.secatN.Text)
            Assert.Equal(#3/1/2025#, f.dtpFrom.Value.Date)
            Assert.False(f.gridResult.Visible)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SalesOrder_PayingTheShownNetAfterTaxAndDiscountIsPaid()
        TestDb.UseCopy()
        TestDb.LogIn()
        MyProject.Forms.Main.DispenseToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmDispense
        Try
            ' 10 with 7% tax and 10% off is 9.63.
            f.txtTempTotal.Text = "10"
            f.TxtTax.Text = "7"
            f.txtDiscount.Text = "10"
            Assert.Equal("9.63", f.txtNetFees.Text)
            f.txtPaid.Text = "9.63"

            Assert.Equal("Paid", f.txtStatus.Text)
            Assert.Equal("0", f.txtBalance.Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SalesOrder_PartRemoveUnderACommaCultureKeepsTheCents()
        TestDb.UseCopy()
        TestDb.LogIn()
        Dim aspirin = AddProduct("Aspirin", 1)
        Dim day = "'" & Today.ToString("yyyy-MM-dd") & " 00:00:00'"
        Scalar("insert into Dispense(Dispense_Number,Patient_Id,Emp_Id,Total,Discount,Date_Created,Tax) values('00001',0,1,7.5,0," & day & ",0)")
        Scalar("insert into Dispense_Category(Product_Id,Product,Price,Quantity,Total,Dispense_Id) values(" & aspirin & ",'Aspirin',2.5,3,7.5,1)")
        Scalar("insert into Dispense_Payment(Dispense_Id,Total,Paid,Balance,Date_Created) values(1,7.5,7.5,0," & day & ")")
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        MyProject.Forms.Main.DispenseToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmDispense
        Try
            ClickCell(f.DispenseGrid, 0)
            ClickCell(f.GRDT, 0, 2)
            f.TxtAmount.Text = "1"
            Click(f.LBLRemove)

            Assert.Equal(2.5, CDbl(Scalar("Select Price from Temp_Dispense")))
            Assert.Equal(5.0, CDbl(Scalar("Select Total from Temp_Dispense")))
        Finally
            f.Close()
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub
End Class
