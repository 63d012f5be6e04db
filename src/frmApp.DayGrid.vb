' Builds and keeps up the day-view appointment grid for one doctor at a time. On load the three
' doctor lists are filled and a startup doctor is selected. Choosing a doctor in cmbDoctor sets
' the group box title and calls LoadTime. LoadTime reads the doctor's hours, slot length and break
' from EMPLOYEES, writes one grid row per slot, then calls LoadAppointments and MergBreak.
' MergBreak depends on the BreakRow list and on the DayOff and Holidays values that LoadTime
' leaves, so it must run after that pass. The mouse handlers undo merging on a click and show the
' hovered cell's text as a tooltip.
Imports System
Imports AxMSFlexGridLib
Imports MSFlexGridLib
Imports System.Drawing.Printing

Partial Public Class frmApp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closing this form closes frmAPP_Info as well.
    ''' </summary>
    Private Sub frmApp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmAPP_Info.Close()
    End Sub

    ''' <summary>
    ''' Runs once at load: fills the three doctor lists, sets the colours and the startup doctor,
    ''' and places the panels that sit over PnlMenue.
    ''' </summary>
    Private Sub MyAppointments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim p As Point
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Left = 0
        Me.Top = 0
        ' All three lists use the same query, limited to ids in All_Doctors and excluding
        ' designation 2. Only cmbDoctor also gets the "-Add New-" item, which the cmbDoctor
        ' handler treats as index 1.
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & All_Doctors & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadCombo(cmbdoc, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & All_Doctors & ")  order by emp_firstname", "-Select-", 0)
        LoadCombo(CmbOptDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & All_Doctors & ")  order by emp_firstname", "-Select-", 0)

        Button1.BackColor = Color.White
        grd_Apps.BackColor = GridColor
        CmdPrint.BackColor = colors.cmd_print
        btn1.BackColor = colors.cmd_print
        btn2.BackColor = colors.cmd_print

        State()
        cmd.CommandText = "Select * from Setup"
        ' If Setup has several rows, the last one read decides StartDoc; a null value is read as
        ' 0.
        Dr = cmd.ExecuteReader
        While Dr.Read
            StartDoc = IIf(IsDBNull(Dr("Setup_StartUp_Doc_App")) = True, 0, Dr("Setup_StartUp_Doc_App"))
        End While
        Dr.Close()

        ' A StartDoc of 0 falls back to EmpId. If this changes cmbDoctor's selection, its
        ' SelectedIndexChanged handler runs and builds the grid for that doctor.
        If StartDoc <> 0 Then
            SelectCombo(cmbDoctor, StartDoc, "")
            SelectCombo(CmbOptDoctor, StartDoc, "")
        Else
            SelectCombo(cmbDoctor, EmpId, "")
            SelectCombo(CmbOptDoctor, EmpId, "")
        End If
        TMRAPPRefresh.Start()
        RDONEDOC.Checked = True
        ' GRbApp, PnlGraph and PnlSearch are placed at fixed offsets from PnlMenue's top-left
        ' corner. For example, a menu at (10, 50) puts GRbApp at (12, 86).
        p = PnlMenue.Location
        p.X = p.X + 2
        p.Y = p.Y + 36
        GRbApp.Location = p
        p = PnlMenue.Location
        p.X = p.X + 107
        p.Y = p.Y + 24
        PnlGraph.Location = p
        p = PnlMenue.Location
        p.X = p.X + 28
        p.Y = p.Y + 24
        PnlSearch.Location = p
        ApplyFormat(DtPicker)
        ApplyFormat(DTFrom)
        ApplyFormat(DtTo)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbpn.SelectedIndex = 1
        Me.cmbrec.SelectedIndex = 1

        Label28.Visible = True
        txtPatient.Visible = True
        CmbSePatient.Visible = True
    End Sub

    ''' <summary>
    ''' Rebuilds grd_Apps for the doctor chosen in cmbDoctor on DtPicker's date. It writes one row
    ''' per appointment slot between the doctor's start and close time and marks the break slots. It
    ''' then adds the appointments and the merged break, weekend and holiday cells.
    ''' </summary>
    Private Sub LoadTime()
        Dim TimeTo As Date
        Dim TimeFrom As Date
        Dim TimeF As Date
        Dim TimeT As Date
        Dim TimeDiff As TimeSpan
        Dim dblDiff As Double

        LoadingNow = True

        ' Holidays and DayOff are reset to 0 here and set to 8 once the rows are written.
        ' MergBreak paints weekend and holiday columns only when these differ from 8.
        Holidays = 0
        DayOff = 0

        BuildGrid()

        Dim AppCount As Integer     'Holds the Number of appointments On a givin doctor, date selected
        Dim Tempstr As Object
        Dim count As Integer
        Dim AppID As Integer
        Dim MyIntervals As Object
        Dim StartTime As Integer
        Dim Doctor_app As Integer
        Dim NumOfRows As Integer
        Dim counter As Integer
        Dim Index() As String
        Dim OneExactRow As Boolean
        Dim TimeFromAra() As String
        Dim TimeToAra() As String
        Dim StartTimeAT As TimeSpan
        Dim EndTimeAT As TimeSpan
        Dim StartTimeString As String
        Dim EndTimeString As String
        Dim InitialTime As Date
        Dim EndTime As Date
        Dim TempInitialTime As Date
        Dim TotalInBooking As Double
        Dim MinuteOfTheHour As Integer
        Dim MoveGrid As Short

        ' The first two entries are the "-Select-" and "-Add New-" items, so neither names a
        ' doctor. The grid is cut to one empty data row and nothing else is loaded.
        If cmbDoctor.SelectedIndex <= CInt(1) Then
            With grd_Apps
                .Rows = 2
                .Col = 0
                .Row = 1
                .Text = ""
            End With
            Exit Sub
        End If
        ' BreakRow is emptied before the slot loop refills it; otherwise MergBreak would also
        ' paint the previous doctor's break rows.
        BreakRow.Clear()
        DocID = GetItemData(cmbDoctor, -1)
        With grd_Apps
            'Clear The Table To be ready To be filled 'Yes I know it could also be DELETE but
            'who knows if sometime(dreamed) it happens To me and it could be WORKING....U Know..)
            '                       '_______<<<<<<<WORST PROGRAMMING JOKE EVER!!
            State()

            If Dr.IsClosed = False Then Dr.Close()
            ' TIMINGS is dropped and recreated empty on every load; Counter is the Access
            ' auto-number type.
            cmd.CommandText = "Drop Table TIMINGS"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "Create Table TIMINGS (Id Counter,Time_From Time, Time_To Time)"
            cmd.ExecuteNonQuery()
            Tempstr = "SELECT EMPLOYEES.empId, EMPLOYEES.emp_firstname, EMPLOYEES.emp_lastname, EMPLOYEES.emp_starttime, EMPLOYEES.emp_closetime, EMPLOYEES.emp_appointment, EMPLOYEES.emp_Break_from, EMPLOYEES.emp_Break_to FROM EMPLOYEES where EMPLOYEES.empId = " & DocID
            cmd.CommandText = Tempstr
            Dr = cmd.ExecuteReader
            Dr.Read()
            ' A doctor id with no EMPLOYEES row leaves the grid as BuildGrid left it.
            If Dr.HasRows = False Then
                Exit Sub
            End If
            TimeFrom = Format(Dr.Item("emp_starttime"), "HH:mm")
            TimeTo = Format(Dr.Item("emp_closetime"), "HH:mm")
            StartTime = Dr.Item("emp_appointment")
            MyIntervals = Dr.Item("emp_appointment")
            DocID = Dr.Item("empid")
            ' If the break times cannot be read or formatted, TimeF and TimeT keep their default
            ' midnight value. The break test below is then never true, and no row is marked as a
            ' break.
            Try
                timeF = Format(Dr.Item("emp_Break_from"), "HH:mm")
                timeT = Format(Dr.Item("emp_Break_to"), "HH:mm")
            Catch ex As Exception

            End Try

            ' emp_appointment holds a code for the slot length in minutes. A value outside 0 to 4
            ' is used as minutes as it stands.
            Select Case StartTime
                Case 0
                    StartTime = 10
                Case 1
                    StartTime = 15
                Case 2
                    StartTime = 20
                Case 3
                    StartTime = 30
                Case 4
                    StartTime = 60
            End Select
            ' Example: 09:00 to 17:00 with code 1 gives 480 minutes, and 480 / 15 = 32 slot steps.
            TimeDiff = TimeTo.TimeOfDay - TimeFrom.TimeOfDay
            TotalInBooking = TimeDiff.TotalMinutes
            'Number of points to be visible ON the grid as timespan
            dblDiff = TotalInBooking / StartTime
            MinuteOfTheHour = TimeFrom.TimeOfDay.Hours


            If Dr.IsClosed = False Then Dr.Close()
            ' The count sizes the arrays below, so it uses the same filter as the reader: this
            ' doctor, the picked date, and a status other than 3. The date is written MM/dd/yyyy
            ' in invariant culture because #...# date literals are read month first.
            cmd.CommandText = "SELECT  count(appointments.app_doctor) as Total FROM appointments where  app_status <> 3 And app_doctor= " & DocID & "  And app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
            Doctor_app = cmd.ExecuteScalar
            If Dr.IsClosed = False Then Dr.Close()
            cmd.CommandText = "SELECT appointments.appId, appointments.app_doctor, appointments.app_time_from, appointments.app_time_to FROM appointments where app_status <> 3 And app_doctor= " & DocID & "  And app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
            Dr = cmd.ExecuteReader()
            ' Index gets two entries per appointment (from, then to), and the other arrays get one
            ' each. With no appointments the bounds are 0 To -1, which gives empty arrays.
            ReDim Index(0 To Doctor_app * 2 - 1), TimeFromAra(0 To Doctor_app - 1), TimeToAra(0 To Doctor_app - 1)
            counter = 0
            count = 0

            While Dr.Read()
                Index(counter) = Format(Dr("app_time_from"), "HH:mm")
                counter += 1
                Index(counter) = Format(Dr("app_time_to"), "HH:mm")

                counter += 1
                TimeFromAra(count) = Format(Dr("app_time_from"), "HH:mm")
                TimeToAra(count) = Format(Dr("app_time_To"), "HH:mm")
                count += 1
            End While

            OneExactRow = False

            If Dr.IsClosed = False Then Dr.Close()
            State()
            ' A close time earlier than the start time gives a negative span, which is made
            ' positive here.
            If dblDiff < 0 Then dblDiff = dblDiff * -1
            ' dblDiff is the total number of rows to occupy 
            .Rows = CInt((dblDiff + 2))
            .Col = 0
            ' Continuing the example, 32 steps give .Rows = 34, and the loop fills rows 1 to 33
            ' with 09:00, 09:15 ... 17:00. Each start is the previous start plus the slot length.
            InitialTime = TimeFrom
            EndTime = TimeTo
            For MoveGrid = 0 To dblDiff
                .Row = MoveGrid + 1
                InitialTime = InitialTime
                EndTime = InitialTime.AddMinutes(StartTime)
                StartTimeString = Format(InitialTime, "HH:mm")
                EndTimeString = Format(EndTime, "HH:mm")
                InitialTime = EndTime
                'Find if we are on a Time For Doctors BREAK
                TempInitialTime = StartTimeString
                ' Both sides come from "HH:mm" strings, so only the time of day is compared. With
                ' a 13:00 to 14:00 break and 15-minute slots, 13:00 to 13:45 are break rows and
                ' 14:00 is not.
                If TempInitialTime >= timeF And TempInitialTime < timeT Then
                    BreakRow.Add(MoveGrid + 1)
                    .Col = 1
                    .CellBackColor = BreakColor
                    .Col = 0
                End If
                .Text = StartTimeString
            Next
            ' From here on, 8 means the weekend and holiday markers are off, unless they are
            ' changed before MergBreak runs.
            DayOff = 8
            Holidays = 8

            Vacations = DocHolidays(DocID)
            .ColAlignment(0) = 3
            ' MergBreak runs last, so its Break, Weekend and Holiday text overwrites whatever
            ' LoadAppointments put in those cells.
            LoadAppointments()
            MergBreak()
        End With
    End Sub

    ''' <summary>
    ''' Index 1 closes the other forms and opens frmDoctorStuff. A DocID of 0 resets the group box
    ''' title and stops. Otherwise the title becomes the name and department, and the grid is
    ''' rebuilt.
    ''' </summary>
    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged
        If cmbDoctor.SelectedIndex = CInt(1) Then
            Frm_Enum = FormName.Appointment
            closeallButNotThis(Me, Frm_Enum, True)
            frmDoctorStuff.Show()
        End If
        DocID = GetItemData(cmbDoctor, -1)

        If DocID = 0 Then
            GRbApp.Text = "Appointments"
            Exit Sub
        End If

        State()
        If Dr.IsClosed = False Then Dr.Close()
        ' Because of the inner join, a doctor without a matching department leaves the title
        ' unchanged.
        Sql = "SELECT EMPLOYEES.empId, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname+ ' ( '+ DEPARTMENTS.dept_name + ' )' As Employee FROM EMPLOYEES INNER JOIN DEPARTMENTS ON EMPLOYEES.emp_dept = DEPARTMENTS.deptId where EMPLOYEES.empId=" & DocID
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader

        While Dr.Read()
            GRbApp.Text = Dr("Employee")
        End While
        Dr.Close()


        LoadTime()
    End Sub


    ''' <summary>
    ''' Paints and merges break rows, weekend columns and holiday columns over the slots LoadTime
    ''' wrote.
    ''' </summary>
    Private Sub MergBreak()
        Dim MyRow, MyCol As Integer
        Dim MyRows, MyCols As Integer
        Dim StartNewMerging As Integer
        Dim ColForMerging As Short
        Dim colop As Object
        Dim StrTime As String
        Dim ColTime As String
        Dim Tempstr As Object
        Dim Index As Object

        MyCols = 0
        MyRow = 0
        StartNewMerging = 0
        MyRows = 0
        For i = 0 To BreakRow.Count - 1
            MyRow = BreakRow.Item(i)
            With grd_Apps
                ' The same "Break" text goes into every day column of consecutive break rows, and
                ' with MergeCol on the grid merges them into one block per column. MergeCells 3 is
                ' the same setting as flexMergeRestrictColumns below.
                For colop = 1 To .Cols - 1
                    .TextMatrix(MyRow, colop) = "Break"
                    .MergeCol(colop) = True
                    .MergeCells = 3
                    .FixedAlignment(1) = 1
                    .Col = colop
                    .Row = MyRow
                    .CellBackColor = BreakColor
                Next
            End With
            StartNewMerging = MyRow
        Next
        ' Each ARDayOff entry is matched against the header text before any "[", and the last
        ' matching column is the one used.
        For Index = 0 To ARDayOff.Count - 1
            With grd_Apps
                .Row = 0
                For colop = 1 To .Cols - 1
                    .Col = colop
                    Tempstr = Split(.Text, "[")
                    StrTime = Tempstr(0)
                    ColTime = ARDayOff(Index)
                    If StrTime.Contains(ColTime) Then
                        ColForMerging = .Col
                    End If
                Next

                ' Weekend cells are written only while DayOff is not 8; the header cell of that
                ' column is only coloured.
                If DayOff <> 8 Then
                    With grd_Apps
                        For i = CInt(0) To (.Rows - 1)
                            If i = 0 Then
                                .Col = ColForMerging
                                .CellBackColor = BreakColor
                            Else

                                .TextMatrix(i, ColForMerging) = "Weekend"
                                .MergeCol(ColForMerging) = True
                                .MergeCells = 3
                                .FixedAlignment(1) = 1
                                .Col = ColForMerging
                                .Row = i
                                .CellBackColor = BreakColor
                                .CellAlignment = 3
                            End If
                        Next
                    End With
                End If
            End With
        Next
        ' A day column inside one of ARHolidays' From, To pairs, or the picked day when DocHolidays
        ' found it a holiday, is painted as a day off is, with the "Holiday" text.
        For colop = 1 To grd_Apps.Cols - 1
            ' ARHolidays is read as flat From, To pairs, and the loop stops at Count - 2. With
            ' three entries, only the pair at 0 and 1 is tested and the last entry is ignored.
            ' Dates(colop - 1) is the date of grid column colop.
            Dim IsHoliday As Boolean = (Holidays <> 8 And colop = CLN)
            For Index = 0 To ARHolidays.Count - 2 Step 2
                If Dates(colop - 1).Date >= CDate(ARHolidays(Index)).Date And Dates(colop - 1).Date <= CDate(ARHolidays(Index + 1)).Date Then IsHoliday = True
            Next
            If IsHoliday Then
                With grd_Apps
                    For i = 0 To .Rows - 1
                        If i = 0 Then
                            .Row = 0
                            .Col = colop
                            .CellBackColor = BreakColor
                        Else
                            .TextMatrix(i, colop) = "Holiday"
                            .MergeCol(colop) = True
                            .MergeCells = MergeCellsSettings.flexMergeRestrictColumns
                            .FixedAlignment(1) = 1
                            .Col = colop
                            .Row = i
                            .CellBackColor = BreakColor
                            .CellAlignment = 3
                        End If
                    Next
                End With
            End If
        Next
    End Sub
    ''' <summary>
    ''' Moves the picker to today and refreshes; any error is shown in a message box instead of
    ''' being raised.
    ''' </summary>
    Private Sub cmd_today_Click()
        On Error GoTo L0
        DtPicker.Value = Date.Today
        Lsub_Refresh()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Information)
    End Sub
    '////////////////// Refresh Me
    Public Sub Lsub_Refresh()
        ' Reloads only cmbDoctor, not the other two lists, and reselects StartDoc or EmpId as the
        ' load handler does.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & All_Doctors & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
        If StartDoc <> 0 Then
            SelectCombo(cmbDoctor, StartDoc, "")
        Else
            SelectCombo(cmbDoctor, EmpId, "")
        End If
        ApplyFormat(DtPicker)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs the same refresh as Lsub_Refresh and reports any error in a message box.
    ''' </summary>
    Private Sub Timer1_Timer()
        Dim aLanguage As Object
        On Error GoTo L0
        Lsub_Refresh()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Information, aLanguage)
    End Sub
    Private Sub grd_Apps_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_Apps.EnterCell
        Exit Sub
    End Sub
    ''' <summary>
    ''' A click switches merging off, so merged Break, Weekend and Holiday blocks split into single
    ''' cells until MergBreak runs again.
    ''' </summary>
    Private Sub grd_Apps_MouseDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles grd_Apps.MouseDownEvent
        With grd_Apps
            .MergeCells = 0
        End With
    End Sub
    Private Sub grd_Apps_MouseMoveEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseMoveEvent) Handles grd_Apps.MouseMoveEvent
        On Error GoTo L0
        With grd_Apps
            ' Row 0 and column 0 hold the day headers and slot times, so only cells from row 1 and
            ' column 1 onward get a tooltip. The hovered cell becomes the current cell, and its
            ' position is kept in MoveRow and MoveCol.
            If .MouseRow > 0 And .MouseCol > 0 Then
                .Col = .MouseCol
                .Row = .MouseRow
                MoveRow = .Row
                MoveCol = .Col
                AppToolTipe.SetToolTip(grd_Apps, .Text)
            Else

            End If
        End With
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Information)
    End Sub

End Class
