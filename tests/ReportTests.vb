Imports System.Data.OleDb
Imports System.IO
Imports DordaNix.My
Imports DordaNix.RMadule

''' <summary>
''' The two ways the program prints: a ReportsType set before frmReport opens, and a report class
''' filled through SetDataSource and shown in frmphotoreport.
''' </summary>
Public Class ReportTests

    ''' <summary>
    ''' Every value the program's own callers set in Gd_Report before they show frmReport.
    ''' </summary>
    Private Shared ReadOnly CallerValues As ReportsType() = {
        ReportsType.Appointment, ReportsType.AppointmentAll, ReportsType.BALANCES_reminder, ReportsType.Customer_Department,
        ReportsType.Customer_Designation, ReportsType.Customer_Grade, ReportsType.Customer_Type, ReportsType.Despense_doctor,
        ReportsType.Despense_patient, ReportsType.Dis_product, ReportsType.Dispense, ReportsType.Dispense_Balance,
        ReportsType.Dispense_Info_logo, ReportsType.DocPresDiffPatnt_logo, ReportsType.DoctorPatientMedReport,
        ReportsType.DoctorStuff, ReportsType.Expenses, ReportsType.GRDisease, ReportsType.GRDoctorApp, ReportsType.GRExp,
        ReportsType.GRExpYear, ReportsType.GRExpcateg_month, ReportsType.GROneDocApp, ReportsType.GRPatientGroups,
        ReportsType.GRSex, ReportsType.GRTreatment, ReportsType.GrCustomer_Grade, ReportsType.GrInvoice,
        ReportsType.GrNationality, ReportsType.Grpat_City, ReportsType.INVOICE_BRITISH_logo, ReportsType.InsuranceCompanies,
        ReportsType.Inv_Doc_Graph, ReportsType.Inv_pay_Graph, ReportsType.Inv_spec_Graph, ReportsType.Inv_treat_Graph,
        ReportsType.Invoices, ReportsType.PBalance, ReportsType.PROFIT_LOSS, ReportsType.PatFileStateName,
        ReportsType.PatientFile, ReportsType.PatientMedical, ReportsType.Patient_City, ReportsType.Patient_Doctor,
        ReportsType.Patient_DoctorView, ReportsType.ProdCat, ReportsType.ProdPrice, ReportsType.ProdRetailPrice,
        ReportsType.Prodsupp, ReportsType.Product, ReportsType.Purchase, ReportsType.Purchase_Info_logo,
        ReportsType.Purchase_Product, ReportsType.Purchase_doctor, ReportsType.Purchase_supplier,
        ReportsType.Qoutation_BRITISH_logo, ReportsType.Referral, ReportsType.Sales_Leads, ReportsType.Specialities,
        ReportsType.Stock, ReportsType.Suppliers, ReportsType.Treatment, ReportsType.TreatmentTR, ReportsType.Treatmentspec,
        ReportsType.graph_pres_prod, ReportsType.groups, ReportsType.invoice_doctor, ReportsType.invoice_dtreatment,
        ReportsType.invoice_insurance, ReportsType.invoice_provider, ReportsType.invoices_patient, ReportsType.invoices_pay,
        ReportsType.invoices_status, ReportsType.invoices_type, ReportsType.pres, ReportsType.pres_logo,
        ReportsType.remind_advanexpenses, ReportsType.remind_event, ReportsType.remind_follow, ReportsType.remind_reorder,
        ReportsType.remind_unpaidexpenses}

    <Fact>
    Public Sub ProfitAndLossPrintOpensItsReportWithTheDatesAndEmployee()
        TestDb.UseCopy()
        MainModule.State()
        MainModule.cmd.CommandText = "INSERT INTO Purchase (Total, Tax, Discount, Date_Created, Doc_Id) VALUES (100, 10, 5, '2024-03-10 00:00:00', 1)"
        MainModule.cmd.ExecuteNonQuery()
        MyProject.Forms.FrmProfit.Show()
        MyProject.Forms.FrmProfit.dtpFrom.Value = New Date(2024, 3, 1)
        MyProject.Forms.FrmProfit.DtpTo.Value = New Date(2024, 3, 31)
        MyProject.Forms.FrmProfit.CmbDoctors.SelectedIndex = 0
        MyProject.Forms.FrmProfit.cmdPrint.PerformClick()

        Assert.IsType(Of DordaNix.CRT_PROFIT_LOSS)(MyProject.Forms.frmReport.rptViewer.ReportSource)
        Dim shown = MyProject.Forms.frmReport.rptViewer.Controls(0).Text
        Assert.Contains("Parameter DateFrom = " & CStr(New Date(2024, 3, 1)), shown)
        Assert.Contains("Parameter DateTo = " & CStr(New Date(2024, 3, 31)), shown)
        Assert.Contains("Parameter Doctor = All", shown)
        ' For all employees the program's first view text has three ")" too many; its fallback builds the view.
        MainModule.cmd.CommandText = "SELECT [Pharmacy Purchases] FROM Profit_Actual_Purchases"
        Assert.Equal(104.5, CDbl(MainModule.cmd.ExecuteScalar()), 6)
        MyProject.Forms.frmReport.Close()
        MyProject.Forms.FrmProfit.Close()
    End Sub

    <Fact>
    Public Sub ProfitAndLossSumsThePickedDayUnderADayFirstDateFormat()
        TestDb.UseCopy()
        MainModule.State()
        MainModule.cmd.CommandText = "INSERT INTO Purchase (Total, Tax, Discount, Date_Created, Doc_Id) VALUES (100, 0, 0, '2024-03-05 00:00:00', 1)"
        MainModule.cmd.ExecuteNonQuery()
        MainModule.cmd.CommandText = "INSERT INTO Purchase (Total, Tax, Discount, Date_Created, Doc_Id) VALUES (200, 0, 0, '2024-05-03 00:00:00', 1)"
        MainModule.cmd.ExecuteNonQuery()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
            MyProject.Forms.FrmProfit.Show()
            MyProject.Forms.FrmProfit.dtpFrom.Value = New Date(2024, 3, 5)
            MyProject.Forms.FrmProfit.DtpTo.Value = New Date(2024, 3, 5)
            MyProject.Forms.FrmProfit.CmbDoctors.SelectedIndex = 0
            MyProject.Forms.FrmProfit.cmdPrint.PerformClick()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        ' Under a day-first format 5 March must not be read as 3 May.
        MainModule.cmd.CommandText = "SELECT [Pharmacy Purchases] FROM Profit_Actual_Purchases"
        Assert.Equal(100, CDbl(MainModule.cmd.ExecuteScalar()), 6)
        MyProject.Forms.frmReport.Close()
        MyProject.Forms.FrmProfit.Close()
    End Sub

    <Fact>
    Public Sub CustomerPrintShowsThePhotoReportForThatCustomer()
        TestDb.UseCopy()
        Dim photo = Path.GetTempFileName()
        File.WriteAllBytes(photo, New Byte() {1, 2, 3, 4})
        ' The search box with the print button follows the logged-in user's search right.
        MRights.emp_Search = True
        MyProject.Forms.frmPatFile.Show()
        MainModule.State()
        MainModule.cmd.CommandText = "INSERT INTO PATIENT_DETAILS (patient_firstname, patient_image) VALUES (?, ?)"
        MainModule.cmd.Parameters.Clear()
        MainModule.cmd.Parameters.AddWithValue("?", "Photo")
        MainModule.cmd.Parameters.AddWithValue("?", photo)
        MainModule.cmd.ExecuteNonQuery()
        MainModule.cmd.Parameters.Clear()
        MainModule.cmd.CommandText = "SELECT MAX(patientId) FROM PATIENT_DETAILS"
        MyProject.Forms.frmPatFile.patientId = CInt(MainModule.cmd.ExecuteScalar())
        MyProject.Forms.frmPatFile.cmdPriPatient.Enabled = True
        MyProject.Forms.frmPatFile.cmdPriPatient.PerformClick()

        Assert.IsType(Of DordaNix.crptPatientInfo)(MyProject.Forms.frmphotoreport.CrystalReportViewer1.ReportSource)
        Assert.Equal("{PATIENT_DETAILS.patientId}=" & MyProject.Forms.frmPatFile.patientId, MyProject.Forms.frmphotoreport.CrystalReportViewer1.SelectionFormula)
        Dim shown = MyProject.Forms.frmphotoreport.CrystalReportViewer1.Controls(0).Text
        Assert.Contains("Window: Customer File", shown)
        Assert.Contains("Table phototo (1 rows", shown)
        Assert.Contains("(4 bytes)", shown)
        MyProject.Forms.frmphotoreport.Close()
        MyProject.Forms.frmPatFile.Close()
    End Sub

    <Fact>
    Public Sub EveryReportTypeACallerSetsReachesAReport()
        TestDb.UseCopy()
        For Each value In CallerValues
            Gd_Report = value
            Using form As New frmReport
                form.Show()
                Assert.True(form.rptViewer.ReportSource IsNot Nothing, "no report for ReportsType." & value.ToString())
                form.Close()
            End Using
        Next
    End Sub
End Class
