' Maintains records in the groubs table, each linked to a type in group_Type and a country in
' PATIENT_NATIONALITY, using a grid, a set of text boxes and two combos. GridView loads every
' record into gridGroups. Clicking a row copies its cells into the inputs and stores groub_id and
' groub_categ in form fields, which Edit and Delete then use. Save inserts a new record only after
' a duplicate-name check within the chosen type, and Edit updates the clicked record; both finish
' through clearMe, which reloads the grid. Types are added through the pAdd panel or the combo's
' Add New entry. Deleting a type first resets matching PATIENT_DETAILS rows, then removes that
' type's groups and the type itself.
Imports System.Data.SqlClient

Public Class frmGroups
    ''' <summary>
    ''' Set only in gridGroups_CellClick, from hidden grid columns 0 and 15. A groub_id of 0 (the
    ''' Integer default before any click) makes Edit and Delete return at once. Both values keep
    ''' their last setting until another row is clicked.
    ''' </summary>
    Dim groub_id, groub_categ As Integer

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal without ending
    ''' it early. For example, O'Neil becomes O''Neil, which the database reads back as O'Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub frmGroups_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Normalizeall()

    End Sub

    ''' <summary>
    ''' Runs before FormClosed. When frmOpen is set and Frm_Enum says the invoice form is the
    ''' caller, that form is restored to normal size and its group combo is rebuilt, so groups added
    ''' here appear there. The PatientFile branch does nothing.
    ''' </summary>
    Private Sub frmGroups_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If frmOpen Then
            If Frm_Enum = FormName.PatientFile Then

            ElseIf Frm_Enum = FormName.Invoice Then
                frmInvoice.WindowState = FormWindowState.Normal

                ' The items are emptied first so the reload starts from an empty list and does not
                ' add to the old entries.
                frmInvoice.cmbGroup.Items.Clear()
                LoadComboAdd(frmInvoice.cmbGroup, "groubs", "select groub_id as code,groub_name as name from groubs order by groub_name", "-Select-", "-Add New-", 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets button colours, fills both combos and the grid, and keeps Edit and Delete disabled
    ''' until a grid row is clicked.
    ''' </summary>
    Private Sub frmGroups_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainModule.FormValidate(Me)
        cmdClear.BackColor = cmd_clear
        cmdSave.BackColor = cmd_save
        cmdEdit.BackColor = cmd_edit
        cmdClose.BackColor = Color.White
        cmdDelete.BackColor = cmd_delete
        cmdPrint.BackColor = cmd_print

        ' Index 0 of each combo is the "-- Select --" placeholder. Save and Edit treat
        ' SelectedIndex 0 of cmbType as no type chosen, and clearMe resets both combos to it.
        LoadCombo(cmbType, "group_Type", "select cat_id as code,cat_name as name from group_Type order by cat_name", "-- Select --", 0)
        LoadCombo(cmbcountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-- Select --", 0)

        GridView()
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False


    End Sub

    ''' <summary>
    ''' Acts only when the selected text is "- Add New -", an item this handler appends at the end
    ''' after each insert. InputBox returns an empty string on Cancel, so Cancel and blank input
    ''' both insert nothing.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        Dim V As String


        If cmbType.Text = "- Add New -" Then
            V = InputBox("Enter new Group", msgTitle)
            If V <> "" Then
                State()
                Sql = "insert into group_Type(cat_name)values('" & SqlText(V) & "')"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                ' Reloading rebuilds the list from group_Type, so the marker item is appended
                ' again afterwards to keep the Add New choice available.
                LoadCombo(cmbType, "group_Type", "select cat_id as code,cat_name as name from group_Type order by cat_name", "-- Select --", 0)
                cmbType.Items.Add("- Add New -")

            End If
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this button does not close the form. It hands a mailto: address built from
    ''' the contact email to the shell, which opens the default mail program. A blank contact email
    ''' only shows a message.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If txtcontactmail.Text <> "" Then
            System.Diagnostics.Process.Start("mailto:" & txtcontactmail.Text)
        Else
            MsgBox("This contact has no Email", MsgBoxStyle.Information, msgTitle)
        End If
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' clearMe already sets these two buttons the same way; repeating it here leaves the result
        ' unchanged.
        clearMe()
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns the form to new-entry mode: empties every input, puts both combos back on the
    ''' placeholder, re-runs FormValidate, enables only Save, and reloads the grid. groub_id and
    ''' groub_categ are not reset here.
    ''' </summary>
    Private Sub clearMe()
        cmbType.SelectedIndex = 0
        txtname.Text = ""
        txtEmployerNa.Text = ""
        txtOccupation.Text = ""

        txtAddress.Text = ""
        txtPhone.Text = ""
        txtZip.Text = ""
        txtCity.Text = ""
        txtfax.Text = ""
        txtmail.Text = ""
        cmbcountry.SelectedIndex = 0
        Txtnotes.Text = ""
        txtstate.Text = ""
        Txtcontactmobil.Text = ""
        txtcontactmail.Text = ""

        cmdSave.Enabled = True
        FormValidate(Me)
        cmdDelete.Enabled = False
        cmdEdit.Enabled = False
        GridView()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        ' When MoSch.Access_Providers is false, nothing is deleted. The user is offered a purchase
        ' web page, and a failure to launch the browser is reported with a message. The same gate
        ' appears in Edit, Save, cmdAdd and PicDelete.
        If Not MoSch.Access_Providers Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")

                Catch ex As Exception

                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)


                End Try
            Else

            End If
        Else

            ' 0 means no grid row has been clicked yet, so there is no record to delete.
            If groub_id = 0 Then Exit Sub

            Dim Mess As Object


            Mess = msgDeleteCo & "The releated Patient data Will be deleted ."

            If MsgBox(Mess, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
                Dim colL As New ArrayList


                State()
                ' Patients pointing at this group are reset to 0 before the group row is removed,
                ' so no PATIENT_DETAILS row keeps the id of a deleted group.
                Sql = "update PATIENT_DETAILS set patient_group=0 where patient_group= " & groub_id
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                State()

                Sql = "delete from groubs where groub_id=" & groub_id
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                MsgBox("Data Was Deleted Successfuly", MsgBoxStyle.OkOnly, msgTitle)

                clearMe()
                ' clearMe has already called GridView, so the grid is loaded a second time here.
                GridView()
            Else
                'exit on no
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the database on every call. Clearing the tables first leaves ds
    ''' holding only the fresh "groubs" table that Fill creates.
    ''' </summary>
    Private Sub GridView()

        State()
        ds.Tables.Clear()

        ' The SELECT column order sets the grid column indexes that CellClick reads: 0 groub_id, 2
        ' name, 5 to 8 contact fields, 13 contact name, 15 groub_categ, 16 contact email. The LEFT
        ' JOINs keep records whose type or country has no match, and those show as empty cells.
        cmd.CommandText = "SELECT groubs.groub_id, group_Type.cat_name, groubs.groub_name, groubs.groub_occupation, " & _
                                    "c.location, groubs.groub_phone, groubs.group_fax, groubs.groub_mail, groubs.groub_address, " & _
                                    "groubs.groub_city, groubs.groub_zip, groubs.group_state, groubs.notes, groubs.groub_empname, " & _
                                    "groubs.contact_mobile, groubs.groub_categ,groubs.groub_emp_email " & _
                         "FROM (groubs LEFT JOIN group_Type ON groubs.groub_categ = group_Type.cat_id) LEFT JOIN patient_nationality AS c ON groubs.group_country = c.locationId"

        ad.SelectCommand = cmd
        ad.Fill(ds, "groubs")
        gridGroups.DataSource = ds.Tables("groubs")
        With gridGroups
            ' Hidden columns stay in the row, so CellClick can still read the id, occupation,
            ' city, zip, state, notes and category from them.
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Employee Type"
            .Columns(2).HeaderCell.Value = "Employee Name"
            .Columns(3).HeaderCell.Value = "occupation"
            .Columns(3).Visible = False
            .Columns(4).HeaderCell.Value = "Country"
            .Columns(5).HeaderCell.Value = "Phone"
            .Columns(6).HeaderCell.Value = "Fax"
            .Columns(7).HeaderCell.Value = "Mail"
            .Columns(8).HeaderCell.Value = "Address"
            .Columns(9).HeaderCell.Value = "City"
            .Columns(10).HeaderCell.Value = "Zip/Postal Code"
            .Columns(11).HeaderCell.Value = "State"
            .Columns(12).HeaderCell.Value = "Notes"
            .Columns(13).HeaderCell.Value = "Contact Name"
            .Columns(14).HeaderCell.Value = "Mobile"
            .Columns(15).Visible = False
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(11).Visible = False
            .Columns(12).Visible = False
            ' Column 16 is groub_emp_email, the contact email. It shares the "Mail" header with
            ' column 7, which is groub_mail.
            .Columns(16).HeaderCell.Value = "Mail"


        End With

    End Sub

    ''' <summary>
    ''' Copies the clicked row into the inputs, then runs two queries to set the combos, because the
    ''' grid holds the type and country names but not the country id. Any exception is swallowed and
    ''' skips the remaining steps, but the button states at the end are still set.
    ''' </summary>
    Private Sub gridGroups_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridGroups.CellClick
        Dim ID As Integer
        Dim G_pre As String
        Try


            With gridGroups
                Dim RowInd As Short
                RowInd = .CurrentCell.RowIndex

                ' The cell text is converted implicitly to Integer, for example "12" becomes 12.
                ' DBNull.ToString gives an empty string, so null text columns show as blank boxes.
                groub_id = .Rows(RowInd).Cells(0).Value.ToString
                txtname.Text = .Rows(RowInd).Cells(2).Value.ToString
                txtOccupation.Text = .Rows(RowInd).Cells(3).Value.ToString

                txtPhone.Text = .Rows(RowInd).Cells(5).Value.ToString
                txtfax.Text = .Rows(RowInd).Cells(6).Value.ToString
                txtmail.Text = .Rows(RowInd).Cells(7).Value.ToString
                txtAddress.Text = .Rows(RowInd).Cells(8).Value.ToString
                txtCity.Text = .Rows(RowInd).Cells(9).Value.ToString
                txtZip.Text = .Rows(RowInd).Cells(10).Value.ToString
                txtstate.Text = .Rows(RowInd).Cells(11).Value.ToString
                txtEmployerNa.Text = .Rows(RowInd).Cells(13).Value.ToString
                Txtnotes.Text = .Rows(RowInd).Cells(12).Value.ToString
                Txtcontactmobil.Text = .Rows(RowInd).Cells(14).Value.ToString
                groub_categ = .Rows(RowInd).Cells(15).Value.ToString
                txtcontactmail.Text = .Rows(RowInd).Cells(16).Value.ToString
                txtcontactmail.Text = Trim(txtcontactmail.Text)
            End With

            ' Both combos go back to the placeholder first, so a missing type or country leaves
            ' "-- Select --" showing instead of the previous record's choice.
            cmbType.SelectedIndex = 0
            cmbcountry.SelectedIndex = 0
            State()
            Dr.Close()
            ' cmbType is pointed at groub_categ only when a group_Type row with that id still
            ' exists.
            cmd.CommandText = "select * from group_Type where cat_id=" & groub_categ
            Dr = cmd.ExecuteReader
            If Dr.Read() Then
                G_pre = Dr("cat_id")
                SelectCombo(cmbType, groub_categ, "")
            End If
            State()
            Dr.Close()
            ' The record is read again by its id because group_country is not among the grid
            ' columns, and the country combo needs that id.
            cmd.CommandText = "select * from groubs where groub_id=" & groub_id
            Dr = cmd.ExecuteReader
            Dr.Read()

            ID = Dr("group_country")
            SelectCombo(cmbcountry, ID, "")



        Catch ex As Exception
        End Try
        ' Closes whatever the last ExecuteReader call left open, including when an exception
        ' skipped the normal path.
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        cmdEdit.Enabled = True

        FormValidate(Me)
        ' Save is disabled while a loaded record is shown, so changes go through Edit; Clear
        ' enables Save again.
        cmdSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first failure exits: TextValidation, the access gate, a
    ''' selected record, type, name, then the two emails. The error marker is cleared after each
    ''' check that passes.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        Dim OK As Boolean = True
        OK = TextValidation(Me)
        If Not OK Then
            Exit Sub
        End If

        If Not MoSch.Access_Providers Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")

                Catch ex As Exception

                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)


                End Try
            Else

            End If
        Else
            If groub_id = 0 Then Exit Sub
            ' SelectedIndex 0 is the placeholder, and "- Add New -" is the marker item, so neither
            ' counts as a real type.
            If cmbType.SelectedIndex = 0 Or cmbType.Text = "- Add New -" Then
                Me.Err.SetError(cmbType, "Cannot leave this Field blank")
                Exit Sub
            Else
                Me.Err.Clear()
            End If
            ' The name is trimmed here, so a name made only of spaces is refused.
            If Trim(txtname.Text) = "" Then
                Me.Err.SetError(txtname, "Cannot leave this Field blank")
                Exit Sub
            Else
                Me.Err.Clear()
            End If

            ' A blank email is allowed. Only non-blank text has to pass ChkValidEmail, and the
            ' caret is put in the bad field with its text selected.
            If (Trim(txtmail.Text) <> "") Then
                If Not ChkValidEmail(txtmail.Text) Then
                    Me.Err.SetError(txtmail, "Enter valed Email Address")
                    txtmail.Focus()
                    txtmail.SelectAll()
                    Exit Sub
                Else
                    Me.Err.Clear()
                End If
            Else
                Me.Err.Clear()
            End If
            If (Trim(txtcontactmail.Text) <> "") Then
                If Not ChkValidEmail(txtcontactmail.Text) Then
                    Me.Err.SetError(txtcontactmail, "Enter valed Email Address")
                    txtcontactmail.Focus()
                    txtcontactmail.SelectAll()
                    Exit Sub
                Else
                    Me.Err.Clear()
                End If
            Else
                Me.Err.Clear()
            End If


            State()
            ' Every text field is trimmed and passed through SqlText. Type and country come from
            ' GetItemData on the two combos, and the WHERE clause uses groub_id from the last grid
            ' click.
            Sql = "update groubs set groub_categ='" & GetItemData(cmbType, -1) & "',groub_name='" & SqlText(Trim(txtname.Text)) & "',groub_empname='" & SqlText(Trim(txtEmployerNa.Text)) & "',groub_occupation='" & SqlText(Trim(txtOccupation.Text)) & "',groub_address='" & SqlText(Trim(txtAddress.Text)) & "',groub_phone='" & SqlText(Trim(txtPhone.Text)) & "',groub_zip='" & SqlText(Trim(txtZip.Text)) & _
                "',groub_city='" & SqlText(Trim(txtCity.Text)) & "',group_fax='" & SqlText(Trim(txtfax.Text)) & "',groub_mail='" & SqlText(Trim(txtmail.Text)) & "',group_state='" & SqlText(Trim(txtstate.Text)) & "',contact_mobile='" & SqlText(Trim(Txtcontactmobil.Text)) & "',groubs.notes='" & SqlText(Trim(Txtnotes.Text)) & "',group_country = '" & GetItemData(cmbcountry, -1) & "',groub_emp_email = '" & SqlText(Trim(txtcontactmail.Text)) & "' where groub_id=" & groub_id
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)
            clearMe()
            GridView()
        End If

    End Sub

    ''' <summary>
    ''' Validates input, rejects a name that already exists under the selected type, checks the
    ''' emails, then inserts and resets the form. The duplicate check runs before the email checks,
    ''' so a duplicate name is reported first.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim OK As Boolean = True
        OK = TextValidation(Me)
        If Not OK Then
            Exit Sub
        End If

        If Not MoSch.Access_Providers Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")

                Catch ex As Exception

                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)


                End Try
            Else

            End If
        Else
            If cmbType.SelectedIndex = 0 Or cmbType.Text = "- Add New -" Then
                Me.Err.SetError(cmbType, "Cannot leave this Field blank")
                Exit Sub
            Else
                Me.Err.Clear()
            End If
            If txtname.Text = "" Then
                Me.Err.SetError(txtname, "Cannot leave this Field blank")
                Exit Sub
            Else
                Me.Err.Clear()
            End If

            Dim NewName As String
            Dim groubName As String
            Dim NewGroupName As New ArrayList
            Dim ArrExistedName As String
            ' Names are compared after lowercasing, trimming and removing spaces. For example, "
            ' Acme  Health " becomes "acme  health", splits into "acme", "" and "health", and
            ' joins as "acmehealth".
            ArrExistedName = LCase(Trim(txtname.Text))

            If ArrExistedName.Contains(" ") Then

                Dim strArr() As String = ArrExistedName.Split(" "c)
                Dim newSt As String = ""
                Dim newsplit As String = ""

                For Each newname In strArr

                    newsplit = newname
                    newSt = newSt + Trim(LCase(newsplit))
                Next
                ArrExistedName = ""
                ArrExistedName = newSt
            End If


            State()
            ' Only records with the same type are compared, so the same name can still be saved
            ' under a different type.
            Sql = "Select * from groubs where groub_categ = " & GetItemData(cmbType, -1)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then

                While Dr.Read

                    ' Stored names get the same normalization, so "ACME Health" also becomes
                    ' "acmehealth" and matches the typed name.
                    If Dr("groub_name").ToString.Contains(" ") Then
                        Dim Arr() As String = Dr("groub_name").ToString.Split(" "c)
                        Dim newSt1 As String = ""
                        Dim newsplit1 As String = ""

                        For Each newname In Arr
                            newsplit1 = newname
                            newSt1 = newSt1 + Trim(LCase(newsplit1))

                        Next
                        NewGroupName.Add(newSt1)
                    Else
                        NewGroupName.Add(Trim(LCase(Dr("groub_name"))))
                    End If

                End While


            End If
            Dr.Close()


            groubName = ""
            ' On the first match, the user is told, the name box is emptied, and the sub returns
            ' before anything is inserted.
            For Each NewName In NewGroupName
                groubName = NewName
                If groubName.Equals(ArrExistedName) Then
                    MsgBox("This Company Exist in this Group ", MsgBoxStyle.Information, Clinic)

                    txtname.Text = ""
                    Exit Sub

                End If
            Next

            If Trim(txtmail.Text) <> "" Then
                If Not ChkValidEmail(txtmail.Text) Then
                    Me.Err.SetError(txtmail, "Enter valed Email Address")
                    txtmail.Focus()
                    txtmail.SelectAll()
                    Exit Sub
                Else
                    Me.Err.Clear()
                End If
            Else
                Me.Err.Clear()
            End If
            If Trim(txtcontactmail.Text) <> "" Then
                If Not ChkValidEmail(txtcontactmail.Text) Then
                    Me.Err.SetError(txtcontactmail, "Enter valed Email Address")
                    txtcontactmail.Focus()
                    txtcontactmail.SelectAll()
                    Exit Sub
                Else
                    Me.Err.Clear()
                End If
            Else
                Me.Err.Clear()
            End If

            State()
            ' The column list and the VALUES list follow the same order. groub_id is not supplied,
            ' so the database generates it.
            Sql = "insert into groubs(groub_categ,groub_name,groub_empname,groub_occupation,groub_address,groub_phone,groub_zip,groub_city,group_fax,groub_mail,group_state,contact_mobile,notes,group_country,groub_emp_email)values('" & GetItemData(cmbType, -1) & "','" & SqlText(Trim(txtname.Text)) & "','" & SqlText(Trim(txtEmployerNa.Text)) & "','" & SqlText(Trim(txtOccupation.Text)) & "','" & SqlText(Trim(txtAddress.Text)) & "','" & SqlText(Trim(txtPhone.Text)) & "','" & SqlText(Trim(txtZip.Text)) & _
                        "','" & SqlText(Trim(txtCity.Text)) & "','" & SqlText(Trim(txtfax.Text)) & "','" & SqlText(Trim(txtmail.Text)) & "','" & SqlText(Trim(txtstate.Text)) & "','" & SqlText(Trim(Txtcontactmobil.Text)) & "','" & SqlText(Trim(Txtnotes.Text)) & "','" & GetItemData(cmbcountry, -1) & "','" & SqlText(Trim(txtcontactmail.Text)) & "')"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
            clearMe()
            GridView()
        End If

    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportState()
        ' The shared report values are set before frmReport is shown, and the wait cursor is
        ' active only around the Show call.
        Gs_SelectionFormula = ""
        Me.Cursor = Cursors.WaitCursor
        Gd_Report = ReportsType.groups
        frmReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' TextChanged also fires when clearMe or a grid click sets the text, not only when the user
    ''' types.
    ''' </summary>
    Private Sub txtfax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfax.TextChanged
        IsNumber(txtfax)
    End Sub

    Private Sub txtPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone.TextChanged
        IsNumber(txtPhone)
    End Sub

    Private Sub txtmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmail.TextChanged
        Me.Err.Clear()
    End Sub

    Private Sub Txtcontactmobil_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtcontactmobil.TextChanged
        IsNumber(Txtcontactmobil)
    End Sub

    Private Sub txtname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtname.TextChanged
        ' The error marker is cleared once the name is non-empty, removing the blank-name warning
        ' while typing.
        If txtname.Text <> "" Then Me.Err.Clear()
    End Sub

    ''' <summary>
    ''' Leave runs before a button's Click when focus moves to the button, so Save and Edit store
    ''' the text after upper has been applied. The same holds for the Leave handlers below,
    ''' including both email fields.
    ''' </summary>
    Private Sub txtOccupation_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOccupation.Leave
        txtOccupation.Text = upper(txtOccupation.Text)
    End Sub

    Private Sub txtAddress_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.Leave
        txtAddress.Text = upper(txtAddress.Text)
    End Sub

    Private Sub txtEmployerNa_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmployerNa.Leave
        txtEmployerNa.Text = upper(txtEmployerNa.Text)
    End Sub

    Private Sub txtmailcontact_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcontactmail.Leave
        txtcontactmail.Text = upper(txtcontactmail.Text)
    End Sub

    Private Sub txtCity_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.Leave
        txtCity.Text = upper(txtCity.Text)
    End Sub

    Private Sub txtstate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtstate.Leave
        txtstate.Text = upper(txtstate.Text)
    End Sub

    Private Sub txtmail_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmail.Leave
        txtmail.Text = upper(txtmail.Text)
    End Sub

    Private Sub Txtnotes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtnotes.Leave
        Txtnotes.Text = upper(Txtnotes.Text)
    End Sub

    ''' <summary>
    ''' Assigning Text moves the caret to the start, so its position is restored after each
    ''' keystroke.
    ''' </summary>
    Private Sub txtZip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZip.TextChanged
        Dim pos As Integer = txtZip.SelectionStart
        txtZip.Text = UCase(txtZip.Text)
        txtZip.SelectionStart = pos
    End Sub

    ''' <summary>
    ''' Opens the add-type panel with an empty name box.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        nCurr.Text = ""
        pAdd.Visible = True
    End Sub

    ''' <summary>
    ''' Deletes the type selected in cmbType together with all its groups, after the user confirms
    ''' with OK. Cancel only closes the panel, and clearMe and GridView run in either case.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        State()
        If Not Dr.IsClosed Then Dr.Close()

        nCurr.Text = ""
        pAdd.Visible = False

        Dim Mess As Object


        Mess = "Are You Sure ! You want to delete this Employee Type mode"


        If MsgBox(Mess, MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then

            State()
            Sql = "select groub_id from groubs where groub_categ=" & GetItemData(cmbType, -1)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            Dim colL As New ArrayList
            Dim i As Integer = 0
            ' All matching ids are collected before any update runs, so the query loop finishes
            ' before the next commands are sent.
            Do While Dr.Read()
                colL.Add(Dr("groub_id"))
            Loop

            Try


                ' Each patient row pointing at one of these groups is reset to 0. An exception
                ' here is swallowed, and the deletes below still run.
                For i = 0 To colL.Count - 1
                    State()
                    Sql = "update PATIENT_DETAILS set patient_group=0 where patient_group= " & colL(i)
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Next

            Catch ex As Exception

            End Try

            State()

            ' Groups are removed before their type row, so no groubs record is left pointing at a
            ' deleted type id.
            Sql = "delete from groubs where groub_categ=" & GetItemData(cmbType, -1)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            Sql = "Delete * from group_Type where cat_id = " & GetItemData(cmbType, -1)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            ' The combo is emptied before LoadCombo so the deleted type disappears instead of the
            ' old entries staying beside the new ones.
            cmbType.Items.Clear()
            LoadCombo(cmbType, "group_Type", "select cat_id as code,cat_name as name from group_Type order by cat_name", "-- Select --", 0)

        End If
        clearMe()
        GridView()


    End Sub

    Private Sub Label52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label52.Click

    End Sub

    ''' <summary>
    ''' Adds the name in nCurr as a new group_Type row. The blank-name error is attached to cmbType
    ''' rather than to nCurr.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        Dim OK As Boolean = True
        OK = TextValidation(Me)
        If Not OK Then
            Exit Sub
        End If

        If Not MoSch.Access_Providers Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")

                Catch ex As Exception

                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)


                End Try
            Else

            End If
        Else

            If Trim(nCurr.Text).Equals("") Then
                Me.Err.SetError(cmbType, "Cannot leave Payment Blank !")
                Exit Sub
            Else
                Me.Err.Clear()
            End If

            State()
            If Not Dr.IsClosed Then Dr.Close()
            Sql = "Insert into group_Type(cat_name) values('" & SqlText(Trim(nCurr.Text)) & "')"
            cmd.CommandText = Sql

            cmd.ExecuteNonQuery()
            ' After the reload, nCurr is emptied but the panel stays open, so another type can be
            ' entered straight away.
            cmbType.Items.Clear()
            LoadCombo(cmbType, "group_Type", "select cat_id as code,cat_name as name from group_Type order by cat_name", "-- Select --", 0)
            nCurr.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' Hides the add-type panel without saving anything.
    ''' </summary>
    Private Sub Label47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label47.Click
        pAdd.Visible = False
    End Sub

    Private Sub nCurr_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nCurr.Leave
        nCurr.Text = upper(nCurr.Text)
    End Sub

    ''' <summary>
    ''' Does the same as LinkLabel1.
    ''' </summary>
    Private Sub PicAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAddNew.Click
        nCurr.Text = ""
        pAdd.Visible = True
    End Sub

    ''' <summary>
    ''' Follows the same delete-type sequence as LinkLabel2, but behind the access gate, and closes
    ''' the id query before the updates run. Here clearMe and GridView run only when the gate
    ''' passes, whether or not the user confirms.
    ''' </summary>
    Private Sub PicDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDelete.Click
        If Not MoSch.Access_Providers Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")

                Catch ex As Exception

                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)


                End Try
            Else

            End If
        Else

            State()
            If Not Dr.IsClosed Then Dr.Close()

            nCurr.Text = ""
            pAdd.Visible = False

            Dim Mess As Object


            Mess = "Are You Sure ! You want to delete this Employee Type mode"


            If MsgBox(Mess, MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then

                State()
                Sql = "select groub_id from groubs where groub_categ=" & GetItemData(cmbType, -1)
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                Dim colL As New ArrayList
                Dim i As Integer = 0
                Do While Dr.Read()
                    colL.Add(Dr("groub_id"))
                Loop
                Dr.Close()

                Try


                    For i = 0 To colL.Count - 1
                        State()
                        Sql = "update PATIENT_DETAILS set patient_group=0 where patient_group= " & colL(i)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    Next

                Catch ex As Exception

                End Try

                State()

                Sql = "delete from groubs where groub_categ=" & GetItemData(cmbType, -1)
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                Sql = "Delete * from group_Type where cat_id = " & GetItemData(cmbType, -1)
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                cmbType.Items.Clear()
                LoadCombo(cmbType, "group_Type", "select cat_id as code,cat_name as name from group_Type order by cat_name", "-- Select --", 0)

            End If
            clearMe()
            GridView()

        End If
    End Sub
End Class
