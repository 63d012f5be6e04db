Imports System.Data.Odbc
Imports System.Data.SqlClient

Public Class frmSpecialities
    ''' <summary>
    ''' Key of the department row last picked in the grid. Zero means no row is picked. The "=
    ''' Nothing" tests in cmdDelete and cmdEdit check for this, because Nothing compared with an
    ''' Integer is 0.
    ''' </summary>
    Private deptId As Integer
    ''' <summary>
    ''' Puts the form back into new-entry mode: the box is empty, Save is on, and Edit and Delete
    ''' are off until a grid row is clicked again.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        txtSpeciality.Text = ""
        Err.Clear()
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdDelete.Enabled = False
        cmdEdit.Enabled = False
    End Sub

    ''' <summary>
    ''' Reloads every department, sorted by name, into the shared dataset. Tables are cleared first
    ''' so Fill does not add rows to an old table. The click handler reads deptId and the name by
    ''' column index 0 and 1, so the SELECT column order must stay as it is.
    ''' </summary>
    Private Sub gridView()
        State()
        ds.Tables.Clear()
        cmd.CommandText = "SELECT deptId,dept_name from DEPARTMENTS order by dept_name"
        ad.SelectCommand = cmd
        ad.Fill(ds, "DEPARTMENTS")

        grdDisease.DataSource = ds.Tables("DEPARTMENTS")

        With grdDisease
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Department Name"
        End With
    End Sub


    Private Sub frmSpecialities_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Normalizeall()

    End Sub

    Private Sub frmDiseases_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormValidate(Me)

        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdClose.BackColor = colors.cmd_close
        cmdDelete.BackColor = colors.cmd_delete
        cmdPrint.BackColor = colors.cmd_print

        gridView()

        ' No row is selected at load, so Edit and Delete start off.
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False

    End Sub

    ''' <summary>
    ''' Copies the clicked row's id and name into the form. Any exception, such as ToString on an
    ''' empty cell value, resets deptId to 0 and disables Edit. The handler then returns before
    ''' switching the form into edit mode.
    ''' </summary>
    Private Sub grdDisease_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDisease.CellClick
        Try
            Dim ind As Int16

            With grdDisease
                ind = .CurrentCell.RowIndex
                ' The cell text is converted implicitly to the Integer field.
                deptId = .Rows(ind).Cells(0).Value.ToString
                txtSpeciality.Text = .Rows(ind).Cells(1).Value.ToString
            End With

        Catch ex As Exception
            deptId = 0
            cmdEdit.Enabled = False
            Exit Sub
        End Try
        cmdEdit.Enabled = True
        FormValidate(Me)
        ' Save is turned off while a row is selected, so the name in the box can only be updated,
        ' not inserted as a new row.
        cmdSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Cascades the delete in a fixed order. Employees of the department get emp_dept 0. Each
    ''' treatment linked through Treate_Spec has this id removed from its T_S_Id list. Then the
    ''' Treate_Spec links and the department row are deleted. Treate_Spec must be read before its
    ''' rows are deleted, or the treatments to fix would be lost.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If deptId = Nothing Then Exit Sub

        If MsgBox(msgDeleteCo + "The Service Departments will be updated", _
                MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then


            Dim Emp_dept As New ArrayList()
            Dim temp As Integer = 0
            State()
            Sql = "Select empId from Employees where emp_dept = " & deptId
            cmd.CommandText = Sql
            ' All matching employee ids are collected into a list first, then updated one at a
            ' time.
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    Emp_dept.Add(CInt(Dr("empId")))
                End While
            End If
            temp = 0
            For Each temp In Emp_dept
                State()
                Sql = "Update Employees set emp_dept = 0 where empId = " & temp
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next


            Dim treatId_Data As New ArrayList
            Dim treatId As New ArrayList
            Dim ch_ts_id As Integer = 0
            Dim ch_ts As String = ""
            Dim mainId As String = ""
            Dim deptString As String = ""
            State()
            Sql = "Select Treate_Id from Treate_Spec where Spec_Id = " & deptId
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    treatId.Add(CInt(Dr("Treate_Id")))
                End While
            End If
            For Each ch_ts_id In treatId

                ch_ts = ""
                mainId = ""

                State()
                Sql = "Select T_S_Id from Treatments where treatId = " & ch_ts_id
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                ' Reads only the first Treatments row for the id and takes its T_S_Id.
                Call Dr.Read()
                deptString = Dr("T_S_Id")
                Dr.Close()

                ' T_S_Id holds department ids separated by commas. For example, "3,7,12" with
                ' deptId 7 splits into 3, 7 and 12. The 7 is skipped, ch_ts builds up to "3,12,",
                ' and the Substring call drops the trailing comma, giving "3,12".
                Dim token As String() = deptString.Split(","c)
                Dim ch_token As Integer = 0
                ' A single-id list is cleared to an empty string only when it equals deptId.
                ' Otherwise the row is left untouched.
                If token.Length = 1 Then
                    If CDbl(token(0)) = deptId Then
                        Sql = "update Treatments set T_S_Id='' where treatId =" & ch_ts_id
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    End If

                ElseIf token.Length > 1 Then
                    For Each ch_token In token
                        ' The jump skips the append, so the matching id is simply left out.
                        If ch_token = deptId Then GoTo Escape
                        ch_ts += ch_token & ","
Escape:
                    Next
                    mainId = ch_ts.Substring(0, ch_ts.Length - 1)
                    State()
                    Sql = "update Treatments set T_S_Id='" & mainId & "' where treatId =" & ch_ts_id
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                End If

            Next


            State()
            Sql = "delete from Treate_Spec where Spec_Id=" & deptId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            State()
            Sql = "delete from DEPARTMENTS where deptId=" & deptId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox("Data Was Deleted Successfully", MsgBoxStyle.OkOnly, msgTitle)

            txtSpeciality.Text = ""
            gridView()



        Else : Exit Sub

        End If
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
    End Sub

    ''' <summary>
    ''' Updates the name of the selected department. The name must not be blank and a row must be
    ''' selected. Apostrophes are doubled so the name fits inside the SQL quotes. Afterwards the
    ''' grid is refreshed and the form returns to new-entry mode.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        Dim Focused As Boolean = True
        Focused = TextValidation(Me)
        If Not Focused Then Exit Sub

        If Trim(txtSpeciality.Text) = "" Then
            Err.SetError(txtSpeciality, "Cannot leave this Field blank")
            Exit Sub
        End If
        Err.Clear()
        If deptId = Nothing Then Exit Sub

        State()
        Sql = "update DEPARTMENTS set dept_name='" & Trim(txtSpeciality.Text).Replace("'", "''") & "' where deptId=" & deptId
        cmd.CommandText = Sql

        cmd.ExecuteNonQuery()
        MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)

        txtSpeciality.Text = ""
        gridView()
        cmdSave.Enabled = True
        cmdEdit.Enabled = False

    End Sub

    ''' <summary>
    ''' Before inserting, the typed name is compared with every stored name. Both sides are
    ''' lowercased and all spaces are removed. For example, "Internal Medicine" and "internal
    ''' medicine" both become "internalmedicine", so the second one is rejected as a duplicate.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim Focused As Boolean = True
        Focused = TextValidation(Me)
        If Not Focused Then Exit Sub

        If Trim(txtSpeciality.Text) = "" Then
            Err.SetError(txtSpeciality, "Cannot leave this Field blank")
            Exit Sub
        End If
        Err.Clear()
        Dim lst_list As New ArrayList()

        Dim loopvalue As String = LCase(Trim(txtSpeciality.Text))
        'checking the space in the text box
        If loopvalue.Contains(" ") Then


            ' Runs of spaces produce empty tokens, which add nothing to the joined string.
            Dim tokens() As String = loopvalue.Split(" ")


            Dim token_valuee As String = ""
            Dim string_value As String = ""

            For Each token_valuee In tokens
                string_value += Trim(LCase(token_valuee)) 'getting the string value without space
            Next
            loopvalue = ""
            loopvalue = string_value 'we have the string value
        End If

        'going for the database looping
        Sql = "Select * from DEPARTMENTS"
        cmd.CommandText = Sql

        Dr = cmd.ExecuteReader
        If Dr.HasRows Then

            While Dr.Read
                'cheching the strings in the database that has space in between.
                If Dr("dept_name").ToString.Contains(" ") Then

                    ' Stored names get the same space removal and lowercasing as the typed name,
                    ' so the two sides compare equal.
                    Dim db_tokens() As String = Dr("dept_name").ToString().Split(" ")
                    Dim db_token_list As String = ""
                    Dim db_token_value As String = ""
                    For Each db_token_value In db_tokens
                        db_token_list += Trim(LCase(db_token_value))
                    Next
                    lst_list.Add(db_token_list)
                Else
                    lst_list.Add(Trim(LCase(Dr("dept_name"))))
                End If
            End While
        End If
        Dr.Close()

        Dim temp_value As String = ""

        ' Linear scan of the normalized names. On a match the box is cleared and nothing is
        ' inserted.
        For Each temp_value In lst_list

            If temp_value.Equals(loopvalue) Then
                MsgBox("This Speciality Exist ", MsgBoxStyle.Information, Clinic)
                txtSpeciality.Text = ""
                Exit Sub
            End If

        Next

        State()

        ' The name is stored trimmed, as typed, not in its normalized form. Apostrophes are
        ' doubled.
        Sql = "insert into DEPARTMENTS(dept_name)values('" & Trim(txtSpeciality.Text).Replace("'", "''") & "')"
        cmd.CommandText = Sql

        cmd.ExecuteNonQuery()

        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        txtSpeciality.Text = ""
        gridView()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()

    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Sets the shared report globals Gs_SelectionFormula and Gd_Report before frmReport is
        ' shown. The wait cursor covers only this setup.
        ReportState()
        Me.Cursor = Cursors.WaitCursor
        Gs_SelectionFormula = ""
        Gd_Report = ReportsType.Specialities
        frmReport.Show()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub txtSpeciality_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpeciality.TextChanged
        ' The error is cleared only once the box has text, so a blank-field error from Save or
        ' Edit stays while the box is still blank.
        If Trim(txtSpeciality.Text) <> "" Then
            Err.Clear()
        End If
    End Sub

    Private Sub txtSpeciality_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpeciality.Leave
        ' On leaving the box, the text is trimmed and passed through upper, and the result is
        ' written back into the box.
        txtSpeciality.Text = upper(Trim(txtSpeciality.Text))
    End Sub
End Class
