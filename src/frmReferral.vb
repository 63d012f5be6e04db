' Maintains a table of referral sources: it adds, edits and deletes referrals, lists them in a
' grid, searches them, adds or removes countries, prints, and starts an e-mail to a referral's
' contact. All database work goes through the shared cmd, ad, ds and Sql objects, with State()
' called before commands are run. gridView is the hub: clearMe, Load, Save, Edit, Delete, Search
' and Print all end by reloading the grid through it. Clicking a grid row copies it into the entry
' fields, sets reference_id and switches the form from insert mode to edit mode. Typing in the two
' search boxes opens suggestion popups, and picking a suggestion fills all three search fields.
Option Explicit On

Imports System.Data.OleDb
Public Class frmReferral

    ''' <summary>
    ''' Set True when a suggestion is picked, so the TextChanged that the pick itself causes does
    ''' not reopen the contact-person popup; it goes back to False on Search, clearMe or an emptied
    ''' box.
    ''' </summary>
    Dim clickS As Boolean = False
    ''' <summary>
    ''' The same guard for the reference-name popup; both suggestion click handlers set both flags.
    ''' </summary>
    Dim clickSR As Boolean = False
    ''' <summary>
    ''' Holds the refId of the row last loaded from grdReferral. A value of 0 means no row is
    ''' loaded, and Edit and Delete both do nothing then.
    ''' </summary>
    Dim reference_id As Integer
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Call clearMe()
    End Sub

    ''' <summary>
    ''' Returns the form to insert mode: empties entry and search fields, resets the popup flags and
    ''' hides the popups. Because the search fields are emptied before gridView runs, the grid shows
    ''' the latest rows with no filter.
    ''' </summary>
    Private Sub clearMe()
        txtReferral.Text = ""
        txtAddress.Text = ""
        txtCity.Text = ""
        txtReferral.Text = ""
        txtemail.Text = ""
        txtFax.Text = ""
        txtMobile.Text = ""
        txtNotes.Text = ""
        txtPhone.Text = ""
        txtstate.Text = ""
        txtzip.Text = ""
        ' Index 0 is treated as no country chosen, as the Save and Edit checks on SelectedIndex =
        ' 0 show.
        cmbCountry.SelectedIndex = 0
        reference_id = 0
        txtcontact.Text = ""
        txtcontactmail.Text = ""
        'Search
        txtSeConPerson.Text = ""
        txtSeRef.Text = ""
        cmbSeCountry.SelectedIndex = 0
        pPoss.Visible = False
        pPossR.Visible = False
        clickS = False
        clickSR = False
        Call gridView()
        picex2.Visible = False
        picExit.Visible = False
        cmdSave.Enabled = True
        Call FormValidate(Me)
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Builds one WHERE clause from up to three search fields and, in step, a report selection
    ''' formula, then fills the grid with the 10 newest matching referrals. For example, contact
    ''' "SMITH" with a country whose item data is 3 gives "where r.ref_contact_person = ? and
    ''' r.ref_country = 3".
    ''' </summary>
    Private Sub gridView()
        Dim s As String = ""
        '----------------------------------------Sales leads------------------------------
        If Trim(txtSeConPerson.Text) <> "" Then
            If s = "" Then
                s = "where r.ref_contact_person = ?"
            Else
                s = s & " and r.ref_contact_person = ?"
            End If
            ' Gs_SelectionFormula is only ever appended to here. cmdPrint empties it before
            ' calling gridView, so that the formula covers just the current search fields. Quotes
            ' are doubled for the formula literal, so O'NEIL becomes 'O''NEIL'.
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{Referral.ref_contact_person} = '" & Replace(Trim(txtSeConPerson.Text), "'", "''") & "'"
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Referral.ref_contact_person} = '" & Replace(Trim(txtSeConPerson.Text), "'", "''") & "'"
            End If
        End If
        If cmbSeCountry.SelectedIndex <> 0 Then
            If s = "" Then
                ' The country id is written into the SQL from the combo's item data and takes no ?
                ' slot, so the parameter list below skips it.
                s = "where r.ref_country = " & GetItemData(cmbSeCountry, -1)
            Else
                s = s & " and r.ref_country = " & GetItemData(cmbSeCountry, -1)
            End If
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{Referral.ref_country} = " & GetItemData(cmbSeCountry, -1)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Referral.ref_country }= " & GetItemData(cmbSeCountry, -1)
            End If
        End If
        If Trim(txtSeRef.Text) <> "" Then
            If s = "" Then
                s = "where r.ref_name = ?"
            Else
                s = s & " and r.ref_name = ?"
            End If
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{Referral.ref_name }= '" & Replace(Trim(txtSeRef.Text), "'", "''") & "'"
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Referral.ref_name }= '" & Replace(Trim(txtSeRef.Text), "'", "''") & "'"
            End If
        End If

        Call State()
        ' The tables are cleared so that Fill builds a fresh "Referral" table instead of adding
        ' rows to one left by an earlier query.
        ds.Tables.Clear()


        cmd.CommandText = "SELECT Top 10 r.refId,r.ref_name,c.location,r.ref_phoneno,r.ref_fax,r.ref_email,r.ref_address,r.ref_city,r.ref_zip,r.ref_state,r.ref_contact_person,r.ref_mobileno,r.ref_notes,ref_contact_mail,r.ref_country from referral as r" _
                         & " inner join patient_nationality as c on r.ref_country=c.locationId " & s & " order by refId DESC"
        ' OleDb matches ? markers by position. The contact person is added before the name, just
        ' as their markers appear in s, and each is added under the same Trim test that added its
        ' marker.
        cmd.Parameters.Clear()
        If Trim(txtSeConPerson.Text) <> "" Then cmd.Parameters.AddWithValue("?", Trim(txtSeConPerson.Text))
        If Trim(txtSeRef.Text) <> "" Then cmd.Parameters.AddWithValue("?", Trim(txtSeRef.Text))
        ad.SelectCommand = cmd
        ad.Fill(ds, "Referral")
        cmd.Parameters.Clear()

        ' Grid columns follow the SELECT list by position. grdReferral_CellClick reads cells by
        ' these same indexes, so reordering the SELECT means changing both places. Column 0
        ' (refId) and column 14 (country id) are hidden but still read.
        grdReferral.DataSource = ds.Tables("Referral")

        With grdReferral
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Name"
            .Columns(2).HeaderCell.Value = "Country"
            .Columns(3).HeaderCell.Value = "Phone"
            .Columns(4).HeaderCell.Value = "Fax"
            .Columns(5).HeaderCell.Value = "Email"
            .Columns(6).HeaderCell.Value = "Address"
            .Columns(7).HeaderCell.Value = "City"
            .Columns(8).HeaderCell.Value = "Zip/Postal Code"
            .Columns(9).HeaderCell.Value = "State"
            .Columns(10).HeaderCell.Value = "Contact Person"
            .Columns(11).HeaderCell.Value = "Mobile"
            .Columns(12).HeaderCell.Value = "Notes"
            .Columns(13).HeaderCell.Value = "Contact Mail"
            .Columns(14).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
            .Columns(12).Visible = False
        End With

    End Sub

    ''' <summary>
    ''' Copies the clicked row into the entry fields and enables Edit with Save disabled, so a
    ''' loaded row can be changed but not inserted again. A DBNull cell's ToString yields an empty
    ''' string, so null columns become empty boxes.
    ''' </summary>
    Private Sub grdReferral_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdReferral.CellClick
        Try
            With grdReferral
                Dim rowindex As Short
                rowindex = .CurrentCell.RowIndex
                reference_id = .Rows(rowindex).Cells(0).Value.ToString
                txtReferral.Text = .Rows(rowindex).Cells(1).Value.ToString
                txtPhone.Text = .Rows(rowindex).Cells(3).Value.ToString
                txtFax.Text = .Rows(rowindex).Cells(4).Value.ToString
                txtemail.Text = .Rows(rowindex).Cells(5).Value.ToString
                txtCity.Text = .Rows(rowindex).Cells(7).Value.ToString
                txtzip.Text = .Rows(rowindex).Cells(8).Value.ToString
                ' A null country id is passed as 0 so that Val and CInt get a number.
                SelectCombo(cmbCountry, CInt(Val(IIf(IsDBNull(.Rows(rowindex).Cells(14).Value), 0, .Rows(rowindex).Cells(14).Value))), "")
                txtAddress.Text = .Rows(rowindex).Cells(6).Value.ToString
                txtstate.Text = .Rows(rowindex).Cells(9).Value.ToString
                txtMobile.Text = .Rows(rowindex).Cells(11).Value.ToString
                txtNotes.Text = .Rows(rowindex).Cells(12).Value.ToString
                txtcontact.Text = .Rows(rowindex).Cells(10).Value.ToString
                txtcontactmail.Text = .Rows(rowindex).Cells(13).Value.ToString
            End With
        Catch ex As Exception
            reference_id = 0
            Exit Sub
        End Try
        cmdEdit.Enabled = True
        Call FormValidate(Me)
        cmdSave.Enabled = False
    End Sub

    ''' <summary>
    ''' When this form was opened from the patient file, closing it restores that form and reloads
    ''' its referral combo and grid, so referrals added or changed here show up there. frmOpen is
    ''' reset so later closes skip this.
    ''' </summary>
    Private Sub frmReferral_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If frmOpen = True Then
            If Frm_Enum = FormName.PatientFile Then
                frmPatFile.WindowState = FormWindowState.Normal
                frmPatFile.cmbReferral.Items.Clear()
                ' The combo gets "-Select-" and "-Add New-" entries besides the referrals, listed
                ' by name.
                LoadComboAdd(frmPatFile.cmbReferral, "Referral", "select refId as code,ref_name as name from Referral order by ref_name", "-Select-", "-Add New-", 0)
                frmPatFile.gridView()
                frmOpen = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads both country combos before gridView, because gridView reads
    ''' cmbSeCountry.SelectedIndex. Entry countries come from PATIENT_NATIONALITY and search
    ''' countries from Country, so their item ids come from separate tables.
    ''' </summary>
    Private Sub frmDiseases_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opened from another screen it stands outside Main's MDI area: its grids are held as a child window's are (Mono).
        If MdiParent Is Nothing Then Main.SizeGridsAfterBinding(Me)
        Call FormValidate(Me)
        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdClose.BackColor = Color.White
        cmdDelete.BackColor = colors.cmd_delete
        cmdPrint.BackColor = colors.cmd_print
        cmdSearch.BackColor = colors.cmd_search
        Call LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-- Select --", 0)
        Call LoadCombo(cmbSeCountry, "Country", "select locationId as code,location as name from Country order by location", "-- Select --", 0)
        Call gridView()
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False

    End Sub

    ''' <summary>
    ''' After confirmation, first sets patient_reference to 0 on every patient pointing at this
    ''' referral, then deletes the referral. The order keeps patients from holding a refId that no
    ''' longer exists.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If reference_id = 0 Then Exit Sub
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            Call State()
            Sql = "update PATIENT_DETAILS set patient_reference =0 where patient_reference=" & reference_id
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Call State()
            Sql = "delete from Referral where refid=" & reference_id
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)
            txtReferral.Text = ""
            ' clearMe below reloads the grid a second time, after the search fields are emptied.
            Call gridView()
        Else
            Exit Sub
        End If
        Call clearMe()
    End Sub
    ''' <summary>
    ''' Updates the loaded referral after the same checks Save makes, plus the check that a row is
    ''' loaded. Checks run in order (name, country, loaded row, e-mail, contact e-mail), and the
    ''' first failure marks its control and stops.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim txtValid As Boolean = True
        txtValid = TextValidation(Me)
        If txtValid = False Then Exit Sub

        ' When Access_Referrals is False the user is only offered the order page; nothing is
        ' updated on either answer.
        If MoSch.Access_Referrals = False Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.softvendor.example/order/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
                Exit Sub
            End If
        Else

            If Trim(txtReferral.Text) = "" Then
                Err.SetError(txtReferral, "Cannot leave this Field blank")
                Exit Sub
            End If
            Err.Clear()

            If cmbCountry.SelectedIndex = 0 Then
                Err.SetError(cmbCountry, "Cannot leave this Field blank")
                Exit Sub
            End If
            Err.Clear()
            If reference_id = 0 Then Exit Sub

            ' An empty e-mail is allowed; only a non-empty one is passed to ChkValidEmail.
            If Trim(txtemail.Text) <> "" Then
                If ChkValidEmail(Trim(txtemail.Text)) = False Then
                    Err.SetError(txtemail, "Enter valed Email Address")
                    txtemail.Focus()
                    txtemail.SelectAll()
                    Exit Sub
                Else
                    Err.Clear()
                End If
            Else
                Err.Clear()
            End If

            If Trim(txtcontactmail.Text) <> "" Then
                If ChkValidEmail(Trim(txtcontactmail.Text)) = False Then
                    Err.SetError(txtcontactmail, "Enter valed Email Address")
                    txtcontactmail.Focus()
                    txtcontactmail.SelectAll()
                    Exit Sub
                Else
                    Err.Clear()
                End If
            Else
                Err.Clear()
            End If


            If reference_id = 0 Then Exit Sub
            Call State()
            ' The country goes in as a quoted literal, and refId is appended. The remaining twelve
            ' ? markers are filled by the AddWithValue calls below, in the order of the SET list.
            Sql = "update referral set ref_name=?,ref_phoneno=?,ref_mobileno =?," _
                & "ref_fax =?,ref_email =?,ref_city =?,ref_country ='" & GetItemData(cmbCountry, -1) & "'," _
                & "ref_address =?,ref_zip =?,ref_notes =?,ref_state =?," _
                & "ref_contact_person=?,ref_contact_mail = ? where refId=" & reference_id
            cmd.CommandText = Sql
            cmd.Parameters.Clear()
            ' These calls must stay in the same order as the ? markers in the SET list above:
            ' name, phone, mobile, fax, e-mail, city, address, zip, notes, state, contact, contact
            ' mail.
            cmd.Parameters.AddWithValue("?", Trim(txtReferral.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtPhone.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtMobile.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtFax.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtemail.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtCity.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtAddress.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtzip.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtNotes.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtstate.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtcontact.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtcontactmail.Text))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)
            txtReferral.Text = ""
            ' clearMe clears reference_id, so a second Edit click does nothing until another row
            ' is loaded.
            Call clearMe()
            Call gridView()
        End If

    End Sub

    ''' <summary>
    ''' Inserts a new referral after the same field checks as Edit, but with no loaded-row check.
    ''' refId is not in the column list, so the database supplies it.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim txtValid As Boolean = True
        txtValid = TextValidation(Me)
        If txtValid = False Then Exit Sub

        If MoSch.Access_Referrals = False Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.softvendor.example/order/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
                Exit Sub
            End If
        Else

            If Trim(txtReferral.Text) = "" Then
                Err.SetError(txtReferral, "Cannot leave this Field blank")
                Exit Sub
            End If
            Err.Clear()

            If cmbCountry.SelectedIndex = 0 Then
                Err.SetError(cmbCountry, "Cannot leave this Field blank")
                Exit Sub
            End If
            Err.Clear()


            If Trim(txtemail.Text) <> "" Then
                If ChkValidEmail(Trim(txtemail.Text)) = False Then
                    Err.SetError(txtemail, "Enter valed Email Address")
                    txtemail.Focus()
                    txtemail.SelectAll()
                    Exit Sub
                Else
                    Err.Clear()
                End If
            Else
                Err.Clear()
            End If

            If Trim(txtcontactmail.Text) <> "" Then
                If ChkValidEmail(Trim(txtcontactmail.Text)) = False Then
                    Err.SetError(txtcontactmail, "Enter valed Email Address")
                    txtcontactmail.Focus()
                    txtcontactmail.SelectAll()
                    Exit Sub
                Else
                    Err.Clear()
                End If

            Else
                Err.Clear()
            End If

            Call State()
            ' Of the thirteen columns, the sixth ? slot is taken by the inlined country literal.
            ' That leaves twelve ? markers, bound below in column order.
            cmd.CommandText = "insert into Referral(ref_name,ref_phoneno,ref_mobileno,ref_fax,ref_email,ref_city ,ref_country" _
                 & " ,ref_address ,ref_zip ,ref_notes,ref_state,ref_contact_person,ref_contact_mail)values(?,?,?" _
                 & ",?,?,?,'" & GetItemData(cmbCountry, -1) & "'" _
                 & ",?,?,?,?,?,?)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", Trim(txtReferral.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtPhone.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtMobile.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtFax.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtemail.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtCity.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtAddress.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtzip.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtNotes.Text))
            cmd.Parameters.AddWithValue("?", txtstate.Text)
            cmd.Parameters.AddWithValue("?", Trim(txtcontact.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtcontactmail.Text))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
            Call clearMe()
            Call gridView()
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this button opens the default mail program addressed to the contact mail,
    ''' or reports that there is none.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If txtcontactmail.Text <> "" Then
            System.Diagnostics.Process.Start("mailto:" & txtcontactmail.Text)
        Else
            MsgBox("This contact has no Email", MsgBoxStyle.Information, msgTitle)
        End If

    End Sub


    ''' <summary>
    ''' The formula is emptied before gridView rebuilds it from the search fields. Gd_Report then
    ''' tells frmReport which report to show.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Call ReportState()
        Gs_SelectionFormula = ""
        Me.Cursor = Cursors.WaitCursor
        Call gridView()
        Gd_Report = ReportsType.Referral
        frmReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone.TextChanged
        IsNumber(txtPhone)
    End Sub

    Private Sub txtMobile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobile.TextChanged
        IsNumber(txtMobile)
    End Sub

    Private Sub txtReferral_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReferral.TextChanged
        ' Typing a name clears the error marks left by a failed Save or Edit.
        If txtReferral.Text <> "" Then Err.Clear()
    End Sub

    Private Sub txtemail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtemail.TextChanged
        If txtemail.Text <> "" Then Err.Clear()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Each of these Leave handlers stores its field in the form returned by upper once focus moves
    ''' on, so values are saved in that form.
    ''' </summary>
    Private Sub txtReferral_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReferral.Leave
        txtReferral.Text = upper(txtReferral.Text)
    End Sub

    Private Sub txtAddress_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.Leave
        txtAddress.Text = upper(txtAddress.Text)
    End Sub

    Private Sub txtcontact_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcontact.Leave
        txtcontact.Text = upper(txtcontact.Text)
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
    Private Sub txtemail_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtemail.Leave
        txtemail.Text = upper(txtemail.Text)
    End Sub
    Private Sub txtNotes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.Leave
        txtNotes.Text = upper(txtNotes.Text)
    End Sub
    ''' <summary>
    ''' Shows the contact-person suggestion popup while typing, unless clickS says the text was set
    ''' by a pick. An empty box re-arms the popup and sets a RowFilter that keeps rows with a
    ''' non-zero refId. All errors are swallowed, including a missing "Referral" table in ds.
    ''' </summary>
    Private Sub txtSeConPerson_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSeConPerson.TextChanged
        Try
            Dim N As Boolean = False

            If txtSeConPerson.Text.Equals("") Then
                clickS = False
                ds.Tables("Referral").DefaultView.RowFilter = "refId <> 0"
            End If

            If clickS = False Then

                ' Numeric text searches mobile numbers and other text searches contact names. For
                ' example, "0551" gives ref_mobileno like '0551%', and "AL" gives
                ' ref_contact_person like 'AL%'.
                N = IsNumeric(Trim(txtSeConPerson.Text))
                pPoss.Visible = True
                picex2.Visible = True
                pPossR.Visible = False
                gridResult.Visible = True
                subGridResult(N)

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills the contact-person popup with referrals whose mobile number or contact person starts
    ''' with the typed text, ordered by name. With an empty box it lists every referral.
    ''' </summary>
    Private Sub subGridResult(ByVal N As Boolean)

        Dim S As String = ""

        If N = True Then

            If Trim(txtSeConPerson.Text) <> "" Then
                If S = "" Then
                    S = "(Referral.ref_mobileno like ? )"
                Else
                    S = " and (Referral.ref_mobileno like ?)"
                End If

            End If
        Else
            If Trim(txtSeConPerson.Text) <> "" Then
                If S = "" Then
                    S = "(Referral.ref_contact_person like ?) "
                Else
                    S = " and (Referral.ref_contact_person like ?) "
                End If
            End If
        End If

        Call State()
        ' This fill reuses the table name "Referral" in the shared ds, so it replaces the table
        ' that gridView loaded there.
        ds.Tables.Clear()
        cmd.Parameters.Clear()
        Sql = "Select Referral.refId,Referral.ref_name,Referral.ref_phoneno,Referral.ref_contact_person,Referral.ref_mobileno,Referral.ref_country,Referral.ref_name,Country.location from Referral left outer Join Country on Country.locationId = Referral.ref_country"

        If S <> "" Then
            Sql = Sql & " where (" & S & ") ORDER BY Referral.ref_name "
            ' One parameter for the single ? marker, added only when a WHERE was built; the "%"
            ' makes it a prefix match.
            cmd.Parameters.AddWithValue("?", Trim(txtSeConPerson.Text) & "%")
        Else
            Sql = Sql + " ORDER BY Referral.ref_name "
        End If
        cmd.CommandText = Sql

        ad.SelectCommand = cmd
        ad.Fill(ds, "Referral")
        cmd.Parameters.Clear()
        gridResult.DataSource = ds.Tables("Referral")

        ' Columns by position: 0 refId, 1 name, 2 phone, 3 contact, 4 mobile, 5 country id, 6 name
        ' again, 7 country. Only contact and mobile stay visible.
        With gridResult
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Visible = False
            .Columns(3).HeaderCell.Value = "Contact Person"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(5).Visible = False
            .Columns(6).HeaderCell.Value = "Reference Name"
            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(7).HeaderCell.Value = "Country"

        End With

    End Sub
    ''' <summary>
    ''' Fills all three search fields from the picked suggestion. Both flags are set first, so the
    ''' text assignments below don't reopen either popup.
    ''' </summary>
    Private Sub gridResult_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridResult.CellClick
        Dim RowIndex As Short
        Dim id
        Try

            With gridResult
                RowIndex = .CurrentCell.RowIndex
                id = .Rows(RowIndex).Cells(0).Value.ToString
                clickS = True
                clickSR = True
                txtSeConPerson.Text = .Rows(RowIndex).Cells(3).Value.ToString
                ' An empty country cell makes CInt throw. The catch then leaves the fields set so
                ' far, and the popup stays open.
                SelectCombo(cmbSeCountry, CInt(.Rows(RowIndex).Cells(5).Value.ToString), "")
                txtSeRef.Text = .Rows(RowIndex).Cells(6).Value.ToString
            End With

            gridResult.Visible = False
            pPoss.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs the filtered grid, then re-arms both popups for the next typing.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        'search
        Call gridView()
        clickS = False
        clickSR = False
    End Sub

    ''' <summary>
    ''' Mirrors the contact-person box for the reference-name box, with clickSR as its guard and
    ''' pPossR as its popup.
    ''' </summary>
    Private Sub txtSeRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeRef.TextChanged
        Try
            Dim N As Boolean = False
            If txtSeRef.Text.Equals("") Then
                clickSR = False
                ds.Tables("Referral").DefaultView.RowFilter = "refId <> 0"
            End If

            If clickSR = False Then
                N = IsNumeric(Trim(txtSeRef.Text))
                pPossR.Visible = True
                picExit.Visible = True
                pPoss.Visible = False
                gridResultR.Visible = True
                subGridResultR(N)

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Like subGridResult, but numeric text matches phone numbers and other text matches names. All
    ''' errors are swallowed.
    ''' </summary>
    Private Sub subGridResultR(ByVal N As Boolean)
        Try
            Dim S As String = ""
            If N = True Then

                If Trim(txtSeRef.Text) <> "" Then
                    If S = "" Then
                        S = "(Referral.ref_phoneno like ?)"
                    Else
                        S = " and (Referral.ref_phoneno like ?)"
                    End If

                End If
            Else
                If Trim(txtSeRef.Text) <> "" Then
                    If S = "" Then
                        S = "(Referral.ref_name like ?) "
                    Else
                        S = " and (Referral.ref_name like ?) "

                    End If
                End If
            End If

            Call State()
            ds.Tables.Clear()
            cmd.Parameters.Clear()

            ' This column list has no second ref_name, so country id is column 5 and the country
            ' name is column 6 here.
            Sql = "Select Referral.refId,Referral.ref_name,Referral.ref_phoneno,Referral.ref_contact_person,Referral.ref_mobileno,Referral.ref_country,Country.location from Referral left outer Join Country on Country.locationId = Referral.ref_country"

            If S <> "" Then
                Sql = Sql & " where (" & S & ") ORDER BY Referral.ref_name"
                cmd.Parameters.AddWithValue("?", Trim(txtSeRef.Text) & "%")
            Else
                Sql = Sql + " ORDER BY Referral.ref_name "
            End If
            cmd.CommandText = Sql

            ad.SelectCommand = cmd
            ad.Fill(ds, "Referral")
            cmd.Parameters.Clear()
            gridResultR.DataSource = ds.Tables("Referral")
            With gridResultR
                ' Only the name and phone columns stay visible.
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Reference Name"
                .Columns(2).HeaderCell.Value = "Phone"
                .Columns(3).HeaderCell.Value = "Contact Person"
                .Columns(4).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(3).Visible = False
                .Columns(6).HeaderCell.Value = "Country"
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads contact from column 3, country id from column 5 and name from column 1, the positions
    ''' in subGridResultR's SELECT.
    ''' </summary>
    Private Sub gridResultR_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridResultR.CellClick
        Dim RowIndex As Short
        Dim id
        Try

            With gridResultR

                RowIndex = .CurrentCell.RowIndex
                id = .Rows(RowIndex).Cells(0).Value.ToString
                clickS = True
                clickSR = True
                txtSeConPerson.Text = .Rows(RowIndex).Cells(3).Value.ToString
                SelectCombo(cmbSeCountry, CInt(.Rows(RowIndex).Cells(5).Value.ToString), "")
                txtSeRef.Text = .Rows(RowIndex).Cells(1).Value.ToString
            End With

            gridResultR.Visible = False
            pPossR.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtzip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtzip.TextChanged
        ' Assigning Text moves the caret to the start, so its position is kept and put back
        ' after the text is changed.
        Dim pos As Integer = txtzip.SelectionStart
        ' Setting Text raises TextChanged again, but the text is then already upper case, so this
        ' test stops the handler at the second pass.
        If txtzip.Text <> UCase(txtzip.Text) Then
            txtzip.Text = UCase(txtzip.Text)
            txtzip.SelectionStart = pos
        End If
    End Sub

    Private Sub txtFax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFax.TextChanged
        IsNumber(txtFax)
    End Sub

    Private Sub txtAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress.TextChanged

    End Sub

    ''' <summary>
    ''' Closes the reference-name popup without picking.
    ''' </summary>
    Private Sub picExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click
        pPossR.Visible = False
        gridResultR.Visible = False
        picExit.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the contact-person popup without picking.
    ''' </summary>
    Private Sub picex2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picex2.Click
        pPoss.Visible = False
        gridResult.Visible = False
        picex2.Visible = False
    End Sub

    Private Sub GrpSearch_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrpSearch.Enter

    End Sub

    ''' <summary>
    ''' Opens the add-country panel with an empty input.
    ''' </summary>
    Private Sub PicAddNewEthnic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAddNewEthnic.Click
        Panal1.Visible = True
        TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the selected entry country along with every referral using it,
    ''' and unlinks patients from those referrals.
    ''' </summary>
    Private Sub PicDeleteEthnic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDeleteEthnic.Click
        TextBox1.Text = ""
        Panal1.Visible = False
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            Call State()
            Dim reffs As New ArrayList
            Sql = "Select refId From Referral Where ref_country=" & GetItemData(cmbCountry, -1)
            cmd.CommandText = Sql
            ' The refIds are collected before the referrals are deleted, since afterwards they
            ' can't be found. The reader is closed before the next command runs on the same
            ' connection.
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    reffs.Add(Dr("refId"))
                End While
            End If
            Dr.Close()
            Sql = "delete from Referral where ref_country=" & GetItemData(cmbCountry, -1)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            Dim INDx As Integer = 0
            ' Each deleted referral's patients get patient_reference set to 0.
            For Each REFs As Object In reffs
                INDx = REFs
                Sql = "update PATIENT_DETAILS set patient_reference =0 where patient_reference =" & INDx
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

            Next

            Call State()
            ' The same item-data id from cmbCountry is used to delete from both Country and
            ' PATIENT_NATIONALITY.
            Sql = "Delete From Country Where locationId =" & GetItemData(cmbCountry, -1)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Call State()
            Sql = "Delete From PATIENT_NATIONALITY Where locationId =" & GetItemData(cmbCountry, -1)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            ' The combos are reloaded so the deleted country leaves both lists.
            Call LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-- Select --", 0)
            Call LoadCombo(cmbSeCountry, "Country", "select locationId as code,location as name from Country order by location", "-- Select --", 0)
            Call clearMe()
            Call gridView()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Adds the typed country to both PATIENT_NATIONALITY and Country, each under its own highest
    ''' locationId plus one.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Trim(TextBox1.Text) = "" Then
            Err.SetError(TextBox1, "Cannot leave this Field blank")
        Else
            Err.Clear()
            State()
            Sql = "Select Max(locationId) From PATIENT_NATIONALITY"
            cmd.CommandText = Sql
            ' The two tables are numbered apart. If PATIENT_NATIONALITY's maximum is 41 and
            ' Country's is 57, the new country gets 42 in the first table and 58 in the second.
            Dim Maximum As Integer = cmd.ExecuteScalar + 1
            State()
            Sql = "Select Max(locationId) From Country"
            cmd.CommandText = Sql
            Dim Maximum2 As Integer = cmd.ExecuteScalar + 1

            State()
            Sql = "Insert Into PATIENT_NATIONALITY(locationId,location)Values(?,?)"
            cmd.CommandText = Sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", Maximum)
            cmd.Parameters.AddWithValue("?", Trim(TextBox1.Text))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            State()
            Sql = "Insert Into Country(locationId,location)Values(?,?)"
            cmd.CommandText = Sql
            cmd.Parameters.AddWithValue("?", Maximum2)
            cmd.Parameters.AddWithValue("?", Trim(TextBox1.Text))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            MsgBox("Data was saved successfully")
            ' Both combos are reloaded so the new country appears in them, selected in the entry combo.
            Call LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-- Select --", Maximum)
            Call LoadCombo(cmbSeCountry, "Country", "select locationId as code,location as name from Country order by location", "-- Select --", 0)
            TextBox1.Text = ""
            Panal1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Only empties the input; the panel stays open.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Closes the add-country panel and drops the typed text.
    ''' </summary>
    Private Sub Label56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label56.Click
        Panal1.Visible = False
        TextBox1.Text = ""
    End Sub
End Class
