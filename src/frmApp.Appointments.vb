' Fills the weekly appointment grid for the chosen doctor, works out that doctor's days off and
' holidays, and opens appointment-count reports. DocHolidays loads the doctor's day-off list and
' matching Holidays rows into ARDayOff and ARHolidays. LoadAppointments reads the week's
' appointments and writes each one into every grid row whose time falls inside its slot, in the
' column whose header names its weekday. All methods share cmd and the reader Dr, so each closes
' the previous reader before running a new query. The report buttons rebuild the App_OneDoc view
' and set shared date and report-type fields before showing frmReport.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Partial Public Class frmApp
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Works on the doctor held in DocID; the DoctorId argument is not read. Results go to ARDayOff
    ''' (weekday names) and ARHolidays (pairs of range start and end dates).
    ''' </summary>
    Private Function DocHolidays(ByVal DoctorId) As Integer  'New EDIT

        ' Both lists are cleared first so repeated calls for a new doctor or date do not pile up
        ' old entries.
        ARDayOff.Clear()
        ARHolidays.Clear()

        Dim idx
        'make sql statement clean for next
        State()

        Dim DateFrom, DateTo As DateTime
        Dim options As Byte
        Dim ApplyTo, Empty ' array
        'Load Sql with the active doctor ID Number
        '*************** Edit 07-08-2011 *****************
        'Due to Each Doctor will have his self Holidays
        'Unconditional For Variable Day  off to disable
        'someone enter holidays for all doctors

        If Not Dr.IsClosed Then Dr.Close()
        ' Only the first matching row is read. The result of Read is not checked, so a missing
        ' employee makes Dr("emp_dayoff") throw; the outer Try then leaves ARDayOff empty.
        Dim Emp As String = "select * from employees where empid=" & DocID
        cmd.CommandText = Emp
        Dr = cmd.ExecuteReader
        Dr.Read()

        Try
            ' emp_dayoff is a "|" separated list of day numbers, and -1 means no limit on pieces.
            ' For example, "0|5" becomes {"0","5"}, which the Select below turns into Saturday and
            ' Thursday.
            Empty = Split(Dr("emp_dayoff"), "|", -1, CompareMethod.Binary)
            Dim T As Date = Date.Today
            Dim Today As String = CStr(T.DayOfWeek)
            For idx = 0 To Empty.Length - 1
                Try
                    ' Each piece is a string compared with numbers, so VB converts it. A
                    ' non-numeric piece, such as an empty one, throws and is skipped by the inner
                    ' Catch. A number outside 0–6 is added unchanged.
                    Select Case Empty(idx)
                        Case 0
                            Empty(idx) = "Saturday"
                        Case 1
                            Empty(idx) = "Sunday"
                        Case 2
                            Empty(idx) = "Monday"
                        Case 3
                            Empty(idx) = "Tuesday"
                        Case 4
                            Empty(idx) = "Wednesday"
                        Case 5
                            Empty(idx) = "Thursday"
                        Case 6
                            Empty(idx) = "Friday"

                    End Select
                    DayOff = DtPicker.Value.DayOfWeek
                    ARDayOff.Add(Empty(idx))
                Catch Ex As Exception
                End Try
            Next

        Catch ex As Exception

        End Try

        Dr.Close()

        If Dr.IsClosed Then Dr.Close()
        State()
        ' Every holiday row is read, and the doctor filter is applied in code through ApplyTo.
        Dim s As String = "select * from Holidays "
        cmd.CommandText = s
        Dr = cmd.ExecuteReader

        While Dr.Read

            Try
                options = Dr("options")  'can be 1,2,3
                DateFrom = Dr("DateFrom")
                DateTo = Dr("DateTo")

                ' ApplyTo is a comma-separated list of doctor ids. With "3,,7" and DocID 7, the
                ' empty entry and 3 are skipped and only 7 reaches the Select.
                ApplyTo = Split(Dr("ApplyTo"), ",", -1, CompareMethod.Binary)

                r = DtPicker.Value.DayOfWeek
                For idx = 0 To ApplyTo.Length - 1
                    If ApplyTo(idx) = "" Then Continue For 'empty
                    If ApplyTo(idx) <> DocID Then Continue For

                    ' Any options value other than 1, 2 or 3 adds nothing to ARHolidays.
                    Select Case options
                        Case 1

                            ' Option 1 compares whole dates, inclusive at both ends. For a 10
                            ' Mar–12 Mar range, a picker date of 11 Mar sets Holidays. The range
                            ' is added to ARHolidays either way.
                            If DtPicker.Value.Date >= DateFrom.Date And DtPicker.Value.Date <= DateTo.Date Then
                                Holidays = DtPicker.Value.DayOfWeek
                            End If
                            ARHolidays.Add(DateFrom)
                            ARHolidays.Add(DateTo)

                        Case 2

                            ' Option 2 compares only the day of the month. A 24th–26th range
                            ' matches the 25th of any month and year. The range is added whether
                            ' or not it matches.
                            If DtPicker.Value.Day >= DateFrom.Day And DtPicker.Value.Day <= DateTo.Day Then
                                Holidays = DtPicker.Value.DayOfWeek
                                ARHolidays.Add(DateFrom)

                                ARHolidays.Add(DateTo)
                            Else
                                ARHolidays.Add(DateFrom)
                                ARHolidays.Add(DateTo)
                            End If
                        Case 3

                            ' Option 3 also needs a day-of-month match, and here the range is
                            ' added only when that matches. In DateFrom's year, the picker must
                            ' also be on or after DateFrom. In any other year, the day match alone
                            ' counts. For example, with 5–7 Jan 2011, a picker date of 6 Jan 2012
                            ' counts.
                            If DtPicker.Value.Day >= DateFrom.Day And DtPicker.Value.Day <= DateTo.Day Then
                                ' This comparison includes the time of day, unlike the Date
                                ' comparison in option 1.
                                If DtPicker.Value.Year = DateFrom.Year And DtPicker.Value >= DateFrom Then
                                    Holidays = DtPicker.Value.DayOfWeek
                                    ARHolidays.Add(DateFrom)
                                    ARHolidays.Add(DateTo)

                                ElseIf DtPicker.Value.Year <> DateFrom.Year Then
                                    Holidays = DtPicker.Value.DayOfWeek
                                    ARHolidays.Add(DateFrom)
                                    ARHolidays.Add(DateTo)

                                Else
                                    ARHolidays.Add(DateFrom)

                                    ARHolidays.Add(DateTo)
                                End If
                            End If


                    End Select
                Next

            Catch ex As Exception

            End Try
        End While
        Dr.Close()
    End Function
    ''' <summary>
    ''' Resets column CLN to wheat in every grid row, then reads the doctor's appointments for
    ''' Dates(0) to Dates(6) and writes patient name, mobile and notes into the matching cells.
    ''' </summary>
    Private Sub LoadAppointments()
        Dim DayNO, MonNO, YearNo As Integer ' THE 27TH INSTED OF 3Oth
        Dim DayNo2, MonNo2, YearNo2 As Integer
        Dim Holidays As String
        ' Row 0 holds the column headers, so data rows start at 1.
        For r As Integer = 1 To grd_Apps.Rows - 1
            grd_Apps.Row = r
            grd_Apps.Col = CLN
            grd_Apps.CellBackColor = Color.Wheat
        Next
        Dim Condition As String = " order by " & "  appointments.app_time_from"
        If dbs.Tables.Contains("SQLAPP") Then dbs.Tables.Remove("SQLAPP")
        Dim c As OleDbCommand
        Dim DX As Date = DtPicker.Value.ToShortDateString
        DayNO = DX.Day

        MonNO = DX.Month
        YearNo = DX.Year


        DayNo2 = 0
        MonNo2 = 0
        YearNo2 = 0
        If MonNO = 1 And DayNO < 7 Then
            YearNo2 = YearNo - 1
            MonNo2 = 12
            Select Case DayNO
                Case 1
                    DayNo2 = 26
                Case 2
                    DayNo2 = 27
                Case 3
                    DayNo2 = 28

                Case 5
                    DayNo2 = 29
                Case 6
                    DayNo2 = 31

            End Select

        Else
            YearNo2 = YearNo

            MonNo2 = MonNO

            DayNo2 = DayNO - 7
        End If


        Dim Dat As String = MonNo2 & "/" & DayNo2 & "/" & YearNo2

        ' Dates are formatted MM/dd/yyyy with the invariant culture because Access reads #...#
        ' literals month first. When Pet_Owner_SP is 0, FullName is first plus last name;
        ' otherwise it is the first name only. A row must have its doctor both in All_Doctors and
        ' equal to DocID.
        Dim Sql As String = "SELECT appointments.app_time, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS FullName, appointments.appId, appointments.app_time_from, appointments.app_time_to, appointments.app_status, appointments.app_doctor, appointments.app_date_modified, App_Status.Status, EMPLOYEES.emp_firstname + ' ' +  EMPLOYEES.emp_lastname as Doctor ,PATIENT_DETAILS.patientId, PATIENT_DETAILS.patient_status, PATIENT_DETAILS.patient_mobile,appointments.Notes,App_Status.Color FROM ((appointments INNER JOIN PATIENT_DETAILS ON appointments.app_patientId = PATIENT_DETAILS.patientId) INNER JOIN App_Status ON appointments.app_status = App_Status.StatusId) INNER JOIN EMPLOYEES ON appointments.app_doctor = EMPLOYEES.empId where app_date_modified between #" & Dates(0).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & Dates(6).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and appointments.app_doctor in (" & All_Doctors & ") and appointments.app_doctor =" & DocID

        ' Rows come back ordered by start time.
        Sql = Sql & Condition



        State()
        If Not Dr.IsClosed Then Dr.Close()
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader

        Dim appId As Integer = 0
        ' A second command on cn runs the invoice lookups while Dr is still open on the main
        ' query.
        c = New OleDbCommand
        Dim App_Invoice As Boolean = False
        c.Connection = cn
        c.CommandType = CommandType.Text
        While Dr.Read
            ' Formatting to short time and parsing back drops the date part, so D and D2 hold only
            ' a time of day for comparison with the row labels.
            Dim D As DateTime = CDate(Format(Dr("app_time_from"), "t"))
            Dim D2 As DateTime = CDate(Format(Dr("app_time_to"), "t"))
            ' The weekday name comes from the current culture and must match the text in the grid
            ' headers.
            Dim DayName As String = Format(Dr("app_date_modified"), "dddd")
            appId = Dr("appId")

            Dim First As Short

            ' Scans the header row for a column whose text before "[" contains the weekday name.
            ' If several match, the last one wins.
            With grd_Apps
                .Row = 0
                For z As Object = 1 To .Cols - 1
                    .Col = z
                    Holidays = Split(.Text, "[", -1, CompareMethod.Binary)(0)
                    If Holidays.Contains(DayName) Then
                        First = .Col
                    End If
                Next

            End With

            'All Appointments
            'Check if Invoice or Insurance Already Invoices
            'Here you check each ID of Appointments
            ' If Appid inside Invoice table


            c.CommandText = "Select * from Invoices where Inv_Paid_App=" & appId
            Dim Idr As OleDbDataReader
            ' Any Invoices row whose Inv_Paid_App equals this appId marks the appointment as
            ' invoiced, which decides the cell colour below.
            Idr = c.ExecuteReader
            If Idr.HasRows Then
                Idr.Close()
                App_Invoice = True


            Else
                App_Invoice = False
                Idr.Close()


            End If
            ' Color holds the status colour as an ARGB integer, which Color.FromArgb turns back
            ' into a colour.
            Dim cr As Integer = Dr("Color")
            grd_Apps.Col = 0
            Dim Q As Date

            Dim Flag As String
            Try

                For r As Object = 1 To grd_Apps.Rows - 1
                    grd_Apps.Row = r
                    grd_Apps.Col = 0

                    Q = CDate(grd_Apps.Text)

                    ' The start time is inclusive and the end time exclusive. A 10:00–10:30
                    ' appointment fills rows labelled 10:00 and 10:15 but not 10:30.
                    If Q >= D And Q < D2 Then

                        grd_Apps.Col = First

                        grd_Apps.Text = Dr("FullName") & vbCr & "Mobile:" & Dr("patient_mobile") & vbCr & IIf(IsDBNull(Dr("Notes")), " ", Dr("Notes"))
                        'Label Status 
                        Flag = Dr("Status")
                        ' The invoiced colour HasInvoice replaces the status colour.
                        If App_Invoice Then
                            grd_Apps.CellBackColor = HasInvoice
                        Else
                            grd_Apps.CellBackColor = Color.FromArgb(cr)
                        End If
                        grd_Apps.Col = 0
                    End If


                Next
            Catch ex As Exception

            End Try

        End While
        Dr.Close()

    End Sub
   
    ''' <summary>
    ''' Both the refresh button and any change of the picker date reload the grid through LoadTime.
    ''' </summary>
    Private Sub CmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefresh.Click, DtPicker.ValueChanged
        LoadTime()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Setting Value to a different date raises ValueChanged, which triggers the reload above.
        DtPicker.Value = Date.Today
        ApplyFormat(DtPicker)

    End Sub

    ''' <summary>
    ''' One-doctor mode shows btn1 and the doctor selector, hides the all-doctors button and
    ''' unchecks RDALL.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDONEDOC.CheckedChanged
        If RDONEDOC.Checked = True Then
            btn2.Visible = False
            RDALL.Checked = False
            btn1.Visible = True

            Label30.Visible = True 'DOCTOR NAME

            cmbdoc.Visible = True

            DTFrom.Visible = True
            DtTo.Visible = True

            Label31.Visible = True
            Label32.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' All-doctors mode is the mirror of this: btn2 is shown, and the doctor selector is hidden
    ''' because its report covers every doctor.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDALL.CheckedChanged
        If RDALL.Checked = True Then
            RDONEDOC.Checked = False
            btn2.Visible = True
            btn1.Visible = False
            Label30.Visible = False 'DOCTOR NAME
            cmbdoc.Visible = False

            DTFrom.Visible = True
            DtTo.Visible = True

            Label31.Visible = True
            Label32.Visible = True

        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click

        Me.Cursor = Cursors.WaitCursor
        ReportState()

        'Show all Doctors App
        '*****************8 edit 18-07-2011 *********************
       
        Gs_SelectionFormula = ""

        State()
        Try

            ' Sql keeps the statement being run, so the Catch can tell a failed drop from a failed
            ' create.
            Sql = "drop view App_OneDoc "

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()


            ' The view counts appointments per doctor, status and date, from DTFrom through DtTo
            ' inclusive.
            Sql = "create view App_OneDoc as " & _
   "SELECT emp.empid as D_name,s.Status,app.app_date_modified, " & _
   "Count(app.app_patientId) AS CountOfapp_patientId " & _
   "From (App_Status as s inner join appointments as app on s.StatusId=app.app_status)inner join EMPLOYEES as emp on app.app_doctor=emp.empId " & _
   "WHERE(app.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (app.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # group by emp.empid,s.Status,app.app_date_modified"

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()


            ' The report dates and type are passed to the report through shared fields, so they
            ' must be set before frmReport.Show.
            CrptDateFrom = DTFrom.Value
            CrptDateTo = DtTo.Value

            Gd_Report = ReportsType.GRDoctorApp


            frmReport.Show()

        Catch ex As Exception
            ' A failed drop, when the view does not exist yet, builds the same view as the Try
            ' branch; any other error is shown.
            If Not Sql.StartsWith("drop view") Then MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic) : Exit Try
            Sql = "create view App_OneDoc as " & _
   "SELECT emp.empid as D_name,s.Status,app.app_date_modified, " & _
   "Count(app.app_patientId) AS CountOfapp_patientId " & _
   "From (App_Status as s inner join appointments as app on s.StatusId=app.app_status)inner join EMPLOYEES as emp on app.app_doctor=emp.empId " & _
   "WHERE(app.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (app.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # group by emp.empid,s.Status,app.app_date_modified"

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()


            CrptDateFrom = DTFrom.Value
            CrptDateTo = DtTo.Value

            Gd_Report = ReportsType.GRDoctorApp

            frmReport.rptViewer.ShowGotoPageButton = False
            frmReport.Show()

        End Try
        ' The cursor is reset after either branch completes.
        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Builds the same view as Button2_Click, limited to one doctor, and adds a selection formula
    ''' for that employee.
    ''' </summary>
    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        ReportState()
        Gs_SelectionFormula = ""
        ' Index 0 counts as the blank entry, so the report needs a real doctor chosen.
        If cmbdoc.SelectedIndex = 0 Then
            ErrProvider.SetError(cmbdoc, "Cannot leave this Field blank")
            Exit Sub
        End If
        ' With SelectedIndex at -1 (nothing selected), neither branch runs and nothing happens.
        If cmbdoc.SelectedIndex > 0 Then

            ErrProvider.Clear()
            State()

            Me.Cursor = Cursors.WaitCursor

            Try
                Sql = "drop view App_OneDoc "

                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                ' The doctor filter uses the value GetItemData returns for the current selection
                ' as emp.empid.
                Sql = "create view App_OneDoc as " & _
   "SELECT emp.empid as D_name,s.Status,app.app_date_modified, " & _
   "Count(app.app_patientId) AS CountOfapp_patientId " & _
   "From (App_Status as s inner join appointments as app on s.StatusId=app.app_status)inner join EMPLOYEES as emp on app.app_doctor=emp.empId " & _
   "WHERE(app.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (app.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # " & "and emp.empid = " & GetItemData(cmbdoc, -1) & _
    " group by emp.empid,s.Status,app.app_date_modified"

                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                Gs_SelectionFormula = ""
                ' The formula uses {table.field} syntax and limits the report to the same employee
                ' id used in the view.
                Gs_SelectionFormula = "{EMPLOYEES.empId} = " & GetItemData(cmbdoc, -1)

                CrptDateFrom = DTFrom.Value
                CrptDateTo = DtTo.Value

                Gd_Report = ReportsType.GROneDocApp

                frmReport.rptViewer.ShowGotoPageButton = False
                frmReport.Show()
            Catch ex As Exception

                ' A failed drop builds the same filtered view as the Try branch; any other error is
                ' shown.
                If Not Sql.StartsWith("drop view") Then MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic) : Exit Try
                Sql = "create view App_OneDoc as " & _
   "SELECT emp.empid as D_name,s.Status,app.app_date_modified, " & _
   "Count(app.app_patientId) AS CountOfapp_patientId " & _
   "From (App_Status as s inner join appointments as app on s.StatusId=app.app_status)inner join EMPLOYEES as emp on app.app_doctor=emp.empId " & _
   "WHERE(app.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (app.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # " & "and emp.empid = " & GetItemData(cmbdoc, -1) & _
    " group by emp.empid,s.Status,app.app_date_modified"

                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                Gs_SelectionFormula = ""
                Gs_SelectionFormula = "{EMPLOYEES.empId} = " & GetItemData(cmbdoc, -1)

                CrptDateFrom = DTFrom.Value
                CrptDateTo = DtTo.Value

                Gd_Report = ReportsType.GROneDocApp
                frmReport.rptViewer.ShowGotoPageButton = False
                frmReport.Show()
            End Try

            ' The cursor is reset here only for a real selection; the blank-selection path exits
            ' before the wait cursor is set.
            Me.Cursor = Cursors.Default

        End If
    End Sub


End Class
