' Drives an appointment form: when the doctor or date changes, it checks the employee's days off
' and holiday rows, then fills the start and end time lists with that employee's free-form slots.
' All queries share the module-level command cmd and reader Dr, and each step closes Dr before
' running the next query. The LOADING flag keeps the change handler idle while Load fills the
' combos and sets the date. LoadTime is called last; it recreates a TIMINGS table, counts and
' reads the day's appointments, and then builds the slot lists from working hours, slot length and
' break.
Imports System
Imports CrystalDecisions.CrystalReports.Engine
Imports DordaNix.RMadule

Partial Public Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbDoctor As System.Windows.Forms.ComboBox
    Friend WithEvents DtPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbFrom As System.Windows.Forms.ComboBox
    Friend WithEvents CmbTo As System.Windows.Forms.ComboBox
    Friend WithEvents CmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents CmdInvoice As System.Windows.Forms.Button
    Friend WithEvents CmdFollow As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents CmdClear As System.Windows.Forms.Button
    Friend WithEvents ErrProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmbTitle As System.Windows.Forms.ComboBox
    Friend WithEvents txtPatient As System.Windows.Forms.TextBox
    Friend WithEvents cmbrec As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpn As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label

    ''' <summary>
    ''' Holds the text of the query being built; each query overwrites it before it is assigned to
    ''' cmd.CommandText.
    ''' </summary>
    Dim Strsql As String
    ''' <summary>
    ''' DocID comes from the selected doctor item, and LoadTime overwrites it with the empid read
    ''' back from EMPLOYEES.
    ''' </summary>
    Dim PatId, DocID As Double
    ''' <summary>
    ''' While True, the doctor/date handler returns at once, so the combo filling and the date set
    ''' in Load run no checks.
    ''' </summary>
    Public LOADING As Boolean 'even on mistaken load
    ''' <summary>
    ''' Copied into PatId each time the doctor or date changes.
    ''' </summary>
    Public patientId As Integer
    ''' <summary>
    ''' The form is made Main's child here, before its window exists, as well as in Load: under
    ''' Mono a form that becomes an MDI child once its window exists is still painted after it
    ''' closes, and the program then hangs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = Main
    End Sub

    Private Sub FrmAPP_Info_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Keeps the form above other windows after it loses focus.
        TopMost = True
    End Sub

    Private Sub APP_Info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Raised first so that filling cmbDoctor and setting DtPicker.Value below do not trigger
        ' the doctor/date handler.
        LOADING = True
        MdiParent = Main
        rec = Nothing
        frec = Nothing
        r = Nothing
        Gs_SelectionFormula = ""
        ApplyFormat(DtPicker)
        Try
            ' Appends ",0" to allEmp once; the Contains test stops repeated loads from adding it
            ' again, and any exception, such as allEmp being Nothing, is ignored.
            If Doctors_Ava.allEmp.Contains(",0") Then : Exit Try
            Else : Doctors_Ava.allEmp += ",0"
            End If
        Catch ex As Exception
        End Try

        CmdClear.BackColor = cmd_clear
        cmdSave.BackColor = cmd_save
        cmdEdit.BackColor = cmd_edit

        ' Drops the cached SQLAPP table from dbs, so a later load starts without it.
        If dbs.Tables.Contains("SQLAPP") Then
            dbs.Tables.Remove("SQLAPP")
        End If

        cmbDoctor.Items.Clear()
        txtPatient.Text = ""
        ' The handler relies on this order: index 0 is "-Select-" and index 1 is "-Add New-".
        ' Employees with designation 2 are excluded, and only ids in All_Doctors are listed.
        RMadule.LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & All_Doctors & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
        RMadule.LoadCombo(cmbTitle, "TITLES", "select TitleId as code,Title as name from TITLES order by Title", "Select", 0)
        RMadule.LoadCombo(CmbStatus, "App_Status", "Select StatusId as code,Status as name from App_Status", "--Select-", 0)
        CmbStatus.SelectedItem = CmbStatus.Items(0)
        DtPicker.Value = Today
        CmdClear.Enabled = True
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        CmdFollow.Enabled = False
        CmdInvoice.Enabled = False
        ApplyFormat(DtPicker)
        LOADING = False
        ' These run after LOADING is cleared, but the doctor/date handler does not handle these
        ' two combos.
        cmbpn.SelectedIndex = 1
        cmbrec.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Both doctor and date changes run this handler, so a new date repeats the day-off and holiday
    ''' checks and rebuilds the slots.
    ''' </summary>
    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged, DtPicker.ValueChanged

        If LOADING Then Exit Sub 'even on mistaken load
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim str, str0 As String
            Dim dtFrom, dtTo As Date
            Dim options As Byte
            Dim i As Object

            str = cmbDoctor.Text
            PatId = patientId
            DocID = GetItemData(cmbDoctor, -1)

            ' A DocID of 0 means no employee is chosen. Unless the choice is "-Add New-", the time
            ' combos are reset and nothing else runs.
            If DocID = 0 And Not cmbDoctor.SelectedIndex = 1 Then
                Me.CmbFrom.Text = "-Select-"
                Me.CmbTo.Text = "-Select-"
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' "-Add New-" closes the other forms except this one and opens frmDoctorStuff; no
            ' checks run.
            If cmbDoctor.SelectedIndex = 1 Then
                Frm_Enum = FormName.Appointment
                closeallButNotThis(Me, Frm_Enum, True)
                frmDoctorStuff.Show()
            Else

                State()
                ' Dr is shared, so it is closed before cmd opens a new reader.
                If Dr.IsClosed = False Then Dr.Close()
                Strsql = "select * from employees where empid=" & DocID
                cmd.CommandText = Strsql
                Dr = cmd.ExecuteReader
                Dr.Read()
                Try
                    Dim str1 As Object
                    ' emp_dayoff holds "|"-separated codes mapped from 0=Saturday to 6=Friday. For
                    ' example, "1|5" becomes Sunday and Thursday, so a Thursday date shows the
                    ' message and resets the doctor.
                    str1 = Split(Dr("emp_dayoff"), "|")
                    str0 = Today.DayOfWeek
                    For i = 0 To str1.Length - 1

                        Try
                            Select Case str1(i)
                                Case 0
                                    str1(i) = "Saturday"
                                Case 1
                                    str1(i) = "Sunday"
                                Case 2
                                    str1(i) = "Monday"
                                Case 3
                                    str1(i) = "Tuesday"
                                Case 4
                                    str1(i) = "Wednesday"
                                Case 5
                                    str1(i) = "Thursday"
                                Case 6
                                    str1(i) = "Friday"
                            End Select
                            If str1(i) = DtPicker.Value.DayOfWeek.ToString Then
                                MsgBox("That Day Is Day Off For That Employee", MsgBoxStyle.Information, Clinic)
                                ' Setting the index to 0 fires this handler again; that inner call
                                ' sees DocID 0, resets the time combos and returns, and then the
                                ' outer call exits.
                                cmbDoctor.SelectedIndex = 0
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                Catch ex As Exception
                End Try
                Dr.Close()
                State()
                If Dr.IsClosed = False Then Dr.Close()
                ' Every holiday row is read. ApplyTo is a comma-separated list of employee ids;
                ' empty entries are skipped and only the entry equal to DocID is checked.
                Strsql = "select * from Holidays "
                cmd.CommandText = Strsql
                Dr = cmd.ExecuteReader
                Do While Dr.Read
                    options = Dr("options")
                    dtFrom = Dr("DateFrom")
                    dtTo = Dr("DateTo")
                    Try
                        Dim str1 As Object
                        str1 = Split(Dr("ApplyTo"), ",")
                        r = DtPicker.Value.DayOfWeek
                        For i = 0 To str1.Length - 1
                            If str1(i) = "" Then Continue For
                            If str1(i) <> DocID Then Continue For

                            ' options picks the comparison: 1 uses the full dates; 2 uses only the
                            ' day of month in any month or year; 3 uses the day of month and,
                            ' within DateFrom's year, also requires the date to be on or after
                            ' DateFrom. With option 2 and days 10 to 12, any 11th matches.
                            Select Case options
                                Case 1
                                    ' This checks the date, without its time of day, against the
                                    ' range, both ends included.
                                    If DtPicker.Value.Date >= dtFrom.Date And DtPicker.Value.Date <= dtTo.Date Then
                                        MsgBox("This Employee Is In Holiday", MsgBoxStyle.Information, Clinic)
                                        ' Unlike the day-off check, the loop goes on after a
                                        ' match, and the reset re-enters this handler with DocID
                                        ' 0.
                                        cmbDoctor.SelectedIndex = 0
                                    End If
                                Case 2


                                    If DtPicker.Value.Day >= dtFrom.Day And DtPicker.Value.Day <= dtTo.Day Then
                                        MsgBox("This Employee Is In Holiday", MsgBoxStyle.Information, Clinic)
                                        cmbDoctor.SelectedIndex = 0

                                    End If
                                Case 3
                                    If DtPicker.Value.Day >= dtFrom.Day And DtPicker.Value.Day <= dtTo.Day Then
                                        If DtPicker.Value.Year = dtFrom.Year And DtPicker.Value >= dtFrom Then
                                            MsgBox("This Employee Is In Holiday", MsgBoxStyle.Information, Clinic)
                                            cmbDoctor.SelectedIndex = 0
                                        ElseIf Not DtPicker.Value.Year = dtFrom.Year Then
                                            MsgBox("This Employee Is In Holiday", MsgBoxStyle.Information, Clinic)
                                            cmbDoctor.SelectedIndex = 0
                                        End If
                                    End If
                            End Select
                        Next
                    Catch ex As Exception
                    End Try
                Loop
                Dr.Close()
                ' Clears any error marks once the checks have finished.
                ErrProvider.Clear()
            End If

            State()
            ' Rebuilds the slot lists for the current DocID.
            LoadTime()
            ' The list stays empty when no employee is chosen: a holiday above reset the combo, or
            ' "-Add New-" was picked.
            If CmbFrom.Items.Count = 0 Then Exit Try
            ' Index 0 is the "-Select-" entry that LoadTime adds first.
            Me.CmbFrom.SelectedIndex = 0
            Me.CmbTo.SelectedIndex = 0
        Catch ex As Exception
            ' Any failure in the steps above, including the queries in LoadTime, is shown here,
            ' and the cursor is restored below.
            MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the slot lists from the employee's start and close times, slot length code and break.
    ''' It also reads the day's booked appointments into arrays.
    ''' </summary>
    Private Sub LoadTime()
        State()
        If Dr.IsClosed = False Then Dr.Close()
        ' TIMINGS is dropped and created again on every call. Counter and the #...# date literals
        ' below are Jet/Access SQL syntax.
        cmd.CommandText = "Drop Table TIMINGS"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "Create Table TIMINGS (Id Counter,Time_From Time, Time_To Time)"
        cmd.ExecuteNonQuery()
        Strsql = "SELECT EMPLOYEES.empId, EMPLOYEES.emp_firstname, EMPLOYEES.emp_lastname, " & _
"EMPLOYEES.emp_starttime, EMPLOYEES.emp_closetime, EMPLOYEES.emp_appointment, EMPLOYEES.emp_Break_from, " & _
"EMPLOYEES.emp_Break_to " & _
"FROM EMPLOYEES " & _
"where EMPLOYEES.empId = " & DocID
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        Dr.Read()
        ' With no employee row, it returns before the combos are cleared, so they keep their
        ' earlier items.
        If Dr.HasRows = False Then Exit Sub

        Dim dtfrom, dtTo, Break_from, Break_to As Date
        Dim interval, number As Integer
        Dim total As TimeSpan
        Dim totalMinutes, totalcase As Double
        ' Formatting to "HH:mm" and assigning the result to a Date keeps only the time of day,
        ' which is what TimeOfDay uses below.
        dtfrom = Format(Dr("emp_starttime"), "HH:mm")
        dtTo = Format(Dr("emp_closetime"), "HH:mm")
        interval = Dr("emp_appointment")
        DocID = Dr("empid")
        Break_from = Format(Dr("emp_Break_from"), "HH:mm")
        Break_to = Format(Dr("emp_Break_to"), "HH:mm")

        ' Maps the stored code to minutes: 0→10, 1→15, 2→20, 3→30, 4→60. Any other value is used
        ' as minutes unchanged.
        Select Case interval
            Case 0
                interval = 10
            Case 1
                interval = 15
            Case 2
                interval = 20
            Case 3
                interval = 30
            Case 4
                interval = 60
        End Select

        total = dtTo.TimeOfDay - dtfrom.TimeOfDay
        totalMinutes = total.TotalMinutes
        ' Example: 09:00 to 17:00 gives 480 minutes, and with code 1 (15 minutes) that makes 32
        ' slots.
        totalcase = totalMinutes / interval

        CmbFrom.Items.Clear()
        CmbTo.Items.Clear()
        CmbFrom.Items.Add("-Select-")
        CmbTo.Items.Add("-Select-")

        Dim oras_am As Boolean = dtfrom.ToShortTimeString.Contains("AM")
        Dim oras_ila_verificat As Boolean = False

        If Not Dr.IsClosed Then Dr.Close()
        ' Counts the doctor's appointments on the chosen date, excluding status 3. The date is
        ' written as MM/dd/yyyy in the invariant culture, so the month comes first whatever the
        ' local settings.
        Strsql = "SELECT  count(appointments.app_doctor) as Total FROM appointments where  app_status <> 3 And " & _
                 "app_doctor= " & DocID & "  And app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
        cmd.CommandText = Strsql
        Dim raspunsInt As Integer = cmd.ExecuteScalar

        If Not Dr.IsClosed Then Dr.Close()
        Strsql = "SELECT appointments.appId, appointments.app_doctor, appointments.app_time_from, " & _
                 "appointments.app_time_to FROM appointments where app_status <> 3 And app_doctor= " & DocID & _
                 "  And app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"

        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader

        Dim array(), arrayf(), arrayt() As String
        Dim i As Integer = 0
        Dim i2 As Integer = 0
        ' The count sizes the arrays: array holds each appointment's from and to times in turn,
        ' while arrayf and arrayt hold one each. A count of 0 gives empty arrays.
        ReDim array(((raspunsInt * 2) - 1))
        ReDim arrayf(raspunsInt - 1)
        ReDim arrayt(raspunsInt - 1)

        Do While Dr.Read
            array(i) = Format(Dr("app_time_from"), "HH:mm")
            i += 1
            array(i) = Format(Dr("app_time_to"), "HH:mm")
            i += 1
            arrayf(i2) = Format(Dr("app_time_from"), "HH:mm")
            arrayt(i2) = Format(Dr("app_time_to"), "HH:mm")
            i2 += 1
        Loop

        Dim zileaia As Boolean = False


        If Not Dr.IsClosed Then Dr.Close()
        State()

        ' A close time earlier than the start makes the count negative, so the sign is flipped.
        ' Slots are still counted forward from the start time.
        If totalcase < 0 Then totalcase = totalcase * (-1)

        Dim time1, time2 As Date
        Dim hours, hoursTo As String
        Dim z As Short
        time1 = dtfrom
        time2 = dtTo

        For z = 0 To totalcase - 1
            time1 = time1
            time2 = time1.AddMinutes(interval)
            hours = Format(time1, "HH:mm")
            hoursTo = Format(time2, "HH:mm")
            time1 = time2
            ' The start text is turned back into a Date so it can be compared with the break
            ' times.
            Dim time_compare As Date = hours
            ' A slot is skipped when its start falls inside the break, as on the grid; with a
            ' 13:00 to 14:00 break and 30-minute slots, the 13:00 and 13:30 starts are left out.
            If time_compare >= Break_from And time_compare < Break_to Then
                Continue For
            Else
                CmbFrom.Items.Add(hours)
                CmbTo.Items.Add(hoursTo)
            End If
        Next

    End Sub
End Class
