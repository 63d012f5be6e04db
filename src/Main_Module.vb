''' <summary>
''' Holds the program-wide state and helpers for a database-backed Windows Forms program. It
''' provides enumerations naming its forms and reports, shared message and date-format strings, and
''' fields that carry the current form, report and selection formulas between screens. The list
''' helpers run a query through MainModule's shared command and reader and fill a control with
''' MyList entries that pair a "name" column with a "code" column, and GetItemData reads that code
''' back from the selection. Every query reuses the same shared reader, so each helper closes it
''' before another helper can open one. Doctors_Ava works out which doctors are not on a day off
''' today and closes the program when none are.
''' </summary>
Module RMadule
    ''' <summary>
    ''' Names the forms; the Frm_Enum field holds one of these values.
    ''' </summary>
    Public Enum FormName
        Treatment
        DoctorStuff
        InsuranceCompanies
        PatientGroup
        Specialities
        Referral
        Suppliers
        Disease
        PatientFile
        PatFileStateName
        PatientInfo
        PatientMedical
        Prescription
        DocPresDiffPatnt
        Appointment
        AppointmentAll
        AppointmentPatnt
        AppointmentAllPatnt
        DoctorPatientMedReport
        Expenses
        GRExp
        GRExpYear
        GRExpcateg_month
        PatPhoto
        Appgraph_onedoctor
        frmGrstatistics
        Product
        PROFIT_LOSS
        invoice_insurance
        invoice_dtreatment
        invoice_doctor
        Invoice
        Purchase
        Dispense
        Returns
        newpatphoto
    End Enum
    ''' <summary>
    ''' Names the reports; the Gd_Report field holds one of these values.
    ''' </summary>
    Public Enum ReportsType
        Treatment
        TreatmentTR
        TreatmentGR
        TreatmentINC
        Treatmentspec
        DoctorStuff
        InsuranceCompanies
        PatientGroup
        Specialities
        Referral
        Suppliers
        Disease
        PatientFile
        PatFileStateName
        PatientInfo
        PatientMedical
        Prescription
        DocPresDiffPatnt
        DocPresDiffPatnt_logo
        Appointment
        AppointmentAll
        AppointmentPatnt
        AppointmentAllPatnt
        DoctorPatientMedReport
        PatMidAllNames
        DocMidAllNames
        Expenses
        Invoices
        PInvoice
        PBalance
        GrStatistics
        GRExpcateg_month
        Profit
        PatPhoto
        GRExp
        GRExpYear
        groups
        GROneDocApp
        GRDoctorApp
        GRSex
        GrProviderpat
        GRPatientGroups
        GRWeight
        GRTreatment
        GrNationality
        Grpat_City
        GrCustomer_Grade
        GRDisease
        GrInvoice
        Product
        ProdCat
        ProdForm
        ProdSize
        ProdStrength
        ProdPrice
        ProdDate
        Dispense
        Dispense_Info
        Dispense_Info_logo
        Dispense_Balance
        Purchase
        Purchase_Info
        Purchase_Info_logo
        Purchase_Product
        Patient_Doctor
        Patient_Insurance
        Patient_Nationality
        Patient_City
        Patient_Disease
        Patient_DoctorView
        Customer_Type
        Customer_Designation
        Customer_Department
        Customer_Grade
        Customer_Country
        Sales_Leads
        Patient_InsuranceView
        Patient_NationalityView
        Patient_DiseaseView
        Patients_Referral
        Patient_Referral_view
        Patient_Group_view
        Patient_Group
        PROFIT_LOSS
        invoice_insurance
        invoice_provider
        invoice_dtreatment
        invoice_doctor
        pres
        pres_logo
        ProdRetailPrice
        Prodsupp
        Genitic
        Country
        Genitic_view
        Country_view
        INVOICE_BRITISH_logo
        Qoutation_BRITISH_logo
        Inv_Doc_Graph
        Inv_spec_Graph
        Inv_Insu_Graph
        Inv_Prov_Graph
        Inv_pay_Graph
        Inv_treat_Graph
        graph_pres_prod
        invoices_pay
        invoices_patient
        invoices_type
        invoices_status
        Purchase_supplier
        Purchase_doctor
        Despense_doctor
        Despense_patient
        Dis_product
        Stock
        reminder_birth
        remind_invoice
        remind_follow
        remind_event
        remind_unpaidexpenses
        remind_advanexpenses
        remind_reorder
        BALANCES_reminder
        INVOICES_EMPLOYEE
    End Enum


    ''' <summary>
    ''' BaseDirectory normally ends in a path separator, which is why DataPath appends its relative
    ''' path without adding one.
    ''' </summary>
    Public appPath As String = System.AppDomain.CurrentDomain.BaseDirectory
    Public DBPath As String = "C:\"
    Public DataPath As String = appPath & "Database/PelnoTro08.mdb"
    Public msgTitle As String = "PelnoTro 2008"
    Public msgDeleted As String = "Your data deleted successfully !!!"
    Public msgSuccess As String = "Your data Saved successfully !!!"
    Public msgEdited As String = "Your data Edited successfully !!!"
    Public msgError As String = "Error while storing data"
    ''' <summary>
    ''' Date patterns for display: day, month and four-digit year joined by hyphens; then day before
    ''' abbreviated month; then abbreviated month before day.
    ''' </summary>
    Public gsDateFormat As String = "dd-MM-yyyy"
    Public GsDateDay As String = "dd MMM, yyyy"
    Public GsDateMonth As String = "MMM dd, yyyy"
    Public msgDeleteCo As String = "Are you sure to Delete Selected Data ?"
    Public ClinicTitelAD As String = "PelnoTro Advanced 2008 (Trial Version) - "
    Public ClinicTitelADLog As String = "PelnoTro 2008 "
    ''' <summary>
    ''' In VB a shared "As String" clause types every name in the list, so both of these fields are
    ''' Strings.
    ''' </summary>
    Public DateFormate, DtpForamt As String
    Public frmOpen As Boolean = False
    Public FirstLoad As Boolean = True
    Public Gs_SelectionFormula As String
    ''' <summary>
    ''' The bound of 30 gives 31 slots, indices 0 to 30, but ClearReport resets only indices 0 to
    ''' 10.
    ''' </summary>
    Public Gs_Formula(30) As String
    Public Gd_Report As ReportsType
    Public Frm_Enum As FormName
    Public insLogin As frmLogin
    ''' <summary>
    ''' Read once, when the module is first used, from the UI culture in effect at that moment.
    ''' </summary>
    Public LocalFormat As String = My.Application.UICulture.DateTimeFormat.ShortDatePattern
    Public EmpId As Integer
    Public Employee As String
    Public Sql As String

    ''' <summary>
    ''' Reads the first row before the loop and then reads again at the bottom of each pass, leaving
    ''' when Read returns False. A null name becomes "" and a null code becomes 0. The index chosen
    ''' is the last row whose code equals intValue, counted after the placeholder. For example, with
    ''' FirstItem "All" and rows of code 4 and then code 9, and intValue 9, the items are All, 4 and
    ''' 9, so index 2 is selected. When nothing matches, index 0 is selected.
    ''' </summary>
    Public Sub LoadCombo(ByVal cmbBox As ComboBox, ByVal strTable As String, ByVal strQuery As String, Optional ByVal FirstItem As String = "", Optional ByVal intValue As Double = 0)
        Dim dtable As New DataTable
        Dim intIndex As Double = 0
        MainModule.Connect(MainModule.cmd, MainModule.ad, dtable, strTable)
        MainModule.State()
        MainModule.cmd.CommandText = strQuery
        MainModule.Dr = MainModule.cmd.ExecuteReader
        MainModule.Dr.Read()
        cmbBox.Items.Clear()
        ' The placeholder's ItemData is 0, so GetItemData returns 0 while it is selected.
        If Trim(FirstItem) <> "" Then cmbBox.Items.Add(New MyList(FirstItem, 0))
        ' HasRows does not change as the reader advances; it only keeps an empty result out of the
        ' loop. The exit comes from the Read at the bottom of the loop.
        Do While MainModule.Dr.HasRows
            cmbBox.Items.Add(New MyList(IIf(IsDBNull(MainModule.Dr("name")), "", MainModule.Dr("name")), IIf(IsDBNull(MainModule.Dr("code")), 0, MainModule.Dr("code"))))
            If MainModule.Dr("code") = intValue Then intIndex = cmbBox.Items.Count - 1
            If Not MainModule.Dr.Read Then Exit Do
        Loop
        If cmbBox.Items.Count > 0 Then cmbBox.SelectedIndex = intIndex
        ' Closing the reader frees the shared reader for the next query.
        Dr.Close()
    End Sub

    ''' <summary>
    ''' Works like LoadCombo but can add two placeholders, both with ItemData 0. When both are
    ''' given, the first data row sits at index 2.
    ''' </summary>
    Public Sub LoadComboAdd(ByVal cmbBox As System.Windows.Forms.ComboBox, ByVal strTable As String, ByVal strQuery As String, Optional ByVal FirstItem As String = "", Optional ByVal SecondItem As String = "", Optional ByVal intValue As Double = 0)
        Dim dtable As New DataTable
        Dim intIndex As Double = 0
        MainModule.Connect(MainModule.cmd, MainModule.ad, dtable, strTable)
        MainModule.State()
        MainModule.cmd.CommandText = strQuery
        MainModule.Dr = MainModule.cmd.ExecuteReader
        MainModule.Dr.Read()
        cmbBox.Items.Clear()
        If Trim(FirstItem) <> "" Then cmbBox.Items.Add(New MyList(FirstItem, 0))
        If Trim(SecondItem) <> "" Then cmbBox.Items.Add(New MyList(SecondItem, 0))
        Do While MainModule.Dr.HasRows
            cmbBox.Items.Add(New MyList(IIf(IsDBNull(MainModule.Dr("name")), "", MainModule.Dr("name")), IIf(IsDBNull(MainModule.Dr("code")), 0, MainModule.Dr("code"))))
            If MainModule.Dr("code") = intValue Then intIndex = cmbBox.Items.Count - 1
            If Not MainModule.Dr.Read Then Exit Do
        Loop
        If cmbBox.Items.Count > 0 Then cmbBox.SelectedIndex = intIndex
        Dr.Close()
    End Sub
    Public Sub LoadCombo(ByVal cmbBox As ListBox, ByVal strTable As String, ByVal strQuery As String, Optional ByVal FirstItem As String = "", Optional ByVal intValue As Double = 0)
        Dim cmd As New OleDb.OleDbCommand
        Dim ad As New OleDb.OleDbDataAdapter
        Dim dtable As New DataTable
        Dim intIndex As Double = 0
        MainModule.Connect(cmd, ad, dtable, strTable)
        MainModule.State()
        MainModule.cmd.CommandText = strQuery
        MainModule.Dr = MainModule.cmd.ExecuteReader
        cmbBox.Items.Clear()
        If Trim(FirstItem) <> "" Then cmbBox.Items.Add(New MyList(FirstItem, 0))
        ' Unlike the ComboBox version, name and code go into MyList without any DBNull checks.
        While Dr.Read
            cmbBox.Items.Add(New MyList(MainModule.Dr("name"), MainModule.Dr("code")))
            If MainModule.Dr("code") = intValue Then intIndex = cmbBox.Items.Count - 1
        End While
        If cmbBox.Items.Count > 0 Then cmbBox.SelectedIndex = intIndex
        Dr.Close()
    End Sub

    ''' <summary>
    ''' The index is passed ByRef: when it is -1, it is replaced by SelectedIndex and that value is
    ''' written back to the caller's variable. With nothing selected the index stays -1, and the
    ''' function returns 0, the default for Double.
    ''' </summary>
    Public Function GetItemData(ByVal cmbBox As ComboBox, Optional ByRef intIndex As Integer = -1) As Double
        Dim itm As MyList
        If intIndex = -1 Then intIndex = cmbBox.SelectedIndex
        If intIndex >= 0 Then
            itm = DirectCast(cmbBox.Items(intIndex), MyList)
            GetItemData = itm.ItemData
        End If
    End Function
    ''' <summary>
    ''' CheckedListBox derives from ListBox, so CheckItem's lookups call this overload.
    ''' </summary>
    Public Function GetItemData(ByVal cmbBox As ListBox, Optional ByRef intIndex As Integer = -1) As Double
        Dim itm As MyList
        If intIndex = -1 Then intIndex = cmbBox.SelectedIndex
        If intIndex >= 0 Then
            itm = DirectCast(cmbBox.Items(intIndex), MyList)
            GetItemData = itm.ItemData
        End If
    End Function
    ''' <summary>
    ''' Items are the first three letters of each month name in the current culture, so index 0 is
    ''' month 1. selText is converted to an Integer and used directly as an index, so "0" selects
    ''' the first month.
    ''' </summary>
    Public Sub LoadMonthCombo(ByVal cmbBox As ComboBox, Optional ByVal selIdx As Double = -1, Optional ByVal selText As String = "")
        Dim i As Integer
        cmbBox.Items.Clear()
        For i = 1 To 12
            cmbBox.Items.Add(Left(MonthName(i), 3))
        Next
        If selIdx >= 0 Then
            cmbBox.SelectedIndex = selIdx
        ElseIf Trim(selText) <> "" Then
            cmbBox.SelectedIndex = CType(selText, Integer)
        End If
    End Sub

    ''' <summary>
    ''' A zero YearFrom or YearTo falls back to the current year minus YearsBack or plus YearsAfter.
    ''' With the defaults, that gives 11 years centred on the current one, so selIdx 5 selects the
    ''' current year. selText is set as the combo's Text, so it must match a listed year to select
    ''' it.
    ''' </summary>
    Public Sub LoadYearCombo(ByVal cmbBox As ComboBox, Optional ByVal selIdx As Double = -1, Optional ByVal selText As String = "", Optional ByVal YearsBack As Double = 5, Optional ByVal YearsAfter As Double = 5, Optional ByVal YearFrom As Double = 0, Optional ByVal YearTo As Double = 0)
        Dim i As Integer
        cmbBox.Items.Clear()
        If YearFrom = 0 Then YearFrom = Year(Now) - YearsBack
        If YearTo = 0 Then YearTo = Year(Now) + YearsAfter
        For i = YearFrom To YearTo
            cmbBox.Items.Add(i)
        Next
        If selIdx >= 0 Then
            cmbBox.SelectedIndex = selIdx
        ElseIf Trim(selText) <> "" Then
            cmbBox.Text = selText
        End If
    End Sub
    ''' <summary>
    ''' MAX over an empty table or an all-null column returns one NULL row, and that case yields 1.
    ''' Otherwise the result is the maximum plus one: a maximum of 41 gives 42. Builds its query in
    ''' the shared Sql field, overwriting whatever was there.
    ''' </summary>
    Public Function getSerialRecordId(ByVal strTable As String, ByVal strColumn As String) As Long
        MainModule.State()
        Sql = "select max(" & strColumn & ") as maxno from " & strTable
        MainModule.cmd.CommandText = Sql
        MainModule.Dr = MainModule.cmd.ExecuteReader
        MainModule.Dr.Read()
        If Not MainModule.Dr.HasRows Then
            getSerialRecordId = 1
        Else
            If IsDBNull(MainModule.Dr("maxno")) Then
                getSerialRecordId = 1
            Else
                getSerialRecordId = MainModule.Dr("maxno") + 1
            End If
        End If
        MainModule.Dr.Close()

    End Function
    ''' <summary>
    ''' When strValue is given, every item whose trimmed text equals strValue is set and the scan
    ''' goes on. Only the item's text is trimmed, not strValue. Without strValue, the first item
    ''' whose code equals intVal is set and the method returns.
    ''' </summary>
    Public Sub CheckItem(ByVal lstBox As CheckedListBox, ByVal blnCheck As Boolean, ByVal intVal As Integer, Optional ByVal strValue As String = "")
        Dim i As Integer
        For i = 0 To lstBox.Items.Count - 1
            If Trim(strValue) <> "" Then
                If Trim(lstBox.Items(i)) = strValue Then
                    lstBox.SetItemChecked(i, blnCheck)
                End If
            Else
                If GetItemData(lstBox, i) = intVal Then
                    lstBox.SetItemChecked(i, blnCheck)
                    Exit Sub
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Resets the selection formula and formula slots 0 to 10 before another report is set up.
    ''' </summary>
    Public Sub ClearReport()
        Gs_SelectionFormula = ""
        Dim i As Integer
        For i = 0 To 10
            Gs_Formula(i) = ""
        Next
    End Sub

