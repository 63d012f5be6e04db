' Maintains holiday records on the doctor form and hosts its doctor search popup and designation
' add/delete controls. HolidaysGrid lists the ten highest-ID Holidays rows. Clicking a row copies
' it into the editor and sets HolidayId, which the edit and delete buttons act on. Save, edit,
' delete and clear all end in ClearHoliday, which resets the editor and reloads the grid. ApplyTo
' holds the item data of the checked clbDoctors entries as a comma-terminated list, and Options
' stores 1, 2 or 3 for the Normal, Month or Year radio button.
Partial Public Class frmDoctorStuff
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by save and edit from the radio buttons; if none is checked it keeps the value from the
    ''' previous save or edit.
    ''' </summary>
    Dim Options As Integer

#Region "Holidays"
    ''' <summary>
    ''' Column indexes below follow the Holidays table order that the cell click also relies on: 0
    ''' id, 1 name, 2 from date, 3 to date, 4 ApplyTo list, 5 Options code.
    ''' </summary>
    Private Sub HolidaysGrid()
        State()
        ' Dropping the old Holidays table first means the grid shows only the rows of this query,
        ' not rows left from an earlier load.
        If ds.Tables.Contains("Holidays") Then ds.Tables.Remove("Holidays")
        cmd.CommandText = (("select Top 10 * from Holidays" & " Order By ID DESC"))
        ad.SelectCommand = cmd
        ad.Fill(ds, "Holidays")
        GrdHolidays.DataSource = ds.Tables("Holidays")
        With GrdHolidays
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Holiday Name"
            .Columns(2).HeaderCell.Value = "Date From"
            .Columns(2).DefaultCellStyle.Format = DateFormate
            .Columns(3).HeaderCell.Value = "Date To"
            .Columns(3).DefaultCellStyle.Format = DateFormate
            .Columns(4).Visible = False
            .Columns(5).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Any failure, such as a missing or null cell value, is swallowed, so the editor can be left
    ''' partly filled from the clicked row.
    ''' </summary>
    Private Sub GrdHolidays_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdHolidays.CellClick
        Try
            With GrdHolidays
                Dim Row As Int16 = .CurrentCell.RowIndex
                HolidayId = .Rows(Row).Cells(0).Value
                txtname.Text = .Rows(Row).Cells(1).Value.ToString
                Dtpickerfrom.Value = CDate(.Rows(Row).Cells(2).Value)
                Dtpickerto.Value = CDate(.Rows(Row).Cells(3).Value)
                Dim xNew As Object
                ' ApplyTo is stored with a trailing comma, so "3,7," splits into "3", "7" and "",
                ' and the empty last piece is skipped below.
                xNew = Split(.Rows(Row).Cells(4).Value, ",")
                ' Every doctor is unchecked first so ticks from the previously clicked row do not
                ' carry over.
                For i = 0 To clbDoctors.Items.Count - 1
                    clbDoctors.SetItemChecked(i, False)
                Next
                For i = 0 To UBound(xNew)
                    If xNew(i) = "" Then Continue For
                    Call CheckItem(clbDoctors, True, xNew(i), "")
                Next
                ' Codes other than 1, 2 or 3 leave the radio buttons as they were.
                Select Case CByte(.Rows(Row).Cells(5).Value)
                    Case 1
                        RDNormal.Checked = True
                    Case 2
                        RDMonth.Checked = True
                    Case 3
                        RDYear.Checked = True
                End Select
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdhoclear.Click
        ClearHoliday()

    End Sub

    ''' <summary>
    ''' The name must be non-blank and at least one doctor checked; each failed check flags its
    ''' control and stops before any SQL runs.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdholsave.Click
        If Trim(txtname.Text) = "" Then Err.SetError(txtname, "Cannot leave this Field blank") : Exit Sub
        Dim Sdoctor As String = ""
        If clbDoctors.CheckedItems.Count = 0 Then
            Sdoctor = ""
        Else
            Dim index As Integer
            ' Each checked item contributes its item data plus a comma, e.g. items with data 3 and
            ' 7 give "3,7,". When all doctors are ticked, the select-all entry at index 0 is
            ' checked too and is included like any other.
            For X = 0 To clbDoctors.CheckedItems.Count - 1
                ' IndexOf returns the first matching item, so two equal items would both resolve
                ' to the first one's data.
                index = clbDoctors.Items.IndexOf(clbDoctors.CheckedItems(X))
                Sdoctor = Sdoctor & GetItemData(clbDoctors, index) & ","
            Next X
        End If
        If Sdoctor = "" Then Err.SetError(clbDoctors, "Please Select one at least!") : Exit Sub
        ' ClearHoliday checks RDNormal, so after a reset Options is 1 unless another button is
        ' chosen.
        If RDNormal.Checked = True Then
            Options = 1
        ElseIf RDMonth.Checked = True Then
            Options = 2
        ElseIf RDYear.Checked = True Then
            Options = 3
        End If

        ' Single quotes in the name are doubled before it is placed in the literal, dates are
        ' written with LocalFormat, and Options goes in unquoted as a number.
        Sql = "Insert into holidays(Holidays,DateFrom,DateTO,ApplyTo,Options) values('" & Replace(Trim(txtname.Text), "'", "''") & "','" & Format(Dtpickerfrom.Value, LocalFormat) & "','" & Format(Dtpickerto.Value, LocalFormat) & "','" & Sdoctor & "'," & Options & ")"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox(msgSuccess, MsgBoxStyle.Exclamation, Clinic)
        ' Reloading through ClearHoliday shows the new row at the top of the grid, since the grid
        ' lists the highest IDs first.
        ClearHoliday()

    End Sub

    ''' <summary>
    ''' Validation is identical to save; the update targets the row whose id was stored by the last
    ''' grid click.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdholedit.Click
        If Trim(txtname.Text) = "" Then Err.SetError(txtname, "Cannot leave this Field blank") : Exit Sub
        Dim Sdoctor As String = ""
        If clbDoctors.CheckedItems.Count = 0 Then
            Sdoctor = ""
        Else
            Dim index As Integer
            For X = 0 To clbDoctors.CheckedItems.Count - 1
                index = clbDoctors.Items.IndexOf(clbDoctors.CheckedItems(X))
                Sdoctor = Sdoctor & GetItemData(clbDoctors, index) & ","
            Next X
        End If
        If Sdoctor = "" Then Err.SetError(clbDoctors, "Please Select one at least!") : Exit Sub
        If RDNormal.Checked = True Then
            Options = 1
        ElseIf RDMonth.Checked = True Then
            Options = 2
        ElseIf RDYear.Checked = True Then
            Options = 3
        End If

        If Not Dr.IsClosed Then Dr.Close()
        ' This check runs after validation, so with no row picked (HolidayId still at its default)
        ' the form passes validation but updates nothing.
        If HolidayId = Nothing Then Exit Sub
        Sql = "Update holidays set Holidays ='" & Replace(Trim(txtname.Text), "'", "''") & "',DateFrom='" & Format(Dtpickerfrom.Value, LocalFormat) & "',DateTO='" & Format(Dtpickerto.Value, LocalFormat) & "',ApplyTo='" & Sdoctor & "',Options=" & Options & " where Id =" & HolidayId
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox(msgEdited, MsgBoxStyle.Exclamation, Clinic)
        ClearHoliday()

    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdholdel.Click
        ' Without a clicked row nothing is deleted, and no confirmation is asked before the delete
        ' runs.
        If HolidayId = Nothing Then Exit Sub
        cmd.CommandText = "Delete From Holidays Where Id = " & HolidayId
        cmd.ExecuteNonQuery()
        MsgBox(msgDeleted, MsgBoxStyle.Information, Clinic)
        ' Only delete resets HolidayId; after a save or edit it still points at the last clicked
        ' row.
        HolidayId = Nothing
        ClearHoliday()

    End Sub

    ''' <summary>
    ''' Entry 0 acts as a select-all box: ticking it checks entries 1 to the end and unticking it
    ''' clears them. Because And evaluates both sides, GetItemChecked(0) runs on every change, and
    ''' the error it raises on an empty list is swallowed.
    ''' </summary>
    Private Sub clbDoctors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbDoctors.SelectedIndexChanged
        Try
            If clbDoctors.SelectedIndex = 0 And clbDoctors.GetItemChecked(0) = True Then
                For X = 1 To clbDoctors.Items.Count - 1
                    clbDoctors.SetItemChecked(X, True)
                Next
            ElseIf clbDoctors.SelectedIndex = 0 And clbDoctors.GetItemChecked(0) = False Then
                For X = 1 To clbDoctors.Items.Count - 1
                    clbDoctors.SetItemChecked(X, False)
                Next
            End If

            ' The count keeps entry 0 in step, e.g. with four entries (select-all plus three
            ' doctors), three ticked doctors make counter equal Count - 1, so entry 0 is checked;
            ' unticking any one clears it.
            Dim counter = 0
            For x = 1 To clbDoctors.Items.Count - 1
                If clbDoctors.GetItemChecked(x) = True Then counter += 1
            Next

            If clbDoctors.Items.Count - 1 = counter Then
                clbDoctors.SetItemChecked(0, True)
            Else
                clbDoctors.SetItemChecked(0, False)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Every save, edit, delete and clear passes through here, so the grid is always reloaded
    ''' afterwards.
    ''' </summary>
    Private Sub ClearHoliday()
        txtname.Text = ""
        Dtpickerfrom.Value = Today
        Dtpickerto.Value = Today
        For index = 0 To clbDoctors.Items.Count - 1
            clbDoctors.SetItemChecked(index, False)
        Next
        RDNormal.Checked = True
        ApplyFormat(Dtpickerfrom)
        ApplyFormat(Dtpickerto)
        Err.Clear()
        HolidaysGrid()
    End Sub
#End Region
    Private Sub cmdClear_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearMe()
    End Sub
    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub CmbFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbFrom.SelectedIndexChanged
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Both time pickers call LoadTime, so a change to either start or closing time reruns it.
    ''' </summary>
    Private Sub dtpStartTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStartTime.ValueChanged
        LoadTime()
    End Sub

    Private Sub dtpClosingTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpClosingTime.ValueChanged
        LoadTime()
    End Sub

