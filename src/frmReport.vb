' Shows one Crystal Reports report in a viewer form, chosen when the form loads by the shared
' value Gd_Report. The load handler maps that value to a report class and a window title. It
' points every table of the report at the database named by DataPath and at the location in
' appPath, sets the date, doctor or employee parameters that some reports take, applies the shared
' Gs_SelectionFormula and hands the report to rptViewer. Gd_Report, the Crpt* parameter values and
' the selection formula must be set before the form loads, and leaving the form clears the
' formula.
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmReport

    ''' <summary>
    ''' Loop variable for the table-location pass in frmReport_Load; after that loop it still holds
    ''' the last table visited.
    ''' </summary>
    Private myTab As Table
    ''' <summary>
    ''' Title stem set by the report selection; frmReport_Load appends " Report" to it, so it starts
    ''' as an empty string rather than Nothing.
    ''' </summary>
    Dim myText As String = ""

    ''' <summary>
    ''' Report chosen in frmReport_Load; once rptViewer holds it the field is set to Nothing, so the
    ''' form keeps no reference of its own afterwards.
    ''' </summary>
    Private crpt As CrystalDecisions.CrystalReports.Engine.ReportDocument

    ''' <summary>
    ''' Empty handler; by the time the form closes, crpt has already been cleared in frmReport_Load.
    ''' </summary>
    Private Sub frmReport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub

    ''' <summary>
    ''' Does all the work in a fixed order: choose the report, fix its table logons and locations,
    ''' set parameters, then attach the filter and the report to the viewer. Reconfiguring tables
    ''' needs crpt to be set, so the selection must come first.
    ''' </summary>
    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Each case pairs a report class with a title stem, and some cases list two enum values
        ' that share one report. For example, PBalance and GrInvoice both open CRT_BALANCES with
        ' the title "Invoices Balance Report". There is no Case Else, so a Gd_Report value not
        ' listed leaves crpt as Nothing, and the table loop below then fails on crpt.Database.
        Select Case Gd_Report
            Case ReportsType.Treatment
                crpt = New crptTreatment
                myText = "Charges List"
            Case ReportsType.TreatmentGR
                crpt = New crptTreatmentGR
                myText = "Services List By Employees"
            Case ReportsType.TreatmentTR
                crpt = New crptTreatmentTR
                myText = "Services List By Services"
            Case ReportsType.TreatmentINC
                crpt = New crptTreatmentINC
                myText = "Services List By Insurance"
            Case ReportsType.TreatmentSpec
                crpt = New crptTreatmentspec
                myText = "Services List By Specialty"
            Case ReportsType.DoctorStuff
                crpt = New crptDoctorStuff
                myText = "Employees & Stuff"
            Case ReportsType.InsuranceCompanies
                crpt = New crptInsuranceCompanies
                myText = "Insurances' List"
            Case ReportsType.PATIENT_GROUP
                crpt = New crptPatientGroup
                myText = "Customer Groups Details"
            Case ReportsType.Specialities
                crpt = New crptSpecialities
                myText = "Departments"
            Case ReportsType.Referral
                crpt = New crptReferral
                myText = "Sales Leads List"
            Case ReportsType.Suppliers
                crpt = New crptSuppliers
                myText = "Suppliers List"
            Case ReportsType.Disease
                crpt = New crptDisease
                myText = "Business Field"
            Case ReportsType.PatientFile
                crpt = New crptPatientFile
                myText = "Customer File"
            ' Both of these report types load the same employee-grouped customer file.
            Case ReportsType.Patient_DoctorView, ReportsType.Patient_Doctor
                crpt = New CrptPatientFile_Employee
                myText = "Customer File By Employee"
            Case ReportsType.Patient_City
                crpt = New CrptPatientFile_City
                myText = "Customer File By City"
            Case ReportsType.Sales_Leads
                crpt = New CrptPatientFile_SalesLeads
                myText = "Customer File By Sales Leads"
            Case ReportsType.Customer_Type
                crpt = New CrptPatientFile_Type
                myText = "Customer File By Customer Type"
            Case ReportsType.Customer_Designation
                crpt = New CrptPatientFile_Designation
                myText = "Customer File By Designation"
            Case ReportsType.Customer_Department
                crpt = New CrptPatientFile_Department
                myText = "Customer File By Department"
            Case ReportsType.Customer_Grade
                crpt = New CrptPatientFile_Grade
                myText = "Customer File By Grade"
            Case ReportsType.PatientInfo
                crpt = New crptPatientInfo
                myText = "Customer File"
            Case ReportsType.PatientMedical
                crpt = New CrptPatientMedical
                myText = "Employees & Stuff"
            Case ReportsType.Prescription, ReportsType.pres
                crpt = New crptPres
                myText = "Prescription"
            Case ReportsType.Appointment
                crpt = New crptApp
                myText = "Appointments"
            Case ReportsType.AppointmentAll
                crpt = New crptAppointmentAll
                myText = "Appointments By Doctor"
            Case ReportsType.AppointmentPatnt
                crpt = New crptAppointmentPatntl
                myText = "Employees & Stuff"
            Case ReportsType.AppointmentAllPatnt
                crpt = New crptAppointmentAllPatnt
                myText = "Employees & Stuff"
            Case ReportsType.DoctorPatientMedReport
                crpt = New DoctorPatientMedReport
                myText = "Customer Medical Report"
            Case ReportsType.DocPresDiffPatnt
                crpt = New DocPresDiffPatnt
                myText = "Prescriptions'"
            Case ReportsType.PatFileStateName
                crpt = New crptPatFileStateName
                myText = "Customers List"
            Case ReportsType.PatMidAllNames
                crpt = New crptPatMidAllNames
                myText = "Customer Medical"
            Case ReportsType.DocMidAllNames
                crpt = New crptDocMidAllNames
                myText = "Employees & Stuff"
            Case ReportsType.Expenses
                crpt = New crptexpenses
                myText = "Expenses List"
            Case ReportsType.GRExp
                crpt = New crptGRExp
                myText = "Expenses"
            Case ReportsType.GRExpYear
                crpt = New CrptGrExpYear
                myText = "Expenses"
            Case ReportsType.Invoices
                crpt = New Crptinvoices
                myText = "Invoices List"
            Case ReportsType.INVOICES_EMPLOYEE
                crpt = New CRT_INVOICE_BRITISH
                myText = "Employee & Stuff"
            ' Two report types share the balances report and its title here.
            Case ReportsType.PBalance, ReportsType.GrInvoice
                crpt = New CRT_BALANCES
                myText = "Invoices Balance"
            Case ReportsType.BALANCES_reminder
                crpt = New CRT_BALANCES_reminder
                myText = "Invoices Balance"
            Case ReportsType.PROFIT_LOSS
                crpt = New CRT_PROFIT_LOSS
                myText = "Employees & Stuff"
            Case ReportsType.groups
                crpt = New Crptgroup
                myText = "Groups  List"
            Case ReportsType.GRExpcateg_month
                crpt = New crptGRExpcateg_month
                myText = "Expenses"
            Case ReportsType.GROneDocApp
                crpt = New crptGROneDocApp
                myText = "Appointments"
            Case ReportsType.GRDoctorApp
                crpt = New crptGRDoctorApp
                myText = "Appointments"
            Case ReportsType.GRSex
                crpt = New crptGRSex
                myText = "Customers/Sex"
            Case ReportsType.GrProviderpat
                crpt = New crptGRPatProvider
                myText = "Customer/Provider"
            Case ReportsType.PATIENT_INSURANCE, ReportsType.GRPatientGroups
                crpt = New crptGRPatInsurance
                myText = "Customer/Insurance"
            Case ReportsType.GRWeight
                crpt = New crptGRWeight
                myText = "Biologic"
            Case ReportsType.GRTreatment
                crpt = New crptGRTreatment
                myText = "Employees & Stuff"
            Case ReportsType.PATIENT_NATIONALITY, ReportsType.GrNationality
                crpt = New CrptGrNationality
                myText = "Customers/Nationality"
            Case ReportsType.Grpat_City
                crpt = New CrptGrpat_City
                myText = "Customers/City"
            Case ReportsType.GrCustomer_Grade
                crpt = New crptGRCustomer_Grade
                myText = "Customers/Customer Grade"
            Case ReportsType.GRDisease
                crpt = New crptGRDisease
                myText = "Customers/Buisiness Field"

            ' Product reports start here; each groups the product list by the attribute named in
            ' its title.
            Case ReportsType.Product
                crpt = New crptProduct
                myText = "Products List"
            Case ReportsType.ProdCat
                crpt = New crptProdCat
                myText = "Products List By Category"
            Case ReportsType.ProdForm
                crpt = New crptProdForm
                myText = "Products List By Form"
            Case ReportsType.ProdSize
                crpt = New crptProdSize
                myText = "Products List By Size"
            Case ReportsType.ProdStrength
                crpt = New crptProdStrength
                myText = "Products List By Strength"
            Case ReportsType.ProdPrice
                crpt = New crptProdPrice
                myText = "Products List By Price"

            Case ReportsType.Dispense
                crpt = New crptDespense
                myText = "Sales Orders"
            Case ReportsType.Dispense_Info
                crpt = New crptDespence_info
                myText = "Sales Orders"
            Case ReportsType.Dispense_Balance
                crpt = New crptdisp_balance
                myText = "Sales Balance"
            Case ReportsType.Purchase
                crpt = New CrptPurchase
                myText = "Purchase"
            Case ReportsType.Purchase_Info
                crpt = New crptPurchase_info
                myText = "Purchase Order"
            Case ReportsType.Purchase_Product
                crpt = New CrptPurchaseProduct
                myText = "Purchase Order"
            Case ReportsType.Profit
                crpt = New CrptProfit_Loss
                myText = "Profit & Loss"
            Case ReportsType.invoice_doctor
                crpt = New crptinvoice_doctor
                myText = "Invoices By Employees"
            Case ReportsType.invoice_dtreatment
                crpt = New crptinvoice_dtreatment
                myText = "Invoices By Charges"
            Case ReportsType.invoice_insurance
                crpt = New crptinvoice_insurance
                myText = "Invoices By Insurance"
            Case ReportsType.invoice_provider
                crpt = New crptinvoice_provider
                myText = "Invoices By Employees"
            Case ReportsType.ProdRetailPrice
                crpt = New CrptProdRetailPrice
                myText = "Products By Retail Price"
            Case ReportsType.Prodsupp
                crpt = New CrptProdsupp
                myText = "Products By Supplier"
            Case ReportsType.pres_logo
                crpt = New crptPres_logo
                myText = "Prescription"
            Case ReportsType.DocPresDiffPatnt_logo
                crpt = New DocPresDiffPatnt_logo
                myText = "Prescription"
            Case ReportsType.Purchase_Info_logo
                crpt = New crptPurchase_info_logo
                myText = "Purchase"
            Case ReportsType.Dispense_Info_logo
                crpt = New crptDespence_info_logo
                myText = "Sales Orders"

            ' The invoice and quotation logo reports share the title stem "Invoice".
            Case ReportsType.INVOICE_BRITISH_logo
                crpt = New CRT_INVOICE_BRITISH_logo
                myText = "Invoice"
            Case ReportsType.Qoutation_BRITISH_logo
                crpt = New CRT_Qoutation_BRITISH_logo
                myText = "Invoice"
            ' Graph reports follow; each charts invoices by the category named after the slash in
            ' its title.
            Case ReportsType.Inv_Doc_Graph
                crpt = New Crpt_Inv_Doc_Graph
                myText = "Invoices/Employees"
            Case ReportsType.Inv_spec_Graph
                crpt = New Crpt_Inv_spec_Graph
                myText = "Invoices/Specialty"
            Case ReportsType.Inv_Insu_Graph
                crpt = New Crpt_Inv_Insu_Graph
                myText = "Invoices/Insurance"
            Case ReportsType.Inv_Prov_Graph
                crpt = New Crpt_Inv_Prov_Graph
                myText = "Invoices/Employees"
            Case ReportsType.Inv_pay_Graph
                crpt = New Crpt_Inv_Pay_Graph
                myText = "Invoices/Payment Mode"
            Case ReportsType.Inv_treat_Graph
                crpt = New Crpt_Inv_treat_Graph
                myText = "Invoices/Charges"
            Case ReportsType.graph_pres_prod
                crpt = New Crpt_graph_pres_prod
                myText = "Product/Prescription"
            Case ReportsType.Invoices_patient
                crpt = New Crptinvoices_patient
                myText = "Invoices By Customer"
            Case ReportsType.INVOICES_TYPE
                crpt = New Crptinvoices_type
                myText = "Invoices By Type"
            Case ReportsType.Invoices_pay
                crpt = New Crptinvoices_pay
                myText = "Invoices By Payment Mode"
            Case ReportsType.INVOICES_STATUS
                crpt = New Crptinvoices_status
                myText = "Invoices By Status"

            Case ReportsType.Purchase_supplier
                crpt = New CrptPurchase_supplier
                myText = "Purchases By Supplier"
            Case ReportsType.Purchase_doctor
                crpt = New CrptPurchase_doctor
                myText = "Purchases By Employees"
            Case ReportsType.Despense_doctor
                crpt = New crptDespense_doctor
                myText = "Sales Orders By Employees"
            Case ReportsType.Despense_patient
                crpt = New crptDespense_patient
                myText = "Sales Orders By Customer"
            Case ReportsType.Dis_product
                crpt = New crptDis_product
                myText = "Sales Orders By Product"
            Case ReportsType.STOCK
                crpt = New CrptStock
                myText = "Stock"

            Case ReportsType.remind_follow
                crpt = New crpt_remind_follow
                myText = "Follow up Calls"
            Case ReportsType.REMIND_event
                crpt = New crpt_remind_event
                myText = "Reminder Events"
            ' REMIND_INVOICE and remind_unpaidexpenses open the same report with the same title.
            Case ReportsType.REMIND_INVOICE, ReportsType.remind_unpaidexpenses
                crpt = New crpt_remind_unpaidexpenses
                myText = "Reminder Unpaid Expenses"
            Case ReportsType.remind_advanexpenses
                crpt = New crpt_remind_advanexpenses
                myText = "Reminder Advanced Expenses"
            Case ReportsType.REMIND_reorder
                crpt = New crpt_remind_reorder
                myText = "Reminder Reorders"
        End Select
        ' Example: ReportsType.Treatment gives the window title "Charges List Report".
        Me.Text = myText & " Report"
        ' Only DatabaseName is filled in, and the other ConnectionInfo members keep their
        ' defaults. This one object is shared by every table in the loop below.
        Dim crConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo

        Dim myTable As CrystalDecisions.CrystalReports.Engine.Table

        Dim myLogon As CrystalDecisions.Shared.TableLogOnInfo
        Dim myLogonTableInfo As New CrystalDecisions.Shared.TableLogOnInfos
        ' This instance is replaced on each loop pass by the table's own LogOnInfo.
        myLogon = New CrystalDecisions.Shared.TableLogOnInfo

        With crConnectionInfo
            .DatabaseName = DataPath

        End With

        ' Each table keeps its own logon settings except the connection info, which is swapped for
        ' the DataPath one. ApplyLogOnInfo then pushes the edited settings onto that table.
        For Each myTable In crpt.Database.Tables
            myLogon = myTable.LogOnInfo
            myLogon.ConnectionInfo = crConnectionInfo
            myTable.ApplyLogOnInfo(myLogon)

        Next

        ' Runs after the logon pass, so each main-report table's Location ends up as appPath.
        With crpt
            For Each myTab In .Database.Tables
                myTab.Location = appPath
            Next
        End With


        ' Index shared by the six subreport loops that follow.
        Dim i As Object
        ' New instances of six report classes that contain payment or order subreports. They are
        ' created on every load, whatever Gd_Report is, and the blocks below work on these
        ' instances, not on crpt.
        Dim crpt2 As New crptPurchase_info_logo
        Dim crpt3 As New crptPurchase_info
        Dim crpt4 As New crptDespence_info
        Dim crpt5 As New crptDespence_info_logo

        Dim crpt7 As New CRT_INVOICE_BRITISH
        Dim crpt8 As New CRT_INVOICE_BRITISH_logo


        ' Points every table of the "Made" subreport at appPath. OpenSubreport is called once for
        ' Count and again on each pass. Any exception, such as an unknown subreport name, is
        ' caught and ignored, so loading continues.
        With crpt2
            Try
                For i = 0 To .OpenSubreport("Made").Database.Tables.Count - 1
                    .OpenSubreport("Made").Database.Tables.Item(i).Location = appPath
                Next
            Catch ex As Exception

            End Try

        End With

        ' Same as the block above, for the purchase order info report without the logo.
        With crpt3
            Try
                For i = 0 To .OpenSubreport("Made").Database.Tables.Count - 1
                    .OpenSubreport("Made").Database.Tables.Item(i).Location = appPath
                Next
            Catch ex As Exception

            End Try

        End With

        ' Same pattern for the "Despensepay" subreport of the sales order info report; failures
        ' are ignored.
        With crpt4
            Try
                For i = 0 To .OpenSubreport("Despensepay").Database.Tables.Count - 1
                    .OpenSubreport("Despensepay").Database.Tables.Item(i).Location = appPath
                Next
            Catch ex As Exception

            End Try

        End With

        ' Logo variant of the sales order info block above.
        With crpt5
            Try
                For i = 0 To .OpenSubreport("Despensepay").Database.Tables.Count - 1
                    .OpenSubreport("Despensepay").Database.Tables.Item(i).Location = appPath
                Next
            Catch ex As Exception

            End Try

        End With

        ' Same pattern for the "ctr_payment" subreport of the invoice report; the next block
        ' differs only in using the logo variant.
        With crpt7
            Try
                For i = 0 To .OpenSubreport("ctr_payment").Database.Tables.Count - 1
                    .OpenSubreport("ctr_payment").Database.Tables.Item(i).Location = appPath
                Next
            Catch ex As Exception

            End Try

        End With



        With crpt8
            Try
                For i = 0 To .OpenSubreport("ctr_payment").Database.Tables.Count - 1
                    .OpenSubreport("ctr_payment").Database.Tables.Item(i).Location = appPath
                Next
            Catch ex As Exception

            End Try

        End With

        ' The profit and loss report takes a date range and a doctor. The values come from the
        ' shared CrptDateFrom, CrptDateTo and CrptDoctor set before the form opened, and the
        ' report must define parameters with these exact names.
        If Gd_Report = ReportsType.PROFIT_LOSS Then
            crpt.SetParameterValue("DateFrom", CrptDateFrom)
            crpt.SetParameterValue("DateTo", CrptDateTo)
            crpt.SetParameterValue("Doctor", CrptDoctor)
        End If

        ' The four appointment reports take only the date range. For example, Appointment gets
        ' DateFrom and DateTo but no Doctor.
        Select Case Gd_Report
            Case ReportsType.Appointment, ReportsType.AppointmentAll, ReportsType.GROneDocApp, ReportsType.GRDoctorApp
                crpt.SetParameterValue("DateFrom", CrptDateFrom)
                crpt.SetParameterValue("DateTo", CrptDateTo)
        End Select


        ' Only the expenses list takes the Employee parameter, filled from the shared Employee
        ' value.
        If Gd_Report = ReportsType.Expenses Then crpt.SetParameterValue("Employee", Employee)

        ' The filter comes from the caller through Gs_SelectionFormula and is set on the viewer
        ' before the report is attached.
        rptViewer.SelectionFormula = Gs_SelectionFormula
        rptViewer.ReportSource = crpt
        ' Clears only the form's field; rptViewer keeps the report through ReportSource.
        crpt = Nothing
        ' Opens the report at 75 percent zoom.
        rptViewer.Zoom(75)


    End Sub

    ''' <summary>
    ''' Resets the shared selection formula when focus leaves the form, so a report opened later
    ''' without setting a formula does not inherit this one's filter.
    ''' </summary>
    Private Sub frmReport_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Gs_SelectionFormula = ""
    End Sub

    ''' <summary>
    ''' Empty handler; closing is not cancelled here.
    ''' </summary>
    Private Sub frmReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Empty handler; all viewer setup happens in frmReport_Load.
    ''' </summary>
    Private Sub rptViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rptViewer.Load

    End Sub
End Class
