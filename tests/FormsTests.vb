Imports System.Reflection
Imports DordaNix.My
Imports Xunit

''' <summary>
''' The jobs of Appointment information, Customer File, Sales Orders and Employees &amp; Staff, each
''' run through the form's own controls on a fresh copy of the shipped database, logged in as
''' the shipped admin (Rights row 1).
''' </summary>
Public Class FormsTests

    ''' <summary>Logs in as the shipped admin through frmLogin, on a fresh copy of the database.</summary>
    Private Shared Sub LogIn()
        TestDb.UseCopy()
        Dim login = MyProject.Forms.frmLogin
        login.Show()
        login.txtLoginName.Text = "admin"
        login.txtPassword.Text = "admin"
        Answering(Sub() login.cmdLogin.PerformClick())
    End Sub

    ''' <summary>
    ''' Runs the action while answering Yes/OK to every message box it shows; returns their texts.
    ''' </summary>
    Private Shared Function Answering(ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       Dim fld = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       shown.Add(If(fld Is Nothing, f.Text, CStr(fld.GetValue(f))))
                                       f.DialogResult = DialogResult.Yes
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return shown
    End Function

    Private Shared Function DataRows(ByVal grid As DataGridView) As List(Of DataGridViewRow)
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList()
    End Function

    <Fact>
    Public Sub AppointmentInfo_BooksAWalkInCustomer()
        LogIn()
        Dim f = MyProject.Forms.FrmAPP_Info
        f.Show()
        Answering(Sub() SelectCombo(f.cmbDoctor, EmpId, ""))
        f.CmbFrom.SelectedIndex = 1
        f.TXTFirst.Text = "Walk"
        f.TXTLast.Text = "In"
        f.txtPatient.Text = "Walk In"
        f.TxtMobile.Text = "0555123"
        f.CmbStatus.SelectedIndex = 1
        Dim shown = Answering(Sub() f.cmdSave.PerformClick())

        Assert.Contains("Data Saved Successfully!!!", shown)
        Assert.Equal(1, CInt(Scalar("Select count(*) from appointments a inner join PATIENT_DETAILS p on a.app_patientId = p.patientId where p.patient_firstname = 'Walk' and a.app_doctor = " & EmpId)))
    End Sub

    <Fact>
    Public Sub AppointmentInfo_CustomerSearchPicksTheCustomer()
        LogIn()
        Scalar("insert into PATIENT_DETAILS(patient_firstname,patient_lastname,patient_mobile,patient_doctor,Pet_Owner_SP) values('Zelda','Quinn','0777'," & EmpId & ",0)")
        Dim f = MyProject.Forms.FrmAPP_Info
        f.Show()
        Try
            f.cmbpn.SelectedIndex = 0
            f.txtPatient.Text = "Zel"
            Assert.True(f.pPoss.Visible)
            ClickCell(f.gridResult, 0, 1)

            Assert.Equal(CInt(Scalar("Select patientId from PATIENT_DETAILS where patient_firstname = 'Zelda'")), f.patientId)
            Assert.Equal("0777", f.TxtMobile.Text)
            Assert.False(f.pPoss.Visible)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CustomerFile_SearchListsOnlyTheMatches()
        LogIn()
        Scalar("insert into PATIENT_DETAILS(patient_firstname,patient_lastname,patient_doctor,Pet_Owner_SP) values('Alice','Stone'," & EmpId & ",0)")
        Scalar("insert into PATIENT_DETAILS(patient_firstname,patient_lastname,patient_doctor,Pet_Owner_SP) values('Bob','Stone'," & EmpId & ",0)")
        MyProject.Forms.Main.PatientFileToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmPatFile
        Try
            Assert.Equal(2, DataRows(f.gridPatient).Count)
            ' Two searches in a row: the second must not keep the first one's condition.
            For Each name In {"Ali", "Bo"}
                f.txtSePatient.Text = name
                Answering(Sub() f.cmdSearch.PerformClick())
                Assert.StartsWith(name, CStr(Assert.Single(DataRows(f.gridPatient)).Cells(10).Value))
            Next
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SalesOrder_SavedFromDispense()
        LogIn()
        Scalar("insert into PATIENT_DETAILS(patient_firstname,patient_lastname,patient_mi,patient_doctor,Pet_Owner_SP) values('Carl','Ray','',1,0)")
        Scalar("insert into Products(Item_Name,Retail_Price,Item_Price,Quantity,Date_Created) values('Soap',2.5,1,20,'2024-01-01 00:00:00')")
        Dim productId = CInt(Scalar("Select max(Product_Id) from Products"))
        MyProject.Forms.Main.DispenseToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmDispense
        Try
            SelectCombo(f.cmbDoctor, EmpId, "")
            f.TextBox1.Text = "Car"
            ClickCell(f.DataGridView1, 0, 1)
            SelectCombo(f.cmbProduct, productId, "")
            f.TxtAmount.Text = "4"
            f.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.LBLAdd, New Object() {EventArgs.Empty})
            f.txtPaid.Text = "10"
            Answering(Sub() f.cmdSave.PerformClick())

            Assert.Equal(1, CInt(Scalar("Select count(*) from Dispense where Emp_Id = " & EmpId)))
            Assert.Equal(4, CInt(Scalar("Select Quantity from Dispense_Category where Product_Id = " & productId)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EmployeesStaff_AddsAnEmployee()
        LogIn()
        MyProject.Forms.Main.DoctorsStuffToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmDoctorStuff
        Try
            f.cmbTitle.SelectedIndex = 1
            f.txtFirstname.Text = "Nora"
            f.txtLastName.Text = "Field"
            f.TXTEmail.Text = "nora@example.com"
            SelectCombo(f.cmbDesignation, 1, "")
            f.CmbFrom.SelectedIndex = 1
            f.CmbTo.SelectedIndex = 1
            f.CmbWSDay.SelectedIndex = 1
            Answering(Sub() f.cmdSave.PerformClick())

            Dim id = CInt(Scalar("Select empId from EMPLOYEES where emp_firstname = 'Nora'"))
            Assert.EndsWith("," & id, CStr(Scalar("Select All_Doctors from Rights where rightsId = 1")))
            Assert.Contains(DataRows(f.gridDoctorStuff), Function(r) CInt(r.Cells(0).Value) = id)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Invoices_SearchThenPrintWithAndWithoutALogo()
        LogIn()
        Scalar("insert into PATIENT_DETAILS(patientId,patient_firstname,patient_lastname,patient_doctor,Pet_Owner_SP) values(901,'Ann','Lee'," & EmpId & ",0)")
        Scalar("insert into invoices(inv_id,inv_number,inv_patientid,inv_doctorid,inv_date,inv_discount,Inv_Inv,inv_insid) values(901,'INV-901',901," & EmpId & ",'" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00',0,0,0)")
        Scalar("insert into inv_amounts(inv_id,inv_amount) values(901,100)")
        Dim logo = IO.Path.Combine(IO.Path.GetTempPath(), "dordanix-test-logo.jpg")
        IO.File.WriteAllBytes(logo, New Byte() {1, 2, 3})
        MyProject.Forms.Main.InvoicesToolStripMenuItem1.PerformClick()
        Dim f = MyProject.Forms.frmInvoice
        Try
            ' Load already bound the grid and sized its columns to their cells; the search binds it again.
            f.CmdSearch.PerformClick()
            Assert.Equal("INV-901", CStr(Assert.Single(DataRows(f.gridViewInv)).Cells(0).Value))
            ClickCell(f.gridViewInv, 0, 0)
            Assert.Equal("System Administrator", f.cmbMadeBy.Text)
            ' The customer's payments: its invoices' ids go in a list ending in a comma.
            Scalar("insert into inv_payments(inv_id,inv_pay_pat) values(901,25)")
            f.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.Label5, New Object() {EventArgs.Empty})
            Assert.Equal(25.0, CDbl(Assert.Single(DataRows(f.GrdPay)).Cells("inv_pay_pat").Value))

            Scalar("update setup set setup_logo='" & logo & "'")
            f.cmdPrintInvo.PerformClick()
            Dim shown = MyProject.Forms.frmphotoreport.CrystalReportViewer1.Controls(0).Text
            Assert.Contains("Report: CRT_INVOICE_BRITISH (", shown)
            Assert.Contains("{invoices.inv_number}='INV-901'", shown)
            Assert.Contains("(3 bytes)", shown)
            MyProject.Forms.frmphotoreport.Close()

            Scalar("update setup set setup_logo='0'")
            f.cmdPrintInvo.PerformClick()
            Assert.IsType(Of CRT_INVOICE_BRITISH_logo)(MyProject.Forms.frmReport.rptViewer.ReportSource)
            MyProject.Forms.frmReport.Close()

            ' A quotation prints on the quotation report.
            Scalar("update invoices set Inv_Inv=1 where inv_id=901")
            f.CmdSearch.PerformClick()
            ClickCell(f.gridViewInv, 0, 0)
            f.cmdPrintInvo.PerformClick()
            Assert.IsType(Of CRT_Qoutation_BRITISH_logo)(MyProject.Forms.frmReport.rptViewer.ReportSource)
            MyProject.Forms.frmReport.Close()
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AccessRights_ListsTheLogins()
        LogIn()
        MyProject.Forms.Main.AccessRightsToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmAccessRights
        Try
            Dim admin = Assert.Single(DataRows(f.gridEmployee))
            Assert.Equal("admin", CStr(admin.Cells(2).Value))
            Assert.Equal("Login Name", CStr(f.gridEmployee.Columns(2).HeaderCell.Value))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AccessRights_NewLoginGetsNoRightItsTreeLeavesUnchecked()
        LogIn()
        Scalar("insert into EMPLOYEES(empId,emp_title,emp_firstname,emp_lastname,emp_designation,emp_dayoff) values(2,1,'Mary','Byrne',1,'')")
        MyProject.Forms.Main.AccessRightsToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmAccessRights
        Try
            Answering(Sub() SelectCombo(f.cmbName, 2, ""))
            f.txtLoginName.Text = "mary"
            f.txtPassword.Text = "pw"
            f.txtConfirmPassword.Text = "pw"
            f.tvAccess.Nodes(0).Nodes(0).Checked = True
            f.tvAccess.Nodes(1).Nodes(0).Checked = True
            f.clbDoctors.SetItemChecked(0, True)
            Answering(Sub() f.cmdSave.PerformClick())
            ' Insurance, Groups, Genetics, Medical and Prescription have no box of their own: the
            ' logged-in admin's rights are not handed on.
            Assert.Equal(1L, CLng(Scalar("select count(*) from Rights where emp_login='mary' and emp_clinicdata=1 and emp_patFile=1 and emp_insurance=0 and emp_Groups=0 and emp_Genitic=0 and emp_patMedical=0 and emp_pre=0")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AccessRights_EditRefusesALoginNameAnotherLoginHas()
        LogIn()
        Scalar("insert into Rights(empId,emp_login,emp_password,All_Doctors,emp_Search,emp_delete,emp_All) select empId,'clerk',emp_password,All_Doctors,0,0,0 from Rights where rightsId=1")
        MyProject.Forms.Main.AccessRightsToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmAccessRights
        Try
            Answering(Sub() ClickCell(f.gridEmployee, DataRows(f.gridEmployee).FindIndex(Function(r) CStr(r.Cells(2).Value) = "clerk")))
            f.txtLoginName.Text = "admin"
            Assert.Contains("The Login Name already exists!", Answering(Sub() f.cmdEdit.PerformClick()))
            Assert.Equal(1L, CLng(Scalar("select count(*) from Rights where emp_login='admin'")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Products_AddNewSupplierOpensTheSupplierScreen()
        LogIn()
        Scalar("insert into Suppliers(sup_name,sup_country) values('Acme',1)")
        MyProject.Forms.Main.ProductsToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmProducts
        Try
            ' The supplier screen opens outside Main's MDI area.
            f.cmbSupplier.SelectedIndex = 1
            Assert.True(MyProject.Forms.frmSupplier.Visible)
            Assert.Single(DataRows(MyProject.Forms.frmSupplier.grdSupplier))
        Finally
            MyProject.Forms.frmSupplier.Close()
            f.Close()
        End Try
    End Sub
End Class
