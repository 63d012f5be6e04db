' Keeps reminder events with a name, notes, date, time and an option code, and lets the user save,
' edit, delete and print them. The grid also works as a live search. Each change to the name,
' notes, date picker or option radio buttons calls gridevents, which queries the events on the
' picked date and filters them by the typed text and the option. Clicking a grid row loads it into
' the fields and stores its id in ev_id, which Edit and Delete then act on. While those fields are
' being set, loading_row stops the grid from refreshing. After each save, edit or delete, clearMe
' resets the fields and the grid is rebuilt.
Option Explicit On
Public Class FrmEvents
    ''' <summary>
    ''' Option code for the event: RDDaily sets 1, RDMonth 2, RDweak 3, RDYear 4 and RDOntime 5. It
    ''' is saved with the event and also filters the grid. It is 0 until a radio handler or clearMe
    ''' sets it, and gridevents adds no option filter while it is 0.
    ''' </summary>
    Dim alarm_option As Integer
    ''' <summary>
    ''' evid of the last grid row clicked, read from column 0, which Edit and Delete target. It is 0
    ''' until a row is clicked, and Delete does nothing while it is 0.
    ''' </summary>
    Dim ev_id As Integer
    ''' <summary>
    ''' True while CellClick loads the picked row into the fields, so their change handlers do not
    ''' refill the grid under it.
    ''' </summary>
    Dim loading_row As Boolean


    Private Sub FrmEvents_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyFormat(DtPicker)
        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        CmdEdit.BackColor = colors.cmd_edit
        CmdDelete.BackColor = colors.cmd_delete
        cmdprint.BackColor = colors.cmd_print

        FormValidate(Me)
        ' Edit and Delete stay disabled until a grid row is picked.
        CmdEdit.Enabled = False
        CmdDelete.Enabled = False
        gridevents()
        ' clearMe sets the fields to today with option 5, and each field change it makes fires a
        ' handler that refreshes the grid again.
        clearMe()
    End Sub

    Private Sub RDDaily_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDDaily.CheckedChanged
        ' Stores option 1 both for saving and as the grid filter.
        alarm_option = 1
        gridevents()
    End Sub

    Private Sub RDMonth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDMonth.CheckedChanged
        alarm_option = 2
        gridevents()
    End Sub

    Private Sub RDweak_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDweak.CheckedChanged
        alarm_option = 3
        gridevents()
    End Sub

    Private Sub RDYear_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDYear.CheckedChanged
        alarm_option = 4
        gridevents()
    End Sub

    ''' <summary>
    ''' Bound to cmdClear, not an add button: it resets the form and refreshes the grid.
    ''' </summary>
    Private Sub CmdAddevent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearMe()
        gridevents()
    End Sub

    Private Sub CmdSaveevent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Without Access_Events nothing is saved; the user may instead open the upgrade page in
        ' the browser, and a failure to start it is reported as a connection error.
        If Not MoSch.Access_Events Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    Dim strURL As String = "http://www.upgrade-vendor.example/upgrade/upgrade_page.asp"
                    Process.Start(strURL)
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
            Exit Sub
        End If
        ' Name and notes are both required. The first blank one gets an error marker and the
        ' method returns before any write.
        If TxtName.Text = "" Then
            Err.SetError(TxtName, "Cannot leave this Field blank")
            Exit Sub
        End If
        If TxtNotes.Text = "" Then
            Err.SetError(TxtNotes, "Cannot leave this Field blank")
            Exit Sub
        End If

        State()
        ' The two ? placeholders are positional, so the parameters must be added in the same
        ' order: name, then notes. Date and time are written as the pickers' short date and short
        ' time text.
        Sql = "insert into events(ev_name,ev_alarm_date ,ev_alarm_time,ev_alarm_option,ev_notes,empid)values(?,'" & DtPicker.Value.ToShortDateString & "','" & DtPTime.Value.ToShortTimeString & "'," & alarm_option & ",?," & EmpId & ")"
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@ev_name", TxtName.Text)
        cmd.Parameters.AddWithValue("@ev_notes", TxtNotes.Text)
        cmd.ExecuteNonQuery()
        ' Clearing the parameters again keeps them from being carried into the next query that
        ' uses the shared command.
        cmd.Parameters.Clear()
        MsgBox(msgSuccess, , msgSuccess)
        clearMe()
        gridevents()
    End Sub
    ''' <summary>
    ''' Resets the form to a blank option-5 event for today. Save is enabled and Edit and Delete are
    ''' disabled, set after FormValidate so they are the final states.
    ''' </summary>
    Private Sub clearMe()
        TxtName.Text = ""
        TxtNotes.Text = ""
        DtPicker.Value = Date.Today
        DtPTime.Value = Date.Now
        alarm_option = 5
        RDOntime.Checked = True
        cmdSave.Enabled = True
        FormValidate(Me)
        CmdEdit.Enabled = False
        CmdDelete.Enabled = False
        Err.Clear()
        'a don't remove code
        DtPTime.Format = DateTimePickerFormat.Custom
        DtPTime.CustomFormat = "hh:mm tt"
        DtPTime.Value = Date.Now
        DtPTime.Format = DateTimePickerFormat.Time
        'End a
        ApplyFormat(DtPicker)
    End Sub

    Private Sub RDOntime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDOntime.CheckedChanged
        alarm_option = 5
        gridevents()
    End Sub

    ''' <summary>
    ''' Cells are read by position in gridevents' select order: 0 evid, 1 name, 2 date, 3 time, 4
    ''' option, 5 notes.
    ''' </summary>
    Private Sub gridevent_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridevent.CellClick
        Try
            Dim row As Int16

            loading_row = True
            With gridevent
                row = .CurrentCell.RowIndex
                ' On the blank new row, Value is Nothing, so ToString throws here and control goes
                ' to the Catch.
                ev_id = .Rows(row).Cells(0).Value.ToString
                ' Setting TxtName, TxtNotes and DtPicker raises their change handlers; loading_row
                ' keeps them from rebinding the grid while this row is still being read.
                TxtName.Text = .Rows(row).Cells(1).Value.ToString
                TxtNotes.Text = .Rows(row).Cells(5).Value.ToString
                DtPicker.Value = .Rows(row).Cells(2).Value
                'a don't remove code
                DtPTime.Format = DateTimePickerFormat.Custom
                DtPTime.CustomFormat = "hh:mm tt"
                DtPTime.Value = .Rows(row).Cells(3).Value
                DtPTime.Format = DateTimePickerFormat.Time
                'End a
                alarm_option = .Rows(row).Cells(4).Value.ToString

                If alarm_option = 1 Then
                    RDDaily.Checked = True
                ElseIf alarm_option = 2 Then
                    RDMonth.Checked = True
                ElseIf alarm_option = 3 Then
                    RDweak.Checked = True
                ElseIf alarm_option = 4 Then
                    RDYear.Checked = True
                ElseIf alarm_option = 5 Then
                    RDOntime.Checked = True
                End If

            End With
            State()
            Dr.Close()
            cmd.CommandText = "select * from events where empid=" & EmpId
            Dr = cmd.ExecuteReader
            Dr.Read()
        Catch ex As Exception
            Exit Sub
        Finally
            loading_row = False
        End Try
        ' These run only when the row loaded, so a failed load (the blank new row, an empty grid)
        ' leaves Edit and Delete as they were. They also run after FormValidate(Me), so these
        ' states are the final ones.
        CmdEdit.Enabled = True
        CmdDelete.Enabled = True
        FormValidate(Me)
        ' Save stays disabled until clearMe runs, so a loaded event can only be edited or deleted.
        cmdSave.Enabled = False
        'a don't remove code
        DtPTime.Format = DateTimePickerFormat.Custom
        DtPTime.CustomFormat = "hh:mm tt"
        DtPTime.Format = DateTimePickerFormat.Time
        'End a
    End Sub

    Private Sub CmdEditevent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEdit.Click
        ' Same access gate and required-field checks as Save.
        If Not MoSch.Access_Events Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    Dim strURL As String = "http://www.upgrade-vendor.example/upgrade/upgrade_page.asp"
                    Process.Start(strURL)
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
            Exit Sub
        End If
        If TxtName.Text = "" Then
            Err.SetError(TxtName, "Cannot leave this Field blank")
            Exit Sub
        End If
        If TxtNotes.Text = "" Then
            Err.SetError(TxtNotes, "Cannot leave this Field blank")
            Exit Sub
        End If

        State()
        ' Here the date is written with Format(..., LocalFormat) rather than as a short date, the
        ' option is quoted as text, and the row is chosen by ev_id.
        Sql = "update events set ev_name=?,ev_notes=?,ev_alarm_date  ='" & Format(DtPicker.Value, LocalFormat) & "',ev_alarm_time ='" & DtPTime.Value.ToShortTimeString & "',ev_alarm_option ='" & alarm_option & "' where evid=" & ev_id
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@ev_name", TxtName.Text)
        cmd.Parameters.AddWithValue("@ev_notes", TxtNotes.Text)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        MsgBox(msgEdited, , msgTitle)
        clearMe()
        gridevents()
    End Sub

    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        ' An ev_id of 0 means no row has been picked yet, so there is nothing to delete.
        If ev_id = 0 Then Exit Sub
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            State()
            Sql = "delete from events where evId=" & ev_id
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, , msgTitle)
            clearMe()
            gridevents()
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Lists the events on the picked date for the employees in All_Doctors. Name and notes add
    ''' prefix LIKE filters, using the trimmed text plus "%", and a nonzero option adds an equality
    ''' filter. For example, name "MEET", empty notes and option 5 give " and ev_name like ? and
    ''' ev_alarm_option=5" with one parameter, "MEET%".
    ''' </summary>
    Private Sub gridevents()
        ' Returns at once while CellClick loads a row, so the grid is not rebound under the row
        ' being read.
        If loading_row Then Exit Sub
        State()

        ' The tables are dropped so that Fill builds a fresh events table instead of merging rows
        ' into the old one.
        ds.Tables.Clear()
        Dim str As String = ""

        If Trim(TxtName.Text) <> "" Then
            str = " and ev_name like ?"

        End If
        If Trim(TxtNotes.Text) <> "" Then
            If str = "" Then
                str = " and ev_notes like ?"

            Else
                str = str & " and ev_notes like ?"

            End If
        End If

        Dim strdate As String = DtPicker.Value.ToShortDateString
        strdate = strdate + " 00:00:00"
        If alarm_option <> 0 Then
            If str = "" Then
                str = " and ev_alarm_option=" & alarm_option
            Else
                str = str & " and ev_alarm_option=" & alarm_option
            End If

        End If
        Sql = "SELECT evid,ev_name,ev_alarm_date ,ev_alarm_time,ev_alarm_option,ev_notes,empid from events "

        ' Formatting the date as MM/dd/yyyy with the invariant culture keeps the #date# literal
        ' the same whatever the machine's regional date format.
        cmd.CommandText = Sql & " where empId in (" & All_Doctors & ") and ev_alarm_date=#" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# " & str
        cmd.Parameters.Clear()
        ' Parameters are added name first, then notes, which matches the order of the ? marks in
        ' str.
        If Trim(TxtName.Text) <> "" Then cmd.Parameters.AddWithValue("@ev_name", Trim(TxtName.Text) & "%")
        If Trim(TxtNotes.Text) <> "" Then cmd.Parameters.AddWithValue("@ev_notes", Trim(TxtNotes.Text) & "%")
        ad.SelectCommand = cmd
        ad.Fill(ds, "events")
        cmd.Parameters.Clear()
        gridevent.DataSource = ds.Tables("events")
        With gridevent
            ' Column indices follow the select list. Columns 0 (evid), 4 (option) and 6 (empid)
            ' are hidden, but CellClick still reads cells 0 and 4 by index.
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value() = "EventName"
            .Columns(2).HeaderCell.Value() = "Date"
            .Columns(2).DefaultCellStyle.Format = DateFormate
            .Columns(3).HeaderCell.Value() = "Time"
            .Columns(3).DefaultCellStyle.Format = "t"
            .Columns(5).HeaderCell.Value() = "Notes"
            .Columns(4).Visible = False
            .Columns(6).Visible = False
        End With
    End Sub

    Private Sub TxtName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtName.Leave
        ' Writing the converted text back raises TextChanged, so leaving the field also refreshes
        ' the grid.
        TxtName.Text = upper(TxtName.Text)
    End Sub
    Private Sub TxtNotes_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtNotes.Leave
        TxtNotes.Text = upper(TxtNotes.Text)
    End Sub

    Private Sub cmd_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        ReportState()
        Me.Cursor = Cursors.WaitCursor
        Gs_SelectionFormula = ""
        ' Limits the remind_event report to events on the picked date before frmReport is shown.
        Gs_SelectionFormula = "{events.ev_alarm_date}=#" & DtPicker.Value & "#"
        Gd_Report = ReportsType.remind_event
        My.Forms.frmReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TxtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtName.TextChanged
        ' The grid is filtered again on every keystroke in the name or notes field.
        gridevents()
    End Sub

    Private Sub TxtNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtNotes.TextChanged
        gridevents()
    End Sub

    Private Sub DtPicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtPicker.ValueChanged
        ' A new date shows that day's events, still filtered by name, notes and option.
        gridevents()
    End Sub
End Class
