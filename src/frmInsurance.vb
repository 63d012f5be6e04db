''' <summary>
''' Maintains the Patient_Insurances table from a Windows form. gridInsuranceCo fills a grid from a
''' join with PATIENT_NATIONALITY, and a cell click copies the chosen row into the inputs and into
''' InsId. Save inserts a new row, while Edit and Delete act on the row that InsId names. InsId is
''' the form's shared state, with 0 meaning no row is chosen; clearMe resets it and the inputs, then
''' refills the grid. Save, Edit and Delete first check Access_Insurance; without it they only offer
''' an upgrade page. Closing the form reloads the invoice form's insurance combos when it was opened
''' from there.
''' </summary>
Public Class frmInsurance
    Dim InsId As Integer
    Private Sub frmInsurance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Normalizeall()
    End Sub
    Private Sub frmInsurance_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only the invoice_insurance case does work here. The combos are cleared and refilled so
        ' that an insurer added on this form shows up in the invoice without reopening it. The
        ' PatientFile branch is empty, so nothing is refreshed in that case.
        If frmOpen Then
            If Frm_Enum = FormName.PatientFile Then
            ElseIf Frm_Enum = FormName.invoice_insurance Then

                frmInvoice.WindowState = Windows.Forms.FormWindowState.Normal
                frmInvoice.cmbInsurance.Items.Clear()
                ' The first combo gets both a "-Select-" and a "-Add New-" entry, and the search
                ' combo gets only "-Select-". Both combos read the same query, ordered by name.
                LoadComboAdd(frmInvoice.cmbInsurance, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "-Select-", "-Add New-", 0)
                frmInvoice.cmbSearInsurance.Items.Clear()
                LoadCombo(frmInvoice.cmbSearInsurance, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "-Select-", 0)
            End If
        End If
    End Sub
    Private Sub frmInsurance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdClear.BackColor = cmd_clear
        cmdSave.BackColor = cmd_save
        cmdEdit.BackColor = cmd_edit
        cmdClose.BackColor = Color.White
        cmdDelete.BackColor = cmd_delete
        cmdprint.BackColor = cmd_print

        cmbCountry.Items.Clear()
        ' The country combo must be filled before clearMe runs, because clearMe sets SelectedIndex
        ' to 0. On an empty ComboBox that assignment throws.
        LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-- Select --", 0)
        gridInsuranceCo()
        clearMe()
    End Sub
    Private Sub gridInsuranceCo()
        State()
        ' Tables are cleared first because DataAdapter.Fill into an existing "Patient_Insurances"
        ' table would add the rows again on every refresh.
        ds.Tables.Clear()
        ' The INNER JOIN means an insurer whose Ins_country has no matching locationId is not
        ' listed at all. The column order of this SELECT fixes the grid indexes used below and in
        ' gridInsurance_CellClick: 0 InsId, 6 address, 10 notes, 13 contact email, 14 Ins_country.
        cmd.CommandText = "SELECT Patient_Insurances.InsId, Patient_Insurances.Ins_name, PATIENT_NATIONALITY.location, Patient_Insurances.Ins_phoneno, Patient_Insurances.Ins_fax, Patient_Insurances.Ins_email,Patient_Insurances.Ins_address, Patient_Insurances.Ins_city,Patient_Insurances.Ins_zip,Patient_Insurances.ins_state, Patient_Insurances.Ins_notes, Patient_Insurances.Ins_contact_person,Patient_Insurances.Ins_mobileno,Patient_Insurances.Ins_contact_email,Patient_Insurances.Ins_country FROM Patient_Insurances INNER JOIN PATIENT_NATIONALITY ON Patient_Insurances.Ins_country = PATIENT_NATIONALITY.locationId"
        ad.SelectCommand = cmd
        ad.Fill(ds, "Patient_Insurances")
        gridInsurance.DataSource = ds.Tables("Patient_Insurances")
        With gridInsurance
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Company"
            .Columns(2).HeaderCell.Value = "Country" : .Columns(3).HeaderCell.Value = "Phone"
            .Columns(4).HeaderCell.Value = "Fax" : .Columns(5).HeaderCell.Value = "Email"
            .Columns(6).HeaderCell.Value = "Address"
            .Columns(7).HeaderCell.Value = "City"
            .Columns(8).HeaderCell.Value = "Zip/Postal Code"
            .Columns(9).HeaderCell.Value = "State"
            .Columns(12).HeaderCell.Value = "Mobile"

            .Columns(11).HeaderCell.Value = "Contact Person"
            .Columns(13).HeaderCell.Value = "Contact Person Email"
            ' Columns 0, 7, 8, 9, 10 and 14 are hidden but still hold values, which the cell click
            ' reads back into the inputs.
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(14).Visible = False

        End With
    End Sub
    Private Sub gridInsurance_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridInsurance.CellClick
        Try
            ' Int16 holds row indexes only up to 32767. A larger index throws, and the Catch below
            ' swallows it.
            Dim n As Int16
            With gridInsurance
                n = .CurrentCell.RowIndex
                ' The string from the cell is converted implicitly to Integer. This id is what
                ' cmdEdit_Click and cmdDelete_Click later use in their WHERE clauses.
                InsId = .Rows(n).Cells(0).Value.ToString
                txtCompanyName.Text = .Rows(n).Cells(1).Value.ToString
                txtPhone.Text = .Rows(n).Cells(3).Value.ToString
                txtFax.Text = .Rows(n).Cells(4).Value.ToString
                txtemail.Text = .Rows(n).Cells(5).Value.ToString
                txtCity.Text = .Rows(n).Cells(7).Value.ToString
                txtzip.Text = .Rows(n).Cells(8).Value.ToString
                ' A DBNull country id becomes 0 before SelectCombo is called. Column 14 is the raw
                ' Ins_country id, not the location name shown in column 2.
                SelectCombo(cmbCountry, CInt(Val(IIf(IsDBNull(.Rows(n).Cells(14).Value), 0, .Rows(n).Cells(14).Value))), "")
                txtAddress.Text = .Rows(n).Cells(6).Value.ToString
                txtstate.Text = .Rows(n).Cells(9).Value.ToString
                txtName.Text = .Rows(n).Cells(11).Value.ToString
                txtMobile.Text = .Rows(n).Cells(12).Value.ToString
                txtNotes.Text = .Rows(n).Cells(10).Value.ToString
                txtcontactmail.Text = .Rows(n).Cells(13).Value.ToString

            End With
            ' After a row is loaded, Edit becomes the active action and Save is turned off, so the
            ' same record cannot be inserted twice from the grid.
            cmdEdit.Enabled = True
            FormValidate(Me)
            cmdSave.Enabled = False
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The button named cmdClose does not close the form. It opens the default mail handler
        ' addressed to the contact email, or reports that there is none.
        If txtcontactmail.Text <> "" Then
            Process.Start("mailto:" & txtcontactmail.Text)
        Else
            MsgBox("This contact has no Email", MsgBoxStyle.Information, msgTitle)
        End If
    End Sub
    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearMe()
    End Sub
    Private Sub clearMe()
        txtAddress.Text = ""
        txtCity.Text = ""
        txtCompanyName.Text = ""
        txtemail.Text = ""
        txtFax.Text = ""
        txtMobile.Text = ""
        txtName.Text = ""
        txtNotes.Text = ""
        txtPhone.Text = ""
        txtstate.Text = ""
        txtzip.Text = ""
        txtstate.Text = ""
        txtFax.Text = ""
        txtemail.Text = ""
        ' Index 0 is the placeholder entry that Save and Edit reject as "no country". Setting
        ' InsId to 0 marks that no record is selected, which makes Edit and Delete return early.
        cmbCountry.SelectedIndex = 0
        InsId = 0
        txtcontactmail.Text = ""
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        txtCompanyName.ReadOnly = False
        FormValidate(Me)
        Err.Clear()
        cmdDelete.Enabled = False
        gridInsuranceCo()
    End Sub
    ''' <summary>
    ''' Trims the value and doubles each single quote so it fits inside a quoted SQL literal. For
    ''' example, " O'Neil " becomes "O''Neil".
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Trim(value), "'", "''")
    End Function
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim m As Boolean = True
        m = TextValidation(Me)
        If m = False Then Exit Sub
        ' Without Access_Insurance, answering Yes only opens the purchase page. No branch here
        ' reaches the update, so the method ends without saving either way.
        If Not Access_Insurance Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
                Exit Sub
            End If
        Else
            If Trim(txtCompanyName.Text) = "" Then
                Err.SetError(txtCompanyName, "Cannot leave this Field blank")
            Else
                If Trim(txtemail.Text) <> "" Then
                    If Not ChkValidEmail(txtemail.Text) Then
                        Err.SetError(txtemail, "Enter valed Email Address")
                        txtemail.Focus()
                        txtemail.SelectAll()
                        Exit Sub
                    End If
                End If
                If Trim(txtcontactmail.Text) <> "" Then
                    If Not ChkValidEmail(txtcontactmail.Text) Then
                        Err.SetError(txtcontactmail, "Enter valed Email Address")
                        txtcontactmail.Focus()
                        txtcontactmail.SelectAll()
                        Exit Sub
                    Else
                        Err.Clear()
                    End If

                End If
                ' SelectedIndex 0 is the placeholder, so a real country is required. With no row
                ' chosen (InsId 0), the method exits without any message.
                If cmbCountry.SelectedIndex = 0 Then
                    Err.SetError(cmbCountry, "Cannot leave this Field blank")
                Else
                    Err.Clear()
                    If InsId = 0 Then
                        Exit Sub
                    Else
                        State()
                        ' Every text value passes through SqlText. Each value is therefore stored
                        ' trimmed, and InsId is appended as a bare number.
                        Sql = "update Patient_Insurances set Ins_name='" & SqlText(txtCompanyName.Text) & "',Ins_contact_person='" & SqlText(txtName.Text) & "',Ins_phoneno='" & SqlText(txtPhone.Text) & "',Ins_mobileno ='" & SqlText(txtMobile.Text) & "',Ins_fax ='" & SqlText(txtFax.Text) & "',Ins_email ='" & SqlText(txtemail.Text) & "',Ins_city ='" & SqlText(txtCity.Text) & "',Ins_country ='" & GetItemData(cmbCountry, -1) & "',Ins_address ='" & SqlText(txtAddress.Text) & "',Ins_zip ='" & SqlText(txtzip.Text) & "',Ins_notes ='" & SqlText(txtNotes.Text) & "',ins_state ='" & SqlText(txtstate.Text) & "',ins_contact_email = '" & SqlText(txtcontactmail.Text) & "' where InsId=" & InsId & ""
                        cmd.CommandText = Sql : cmd.ExecuteNonQuery()
                        MsgBox(msgEdited, , msgTitle)
                        clearMe()
                        gridInsuranceCo()
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim m As Boolean = True
        m = TextValidation(Me)
        If m = False Then Exit Sub
        If Not Access_Insurance Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
                Exit Sub
            End If
        Else
            ' Notes longer than 255 characters are refused before any database work is done.
            If txtNotes.Text.Length > 255 Then
                Err.SetError(txtNotes, "Maximum leterrs for Notes is 255")
                txtNotes.Focus()
                Exit Sub
            End If
            If Trim(txtCompanyName.Text) = "" Then
                Err.SetError(txtCompanyName, "Cannot leave this Field blank") : txtCompanyName.Focus() : Exit Sub
            Else
                Err.Clear()
                Dim InsNameList As New ArrayList
                Dim InsName As String
                ' Builds a comparison key by lower-casing the name and dropping every space. For
                ' example, "Blue  Cross Co" splits into "blue", "", "cross", "co", which join to
                ' "bluecrossco". Each stored name is reduced the same way below, so names that
                ' differ only in case or spacing count as duplicates.
                InsName = LCase(Trim(txtCompanyName.Text))
                If InsName.Contains(" ") Then
                    Dim arr1 As String() = InsName.Split(" ")
                    Dim nStr1, nStr2 As String
                    nStr1 = "" : nStr2 = ""
                    For Each nStr2 In arr1
                        nStr1 = nStr1 & Trim(LCase(nStr2))
                    Next
                    InsName = "" : InsName = nStr1

                End If
                Sql = "Select * from Patient_Insurances"
                cmd.CommandText = Sql
                ' A reader left open on the shared command's connection is closed first, so that
                ' ExecuteReader can run.
                If Not Dr.IsClosed Then Dr.Close()
                State()
                Dr = cmd.ExecuteReader
                If Dr.HasRows Then
                    While Dr.Read
                        If Dr.Item("Ins_name").ToString.Contains(" ") Then
                            Dim arr2 As String() = Dr.Item("Ins_name").ToString.Split(" ")
                            Dim RSt1, LSt2 As String
                            RSt1 = "" : LSt2 = ""
                            For Each LSt2 In arr2
                                RSt1 = RSt1 & Trim(LCase(LSt2))
                            Next
                            InsNameList.Add(RSt1)
                        Else
                            InsNameList.Add(Trim(LCase(Dr.Item("Ins_name"))))
                        End If
                    End While
                End If
                Dr.Close()

                Dim v As String = ""
                For Each v In InsNameList
                    If v.Equals(InsName) Then
                        ' On a match, the name box is emptied and nothing is inserted. The check
                        ' runs before the country and email checks, so a duplicate is reported
                        ' first.
                        MsgBox("This Service Exist ", MsgBoxStyle.Information, Clinic) : txtCompanyName.Text = "" : Exit Sub
                    End If
                Next

                If cmbCountry.SelectedIndex = 0 Then
                    Err.SetError(cmbCountry, "Cannot leave this Field blank") : cmbCountry.Focus()
                Else
                    Err.Clear()
                    If Trim(txtemail.Text) <> "" Then
                        If Not ChkValidEmail(txtemail.Text) Then
                            Err.SetError(txtemail, "Enter valed Email Address")
                            txtemail.Focus()
                            txtemail.SelectAll()
                            Exit Sub
                        End If
                    End If
                    If Trim(txtcontactmail.Text) <> "" Then
                        If Not ChkValidEmail(txtcontactmail.Text) Then
                            Err.SetError(txtcontactmail, "Enter valed Email Address")
                            txtcontactmail.Focus()
                            txtcontactmail.SelectAll()
                            Exit Sub
                        Else
                            Err.Clear()
                        End If

                    End If
                    ' This repeats the country check from above. Both lead to the insert only when
                    ' a real country is selected.
                    If cmbCountry.SelectedIndex = 0 Then
                        Err.SetError(cmbCountry, "Cannot leave this Field blank")
                    Else
                        Err.Clear()
                        State()
                        ' The column list and the values list follow the same order. The country
                        ' is taken from GetItemData rather than from the combo text.
                        Sql = "insert into Patient_Insurances(Ins_name,Ins_contact_person,Ins_phoneno,Ins_mobileno,Ins_fax,Ins_email,Ins_city,Ins_country,Ins_address,Ins_zip,Ins_notes,ins_state,Ins_contact_email)values('" & SqlText(txtCompanyName.Text) & "','" & SqlText(txtName.Text) & "','" & SqlText(txtPhone.Text) & "','" & SqlText(txtMobile.Text) & "','" & SqlText(txtFax.Text) & "','" & SqlText(txtemail.Text) & "','" & SqlText(txtCity.Text) & "','" & GetItemData(cmbCountry, -1) & "','" & SqlText(txtAddress.Text) & "','" & SqlText(txtzip.Text) & "','" & SqlText(txtNotes.Text) & "','" & SqlText(txtstate.Text) & "','" & SqlText(txtcontactmail.Text) & "')"
                        cmd.CommandText = Sql : cmd.ExecuteNonQuery()
                        MsgBox(msgSuccess, , msgTitle)
                        clearMe()
                        gridInsuranceCo()
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If Not Access_Insurance Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
                Exit Sub
            End If
        Else
            If InsId = 0 Then
                Exit Sub
            Else
                Dim m As Object = msgDeleteCo
                If MsgBox(m, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
                    State()
                    ' Patients pointing at this insurer are reset to 0 before the insurer row is
                    ' deleted. This way no patient_Details row is left referring to an id that no
                    ' longer exists.
                    Sql = "update patient_Details set patient_insurance=0 where patient_insurance =" & InsId & ""
                    cmd.CommandText = Sql : cmd.ExecuteNonQuery()
                    State()
                    Sql = "delete from Patient_Insurances where InsId=" & InsId & ""
                    cmd.CommandText = Sql : cmd.ExecuteNonQuery()
                    MsgBox("Data Was Deleted Successfuly", , msgTitle)
                    clearMe()
                    gridInsuranceCo()
                Else
                    Exit Sub
                End If
            End If
        End If
    End Sub
    Private Sub txtPhone_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhone.TextChanged
        ' Phone, fax and mobile all run IsNumber on each change, which covers both typing and
        ' pasting.
        IsNumber(txtPhone)
    End Sub
    Private Sub txtFax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFax.TextChanged
        IsNumber(txtFax)
    End Sub
    Private Sub txtzip_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtzip.TextChanged
        ' Assigning Text moves the caret to the start, so its position is put back afterwards.
        ' The TextChanged raised by the assignment finds the text already upper case.
        Dim pos As Integer = txtzip.SelectionStart
        txtzip.Text = UCase(txtzip.Text)
        txtzip.SelectionStart = pos
    End Sub
    Private Sub cmdprint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        ' The global report type and selection formula are set before frmReport.Show is called.
        ' The wait cursor covers only that call.
        ReportState()
        Gs_SelectionFormula = ""
        Me.Cursor = Cursors.WaitCursor
        Gd_Report = ReportsType.InsuranceCompanies
        frmReport.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmbCountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCountry.SelectedIndexChanged
        ' Picking any real country clears the error shown on the combo; returning to the
        ' placeholder leaves it as is.
        If cmbCountry.SelectedIndex <> 0 Then Err.Clear()
    End Sub
    Private Sub txtCompanyName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyName.Leave
        txtCompanyName.Text = upper(txtCompanyName.Text)
    End Sub
    Private Sub txtAddress_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.Leave
        txtAddress.Text = upper(txtAddress.Text)
    End Sub
    ''' <summary>
    ''' Despite its name, this handler, like the state and contact-name handlers below, runs on
    ''' Leave, not on every keystroke. It upper-cases the text once focus moves away.
    ''' </summary>
    Private Sub txtCity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.Leave
        txtCity.Text = upper(txtCity.Text)
    End Sub

    Private Sub txtstate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtstate.Leave
        txtstate.Text = upper(txtstate.Text)
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Leave
        txtName.Text = upper(txtName.Text)
    End Sub

    Private Sub txtMobile_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMobile.TextChanged
        IsNumber(txtMobile)
    End Sub
End Class