#Region "autoCapitalTextBox"
    ''' <summary>
    ''' On leaving each of these name boxes its text is replaced by the result of upper.
    ''' </summary>
    Private Sub txtFirstname_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstname.Leave
        txtFirstname.Text = upper(txtFirstname.Text)
    End Sub
    Private Sub txtLastName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.Leave
        txtLastName.Text = upper(txtLastName.Text)
    End Sub
    Private Sub txtname_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtname.Leave
        txtname.Text = upper(txtname.Text)
    End Sub
#End Region

    ''' <summary>
    ''' The search runs on every keystroke; all-numeric text searches mobile numbers, anything else
    ''' searches names.
    ''' </summary>
    Private Sub txtNameSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNameSearch.TextChanged
        Dim bln_Number As Boolean = False

        ''validate if the name is a number
        bln_Number = IsNumeric(Trim(txtNameSearch.Text))

        ''show the datagrid  search result 
        panse_Doc.Visible = True
        gridse_Doc.Visible = True
        picExit.Visible = True

        ''show the search result
        subGridResult(bln_Number)
    End Sub
    ''' <summary>
    ''' A non-blank search matches from the start of the text, e.g. "Sa" finds a first or last name
    ''' beginning "Sa" such as "Sam". Either search is limited to ids listed in All_Doctors, which
    ''' is inserted into the IN clause as written.
    ''' </summary>
    Private Sub subGridResult(ByVal N As Boolean)
        Dim strSearch As String = ""
        If N = True Then
            If Trim(txtNameSearch.Text) <> "" Then
                If strSearch = "" Then
                    strSearch = "(Employees.emp_mobileno like '" & Replace(Trim(txtNameSearch.Text), "'", "''") & "%') and Employees.empId in (" & All_Doctors & ")"
                Else
                    strSearch = " and (Employees.emp_mobileno like '" & Replace(Trim(txtNameSearch.Text), "'", "''") & "%') and Employees.empId in (" & All_Doctors & ")"
                End If

            End If
        Else
            If Trim(txtNameSearch.Text) <> "" Then
                If strSearch = "" Then
                    strSearch = "(Employees.emp_firstname like '" & Replace(Trim(txtNameSearch.Text), "'", "''") & "%' or Employees.emp_lastname like '" & Replace(Trim(txtNameSearch.Text), "'", "''") & "%') and Employees.empId in (" & All_Doctors & ")"
                Else
                    strSearch = " and (Employees.emp_firstname like '" & Replace(Trim(txtNameSearch.Text), "'", "''") & "%' or Employees.emp_lastname like '" & Replace(Trim(txtNameSearch.Text), "'", "''") & "%') and Employees.empId in (" & All_Doctors & ")"

                End If

            End If
        End If

        State()
        ' This clears every table in the same collection HolidaysGrid fills, the Holidays table
        ' included, before Employees is loaded.
        ds.Tables.Clear()
        ' DoctorName joins first and last name with a space; the grid below shows only that
        ' column, while the click handler reads the id from column 0.
        Sql = "Select Employees.empId,Employees.emp_firstname+' '+Employees.emp_lastname as DoctorName,Employees.emp_mobileno,Employees.emp_firstname,Employees.emp_lastname from Employees "
        If strSearch <> "" Then
            Sql = Sql & " where (" & strSearch & ")" & " ORDER BY Employees.emp_firstname"
        Else
            ' With an empty search box only the ids in All_Doctors filter the list, by first name
            ' in descending order.
            Sql = Sql & " where Employees.empId in (" & All_Doctors & ") ORDER BY Employees.emp_firstname Desc"

        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Employees")
        gridse_Doc.DataSource = ds.Tables("Employees")
        With gridse_Doc
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Employee Name"
            .Columns(2).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(4).Visible = False
        End With
    End Sub
    Private Sub picExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click
        ''close the search grid
        panse_Doc.Visible = False
        gridse_Doc.Visible = False
        picExit.Visible = False
    End Sub
    ''' <summary>
    ''' Assigning the search text raises TextChanged, which reruns the search and shows the popup
    ''' again, so the hiding steps must stay after that assignment.
    ''' </summary>
    Private Sub gridse_Doc_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridse_Doc.CellClick
        Try
            With gridse_Doc
                Dim Row As Integer

                Row = .CurrentCell.RowIndex
                ' empID keeps the chosen employee's id, taken from the hidden column 0.
                empID = .Rows(Row).Cells(0).Value
                txtNameSearch.Text = .Rows(Row).Cells(1).Value.ToString
            End With
            ''close the search grid
            panse_Doc.Visible = False
            gridse_Doc.Visible = False
            picExit.Visible = False
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The input box is emptied each time the add panel opens, so a name typed earlier is
    ''' discarded.
    ''' </summary>
    Private Sub PicAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAddNew.Click
        nCurr.Text = ""
        pAdd.Visible = True
    End Sub

    Private Sub Label28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label28.Click
        pAdd.Visible = False
    End Sub

    ''' <summary>
    ''' TextValidation on the whole form runs before the designation name is checked, so another
    ''' invalid field blocks the add.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        Dim IsValid As Boolean = True

        IsValid = TextValidation(Me)

        If IsValid = False Then Exit Sub
        If Trim(nCurr.Text).Equals("") Then Err.SetError(nCurr, "Cannot leave Currancy Blank !") : Exit Sub
        Err.Clear()
        State()
        If Not Dr.IsClosed Then Dr.Close()

        ' The new designation gets status 1 and today's date as both created and modified date;
        ' quotes in the name are doubled.
        Sql = "Insert into DESIGNATIONS(desig_name,desig_status,desig_date_created,desig_date_modified) values('" & Replace(Trim(nCurr.Text), "'", "''") & "',1" & ",'" & Format(Today, LocalFormat) & "','" & Format(Today, LocalFormat) & "')"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        ' The combo is emptied and refilled so the new designation appears in name order.
        cmbDesignation.Items.Clear()
        LoadCombo(cmbDesignation, "DESIGNATIONS", "select desigId as code,desig_name as name from DESIGNATIONS order by desig_name", "-- Select --", 0)

        nCurr.Text = ""
        pAdd.Visible = False
        MsgBox(msgSuccess, , msgTitle)

    End Sub

    ''' <summary>
    ''' The add panel is closed and its text cleared before deciding on the delete.
    ''' </summary>
    Private Sub PicDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDelete.Click

        Dim nDsig As Integer

        nCurr.Text = ""
        pAdd.Visible = False
        nDsig = GetItemData(cmbDesignation, -1)

        Select Case nDsig

            ' Codes 1, 2 and 3 are refused with a message naming Admin, Employee and Nurse; any
            ' other code needs an OK before the delete runs.
            Case 1, 2, 3
                MsgBox("Cannot delete 'Admin,Employee or Nurse' DESIGNATION", MsgBoxStyle.Critical, Clinic)

            Case Else

                If MsgBox("Are You Sure ! You want to delete this DESIGNATION", MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then

                    State()
                    If Not Dr.IsClosed Then Dr.Close()
                    Sql = "Delete * from DESIGNATIONS where desigId = " & nDsig

                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    cmbDesignation.Items.Clear()

                    LoadCombo(cmbDesignation, "DESIGNATIONS", "select desigId as code,desig_name as name from DESIGNATIONS order by desig_name", "-- Select --", 0)
                End If

        End Select
    End Sub

    Private Sub Label33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label33.Click

    End Sub

#Region "Doctor work"
    Private Sub gridDoctorStuff_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridDoctorStuff.CellContentClick

    End Sub

    Private Sub clbWeekdayOff_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbWeekdayOff.SelectedIndexChanged

    End Sub
#End Region

    Private Sub txtFirstname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirstname.TextChanged

    End Sub

End Class
