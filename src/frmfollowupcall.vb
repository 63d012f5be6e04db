''' <summary>
''' Keeps a list of follow-up calls for one date and lets the user add, change, delete and print
''' them, each call linking a customer to an employee. gridfollowups rebuilds the main grid from the
''' date picker, the employee combo and SepatientId, and runs after load, after each date or
''' employee change, after each save, edit or delete, and after a customer pick. Typing in TextBox1
''' runs SearchCustomers, which shows matches in Panel2; clicking a match sets ptid. Clicking a
''' follow-up row loads folloid, ptid and docid, which the edit and delete buttons act on, and
''' ClearFrm returns the form to add mode. Every query reuses the same cmd, ad and ds objects, so a
''' method that fills ds first clears its tables.
''' </summary>
Public Class frmfollowupcall
    ''' <summary>
    ''' Customer id written by save and edit. It is set by a follow-up row click or a customer pick,
    ''' and reset to 0 by every TextBox1 change, so a retyped name must be picked again.
    ''' </summary>
    Dim ptid As Integer
    ''' <summary>
    ''' Employee id written by save and edit, taken from the combo or from a clicked row. Save and
    ''' edit refuse a 0.
    ''' </summary>
    Dim docid As Integer

    Dim selstr As String
    ''' <summary>
    ''' follow_id of the clicked row. 0 means no row is loaded, which edit and delete test with "=
    ''' Nothing" because Nothing for an Integer is 0.
    ''' </summary>
    Dim folloid As Integer
    ''' <summary>
    ''' Copy of the picked customer's id. SearchCustomers and ClearFrm clear it; save and edit read
    ''' ptid instead.
    ''' </summary>
    Dim patientId As Integer
    ''' <summary>
    ''' When nonzero, gridfollowups shows only this customer's calls.
    ''' </summary>
    Dim SepatientId As Integer
    Private Sub frmfollowupcall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyFormat(Dtdate)
        cmdClear.BackColor = colors.cmd_clear
        cmdsave.BackColor = colors.cmd_save
        cmdedit.BackColor = colors.cmd_edit
        cmdclose.BackColor = colors.cmd_close
        cmddelete.BackColor = colors.cmd_delete
        cmdprint.BackColor = colors.cmd_print

        cmbdoctor.Items.Clear()
        ' Employees with designation 2 are left out, as are ids outside All_Doctors. Index 0 of
        ' this combo is treated by gridfollowups and ClearFrm as "no employee".
        LoadCombo(cmbdoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 and empId in (" & All_Doctors & ") order by emp_firstname", "-Select-", 0)
        gridfollowups()
        FormValidate(Me)
        ' dttime holds a full date and time but shows only the time. Save compares its whole value
        ' with Date.Now.
        dttime.Value = Date.Now
        dttime.Format = DateTimePickerFormat.Time
        ApplyFormat(Dtdate)
        ' Setting these fires SelectedIndexChanged and so SearchCustomers. While TextBox1 is empty, that
        ' only clears patientId.
        cmbpn.SelectedIndex = 1
        cmbrec.SelectedIndex = 1
    End Sub
    ''' <summary>
    ''' Rebuilds gridfollowup for the date in Dtdate. Both the employee and the customer's own
    ''' doctor must be in All_Doctors, and the optional customer and employee filters are ANDed onto
    ''' the end.
    ''' </summary>
    Private Sub gridfollowups()
        State()
        ' ds is shared with the customer search, so every table is dropped before the fill.
        ' Without this the grid would bind to a stale table.
        ds.Tables.Clear()
        Dim filter As String = ""
        ' Example: SepatientId 0 and employee code 7 selected give filter " and
        ' followup_call.follow_doctorid = 7".
        If SepatientId <> 0 Then
            filter = " and followup_call.follow_patientid = " & SepatientId
        End If
        If cmbdoctor.SelectedIndex <> 0 Then
            If filter = "" Then
                filter = " and followup_call.follow_doctorid = " & GetItemData(cmbdoctor, -1)
            Else
                filter = filter + " and followup_call.follow_doctorid = " & GetItemData(cmbdoctor, -1)
            End If
        End If


        Dim todate As String
        todate = Dtdate.Value.ToShortDateString
        todate = todate & " 00:00:00"


        Sql = "SELECT followup_call.follow_id, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS name, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Employee, followup_call.follow_date, followup_call" & _
        ".follow_time, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_phone,followup_call.follow_Notes FROM (followup_call INNER JOIN PATIENT_DETAILS ON followup_call.follow_patientid = PATIENT_DETAILS.patientId) INNER JOIN EMPLOYEES ON followup_call.follow_doctorid = EMPLOYEES.empId "

        ' The date literal is written month-first with invariant separators, which is how the
        ' database reads a # date literal.
        cmd.CommandText = Sql & " where EMPLOYEES.empId in (" & All_Doctors & ") and PATIENT_DETAILS.patient_doctor in (" & All_Doctors & ") and follow_date=#" & Dtdate.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# " & filter
        ad.SelectCommand = cmd
        ad.Fill(ds, "followup_call")
        gridfollowup.DataSource = ds.Tables.Item("followup_call")
        ' Column indexes follow the SELECT order: 0 follow_id (hidden), 1 customer, 2 employee, 3
        ' date, 4 time, 5 mobile, 6 phone, 7 notes.
        With gridfollowup
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer"
            .Columns(2).HeaderCell.Value = "Employee"
            .Columns(3).HeaderCell.Value = "Date"
            .Columns(3).DefaultCellStyle.Format = DateFormate
            .Columns(4).HeaderCell.Value = "Follow Up Time"
            .Columns(4).DefaultCellStyle.Format = "t"
            .Columns(5).HeaderCell.Value = "Mobile"
            .Columns(6).HeaderCell.Value = "Phone"
            .Columns(7).HeaderCell.Value = "Notes"

        End With

    End Sub

    ''' <summary>
    ''' Copies the clicked row into the editors, then reads the record again by follow_id to get the
    ''' customer and employee ids, which the grid does not carry.
    ''' </summary>
    Private Sub gridfollowup_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridfollowup.CellClick
        Try
            With gridfollowup
                Dim row As Short
                row = .CurrentCell.RowIndex
                ' Column 0 is the hidden follow_id.
                folloid = .Rows(row).Cells(0).Value.ToString
                ' Setting the date fires Dtdate_ValueChanged, which queries the grid again for
                ' that date.
                Dtdate.Value = .Rows(row).Cells(3).Value
                dttime.Value = .Rows(row).Cells(4).Value.ToString
                txtNotes.Text = .Rows(row).Cells(7).Value.ToString
                ' This assignment fires TextChanged, which zeroes ptid and shows the search panel.
                ' The panel is hidden below, and ptid is set again from the record.
                TextBox1.Text = .Rows(row).Cells(1).Value.ToString

            End With
            Panel2.Visible = False
            State()
            ' The shared reader is closed before cmd runs a new reader.
            Dr.Close()
            cmd.CommandText = "select * from followup_call where follow_id=" & folloid
            Dr = cmd.ExecuteReader
            Dr.Read()
            ptid = Dr("follow_patientid")
            docid = Dr("follow_doctorid")
            patientId = ptid
            ' If SelectCombo changes the selection, cmbdoctor_SelectedIndexChanged also runs,
            ' setting docid from the combo and reloading the grid.
            SelectCombo(cmbdoctor, docid, "")
        Catch ex As Exception

        End Try

        FormValidate(Me)
        ' A loaded record must be changed through edit; disabling save stops it from being
        ' inserted a second time.
        cmdsave.Enabled = False
        dttime.Format = DateTimePickerFormat.Time

    End Sub

    Private Sub cmbdoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdoctor.SelectedIndexChanged
        ' docid is whatever GetItemData returns for the current item, so moving back to "-Select-"
        ' can leave save and edit blocked.
        docid = GetItemData(cmbdoctor, -1)
        gridfollowups()
    End Sub

    ''' <summary>
    ''' The checks run in order: field validation, module licence, date and time not in the past,
    ''' both ids chosen. Only then is the insert run.
    ''' </summary>
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Dim txtValid As Boolean = True
        txtValid = TextValidation(Me)
        If txtValid = False Then
            Exit Sub
        End If
        If MoSch.Access_Follow = False Then

            Dim ans As Boolean = MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", vbYesNo + vbInformation + vbApplicationModal, Company) = vbYes
            If ans = True Then

                Try
                    Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", vbCritical + vbApplicationModal, Company)
                End Try
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        ' Only a date that equals Date.Today gets the time check. For example, today at 09:00 is
        ' rejected when the clock reads 10:30.
        If Dtdate.Value < Date.Today Then
            MsgBox("Cannot enter date befor today", vbInformation, msgTitle)

            Exit Sub
        ElseIf Dtdate.Value = Date.Today Then
            If dttime.Value < Date.Now Then
                MsgBox("Cannot enter time befor now", vbInformation, msgTitle)

                Exit Sub

            End If
        End If
        If ptid = 0 Or docid = 0 Then
            MsgBox("Please select the customer from the list and the employee", vbInformation, msgTitle)
            Exit Sub
        End If

        State()
        selstr = "insert into followup_call(follow_patientid,follow_doctorid,follow_date,follow_time,follow_notes) "
        ' The ids, date and time are written into the SQL text. The notes go through the
        ' positional "?" parameter, so quotes in them need no escaping.
        selstr = selstr & "values(" & ptid & "," & docid & ",'" & Format(Dtdate.Value, LocalFormat) & "','" & dttime.Value.ToShortTimeString & "',?)"
        cmd.CommandText = selstr
        ' cmd is shared, so leftover parameters are removed before the one for "?" is added. The
        ' clear afterwards keeps it away from later queries.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@follow_notes", txtNotes.Text)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        State()
        gridfollowups()
        ClearFrm()
    End Sub

    ''' <summary>
    ''' Runs the same gates as save, and also requires a loaded row (folloid). It then overwrites
    ''' every field of that record.
    ''' </summary>
    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        Dim txtValid As Boolean = True
        txtValid = TextValidation(Me)
        If txtValid = False Then

            Exit Sub
        End If
        If MoSch.Access_Follow = False Then
            Dim ans As Boolean = MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", vbYesNo + vbInformation + vbApplicationModal, Company) = vbYes
            If ans = True Then

                Try
                    Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", vbCritical + vbApplicationModal, Company)
                End Try
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        If folloid = Nothing Then
            Exit Sub
        End If

        If Dtdate.Value < Date.Today Then
            MsgBox("Cannot enter date befor today", vbInformation, msgTitle)

            Exit Sub
        ElseIf Dtdate.Value = Date.Today Then
            dttime.Format = DateTimePickerFormat.Time
            ' Only the short time strings are compared, so seconds drop out. At 10:30:45, a picker
            ' value of 10:30:10 passes because both sides become 10:30.
            Dim time As Object = dttime.Value.ToShortTimeString
            Dim nowtime As Object = Date.Now.ToShortTimeString
            If CDate(time) < CDate(nowtime) Then
                ' Marks dttime with the message; ClearFrm's Err.Clear removes the mark.
                Err.SetError(dttime, "Cannot enter time befor now")
                MsgBox("Cannot enter time befor now", vbInformation, msgTitle)

                Exit Sub
            End If
        End If
        If ptid = 0 Or docid = 0 Then
            MsgBox("Please select the customer from the list and the employee", vbInformation, msgTitle)
            Exit Sub
        End If

        State()
        ' ptid comes from the last row click or customer pick (a changed name clears it), docid
        ' from the last row click or employee change.
        Sql = "update followup_call set follow_date='" & Format(Dtdate.Value, LocalFormat) & "',follow_time='" & dttime.Value.ToShortTimeString & "',follow_patientid=" & ptid & ",follow_doctorid =" & docid & ",follow_Notes=? where follow_id=" & folloid
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        ' A space is always added to the notes, so an empty notes box stores one space.
        cmd.Parameters.AddWithValue("@follow_notes", txtNotes.Text & " ")
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)
        gridfollowups()
        ClearFrm()
    End Sub

    ''' <summary>
    ''' Needs a row loaded by a click. The record is deleted only after the user answers Yes, and no
    ''' date check applies.
    ''' </summary>
    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        If folloid = Nothing Then
            Exit Sub
        End If
        Dim ans As Boolean
        ans = MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes
        If ans = True Then
            State()
            Sql = "delete from followup_call where follow_id=" & folloid
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)
            gridfollowups()
            ClearFrm()
        Else
            Exit Sub
        End If

    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns the form to add mode: no loaded row, no customer, today's date, the current time,
    ''' save on and edit off.
    ''' </summary>
    Private Sub ClearFrm()
        ApplyFormat(Dtdate)
        patientId = Nothing
        folloid = 0
        ' Clearing the text fires TextChanged. SearchCustomers then clears patientId and returns without
        ' showing the panel.
        TextBox1.Text = ""
        Panel2.Visible = False
        ' This fires cmbdoctor_SelectedIndexChanged, and the date change below fires
        ' Dtdate_ValueChanged, so the grid may be queried more than once here.
        cmbdoctor.SelectedIndex = 0
        Dtdate.Value = Date.Today
        dttime.Value = Date.Now
        txtNotes.Text = ""
        CheckBox1.Checked = False
        cmdsave.Enabled = True
        FormValidate(Me)
        cmdedit.Enabled = False
        dttime.Value = Date.Now
        dttime.Format = DateTimePickerFormat.Time
        ApplyFormat(Dtdate)
        Err.Clear()

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearFrm()
    End Sub

    ''' <summary>
    ''' Rebuilds the reminder_follow view for the date in Dtdate, then opens frmReport with report
    ''' type remind_follow.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click

        Cursor = Cursors.WaitCursor
        ReportState()
        Gs_SelectionFormula = ""

        Try
            State()
            ' The drop fails when the view does not exist yet; that failure is ignored so the
            ' create below still runs.
            cmd.CommandText = "Drop View reminder_follow"
            cmd.ExecuteNonQuery()


        Catch ex As Exception
        End Try
        State()

        ' Unlike the grid, the view ignores the employee combo and the customer filter and also
        ' selects patient_email. It keeps only employees in All_Doctors and the chosen date.
        Sql = "create view reminder_follow as SELECT followup_call.follow_id,IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS name, EMPLOYEES.emp_firstname+ ' ' + EMPLOYEES.emp_lastname as Employee, followup_call.follow_date, followup_call.follow_time,PATIENT_DETAILS.patient_mobile,PATIENT_DETAILS.patient_phone,PATIENT_DETAILS.patient_email,followup_call.follow_notes FROM (followup_call " & _
                                    " INNER JOIN PATIENT_DETAILS " & _
                                    " ON PATIENT_DETAILS.patientId = followup_call.follow_patientid) INNER JOIN EMPLOYEES ON EMPLOYEES.empId = followup_call.follow_doctorid where follow_doctorid in (" & All_Doctors & ") and follow_date=# " & Dtdate.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        Gs_SelectionFormula = ""
        Gd_Report = ReportsType.remind_follow
        frmReport.Show()

        Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Every date change queries the grid again, including changes made from code in ClearFrm and
    ''' in the row click.
    ''' </summary>
    Private Sub Dtdate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dtdate.ValueChanged
        gridfollowups()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Closes the match list without picking a customer, so ptid stays 0.
        Panel2.Visible = False
    End Sub


    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' A changed name no longer names the picked customer.
        ptid = 0
        SearchCustomers()
    End Sub
    ''' <summary>
    ''' Empty text clears patientId and returns before the panel is shown. Otherwise PatientSearch
    ''' gets the number flag, both mode indexes and the trimmed text.
    ''' </summary>
    Private Sub SearchCustomers()
        Dim be As Boolean = False
        Try
            If Trim(TextBox1.Text) = "" Then
                patientId = Nothing
                Dim dn = patientId
                Exit Sub
            End If
            ' Example: "0551" counts as numeric and "Sam" does not, so PatientSearch is told which
            ' kind of search to run.
            be = IsNumeric(Trim(TextBox1.Text))
            DataGridView1.DataSource = PatientSearch(be, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(TextBox1.Text))
            With Me.DataGridView1
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Customer"
                .Columns(4).HeaderCell.Value = "Mobile"
                .Columns(3).Visible = False
                .Columns(2).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False
            End With
        Catch ex As Exception
        End Try
        DataGridView1.Visible = True
        Panel2.Visible = True
        PictureBox1.Visible = True
    End Sub
    ''' <summary>
    ''' N chooses a mobile-number prefix search when true and a first- or last-name prefix search
    ''' when false. Both keep only customers whose doctor is in Doctors_Ava.allEmp.
    ''' </summary>
    Private Sub subGridPatient(ByVal N As Boolean)
        Dim filter As String = ""

        If N Then

            If Trim(TextBox1.Text) <> "" Then
                If filter = "" Then
                    ' Single quotes are doubled for the SQL literal. Example: "O'Neil" becomes
                    ' "O''Neil%", so the prefix match works.
                    filter = "(patient_Details.patient_mobile like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"
                Else
                    filter = " and (patient_Details.patient_mobile like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"
                End If
            End If
        Else
            If Trim(TextBox1.Text) <> "" Then
                If filter = "" Then
                    filter = "(PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"
                Else
                    filter = " and (PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"
                End If
            End If
        End If
        State()
        ds.Tables.Clear()
        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"
        If filter <> "" Then
            ' The GROUP BY lists every selected column, so identical rows collapse into one.
            Sql = Sql + " where (" & filter & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql = Sql + " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        DataGridView1.DataSource = ds.Tables.Item("PATIENT_DETAILS")
        ' The column layout matches SearchCustomers: only the name (1) and mobile (4) stay
        ' visible.
        With Me.DataGridView1
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            With DataGridView1
                Dim row As Integer = .CurrentCell.RowIndex
                ' Column 0 is the hidden patientId.
                patientId = .Rows(row).Cells(0).Value
                TextBox1.Text = .Rows(row).Cells(1).Value.ToString
                cmdsave.Enabled = True
            End With
            ' This must come after the TextBox1 assignment, whose TextChanged zeroes ptid.
            ptid = patientId
            ' The grid is reloaded for the current date and employee; SepatientId is left as it
            ' was.
            Me.gridfollowups()
            ' This must stay after the TextBox1.Text assignment above. That assignment fires
            ' TextChanged, which runs SearchCustomers and shows the panel again.
            Panel2.Visible = False
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' The search mode changed, so the matches are run again with the current text.
    ''' </summary>
    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        SearchCustomers()
    End Sub

    ''' <summary>
    ''' Runs the search again with the new cmbrec index; with an empty TextBox1 this only clears
    ''' patientId.
    ''' </summary>
    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        SearchCustomers()
    End Sub



End Class