End Module

''' <summary>
''' Shared values for the current day's staff and for taxes, filled by code elsewhere. AvailableDoc
''' fills allEmp.
''' </summary>
Module Doctors_Ava
    ''' <summary>
    ''' Comma-separated employee ids with no leading comma, for example "3,7". Empty means no doctor
    ''' is available.
    ''' </summary>
    Public allEmp As String = ""
    Public PublicTax1 As Double
    Public PublicTax2 As Double
    Public PublicTaxType As Byte
    Public PublicAlais1, PublicAlais12 As String
    Public Sub AvailableDoc()
        Try
            Dim strAllDoctors As String
            ' DayOfWeek counts Sunday as 0 through Saturday as 6. This remaps it so that Saturday
            ' is 0, Sunday is 1, and so on up to Friday as 6. For example, Monday becomes 2.
            ' Entries in emp_dayoff must use this numbering.
            Dim DayName As Integer = Now.DayOfWeek
            If DayName = 6 Then
                DayName = 0
            Else
                DayName = DayName + 1
            End If
            strAllDoctors = ""
            Dim m_emp_id As Integer
            Dim m_emp_dayoff As String
            Dim chkdocdayoff As Boolean
            MainModule.State()
            ' MRights.All_Doctors is placed straight into the IN list, so it must already be
            ' comma-separated ids.
            Sql = "Select empid,emp_dayoff from employees where empid in (" & MRights.All_Doctors & ") "
            MainModule.cmd.CommandText = Sql
            MainModule.Dr = MainModule.cmd.ExecuteReader
            ' When the query returns no rows, allEmp keeps its previous value and the program does
            ' not exit.
            If MainModule.Dr.HasRows = True Then
                While MainModule.Dr.Read
                    m_emp_id = CType(MainModule.Dr("empId"), Integer)
                    Try
                        ' A null emp_dayoff makes the conversion throw. The catch treats that
                        ' doctor as having no day off.
                        m_emp_dayoff = CType(MainModule.Dr("emp_dayoff"), String)
                    Catch ex As Exception
                        m_emp_dayoff = ""
                    End Try
                    chkdocdayoff = False
                    If m_emp_dayoff.Equals("") Then
                        strAllDoctors = strAllDoctors & "," & CType(m_emp_id, String)
                    Else
                        ' emp_dayoff holds day numbers separated by "|". For example, "0|5" on a
                        ' day numbered 5 marks the doctor as off, so they are left out of the
                        ' list.
                        Dim x As String() = m_emp_dayoff.Split("|"c)
                        For i As Integer = 0 To x.Length - 1
                            If (x(i).Equals("" & DayName) = True) Then
                                chkdocdayoff = True
                                Exit For
                            End If
                        Next
                        If chkdocdayoff = True Then
                        Else
                            strAllDoctors = strAllDoctors & "," & CType(m_emp_id, String)
                        End If
                    End If
                End While
                ' Drops the leading comma, so ",3,7" becomes "3,7". When no one is working the
                ' string is empty and allEmp is set empty.
                If strAllDoctors = "" Then
                    allEmp = ""
                Else
                    allEmp = strAllDoctors.Substring(1, strAllDoctors.Length - 1)
                End If
                ' Reached only after at least one row was read but every doctor was off today.
                If allEmp = "" Then
                    MsgBox("All Staff is day off today, Application will exit now!", MsgBoxStyle.Information, Clinic)
                    Application.Exit()
                End If
            End If
            MainModule.Dr.Close()
        Catch ex As Exception
            ' Any failure exits the program only while allEmp is still empty. A value left by an
            ' earlier call keeps it running.
            If allEmp = "" Then
                MsgBox("All Staff is day off today, Application will exit now!", MsgBoxStyle.Information, Clinic)
                Application.Exit()
            End If
        End Try
    End Sub

End Module
