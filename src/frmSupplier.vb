' Maintains supplier records: searching them, listing the newest matches, adding, editing and
' deleting them, and adding or deleting the countries they refer to. Clicking a row of grdSupplier
' fills the entry fields and stores its key in supplier_id, which Edit and Delete then act on.
' Save and Edit validate the fields and build their SQL as text, with quotes doubled by SqlText.
' After each change, clearMe resets the form and reloads the grid. Two pop-up grids fill the
' search boxes as the user types, and the clickS and clickSR flags keep a pick from starting a new
' lookup.
Imports System.Data.SqlClient
Public Class frmSupplier

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearMe()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, for example
    ''' O'Neil becomes O''Neil. Only text values pass through it; numeric ids are appended as they
    ''' are.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Builds one where clause from the three search fields, in the order contact person, country,
    ''' supplier name. The first filter found opens it with "where" and later ones join with "and".
    ''' For example, contact "Ann" plus a chosen country whose item data is 5 gives "where
    ''' s.Sup_contact_person = 'Ann' and s.Sup_country = 5". The matches are exact, unlike the
    ''' prefix lookups of the pop-up grids. An empty search lists suppliers without a filter.
    ''' </summary>
    Private Sub gridView()
        Dim Nwh As String = ""

        If Trim(txtSeConPerson.Text) <> "" Then
            If Nwh = "" Then
                Nwh = "where s.Sup_contact_person = '" & SqlText(Trim(txtSeConPerson.Text)) & "'"
            Else
                Nwh = Nwh & " and s.Sup_contact_person = '" & SqlText(Trim(txtSeConPerson.Text)) & "'"
            End If

            ' The same filters are added, in braces syntax, to the shared Gs_SelectionFormula.
            ' This method only adds to it and never empties it, so the print button empties it
            ' before calling here; otherwise the filters of earlier calls would pile up.
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{Suppliers.Sup_contact_person} = '" & Replace(Trim(txtSeConPerson.Text), "'", "''") & "'"
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Suppliers.Sup_contact_person} = '" & Replace(Trim(txtSeConPerson.Text), "'", "''") & "'"
            End If
        End If
        ' Index 0 counts as no country chosen. The id from GetItemData is added without quotes, as
        ' a number.
        If cmbSeCountry.SelectedIndex <> 0 Then
            If Nwh = "" Then
                Nwh = "where s.Sup_country = " & GetItemData(cmbSeCountry)
            Else
                Nwh = Nwh & " and s.Sup_country = " & GetItemData(cmbSeCountry)
            End If

            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{Suppliers.Sup_country} = " & GetItemData(cmbSeCountry)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Suppliers.Sup_country} = " & GetItemData(cmbSeCountry)
            End If
        End If
        If Trim(txtSeSup.Text) <> "" Then
            If Nwh = "" Then
                Nwh = "where s.Sup_name = '" & SqlText(Trim(txtSeSup.Text)) & "'"
            Else
                Nwh = Nwh & " and s.Sup_name = '" & SqlText(Trim(txtSeSup.Text)) & "'"
            End If

            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{Suppliers.Sup_name} = '" & Replace(Trim(txtSeSup.Text), "'", "''") & "'"
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Suppliers.Sup_name} = '" & Replace(Trim(txtSeSup.Text), "'", "''") & "'"
            End If
        End If

        State()
        ds.Tables.Clear()
        ' Top 10 with order by SupId DESC keeps the ten matching suppliers with the highest ids.
        ' The inner join leaves out any supplier whose Sup_country has no row in
        ' patient_nationality. Both the column layout below and grdSupplier_CellClick read cells
        ' by position, so they depend on the order of this select list.
        cmd.CommandText = "SELECT Top 10 s.SupId,s.Sup_name,s.sup_phoneno,s.sup_fax,s.sup_email,s.sup_city,c.location, s.sup_contact_person,s.sup_mobileno,sup_address,s.sup_zip,s.sup_notes, s.sup_state,s.Sup_contact_mail,s.sup_country from suppliers as s inner join patient_nationality as c on s.sup_country=c.locationId " & Nwh & " order by SupId DESC"
        ad.SelectCommand = cmd
        ad.Fill(ds, "suppliers")
        grdSupplier.DataSource = ds.Tables("suppliers")
        ' Index 0 (SupId), 9 to 12 (address, zip, notes, state) and 14 (country id) are hidden but
        ' still held in each row, where grdSupplier_CellClick reads them.
        With grdSupplier
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Supplier Name"
            .Columns(2).HeaderCell.Value = "Phone"
            .Columns(3).HeaderCell.Value = "Fax"
            .Columns(4).HeaderCell.Value = "Email"
            .Columns(5).HeaderCell.Value = "City"
            .Columns(6).HeaderCell.Value = "Country"
            .Columns(7).HeaderCell.Value = "Contact Person"
            .Columns(8).HeaderCell.Value = "Mobile"
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(11).Visible = False
            .Columns(12).Visible = False
            .Columns(13).HeaderCell.Value = "Contact Email "
            .Columns(14).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' SupId of the row last clicked in grdSupplier. A value of 0 means no supplier is picked, and
    ''' Edit and Delete then return without doing anything. The CellClick handler sets it back to 0
    ''' when it fails.
    ''' </summary>
    Dim supplier_id As Integer
    Dim reference_id As Integer
    ''' <summary>
    ''' Set to True when a pick from a pop-up grid writes into the search boxes, so their
    ''' TextChanged handlers skip the lookup that writing would start. Emptying the box, cmdSearch
    ''' and clearMe set them back to False.
    ''' </summary>
    Dim clickS As Boolean = False
    Dim clickSR As Boolean = False
    Dim hideG As Byte
    Private Sub frmDiseases_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opened from another screen it stands outside Main's MDI area: its grids are held as a child window's are (Mono).
        If MdiParent Is Nothing Then Main.SizeGridsAfterBinding(Me)
        FormValidate(Me)
        cmdClear.BackColor = cmd_clear
        cmdSave.BackColor = cmd_save
        cmdEdit.BackColor = cmd_edit
        cmdClose.BackColor = Color.White
        cmdDelete.BackColor = cmd_delete
        Button1.BackColor = cmd_print
        cmdSearch.BackColor = cmd_search


        ' The search combo takes its ids from the Country table, while the entry combo takes them
        ' from PATIENT_NATIONALITY. Sup_country is saved from the entry combo.
        LoadCombo(cmbSeCountry, "Country", "select locationId as code,location as name from Country order by location", "-- Select --")
        LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-- Select --")

        gridView()
        ' Edit and Delete start disabled. Only a successful row click enables Edit, and clearMe
        ' disables both again.
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
    End Sub


    ''' <summary>
    ''' Copies the clicked row into the entry fields using the column positions from gridView's
    ''' select list. Cell 14 is the country id, with DBNull taken as 0. The country is then selected
    ''' again from a fresh read of the Suppliers row. On any exception no supplier stays picked, so
    ''' Edit and Delete do nothing.
    ''' </summary>
    Private Sub grdSupplier_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSupplier.CellClick
        Try


            With grdSupplier
                Dim INN As Short
                INN = .CurrentCell.RowIndex
                ' The cell text becomes an Integer through an implicit conversion. Text that is
                ' not a number throws, which lands in the Catch and leaves supplier_id at 0.
                supplier_id = .Rows(INN).Cells(0).Value.ToString()
                txtSupplier.Text = .Rows(INN).Cells(1).Value.ToString()
                txtPhone.Text = .Rows(INN).Cells(2).Value.ToString()
                txtFax.Text = .Rows(INN).Cells(3).Value.ToString()
                txtemail.Text = .Rows(INN).Cells(4).Value.ToString()
                txtCity.Text = .Rows(INN).Cells(5).Value.ToString()
                txtzip.Text = .Rows(INN).Cells(10).Value.ToString()
                SelectCombo(cmbCountry, Val(IIf(IsDBNull(.Rows(INN).Cells(14).Value), 0, .Rows(INN).Cells(14).Value)), "")
                txtAddress.Text = .Rows(INN).Cells(9).Value.ToString()
                txtstate.Text = .Rows(INN).Cells(12).Value.ToString()
                txtName.Text = .Rows(INN).Cells(7).Value.ToString()
                txtMobile.Text = .Rows(INN).Cells(8).Value.ToString()
                txtNotes.Text = .Rows(INN).Cells(11).Value.ToString()
                txtcontactmail.Text = .Rows(INN).Cells(13).Value.ToString()
                txtMobile.Text = .Rows(INN).Cells(8).Value.ToString()
            End With
            State()
            Dr.Close()
            cmd.CommandText = "select * from Suppliers where SupId=" & supplier_id
            Dr = cmd.ExecuteReader
            Dr.Read()
            Dim intGetCombo As Integer
            intGetCombo = CType(Dr("Sup_country"), Integer)
            SelectCombo(cmbCountry, CType(intGetCombo, Integer), "")

        Catch ex As Exception
            supplier_id = 0
            Exit Sub
        End Try
        ' While a row is picked, Save is disabled so that changes go through Edit instead of
        ' adding a duplicate row. clearMe enables Save again.
        cmdEdit.Enabled = True
        FormValidate(Me)
        cmdSave.Enabled = False

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' With no supplier picked, the method returns before asking anything.
        If supplier_id = 0 Then Return
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then

            State()
            Dim a As New ArrayList
            Dim a2 As ArrayList
            ' The purchase ids are collected into a list first, and the reader is closed before
            ' cmd runs any delete.
            If Not Dr.IsClosed Then Dr.Close()
            Sql = "Select * from Purchase where Sup_Id = " & supplier_id
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    a.Add(Dr("Purchase_Id"))
                End While
            End If
            Dr.Close()
            ' A second confirmation is asked only when purchases exist. Answering No here returns
            ' before anything is deleted.
            If a.Count <> 0 Then
                If MsgBox("This Supplier is linked whith Pharmacy Purchases, Do you like to continue deleting?!", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.No Then Return
            End If
            Dim x As Object = 0
            ' For each linked purchase, the Purchase row and its rows in Stock, Purchase_Category
            ' and Return_Details are deleted.
            For Each x In a
                cmd.CommandText = "delete from Purchase where Purchase_Id=" & x
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Stock where Purchase_Id=" & x
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Purchase_Category where Purchase_Id=" & x
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Return_Details where Purchase_Id=" & x
                cmd.ExecuteNonQuery()
            Next
            a2 = New ArrayList
            If Not Dr.IsClosed Then Dr.Close()
            Sql = "Select * from Expenses where exp_supplier = " & supplier_id
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    a2.Add(Dr("expId"))
                End While
            End If
            Dr.Close()
            ' Answering No here stops before the expenses and the supplier are removed, but the
            ' purchase rows deleted above stay deleted.
            If a2.Count <> 0 Then
                If MsgBox("This Supplier is linked whith Expenses, Do you like to continue deleting?!", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.No Then Return
            End If
            x = 0
            For Each x In a2
                cmd.CommandText = "delete from expenses where expId=" & x
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from expenses_details where expenses_id=" & x
                cmd.ExecuteNonQuery()
            Next

            ' The supplier row is deleted last, after the purchase and expense rows that point to
            ' it.
            Sql = "delete from suppliers where supid=" & supplier_id
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)
            clearMe()
            gridView()
        Else
            Return
        End If

    End Sub

    ''' <summary>
    ''' Puts the form back into "new supplier" mode. It empties the entry and search fields, hides
    ''' the pop-up panels and resets both pick flags. It then reloads grdSupplier with no filters,
    ''' enables Save and disables Edit and Delete.
    ''' </summary>
    Private Sub clearMe()
        txtAddress.Text = ""
        txtCity.Text = ""
        txtSupplier.Text = ""
        txtemail.Text = ""
        txtFax.Text = ""
        txtMobile.Text = ""
        txtName.Text = ""
        txtNotes.Text = ""
        txtPhone.Text = ""
        txtstate.Text = ""
        txtzip.Text = ""
        txtcontactmail.Text = ""
        cmbCountry.SelectedIndex = 0

        ' The search boxes are emptied before the panels are hidden. Emptying a box fires its
        ' TextChanged handler, which shows its pop-up panel and reruns the lookup, so the hiding
        ' has to come after.
        txtSeConPerson.Text = ""
        txtSeSup.Text = ""
        cmbSeCountry.SelectedIndex = 0
        pPoss.Visible = False
        pPossR.Visible = False
        clickS = False
        clickSR = False
        picex2.Visible = False
        picExit.Visible = False
        gridView()
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs the same field checks as cmdSave_Click and then updates the picked supplier. It writes
    ''' nothing when supplier_id is 0 or when any check fails.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim successed As Boolean = True
        successed = TextValidation(Me)
        If successed = False Then Return

        ' When Access_Suppliers is False, the user is offered a web page instead. Whichever answer
        ' is given, nothing is written.
        If Access_Suppliers = False Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
                Return
            End If
        Else
            ' Checks in order: the supplier name is required, both email boxes may be empty but
            ' must pass ChkValidEmail when filled, and a country must be chosen. A failing email
            ' check returns at once, with focus and selection on the bad box. A blank name or a
            ' missing country only sets the error mark and skips the update.
            If Trim(txtSupplier.Text) = "" Then
                Err.SetError(txtSupplier, "Cannot leave this Field blank")
            Else
                Err.Clear()
                If Trim(txtemail.Text) <> "" Then
                    If ChkValidEmail(Trim(txtemail.Text)) = False Then
                        Err.SetError(txtemail, "Enter valed Email Address")
                        txtemail.Focus()
                        txtemail.SelectAll()
                        Return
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
                        Return
                    Else
                        Err.Clear()
                    End If
                Else
                    Err.Clear()
                End If
                ' Index 0 of the entry combo counts as no country chosen.
                If cmbCountry.SelectedIndex = 0 Then
                    Err.SetError(cmbCountry, "Cannot leave this Field blank")
                Else
                    Err.Clear()

                    If supplier_id = 0 Then Return

                    If Trim(txtemail.Text) <> "" Then
                        If ChkValidEmail(txtemail.Text) = False Then
                            Err.SetError(txtemail, "Enter valed Email Address")
                            txtemail.Focus()
                            txtemail.SelectAll()
                            Return
                        End If
                    End If
                    If cmbCountry.SelectedIndex = 0 Then
                        Err.SetError(cmbCountry, "Cannot leave this Field blank")
                    Else
                        If supplier_id = 0 Then Return
                        State()


                        ' Sup_country is written as a quoted literal of the combo's item data.
                        ' Sup_notes is the only text that is not trimmed.
                        Sql = "update Suppliers set Sup_name='" & SqlText(Trim(txtSupplier.Text)) & "'" & ",Sup_contact_person='" & SqlText(Trim(txtName.Text)) & "'" & ",Sup_phoneno='" & SqlText(Trim(txtPhone.Text)) & "'" & ",Sup_mobileno ='" & SqlText(Trim(txtMobile.Text)) & "'" & ",Sup_fax ='" & SqlText(Trim(txtFax.Text)) & "'" & ",Sup_email ='" & SqlText(Trim(txtemail.Text)) & "'" & ",Sup_city ='" & SqlText(Trim(txtCity.Text)) & "'" & ",Sup_country ='" & GetItemData(cmbCountry) & "'" & ",Sup_address ='" & SqlText(Trim(txtAddress.Text)) & "'" & ",Sup_zip ='" & SqlText(Trim(txtzip.Text)) & "'" & ",Sup_notes ='" & SqlText(txtNotes.Text) & "'" & ",Sup_state ='" & SqlText(Trim(txtstate.Text)) & "'" & ",Sup_contact_mail='" & SqlText(Trim(txtcontactmail.Text)) & "' where SupId=" & supplier_id
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                        MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)

                        clearMe()
                        gridView()
                    End If
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Inserts a new supplier from the entry fields after the same checks as cmdEdit_Click. Save is
    ''' disabled while a row is picked, so this runs only in new-supplier mode.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click



        Dim successed As Boolean = True
        successed = TextValidation(Me)
        If successed = False Then Return

        If Access_Suppliers = False Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
                Return
            End If
            ' Whichever button the user picks, the method ends after the register prompt, so
            ' nothing is inserted without Access_Suppliers.
            Return
        End If

        If Trim(txtSupplier.Text) = "" Then
            Err.SetError(txtSupplier, "Cannot leave this Field blank")
        Else
            Err.Clear()
            If Trim(txtemail.Text) <> "" Then
                If ChkValidEmail(Trim(txtemail.Text)) = False Then
                    Err.SetError(txtemail, "Enter valed Email Address")
                    txtemail.Focus()
                    txtemail.SelectAll()
                    Return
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
                    Return
                Else
                    Err.Clear()
                End If
            Else
                Err.Clear()
            End If
            If cmbCountry.SelectedIndex = 0 Then
                Err.SetError(cmbCountry, "Cannot leave this Field blank")
            Else
                Err.Clear()

                State()

                ' SupId is not in the column list, so the database assigns it. Because gridView
                ' orders by SupId descending, the new supplier shows at the top after the reload.
                Sql = "insert into suppliers(sup_name,sup_contact_person,sup_phoneno,sup_mobileno,sup_fax,sup_email,sup_city ,sup_country ,sup_address ,sup_zip ,sup_notes,sup_state,Sup_contact_mail)values('" & SqlText(Trim(txtSupplier.Text)) & "','" & SqlText(Trim(txtName.Text)) & "','" & SqlText(Trim(txtPhone.Text)) & "','" & SqlText(Trim(txtMobile.Text)) & "','" & SqlText(Trim(txtFax.Text)) & "','" & SqlText(Trim(txtemail.Text)) & "','" & SqlText(Trim(txtCity.Text)) & "','" & GetItemData(cmbCountry) & "','" & SqlText(Trim(txtAddress.Text)) & "','" & SqlText(Trim(txtzip.Text)) & "','" & SqlText(Trim(txtNotes.Text)) & "','" & SqlText(Trim(txtstate.Text)) & "','" & SqlText(Trim(txtcontactmail.Text)) & "')"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
                clearMe()
                gridView()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this button starts the system's mailto: handler with the contact email. It
    ''' shows a message instead when that box is empty.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        If Not txtcontactmail.Text = "" Then
            System.Diagnostics.Process.Start("mailto:" & txtcontactmail.Text)
        Else
            MsgBox("This contact has no Email", MsgBoxStyle.Information, msgTitle)
        End If



    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSupplier_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupplier.TextChanged
        If txtSupplier.Text <> "" Then Err.Clear()

    End Sub

    Private Sub txtemail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtemail.TextChanged
        If txtemail.Text <> "" Then Err.Clear()
    End Sub

    Private Sub cmbCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCountry.SelectedIndexChanged
        If cmbCountry.SelectedIndex <> 0 Then Err.Clear()

    End Sub

    Private Sub frmSupplier_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Normalizeall()
    End Sub

    ''' <summary>
    ''' Runs only when another form opened this one, as recorded in frmOpen. Frm_Enum names that
    ''' form: Expenses, Purchase or Product. Its window is restored and its two supplier combos are
    ''' reloaded, so that suppliers added, edited or deleted here show up there.
    ''' </summary>
    Private Sub frmSupplier_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If frmOpen = True Then
            If Frm_Enum = FormName.Expenses Then
                frmExpenses.WindowState = FormWindowState.Normal
                frmExpenses.cmbSupplier.Items.Clear()
                frmExpenses.seCmbSupplier.Items.Clear()
                ' The entry combo of the opening form gets an extra "-Add New-" item, while its
                ' search combo gets only "-Select-". Expenses also reruns its grid.
                LoadComboAdd(frmExpenses.cmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-", "-Add New-")
                LoadCombo(frmExpenses.seCmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-")
                frmExpenses.subExpGridView()
            ElseIf Frm_Enum = FormName.Purchase Then
                frmPurchases.WindowState = FormWindowState.Normal
                frmPurchases.cmbSupplier.Items.Clear()
                frmPurchases.seCmbSupplier.Items.Clear()
                LoadComboAdd(frmPurchases.cmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-", "-Add New-")
                LoadCombo(frmPurchases.seCmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-")
            ElseIf Frm_Enum = FormName.Product Then
                frmProducts.WindowState = FormWindowState.Normal
                frmProducts.cmbSupplier.Items.Clear()
                frmProducts.seCmbSupplier.Items.Clear()
                LoadComboAdd(frmProducts.cmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-", "-Add New-")
                LoadCombo(frmProducts.seCmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-")

            End If
            ' frmOpen is reset so that a later close of this form does not refresh the other forms
            ' again.
            frmOpen = False
        End If
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    ''' <summary>
    ''' This handler and the ones below pass their box through upper when focus leaves it, so the
    ''' stored text is whatever upper returns. This includes both email boxes and the notes.
    ''' </summary>
    Private Sub txtSupplier_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupplier.Leave
        txtSupplier.Text = upper(txtSupplier.Text)
    End Sub

    Private Sub txtAddress_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.Leave
        txtAddress.Text = upper(txtAddress.Text)
    End Sub

    Private Sub txtName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Leave
        txtName.Text = upper(txtName.Text)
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
    ''' Lookup by contact: each change, unless clickS is set, shows the pPoss panel and reruns
    ''' subGridResult. Text that IsNumeric accepts searches mobile numbers; any other text searches
    ''' contact names. Exceptions are dropped, so a failed RowFilter or query leaves the panel as it
    ''' was.
    ''' </summary>
    Private Sub txtSeConPerson_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeConPerson.TextChanged
        Try
            Dim N As Boolean = False

            ' An empty box clears clickS, so typing after a pick starts lookups again.
            If Trim(txtSeConPerson.Text).Equals("") Then
                clickS = False
                ds.Tables("Suppliers").DefaultView.RowFilter = "SupId <> 0"
            End If
            If Not clickS Then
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
    ''' Lists suppliers whose field starts with the contact search text. WhereClause starts empty,
    ''' so only the first branch of each pair runs and the clause holds one condition.
    ''' </summary>
    Private Sub subGridResult(ByVal N As Boolean)

        Dim WhereClause As String = ""

        ' For example, "050" passes IsNumeric and gives Sup_mobileno like '050%', while "Ann"
        ' gives Sup_contact_person like 'Ann%'. Empty text fails IsNumeric and adds no condition,
        ' so every supplier is listed by name.
        If N = True Then

            If Trim(txtSeConPerson.Text) <> "" Then
                If WhereClause = "" Then
                    WhereClause = "(Suppliers.Sup_mobileno like '" & SqlText(Trim(txtSeConPerson.Text)) & "%' )"
                Else
                    WhereClause = " and (Suppliers.Sup_mobileno like '" & SqlText(Trim(txtSeConPerson.Text)) & "%')"
                End If
            End If

        Else
            If Trim(txtSeConPerson.Text) <> "" Then
                If WhereClause = "" Then
                    WhereClause = "(Suppliers.Sup_contact_person like '" & SqlText(Trim(txtSeConPerson.Text)) & "%') "
                Else
                    WhereClause = " and (Suppliers.Sup_contact_person like '" & SqlText(Trim(txtSeConPerson.Text)) & "%') "
                End If
            End If
        End If

        State()
        ds.Tables.Clear()
        ' The left outer join keeps suppliers whose country is missing from Country. Sup_name
        ' appears twice; gridResult_CellClick takes the supplier name from the second one, at
        ' position 6.
        Sql = "Select Suppliers.SupId,Suppliers.Sup_name,Suppliers.Sup_phoneno,Suppliers.Sup_contact_person,Suppliers.Sup_mobileno,Suppliers.Sup_country,Suppliers.Sup_name,Country.location from Suppliers left outer Join Country on Country.locationId = Suppliers.Sup_country"
        If Not WhereClause = "" Then
            Sql = Sql & " where (" & WhereClause & ") ORDER BY Suppliers.Sup_name"
        Else
            Sql = Sql & " ORDER BY Suppliers.Sup_name "
        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Suppliers")
        gridResult.DataSource = ds.Tables("Suppliers")
        ' Only the contact person (3) and the mobile number (4) stay visible. The hidden columns
        ' are still read when a row is clicked.
        With gridResult
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Visible = False
            .Columns(3).HeaderCell.Value = "Contact Person"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(5).Visible = False
            .Columns(6).HeaderCell.Value = "Supplier Name"
            .Columns(6).Visible = False
            .Columns(7).HeaderCell.Value = "Country"
            .Columns(7).Visible = False
        End With
    End Sub


    ''' <summary>
    ''' Copies the clicked row into the search fields as exact filters for cmdSearch: the contact
    ''' from cell 3, the country id from cell 5 and the supplier name from cell 6. Any exception is
    ''' dropped and the panel stays open.
    ''' </summary>
    Private Sub gridResult_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridResult.CellClick
        Try
            With gridResult
                Dim INN As Short
                INN = .CurrentCell.RowIndex
                Dim Hidden As Object = .Rows(INN).Cells(0).Value.ToString()

                ' Both flags are set before the boxes are written, so neither TextChanged handler
                ' starts a new lookup.
                clickS = True
                clickSR = True
                txtSeConPerson.Text = .Rows(INN).Cells(3).Value.ToString()
                SelectCombo(cmbSeCountry, .Rows(INN).Cells(5).Value.ToString(), "")

                txtSeSup.Text = .Rows(INN).Cells(6).Value.ToString()

            End With
            gridResult.Visible = False
            pPoss.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs the exact-match search, then clears both flags so that typing into the search boxes
    ''' opens the pop-up lookups again.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        gridView()
        clickS = False
        clickSR = False
    End Sub

    ''' <summary>
    ''' Lookup by supplier: numeric text searches phone numbers, and any other text searches
    ''' supplier names, through subGridResultR and the pPossR panel.
    ''' </summary>
    Private Sub txtSeSup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeSup.TextChanged
        Try
            Dim N As Boolean = False
            ' Only a truly empty box resets clickSR. Spaces alone do not, because this check does
            ' not trim, unlike the contact box.
            If txtSeSup.Text.Equals("") Then
                clickSR = False
                ds.Tables("Suppliers").DefaultView.RowFilter = "SupId <> 0"
            End If
            If Not clickSR Then
                N = IsNumeric(Trim(txtSeSup.Text))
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
    ''' Prefix search on Sup_phoneno or Sup_name, built the same way as subGridResult. Its select
    ''' list has no duplicate column, so the country name sits at position 6.
    ''' </summary>
    Private Sub subGridResultR(ByVal N As Boolean)

        Dim WhereClause As String = ""

        If N = True Then

            If Trim(txtSeSup.Text) <> "" Then
                If WhereClause = "" Then
                    WhereClause = "(Suppliers.Sup_phoneno like '" & SqlText(Trim(txtSeSup.Text)) & "%')"
                Else
                    WhereClause = " and (Suppliers.Sup_phoneno like '" & SqlText(Trim(txtSeSup.Text)) & "%')"
                End If
            End If

        Else

            If Trim(txtSeSup.Text) <> "" Then
                If WhereClause = "" Then
                    WhereClause = "(Suppliers.Sup_name like '" & SqlText(Trim(txtSeSup.Text)) & "%') "
                Else
                    WhereClause = " and (Suppliers.Sup_name like '" & SqlText(Trim(txtSeSup.Text)) & "%') "
                End If
            End If
        End If

        State()
        ds.Tables.Clear()
        Sql = "Select Suppliers.SupId,Suppliers.Sup_name,Suppliers.Sup_phoneno,Suppliers.Sup_contact_person,Suppliers.Sup_mobileno,Suppliers.Sup_country,Country.location from Suppliers left outer Join Country on Country.locationId = Suppliers.Sup_country"
        If Not WhereClause = "" Then
            Sql = Sql & " where (" & WhereClause & ") ORDER BY Suppliers.Sup_name"
        Else
            Sql = Sql & " ORDER BY Suppliers.Sup_name "
        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Suppliers")
        gridResultR.DataSource = ds.Tables("Suppliers")
        ' Only the supplier name (1) and the phone (2) stay visible.
        With gridResultR
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Supplier Name"
            .Columns(2).HeaderCell.Value = "Phone"
            .Columns(3).HeaderCell.Value = "Contact Person"
            .Columns(4).Visible = False
            .Columns(5).Visible = False
            .Columns(6).HeaderCell.Value = "Country"
            .Columns(6).Visible = False
            .Columns(3).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Fills the search fields like gridResult_CellClick, but takes the supplier name from cell 1
    ''' of this select list.
    ''' </summary>
    Private Sub gridResultR_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridResultR.CellClick
        Try
            With gridResultR
                Dim INN As Short
                INN = .CurrentCell.RowIndex
                Dim Hidden As Object = .Rows(INN).Cells(0).Value.ToString()

                clickS = True
                clickSR = True
                txtSeConPerson.Text = .Rows(INN).Cells(3).Value.ToString()
                SelectCombo(cmbSeCountry, .Rows(INN).Cells(5).Value.ToString(), "")

                txtSeSup.Text = .Rows(INN).Cells(1).Value.ToString()

            End With
            gridResultR.Visible = False
            pPossR.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtFax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFax.TextChanged

        IsNumber(txtFax)
    End Sub

    Private Sub txtzip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtzip.TextChanged
        ' Assigning Text moves the caret to the start of the box, so its position is put back
        ' afterwards and typing continues where it was.
        Dim pos As Integer = txtzip.SelectionStart
        txtzip.Text = UCase(txtzip.Text)
        txtzip.SelectionStart = pos
    End Sub

    ''' <summary>
    ''' Print: empties Gs_SelectionFormula, then calls gridView, which both refreshes the grid and
    ''' rebuilds the formula. The report shown by frmReport therefore gets the same filters as the
    ''' grid's where clause.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ReportState()

        Gs_SelectionFormula = ""
        gridView()
        Me.Cursor = Cursors.WaitCursor
        Gd_Report = ReportsType.Suppliers
        frmReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtCity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCity.TextChanged

    End Sub

    Private Sub picExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click
        pPossR.Visible = False
        gridResultR.Visible = False
        picExit.Visible = False
    End Sub

    Private Sub picex2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picex2.Click
        pPoss.Visible = False
        gridResult.Visible = False
        picex2.Visible = False
    End Sub

    Private Sub txtPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone.TextChanged
        IsNumber(txtPhone)
    End Sub

    Private Sub txtMobile_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMobile.TextChanged
        IsNumber(txtMobile)
    End Sub

    ''' <summary>
    ''' Opens the panel for entering a new country name, with its box emptied.
    ''' </summary>
    Private Sub PicAddNewEthnic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAddNewEthnic.Click
        Panal1.Visible = True
        TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Adds the typed name to both PATIENT_NATIONALITY and Country. Each table gets its own id,
    ''' equal to its own maximum locationId plus one.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Trim(TextBox1.Text) = "" Then
            Err.SetError(TextBox1, "Cannot leave this Field blank")
        Else
            Err.Clear()
            State()
            ' The two ids are worked out separately, so they can differ for the same name. For
            ' example, maximums of 41 and 39 give ids 42 and 40.
            Sql = "Select Max(locationId) From PATIENT_NATIONALITY"
            cmd.CommandText = Sql
            Dim MaximumPt As Integer = cmd.ExecuteScalar
            Dim Maximum As Integer = MaximumPt + 1

            State()
            Sql = "Select Max(locationId) From Country"
            cmd.CommandText = Sql
            Dim MaximumPtS As Integer = cmd.ExecuteScalar
            Dim Maximum2 As Integer = MaximumPtS + 1

            State()
            ' The blank check trims the name, but the inserted text is not trimmed.
            Sql = "Insert Into PATIENT_NATIONALITY(locationId,location)Values(" & Maximum & ",'" & SqlText(TextBox1.Text) & "')"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            State()
            Sql = "Insert Into Country(locationId,location)Values(" & Maximum2 & ",'" & SqlText(TextBox1.Text) & "')"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            MsgBox("Data was saved successfully")
            ' Both combos are emptied and reloaded so that the new name can be chosen right away.
            cmbCountry.Items.Clear()
            cmbSeCountry.Items.Clear()
            LoadCombo(cmbSeCountry, "Country", "select locationId as code,location as name from Country order by location", "-- Select --")
            LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-- Select --")
            TextBox1.Text = ""
            Panal1.Visible = False
        End If
    End Sub

    Private Sub Label56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label56.Click
        TextBox1.Text = ""
        Panal1.Visible = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the country chosen in cmbCountry and everything tied to it. The
    ''' order is: the purchases of its suppliers (with their Stock, Purchase_Category and
    ''' Return_Details rows), their expenses and expense details, their products, the suppliers
    ''' themselves, and finally its rows in Country and PATIENT_NATIONALITY.
    ''' </summary>
    Private Sub PicDeleteEthnic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDeleteEthnic.Click
        ' The panel is closed and its box emptied before the question is asked, whatever the
        ' answer.
        TextBox1.Text = ""
        Panal1.Visible = False
        If MsgBox("Are you sure you want to delete that country and all data linked with?!", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then

            State()
            Dim a As New ArrayList
            Dim a2 As ArrayList
            Dim a3 As ArrayList
            Dim a4 As ArrayList
            If Not Dr.IsClosed Then Dr.Close()
            ' The ids of the matching suppliers are collected once. The three loops below reuse
            ' them, and each opens and closes one reader per supplier.
            Sql = "Select * from Suppliers where Sup_country = " & GetItemData(cmbCountry)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    a.Add(Dr("SupId"))
                End While
            End If
            Dr.Close()

            a2 = New ArrayList
            If Not Dr.IsClosed Then Dr.Close()
            Dim x As Object = 0
            For Each x In a

                Sql = "Select * from Purchase where Sup_Id = " & x
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.HasRows Then
                    While Dr.Read
                        a2.Add(Dr("Purchase_Id"))
                    End While
                End If
                Dr.Close()
            Next
            x = 0
            For Each x In a2
                cmd.CommandText = "delete from Purchase where Purchase_Id=" & x
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Stock where Purchase_Id=" & x
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Purchase_Category where Purchase_Id=" & x
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Return_Details where Purchase_Id=" & x
                cmd.ExecuteNonQuery()
            Next
            a3 = New ArrayList
            If Not Dr.IsClosed Then Dr.Close()
            x = 0
            For Each x In a


                Sql = "Select * from Expenses where exp_supplier = " & x
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.HasRows Then
                    While Dr.Read
                        a3.Add(Dr("expId"))
                    End While
                End If
                Dr.Close()
            Next
            x = 0
            For Each x In a3
                cmd.CommandText = "delete from expenses where expId=" & x
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from expenses_details where expenses_id=" & x
                cmd.ExecuteNonQuery()
            Next
            a4 = New ArrayList
            If Not Dr.IsClosed Then Dr.Close()
            x = 0
            For Each x In a
                Sql = "Select * from Products where Sup_Id = " & x
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.HasRows Then
                    While Dr.Read
                        a4.Add(Dr("Product_Id"))
                    End While
                End If
                Dr.Close()
            Next
            x = 0
            For Each x In a4
                cmd.CommandText = "delete from Products where Product_Id=" & x
                cmd.ExecuteNonQuery()
            Next

            ' The suppliers are deleted only after every purchase, expense and product row that
            ' points to them.
            Sql = "delete from suppliers where Sup_country=" & GetItemData(cmbCountry)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            State()
            ' The same item data from cmbCountry is used as the locationId in both Country and
            ' PATIENT_NATIONALITY.
            Sql = "Delete From Country Where locationId =" & GetItemData(cmbCountry)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            State()
            Sql = "Delete From PATIENT_NATIONALITY Where locationId =" & GetItemData(cmbCountry)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)
            cmbCountry.Items.Clear()
            cmbSeCountry.Items.Clear()
            LoadCombo(cmbSeCountry, "Country", "select locationId as code,location as name from Country order by location", "-- Select --")
            LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-- Select --")
            clearMe()
            gridView()
        Else

            Return
        End If
    End Sub
End Class
