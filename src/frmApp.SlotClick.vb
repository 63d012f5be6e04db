' Shows one employee's appointments for a week in a grid and opens the appointment info form for a
' clicked slot. BuildGrid writes the seven weekday headers, starting from the employee's
' configured start day, and fills Dates so that Dates(k) is the calendar day shown in column k +
' 1. The mouse-up handler relies on that mapping and on MoveRow and MoveCol to fill the info form
' with the slot's day, doctor and times. When the cell names a known patient, it also looks up
' that patient's appointment in the slot. All queries share the Dr reader and cmd command, so each
' closes any open reader before reuse. BuildGrid must run before a click, or Dates will not match
' the columns.
Imports System.Data.OleDb
Partial Public Class frmApp
    Inherits System.Windows.Forms.Form

#Region "Fields"

#End Region

#Region "Controls"

#End Region


    ''' <summary>
    ''' Fills the info form for the slot at MoveRow and MoveCol. A cell naming a known patient leads
    ''' to editing that patient's appointment; an empty cell leads to a new one.
    ''' </summary>
    Private Sub grd_Apps_MouseUpEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseUpEvent) Handles grd_Apps.MouseUpEvent
        Try
            ' DocID is cleared first, so an early exit keeps no doctor from a previous click.
            DocID = 0

            Dim ms
            ms = e.button
            ' Button value 2 is the right button; it only restores column-restricted merging and
            ' opens nothing.
            If ms = 2 Then
                grd_Apps.MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeRestrictColumns
                Exit Sub
            End If

            With grd_Apps
                .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeRestrictColumns
                ' The grid's current cell is checked before it is moved to MoveRow and MoveCol, so
                ' a click on a cell reading Break or DayOff opens nothing.
                If .Text = "Break" Or .Text = "DayOff" Then Exit Sub
            End With
            ' Entry 0 of the employee list counts as no selection.
            If cmbDoctor.SelectedIndex = 0 Then
                MsgBox("Please Select Employee", MsgBoxStyle.Critical, Clinic)
                Exit Sub
            End If
            ' Zero in either value means no slot was chosen, since row 0 holds headers and column
            ' 0 holds times.
            If MoveRow = 0 Or MoveCol = 0 Then Exit Sub
            With grd_Apps
                .Col = MoveCol
                .Row = MoveRow
            End With
            If grd_Apps.Row = grd_Apps.Rows - 1 Then Exit Sub
            frmAPP_Info.Show()

            Dim pat_id As Integer = 0
            With grd_Apps
                ' A filled cell holds the patient's display name on its first line and, on the
                ' second, text and a mobile number separated by a colon.
                If .Text <> "" Then
                    Dim s = .Text.Split(vbCr)
                    ' The display name is rebuilt in SQL: first and last name joined by a space
                    ' when Pet_Owner_SP is 0, the first name alone otherwise.
                    Sql = "select patientId,patient_doctor from PATIENT_DETAILS  " & _
                    "where IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname)  = ?"
                    State()
                    ' The shared command cannot execute while a reader is still open on it, so any
                    ' earlier reader is closed first.
                    If Not Dr.IsClosed Then Dr.Close()
                    cmd.CommandText = Sql
                    cmd.Parameters.Clear()
                    ' OleDb parameters are positional, so this single value fills the one ? with
                    ' the first cell line, trailing spaces removed.
                    cmd.Parameters.AddWithValue("?", s(0).ToString.TrimEnd)
                    Dr = cmd.ExecuteReader
                    cmd.Parameters.Clear()
                    Try
                        ' If several patients share the name, each row overwrites the previous
                        ' one, so the last row read wins.
                        While Dr.Read
                            pat_id = Dr("patientId")
                            DocID = Dr("patient_doctor")
                            frmAPP_Info.txtPatient.Text = s(0)
                            frmAPP_Info.patientId = pat_id
                            Dim Strin
                            ' Split(s(1)) throws when the cell has no second line. The empty Catch
                            ' then ends the loop with the id and name already set and the mobile
                            ' field untouched.
                            Strin = Split(s(1), ":")
                            frmAPP_Info.TxtMobile.Text = Strin(1)
                            frmAPP_Info.pPoss.Visible = False
                        End While
                    Catch ex As Exception
                    End Try
                    Dr.Close()
                    frmAPP_Info.cmdEdit.Enabled = True
                    frmAPP_Info.CmdFollow.Enabled = True
                    frmAPP_Info.CmdInvoice.Enabled = True
                    ' Save is disabled after FormValidate runs, so it stays off for an existing
                    ' patient whatever that call sets.
                    FormValidate(My.Forms.FrmAPP_Info)
                    My.Forms.FrmAPP_Info.cmdSave.Enabled = False
                End If
            End With

            Dim MyDate As Date = DtPicker.Value.ToShortDateString
            Dim theDay As Integer = MyDate.Day
            Dim theMonth As Integer = MyDate.Month
            Dim theYear As Integer = MyDate.Year
            Dim FirstMonthDay As Integer = 0
            Dim FirstMonth As Integer = 0
            Dim FirstMonthYear As Integer = 0
            If theMonth = 1 And theDay < 7 Then
                FirstMonthYear = theYear - 1
                FirstMonth = 12
                Select Case theDay - 1
                    Case 0 : FirstMonthDay = 26
                    Case 1 : FirstMonthDay = 27
                    Case 2 : FirstMonthDay = 28
                    Case 4 : FirstMonthDay = 29
                    Case 5 : FirstMonthDay = 31
                End Select
            Else
                FirstMonthYear = theYear
                FirstMonth = theMonth
                FirstMonthDay = theDay - 7
            End If

            Dim FromTemp As String = FirstMonth & "/" & FirstMonthDay & "/" & FirstMonthYear
            Dim ToTemp As String
            Dim Str As String = Format(DtPicker.Value, "dddd")
            Dim Col As Short
            With grd_Apps
                .Row = 0
                Dim m
                For m = 1 To .Cols - 1
                    .Col = m
                    If .Text = Str Then Col = .Col
                Next
            End With

            Dim bgColor As System.Drawing.Color
            With grd_Apps
                .Col = MoveCol
                .Row = MoveRow
                bgColor = .CellBackColor
            End With
            ' A cell painted in the HasInvoice color disables the invoice button that was just
            ' enabled.
            If bgColor = HasInvoice Then frmAPP_Info.CmdInvoice.Enabled = False

            ' Dates holds one day per grid column, index 0 for column 1, as filled by BuildGrid.
            frmAPP_Info.DtPicker.Value = Dates(MoveCol - 1)
            ' DocID now comes from the employee list, replacing patient_doctor from the name
            ' lookup.
            DocID = GetItemData(cmbDoctor, -1)
            SelectCombo(frmAPP_Info.cmbDoctor, DocID, "")
            Dim FromTemp1 As String
            ' Column 0 of the clicked row gives the slot start; column 0 of the next row gives its
            ' end.
            With grd_Apps
                .Col = 0
                FromTemp1 = .Text
                Try
                    .Row = .Row + 1
                    ToTemp = .Text
                    .Row = .Row - 1
                Catch ex As Exception
                    ToTemp = "Last"
                End Try
            End With
            frmAPP_Info.CmbFrom.Text = FromTemp1
            ' With no next row, the end is taken from the previous slot's length. For example, a
            ' 17:30 slot after 17:15 gives 15 minutes and an end of 17:45. The row steps up to
            ' read the earlier time and then back down.
            If ToTemp = "Last" Then
                grd_Apps.Row = grd_Apps.Row - 1
                Dim MyFTime As Date = FromTemp1
                Dim FromTime As Date = grd_Apps.Text
                Dim MyMinutes As Object = MyFTime - FromTime
                Dim NEWM As Object = MyFTime + MyMinutes
                ToTemp = Format(NEWM, "HH:mm")
                frmAPP_Info.CmbTo.Text = ToTemp
                grd_Apps.Row = grd_Apps.Row + 1
            Else
                frmAPP_Info.CmbTo.Text = ToTemp
            End If
            Dim AppId As Integer = 0
            ' For an Integer, Nothing equals 0, so this branch runs only when the name lookup
            ' found a patient.
            If pat_id <> Nothing Then
                State()
                If Not Dr.IsClosed Then Dr.Close()
                ' This is an exact match on doctor, patient, day and start time, and the four
                ' values must be added in this order. If several rows match, the last one read
                ' wins.
                cmd.CommandText = "Select * from appointments where  app_doctor=? and app_patientId=? and app_date_modified=? and app_time_from=CDate(?)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", DocID)
                cmd.Parameters.AddWithValue("?", pat_id)
                cmd.Parameters.AddWithValue("?", Dates(MoveCol - 1).Date)
                cmd.Parameters.AddWithValue("?", FromTemp1.Trim)
                Dr = cmd.ExecuteReader
                cmd.Parameters.Clear()
                Dim StatusIcon As Byte
                While Dr.Read
                    frmAPP_Info.AppID = Dr("appId")
                    AppId = Dr("appId")
                    Notes = IIf(IsDBNull(Dr("Notes")), " ", Dr("Notes"))
                    FromTemp1 = Format(Dr("app_time_from"), "HH:mm")
                    ToTemp = Format(Dr("app_time_to"), "HH:mm")
                    ' StatusIcon stays 0 when no row is read, so the status list then selects its
                    ' first entry.
                    StatusIcon = Dr("app_status")
                End While
                ' With no exact match, any appointment of this patient that day starting at or
                ' before the slot and ending after it is accepted. This covers slots inside a
                ' longer appointment. Rows come in start order, so the latest start wins.
                If AppId = 0 Then
                    State()
                    If Not Dr.IsClosed Then Dr.Close()
                    cmd.CommandText = "Select * from appointments where  app_doctor=? and app_patientId=? and app_date_modified=? and app_time_from<=CDate(?) and app_time_to>CDate(?) order by app_time_from"
                    cmd.Parameters.Clear()
                    ' The slot start is added twice, once for each CDate(?) in the fallback query.
                    ' This query sets only the form's AppID, not the local AppId.
                    cmd.Parameters.AddWithValue("?", DocID)
                    cmd.Parameters.AddWithValue("?", pat_id)
                    cmd.Parameters.AddWithValue("?", Dates(MoveCol - 1).Date)
                    cmd.Parameters.AddWithValue("?", FromTemp1.Trim)
                    cmd.Parameters.AddWithValue("?", FromTemp1.Trim)
                    Dr = cmd.ExecuteReader
                    cmd.Parameters.Clear()
                    While Dr.Read
                        frmAPP_Info.AppID = Dr("appId")
                        FromTemp1 = Format(Dr("app_time_from"), "HH:mm")
                        Notes = IIf(IsDBNull(Dr("Notes")), " ", Dr("Notes"))
                        ToTemp = Format(Dr("app_time_to"), "HH:mm")
                        StatusIcon = Dr("app_status")
                    End While
                End If
                ' The status list index is taken directly from app_status.
                frmAPP_Info.CmbStatus.SelectedIndex = StatusIcon
                frmAPP_Info.TxtNotes.Text = Notes
                Dr.Close()
                ' Times read from a found appointment replace the slot's own times, so a click
                ' inside a longer appointment shows its full range.
                frmAPP_Info.TXTFORM = FromTemp1
                frmAPP_Info.StrFrom = FromTemp1
                frmAPP_Info.Dt = frmAPP_Info.DtPicker.Value
                frmAPP_Info.CmbFrom.Text = FromTemp1
                frmAPP_Info.CmbTo.Text = ToTemp
                frmAPP_Info.TXTTO = ToTemp
                frmAPP_Info.ISEDIT = True
            Else
                ' ISEDIT is True only on the found-patient path; an empty slot sets it False.
                frmAPP_Info.ISEDIT = False
            End If
            PnlSearch.Visible = False
            PnlGraph.Visible = False
            PnlPrint.Visible = False
            PnlOptions.Visible = False
        Catch ex As Exception
            ' Any failure shows the full exception text, and the info form keeps whatever values
            ' it had reached.
            MsgBox(ex.ToString)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the header row for the selected employee and fills Dates with the seven days shown,
    ''' anchored on the day picked in DtPicker.
    ''' </summary>
    Private Sub BuildGrid()
        State()
        If Not Dr.IsClosed Then Dr.Close()
        cmd.CommandText = "Select * from EMPLOYEES where empId=?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", GetItemData(cmbDoctor, -1))
        Dr = cmd.ExecuteReader
        cmd.Parameters.Clear()
        ' The result of Read is not checked. With no employee row, reading Emp_StartDay throws,
        ' the empty Catch leaves Start at 0, and the week begins on Monday.
        Dr.Read()
        Dim Start As Integer
        Try
            Start = Dr("Emp_StartDay")
        Catch ex As Exception
        End Try
        With grd_Apps
            ' Cutting to one column before widening to eight drops the old day columns, so every
            ' header is rebuilt.
            .Rows = 2
            .Cols = 1
            .Rows = 2
            .Cols = 8
            Dim i
            For i = 0 To .Cols - 1
                .Row = 0
                .Col = i
                If i = 0 Then
                    .Text = "Timing"
                Else
                    ' Start counts from Monday as 0 and wraps from 6 back to 0, so Start 3 gives
                    ' Thursday through Wednesday across columns 1 to 7. A Start outside 0 to 6
                    ' leaves the day headers blank.
                    Select Case Start
                        Case 0 : .Text = "Monday"
                        Case 1 : .Text = "Tuesday"
                        Case 2 : .Text = "Wednesday"
                        Case 3 : .Text = "Thursday"
                        Case 4 : .Text = "Friday"
                        Case 5 : .Text = "Saturday"
                        Case 6 : .Text = "Sunday"
                    End Select
                    .CellForeColor = Color.Navy
                End If
                If i <> 0 Then
                    If Start = 6 Then
                        Start = 0
                    Else
                        Start = Start + 1
                    End If
                End If
                .WordWrap = True
                .CellAlignment = 3
            Next
            .AllowUserResizing = 3
        End With
        Dim j
        For j = 1 To 7
            grd_Apps.ColWidth(j) = 1680
        Next
        Dim Today As Date = DtPicker.Value
        ' Enum.GetName gives the English day name, which must equal a header text for the picked
        ' day to be found.
        Dim DayOfWeek As String = [Enum].GetName(GetType(System.DayOfWeek), Today.DayOfWeek)
        Dim DayOfWeekInt As Integer = Today.DayOfWeek
        Dim Description As String = ""
        Dim Col As Short
        With grd_Apps
            .Row = 0
            Dim K
            For K = 1 To .Cols - 1
                .Col = K
                Dim ColText As String = .Text
                If ColText = DayOfWeek Then
                    Col = .Col
                    Description = .Text
                    ' The picked day's column gets its date here first, because the Select below
                    ' counts every other day from it.
                    Dates(Col - 1) = Today
                    grd_Apps.Text = grd_Apps.Text & vbCr & "[" & Format(DtPicker.Value, DateFormate) & "]"
                    grd_Apps.RowHeight(0) = 500
                End If
            Next
        End With
        ' Each case sets Dates(k) to the picked day plus k − (Col − 1) days. For example, if the
        ' picked day is in column 3 (index 2), Dates(0) is two days earlier and Dates(6) four days
        ' later. When no header matched, Col is 0, no case runs, and Dates keeps its previous
        ' values.
        Select Case Col - 1
            Case 0
                Dates(0) = Dates(Col - 1).AddDays(0)
                Dates(1) = Dates(Col - 1).AddDays(1)
                Dates(2) = Dates(Col - 1).AddDays(2)
                Dates(3) = Dates(Col - 1).AddDays(3)
                Dates(4) = Dates(Col - 1).AddDays(4)
                Dates(5) = Dates(Col - 1).AddDays(5)
                Dates(6) = Dates(Col - 1).AddDays(6)
            Case 1
                Dates(0) = Dates(Col - 1).AddDays(-1)
                Dates(1) = Dates(Col - 1).AddDays(0)
                Dates(2) = Dates(Col - 1).AddDays(1)
                Dates(3) = Dates(Col - 1).AddDays(2)
                Dates(4) = Dates(Col - 1).AddDays(3)
                Dates(5) = Dates(Col - 1).AddDays(4)
                Dates(6) = Dates(Col - 1).AddDays(5)
            Case 2
                Dates(0) = Dates(Col - 1).AddDays(-2)
                Dates(1) = Dates(Col - 1).AddDays(-1)
                Dates(2) = Dates(Col - 1).AddDays(0)
                Dates(3) = Dates(Col - 1).AddDays(1)
                Dates(4) = Dates(Col - 1).AddDays(2)
                Dates(5) = Dates(Col - 1).AddDays(3)
                Dates(6) = Dates(Col - 1).AddDays(4)
            Case 3
                Dates(0) = Dates(Col - 1).AddDays(-3)
                Dates(1) = Dates(Col - 1).AddDays(-2)
                Dates(2) = Dates(Col - 1).AddDays(-1)
                Dates(3) = Dates(Col - 1).AddDays(0)
                Dates(4) = Dates(Col - 1).AddDays(1)
                Dates(5) = Dates(Col - 1).AddDays(2)
                Dates(6) = Dates(Col - 1).AddDays(3)
            Case 4
                Dates(0) = Dates(Col - 1).AddDays(-4)
                Dates(1) = Dates(Col - 1).AddDays(-3)
                Dates(2) = Dates(Col - 1).AddDays(-2)
                Dates(3) = Dates(Col - 1).AddDays(-1)
                Dates(4) = Dates(Col - 1).AddDays(0)
                Dates(5) = Dates(Col - 1).AddDays(1)
                Dates(6) = Dates(Col - 1).AddDays(2)
            Case 5
                Dates(0) = Dates(Col - 1).AddDays(-5)
                Dates(1) = Dates(Col - 1).AddDays(-4)
                Dates(2) = Dates(Col - 1).AddDays(-3)
                Dates(3) = Dates(Col - 1).AddDays(-2)
                Dates(4) = Dates(Col - 1).AddDays(-1)
                Dates(5) = Dates(Col - 1).AddDays(0)
                Dates(6) = Dates(Col - 1).AddDays(1)
            Case 6
                Dates(0) = Dates(Col - 1).AddDays(-6)
                Dates(1) = Dates(Col - 1).AddDays(-5)
                Dates(2) = Dates(Col - 1).AddDays(-4)
                Dates(3) = Dates(Col - 1).AddDays(-3)
                Dates(4) = Dates(Col - 1).AddDays(-2)
                Dates(5) = Dates(Col - 1).AddDays(-1)
                Dates(6) = Dates(Col - 1).AddDays(0)
        End Select
        With grd_Apps
            .Row = 0
            Dim i
            ' .Col still holds 7 from the search loop, so this covers all seven day columns. The
            ' picked column already shows its date and is skipped.
            For i = 1 To .Col
                If i = Col Then
                Else
                    .Col = i
                    .Text = .Text & vbCr & "[" & Format(Dates(i - 1), DateFormate) & "]"
                End If
            Next
        End With
        With Me.grd_Apps
            .Row = 0
            .Col = Col
            .CellBackColor = Color.Wheat
            ' CLN and ThisCol both record the picked day's column.
            CLN = Col
        End With
        ' The range pickers are set to the first and last day shown in the grid.
        DTFrom.Value = Dates(0)
        DtTo.Value = Dates(6)
        grd_Apps.ColWidth(0) = 800
        ThisCol = Col

    End Sub


End Class
