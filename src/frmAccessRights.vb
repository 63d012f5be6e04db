''' <summary>
''' Maintains employee logins in the Rights and SRight tables: login name, encrypted password,
''' discount, search/delete/all flags, the doctors a login covers, and a set of 0/1 access rights
''' edited as ticks in the tvAccess tree. Choosing an employee in cmbName or a row in gridEmployee
''' copies stored rights into the User_* variables, and Access_Rightes_Call puts them on the tree.
''' Saving or editing runs the other way, through Access_Rightes_Val into SQL. The handlers share
''' cmd, Dr, ds and ad, so an open Dr must be closed before cmd runs again. A grid click enters edit
''' mode and clearME returns to new-login mode.
''' </summary>
Public Class frmAccessRights
    Dim Emp_ID As Integer
    ''' <summary>
    ''' Rights row picked in the grid. It is 0 until a row is clicked, and cmdEdit and cmdDelete do
    ''' nothing while it is 0. clearME leaves it unchanged, so it keeps the last clicked row's id.
    ''' </summary>
    Dim rightsID As Integer
    ''' <summary>
    ''' Designation id taken from grid column 6. It is used to look up the designation name shown in
    ''' cmbDesognation.
    ''' </summary>
    Dim desgID As Integer

    ''' <summary>
    ''' Clicking the form itself brings it to the front and gives it focus. The group box, tree and
    ''' grid click handlers at the end do the same.
    ''' </summary>
    Private Sub frmAccessRights_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Normalizeall runs whenever the form closes, whatever closed it.
    ''' </summary>
    Private Sub frmAccessRights_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Normalizeall()
    End Sub
    Private Sub frmAccessRights_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        FormValidate(Me)
        Me.cmdClear.BackColor = colors.cmd_clear
        Me.cmdSave.BackColor = colors.cmd_save
        Me.cmdEdit.BackColor = colors.cmd_edit
        Me.cmdClose.BackColor = colors.cmd_close
        Me.cmdDelete.BackColor = colors.cmd_delete

        ' Index 0 of cmbName holds the -- Select -- entry, which the save and edit handlers treat
        ' as no employee chosen. Every other item is paired with the empId selected as code.
        LoadCombo(Me.cmbName, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES order by emp_firstname", "-- Select --", 0)
        ' The doctor checklist is filled from the same EMPLOYEES table, so any employee can be
        ' ticked as a doctor. The codes of the ticked items become the stored All_Doctors list.
        LoadCombo(Me.clbDoctors, "EMPLOYEES", "select empId as code,EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname as name from EMPLOYEES order by EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname", "", 0)
        ' Selecting index 0 needs the list to hold at least one employee; on an empty list,
        ' setting SelectedIndex throws.
        Me.clbDoctors.SelectedIndex = 0
        Call gridView()

        ' ExpandAll shows every group's child nodes. Access_Rightes_Val and Access_Rightes_Call
        ' address those nodes by fixed index.
        Me.tvAccess.ExpandAll()
        Me.cmdDelete.Enabled = False
    End Sub
    ''' <summary>
    ''' Reloads the grid from an inner join of EMPLOYEES and Rights, so only employees that already
    ''' have a login appear. The order of the SELECT list fixes the column indexes that
    ''' gridEmployee_CellClick reads. A column added or moved here must be matched there.
    ''' </summary>
    Private Sub gridView()

        State()
        ' Fill appends rows to an existing table of the same name, so the old EMPLOYEES table is
        ' dropped first. Otherwise every refresh after a save, edit or delete would repeat the
        ' rows.
        If ds.Tables.Contains("EMPLOYEES") Then ds.Tables.Remove("EMPLOYEES")
        ' emp_login is listed twice. Column 2 is shown as Login Name, and column 3 is the copy
        ' CellClick puts into txtLoginName. That shifts the later columns: password is 4, empId 5,
        ' designation 6 and discount 7.
        cmd.CommandText = _
        "SELECT " & _
        "Rights.rightsId, " & _
        "EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS name, " & _
        "Rights.emp_login, " & _
        "Rights.emp_login, " & _
        "Rights.emp_password, " & _
        "EMPLOYEES.empId, " & _
        "EMPLOYEES.emp_designation, " & _
        "Rights.emp_discount, " & _
        "Rights.emp_clinicdata, " & _
        "Rights.emp_treatment, " & _
        "Rights.emp_staff, " & _
        "Rights.emp_insurance, " & _
        "Rights.emp_insuPrice, " & _
        "Rights.emp_expcategory, " & _
        "Rights.emp_disease, " & _
        "Rights.emp_specialest, " & _
        "Rights.emp_referral, " & _
        "Rights.emp_supplier, " & _
        "Rights.emp_accesrigts, " & _
        "Rights.emp_patFile, " & _
        "Rights.emp_patMedical, " & _
        "Rights.emp_patPhoto, " & _
        "Rights.emp_Appointment, " & _
        "Rights.emp_Invoices, " & _
        "Rights.emp_expenses, " & _
        "Rights.emp_ProfitLoss, " & _
        "Rights.emp_Search, " & _
        "Rights.emp_delete, " & _
        "Rights.emp_All, " & _
        "Rights.All_Doctors, " & _
        "Rights.emp_Groups, " & _
        "Rights.emp_Pro_Cat, " & _
        "Rights.emp_Products, " & _
        "Rights.emp_Purchase, " & _
        "Rights.emp_Returns, " & _
        "Rights.emp_Genitic, " & _
        "Rights.emp_Reminder, " & _
        "Rights.emp_follow, " & _
        "Rights.emp_pre, " & _
        "Rights.emp_Events " & _
        "FROM EMPLOYEES INNER JOIN Rights ON EMPLOYEES.empId = Rights.empId"
        ad.SelectCommand = cmd
        ad.Fill(ds, "EMPLOYEES")
        ' Binding creates one grid column per selected field, in select order, giving the indexes
        ' 0 to 39 used below and in CellClick.
        Me.gridEmployee.DataSource = ds.Tables("EMPLOYEES")
        With gridEmployee
            .Columns(0).Visible = False 'Hide rightsID from datagridview
            .Columns(1).HeaderCell.Value = "Employee Name"
            .Columns(2).HeaderCell.Value = "Login Name"
            .Columns(3).Visible = False
            .Columns(4).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(11).Visible = False
            .Columns(12).Visible = False
            .Columns(13).Visible = False
            .Columns(14).Visible = False
            .Columns(15).Visible = False
            .Columns(16).Visible = False
            .Columns(17).Visible = False
            .Columns(18).Visible = False
            .Columns(19).Visible = False
            .Columns(20).Visible = False
            .Columns(21).Visible = False
            .Columns(22).Visible = False
            .Columns(23).Visible = False
            .Columns(24).Visible = False
            .Columns(25).Visible = False
            ' Only the name, the login and the three flags Search, Delete and emp_All (headed
            ' Add\Search) stay visible. Every hidden column can still be read by CellClick.
            .Columns(26).HeaderCell.Value = "Search"
            .Columns(27).HeaderCell.Value = "Delete"
            .Columns(28).HeaderCell.Value = "Add\Search"
            .Columns(29).Visible = False
            .Columns(30).Visible = False
            .Columns(31).Visible = False
            .Columns(32).Visible = False
            .Columns(33).Visible = False
            .Columns(34).Visible = False
            .Columns(35).Visible = False
            .Columns(36).Visible = False
            .Columns(37).Visible = False
            .Columns(38).Visible = False
            .Columns(39).Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Loads the chosen employee's data in three reads: the employee's designation id, that
    ''' designation's name, then the employee's Rights row. The row's flags go into the User_*
    ''' variables and onto the tree through Access_Rightes_Call. The ActiveForget value from SRight
    ''' sets CheckBox1.
    ''' </summary>
    Private Sub cmbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbName.SelectedIndexChanged

        Dim desingID As Integer
        Dim userRightsId As Integer
        Dim Pass As String
        Dim discount As Object
        Dim exists As Object
        Try
            State()

            ' GetItemData supplies the code paired with the selected cmbName item, and that code
            ' is concatenated into the SQL text.
            cmd.CommandText = "select emp_designation from EMPLOYEES where empId=" & GetItemData(Me.cmbName, -1)

            Dr = cmd.ExecuteReader
            Dr.Read()
            desingID = Dr("emp_designation")
            State()
            ' The designation name is looked up by the id just read and shown in the designation
            ' combo, which stays locked.
            cmd.CommandText = "select * from DESIGNATIONS where desigId=" & desingID
            Dr = cmd.ExecuteReader
            Dr.Read()
            Me.cmbDesognation.Text = Dr("desig_name")

            State()
            cmd.CommandText = "select * from Rights where empId=" & GetItemData(Me.cmbName, -1)
            Dr = cmd.ExecuteReader
            Dr.Read()
            ' An employee without a Rights row makes Dr.Read return False and this field access
            ' throw. The Catch then blanks the login, password and discount boxes, while the tree,
            ' check boxes and doctor ticks keep their previous state.
            userRightsId = Dr("rightsId")
            Me.Emp_ID = Dr("empId")
            Me.txtLoginName.Text = Dr("emp_login")
            ' The stored password is decrypted with the same key that EncryptPass uses in the save
            ' and edit handlers. It is shown in both password boxes, so the match check passes
            ' until the user changes one of them.
            Pass = PwdEncoder.DecryptPass(Dr("emp_password"), "&%#@?,:*")
            Me.txtPassword.Text = Pass
            Me.txtConfirmPassword.Text = Pass
            ' The discount is shown as stored. The save and edit handlers write it back through a
            ' ? parameter.
            Me.txtDiscount.Text = Dr("emp_discount")


            ' The User_* variables hold the rights between loading and saving. Access_Rightes_Call
            ' reads them to tick the tree, and a later edit writes them all back, including rights
            ' with no node of their own such as insurance, groups and genitic.
            User_ClinicData = Dr("emp_clinicdata")
            User_Treatment = Dr("emp_treatment")
            User_Staff = Dr("emp_staff")
            User_Insurance = Dr("emp_insurance")
            discount = Dr("emp_insuPrice")
            User_ExpCategory = Dr("emp_expcategory")
            User_Diseases = Dr("emp_disease")
            User_Specialiest = Dr("emp_specialest")
            User_Referral = Dr("emp_referral")
            User_Supplier = Dr("emp_supplier")
            User_AccessRight = Dr("emp_accesrigts")
            User_PatFile = Dr("emp_patFile")
            User_PatMedical = Dr("emp_patMedical")
            User_PatPhoto = Dr("emp_patPhoto")
            User_Appointment = Dr("emp_Appointment")
            User_Invoices = Dr("emp_Invoices")
            User_Expenses = Dr("emp_expenses")
            User_Groups = Dr("emp_Groups")
            User_Pro_Cat = Dr("emp_Pro_Cat")
            User_Products = Dr("emp_Products")
            User_Purchase = Dr("emp_Purchase")
            User_Returns = Dr("emp_Returns")
            User_Reminder = Dr("emp_Reminder")
            User_Follow = Dr("emp_follow")
            User_Events = Dr("emp_events")
            User_ProfitLoss = Dr("emp_ProfitLoss")
            User_Genitic = Dr("emp_Genitic")
            User_Prescription = Dr("emp_pre")
            ' emp_All ticks CheckBox3, which on save or edit also forces Search and Delete on.
            Me.ChkSearch.Checked = Dr("emp_Search")
            Me.ChkDelete.Checked = Dr("emp_delete")
            Me.CheckBox3.Checked = Dr("emp_All")
            ' CheckDoctors ticks the doctor list from the comma-separated All_Doctors value. For
            ' example, 3,7 ticks those two codes and 0 ticks every doctor.
            CheckDoctors(CStr(Dr("All_Doctors")))


            ' The reader must be closed before the shared command runs again on the same
            ' connection, or ExecuteScalar below would fail.
            If Dr.IsClosed = False Then Dr.Close()
            ' SRight is keyed by the Rights id, not the employee id, so userRightsId from the row
            ' above is used.
            Sql = "Select ActiveForget as Code from SRight where Right_id =" & userRightsId
            cmd.CommandText = Sql
            exists = cmd.ExecuteScalar
            ' ExecuteScalar returns the first column of the first row. With no SRight row for this
            ' login it returns Nothing, which does not equal 1, so CheckBox1 ends up unticked.
            If exists = 1 Then
                Me.CheckBox1.Checked = True
            Else
                Me.CheckBox1.Checked = False
            End If
            ' Access_Rightes_Call runs last, so the tree reflects every User_* value read above.
            Call Access_Rightes_Call()
        Catch ex As Exception
            Me.txtLoginName.Text = ""
            Me.txtPassword.Text = ""
            Me.txtConfirmPassword.Text = ""
            Me.txtDiscount.Text = ""
        End Try
        ' This runs after the Try whether the load succeeded or not, so the designation combo
        ' stays locked to the employee record either way.
        Me.cmbDesognation.Enabled = False
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Ticks the doctors of a login's All_Doctors list; a list starting with 0 ticks them all.
    ''' </summary>
    Private Sub CheckDoctors(ByVal allDoctors As String)
        ' Split turns 3,7 into the entries 3 and 7. A single 0 gives one entry, 0.
        Dim docs As Object = Split(allDoctors, ",")
        ' docs(0) is a string compared with 0 through late binding, so a first entry of 0 selects
        ' the tick-all mode. A blank or non-numeric first entry throws, and both callers catch
        ' that in their Try blocks.
        Dim allDocs As Boolean = IIf(docs(0) = 0, True, False)
        ' Every item is first set to the tick-all state, which also clears ticks left by the
        ' previously shown login.
        For i As Integer = 0 To Me.clbDoctors.Items.Count - 1
            Me.clbDoctors.SetItemChecked(i, allDocs)
        Next
        ' Then each listed code is passed to CheckItem with True. In the 0 case this passes 0
        ' after the list is already fully ticked.
        For i As Integer = 0 To UBound(docs)
            CheckItem(Me.clbDoctors, True, CInt(docs(i)), "")
        Next
    End Sub
    ''' <summary>
    ''' Fills the form from the clicked grid row without rereading the rights, using the fixed
    ''' column indexes from gridView, then looks up the designation name by id. On success the form
    ''' switches to edit mode: name and designation locked, Edit enabled, Save disabled. Any error
    ''' shows its message and calls clearME instead.
    ''' </summary>
    Private Sub gridEmployee_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridEmployee.CellClick
        Dim _Pass As String
        Dim insuPrice As Object

        Try
            With Me.gridEmployee
                Dim row As Short = .CurrentCell.RowIndex
                ' rightsID is the row that cmdEdit and cmdDelete act on. The ToString text is
                ' converted back to Integer on assignment.
                rightsID = .Rows(row).Cells(0).Value.ToString()
                Me.cmbName.Text = .Rows(row).Cells(1).Value.ToString()
                ' Column 3 is the second emp_login copy from the SELECT; column 2 holds the same
                ' value.
                Me.txtLoginName.Text = .Rows(row).Cells(3).Value.ToString()
                _Pass = PwdEncoder.DecryptPass(.Rows(row).Cells(4).Value.ToString(), "&%#@?,:*")
                Me.txtConfirmPassword.Text = _Pass
                Me.txtPassword.Text = _Pass
                Emp_ID = .Rows(row).Cells(0).Value.ToString()
                ' Column 6 is emp_designation. The DESIGNATIONS lookup after the With block turns
                ' it into the displayed name.
                desgID = .Rows(row).Cells(6).Value.ToString()
                Me.txtDiscount.Text = .Rows(row).Cells(7).Value.ToString()

                User_ClinicData = .Rows(row).Cells(8).Value.ToString()
                User_Treatment = .Rows(row).Cells(9).Value.ToString()
                User_Staff = .Rows(row).Cells(10).Value.ToString()
                User_Insurance = .Rows(row).Cells(11).Value.ToString()
                insuPrice = .Rows(row).Cells(12).Value.ToString()
                User_ExpCategory = .Rows(row).Cells(13).Value.ToString()
                User_Diseases = .Rows(row).Cells(14).Value.ToString()
                User_Specialiest = .Rows(row).Cells(15).Value.ToString()
                User_Referral = .Rows(row).Cells(16).Value.ToString()
                User_Supplier = .Rows(row).Cells(17).Value.ToString()
                User_AccessRight = .Rows(row).Cells(18).Value.ToString()
                User_PatFile = .Rows(row).Cells(19).Value.ToString()
                User_PatMedical = .Rows(row).Cells(20).Value.ToString()
                User_PatPhoto = .Rows(row).Cells(21).Value.ToString()
                User_Appointment = .Rows(row).Cells(22).Value.ToString()
                User_Invoices = .Rows(row).Cells(23).Value.ToString()
                User_Expenses = .Rows(row).Cells(24).Value.ToString()
                User_ProfitLoss = .Rows(row).Cells(25).Value.ToString()
                ' The three flag cells are assigned straight to Checked. A NULL in any of them
                ' makes the conversion throw, and the Catch then clears the form.
                Me.ChkSearch.Checked = .Rows(row).Cells(26).Value
                Me.ChkDelete.Checked = .Rows(row).Cells(27).Value
                Me.CheckBox3.Checked = .Rows(row).Cells(28).Value

                ' Column 29 is All_Doctors, the comma-separated doctor codes that CheckDoctors
                ' splits.
                CheckDoctors(CStr(.Rows(row).Cells(29).Value))
                User_Groups = .Rows(row).Cells(30).Value.ToString()
                User_Pro_Cat = .Rows(row).Cells(31).Value.ToString()
                User_Products = .Rows(row).Cells(32).Value.ToString()
                User_Purchase = .Rows(row).Cells(33).Value.ToString()
                User_Returns = .Rows(row).Cells(34).Value.ToString()
                User_Genitic = .Rows(row).Cells(35).Value.ToString()
                User_Reminder = .Rows(row).Cells(36).Value.ToString()
                User_Follow = .Rows(row).Cells(37).Value.ToString()
                User_Prescription = .Rows(row).Cells(38).Value.ToString()
                User_Events = .Rows(row).Cells(39).Value.ToString()

                ' Every flag column, groups through events included, is copied before
                ' Access_Rightes_Call mirrors the flags onto the tree.
                Call Access_Rightes_Call()
            End With
            State()

            ' Dr stays open after this read. That is why cmdSave and cmdEdit check Dr.IsClosed
            ' before running their own queries.
            cmd.CommandText = "select * from DESIGNATIONS where desigId=" & desgID
            Dr = cmd.ExecuteReader
            Dr.Read()
            Me.cmbDesognation.Text = Dr("desig_name")
        Catch ex As Exception
            ' rightsID may already hold the clicked row's id when an error occurs. clearME resets
            ' the fields and buttons but not that id.
            MsgBox(ex.Message, MsgBoxStyle.Critical, msgTitle)
            Call clearME()
            Exit Sub
        End Try
        ' Save is switched off after FormValidate has run; clearME turns Save back on and disables
        ' Edit again.
        Me.cmbName.Enabled = False
        Me.cmbDesognation.Enabled = False
        Me.cmdEdit.Enabled = True
        FormValidate(Me)
        Me.cmdSave.Enabled = False
    End Sub
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearME()
    End Sub
    ''' <summary>
    ''' Returns the form to new-login mode. It clears the text boxes, flags, doctor ticks and tree
    ''' nodes, unlocks the name and designation combos, enables Save, and disables Edit and Delete.
    ''' rightsID is not reset.
    ''' </summary>
    Private Sub clearME()

        Dim i
        Dim iNode As System.Windows.Forms.TreeNode
        Dim n As System.Windows.Forms.TreeNode

        Try

            Me.ChkSearch.Checked = False
            Me.ChkDelete.Checked = False
            Me.CheckBox3.Checked = False
            Me.CheckBox1.Checked = False

            Me.txtConfirmPassword.Text = ""
            Me.txtDiscount.Text = ""
            Me.txtLoginName.Text = ""
            Me.txtPassword.Text = ""
            Me.cmbDesognation.Enabled = True
            Me.cmbName.Enabled = True
            Me.cmbDesognation.SelectedIndex = -1
            ' When the index actually changes, this raises cmbName_SelectedIndexChanged. That
            ' handler ends by disabling cmbDesognation, undoing the Enabled set above.
            Me.cmbName.SelectedIndex = 0
            ' Err.Clear removes the field error marks set by the save and edit checks.
            Err.Clear()
            For i = 0 To Me.clbDoctors.Items.Count - 1
                Me.clbDoctors.SetItemChecked(i, False)
            Next

            ' Only two levels are cleared, the top-level nodes and their direct children, which is
            ' the depth Access_Rightes_Val reads. Each uncheck also raises tvAccess_AfterCheck.
            For Each iNode In Me.tvAccess.Nodes
                iNode.Checked = False
                For Each n In iNode.Nodes
                    n.Checked = False
                Next
            Next
        Catch ex As Exception
        End Try
        Me.cmdSave.Enabled = True
        FormValidate(Me)


        Me.cmdDelete.Enabled = False
        Me.cmdEdit.Enabled = False

    End Sub
    ''' <summary>
    ''' With no grid row chosen (rightsID 0) nothing happens. Otherwise, after confirmation, the
    ''' Rights row and its SRight row are deleted by the same id, the form is cleared and the grid
    ''' reloaded.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If rightsID = 0 Then
        ElseIf MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            State()
            'Right Table
            Sql = "delete from Rights where rightsId=" & rightsID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            'SRight Table
            Sql = "delete from SRight where Right_id=" & rightsID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)
            Call clearME()
            ' gridView rebuilds the table so the deleted login disappears from the grid.
            Me.gridView()
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Checking a node checks each child, and each child's change raises this handler again, so the
    ''' tick spreads downward. Unchecking a node unchecks its parent, which spreads upward without
    ''' touching the parent's other children. Ticking every child by hand never checks the parent.
    ''' For example, unticking Nodes(0).Nodes(3) clears Nodes(0), so Access_Rightes_Val then reads
    ''' group 0 child by child.
    ''' </summary>
    Private Sub tvAccess_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvAccess.AfterCheck
        Dim n As System.Windows.Forms.TreeNode
        If e.Node.Checked Then
            For Each n In e.Node.Nodes
                n.Checked = True
            Next
        Else
            If Not e.Node.Parent Is Nothing Then
                e.Node.Parent.Checked = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Creates a new login in several steps. It checks the fields, builds the doctor list, turns
    ''' the tree into User_* flags, and refuses a login name already in Rights. Then it inserts the
    ''' Rights row and a matching SRight row.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim Pass As String
        Dim _Value As Boolean = True
        Dim _boolean As Integer
        Dim _RightId As Integer
        Dim _Dr As String
        Dim i
        _Value = TextValidation(Me)
        If Not _Value Then Exit Sub
        ' The checks stop at the first failing field, in the order name, designation, login,
        ' password, confirmation, match, so only one field is flagged at a time.
        If Me.cmbName.SelectedIndex = 0 Then
            Err.SetError(Me.cmbName, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Me.cmbDesognation.Text = "" Then
            Err.SetError(Me.cmbDesognation, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Me.txtLoginName.Text = "" Then
            Err.SetError(Me.txtLoginName, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Me.txtPassword.Text = "" Then
            Err.SetError(Me.txtPassword, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Me.txtConfirmPassword.Text = "" Then
            Err.SetError(Me.txtConfirmPassword, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Me.txtPassword.Text <> Me.txtConfirmPassword.Text Then
            Err.SetError(Me.txtConfirmPassword, "It Shoud be Same Password")
            Exit Sub
        End If

        _Dr = ""

        ' The doctor list is built as codes each followed by a comma, so codes 3 and 7 give 3,7
        ' plus a trailing comma. With nothing ticked the text is 0 plus a comma, which
        ' CheckDoctors later reads as every doctor.
        If Me.clbDoctors.CheckedItems.Count = 0 Then
            _Dr = "0,"
        Else
            For i = 0 To Me.clbDoctors.CheckedItems.Count - 1
                ' CheckedItems gives the ticked entries. IndexOf maps each one back to its
                ' position in Items, so GetItemData can return its code.
                _Dr = _Dr & GetItemData(Me.clbDoctors, Me.clbDoctors.Items.IndexOf(Me.clbDoctors.CheckedItems.Item(CInt(i)))) & ","
            Next
        End If

        If _Dr = "" Then
            Err.SetError(Me.clbDoctors, "Please Select one at least!")
            Exit Sub
        End If
        ' These rights have no box of their own: a new login gets them only with their checked
        ' group, not from the rights last loaded (an edit keeps the edited login's own).
        User_Insurance = 0
        User_Groups = 0
        User_Genitic = 0
        User_PatMedical = 0
        User_Prescription = 0
        ' The zeroing above must come before this call. Access_Rightes_Val sets those five back to
        ' 1 when their group is checked: insurance, groups and genitic with group 0, patient
        ' medical and prescription with group 1.
        Call Access_Rightes_Val()

        ' A blank discount is stored as 0. Writing 0 into the box also raises
        ' txtDiscount_TextChanged.
        If Trim(Me.txtDiscount.Text) = "" Then Me.txtDiscount.Text = 0
        ' Dr may still be open from the last load or grid click, and the command cannot open a new
        ' reader while it is.
        If Dr.IsClosed = False Then Dr.Close()
        State()
        cmd.CommandText = "Select * from Rights where emp_login=?"
        ' Clearing first drops parameters left on the shared command by earlier calls, which would
        ' otherwise also be bound to this query's ? mark.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@emp_login", Trim(Me.txtLoginName.Text))
        Dr = cmd.ExecuteReader
        cmd.Parameters.Clear()
        ' Any Rights row with this login name blocks the insert, whichever employee it belongs to.
        If Dr.HasRows Then
            MsgBox("The Login Name already exists!", MsgBoxStyle.Critical, Clinic)
            Dr.Close()
            Exit Sub
        Else
            Dr.Close()
            Try
                ' CheckBox3 implies Search and Delete, so those two are forced on before their
                ' values are written into the SQL.
                If Me.CheckBox3.Checked Then
                    Me.ChkSearch.Checked = True
                    Me.ChkDelete.Checked = True
                End If
                State()
                ' The password is encrypted before storage with the same key that the load paths
                ' use to decrypt it.
                Pass = PwdEncoder.EncryptPass(Me.txtPassword.Text, "&%#@?,:*")

                ' CheckBox1 becomes the SRight.ActiveForget flag, 1 or 0.
                If Me.CheckBox1.Checked Then
                    _boolean = 1
                Else
                    _boolean = 0
                End If

                ' Only the login, password and discount go in as ? parameters. The employee code,
                ' flags, date and doctor list are written into the text, and Booleans become True
                ' or False. Mid drops the trailing comma of the doctor list, so 3,7 plus a comma
                ' becomes 3,7.
                Sql = _
                "insert into Rights" & _
                  "(empId," & _
                  "emp_login," & _
                  "emp_password," & _
                  "emp_discount," & _
                  "emp_clinicdata," & _
                  "emp_treatment," & _
                  "emp_staff," & _
                  "emp_insurance," & _
                  "emp_expcategory," & _
                  "emp_disease," & _
                  "emp_specialest," & _
                  "emp_referral," & _
                  "emp_supplier," & _
                  "emp_accesrigts," & _
                  "emp_patFile," & _
                  "emp_patMedical," & _
                  "emp_pre," & _
                  "emp_patPhoto," & _
                  "emp_Appointment," & _
                  "emp_Invoices," & _
                  "emp_expenses," & _
                  "emp_ProfitLoss," & _
                  "date_Created," & _
                  "All_Doctors," & _
                  "emp_search," & _
                  "emp_delete," & _
                  "emp_all," & _
                  "emp_Groups," & _
                  "emp_Pro_Cat," & _
                  "emp_Products," & _
                  "emp_Purchase," & _
                  "emp_Returns," & _
                  "emp_Genitic," & _
                  "emp_follow," & _
                  "emp_Reminder," & _
                  "emp_events)" & _
                "values('" & _
                  GetItemData(Me.cmbName, -1) & "'," & _
                  "?," & _
                  "?," & _
                  "?,'" & _
                  User_ClinicData & "','" & _
                  User_Treatment & "','" & _
                  User_Staff & "','" & _
                  User_Insurance & "','" & _
                  User_ExpCategory & "','" & _
                  User_Diseases & "','" & _
                  User_Specialiest & "','" & _
                  User_Referral & "','" & _
                  User_Supplier & "','" & _
                  User_AccessRight & "','" & _
                  User_PatFile & "','" & _
                  User_PatMedical & "','" & _
                  User_Prescription & "','" & _
                  User_PatPhoto & "','" & _
                  User_Appointment & "','" & _
                  User_Invoices & "','" & _
                  User_Expenses & "','" & _
                  User_ProfitLoss & "','" & _
                  Format(Today, LocalFormat) & "','" & _
                  Mid(_Dr, 1, _Dr.Length - 1) & "'," & _
                  Me.ChkSearch.Checked & "," & _
                  Me.ChkDelete.Checked & "," & _
                  Me.CheckBox3.Checked & ",'" & _
                  User_Groups & "','" & _
                  User_Pro_Cat & "','" & _
                  User_Products & "','" & _
                  User_Purchase & "','" & _
                  User_Returns & "','" & _
                  User_Genitic & "','" & _
                  User_Follow & "','" & _
                  User_Reminder & "','" & _
                  User_Events & "')"

                cmd.CommandText = Sql
                cmd.Parameters.Clear()
                ' Added in the order of the three ? marks in the VALUES list: login, password,
                ' discount. The ? marks are matched by position, not by these names.
                cmd.Parameters.AddWithValue("@emp_login", Me.txtLoginName.Text)
                cmd.Parameters.AddWithValue("@emp_password", Pass)
                cmd.Parameters.AddWithValue("@emp_discount", Me.txtDiscount.Text)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                ' max(rightsId) is read right after the insert and taken as the new row's id for
                ' the SRight row.
                Sql = "Select max(rightsId) As MaxID  from Rights"
                cmd.CommandText = Sql
                _RightId = cmd.ExecuteScalar

                ' The new SRight row starts with Q_Active, FQ and SQ at 0 and FA and SA empty.
                ' Only ActiveForget comes from the form.
                Sql = "insert into SRight (Right_id,Q_Active,FQ,FA,SQ,SA,ActiveForget)values(" & _RightId & ",0,0,'',0,''," & _boolean & ")"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                ' _RightId is reset before clearME and gridView, so an error in either of them
                ' does not make the Catch delete the row just saved.
                _boolean = 0
                _RightId = 0
                MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
                Call clearME()
                Me.gridView()
            Catch ex As Exception
                cmd.Parameters.Clear()
                ' A positive _RightId means the Rights row was inserted but the SRight insert then
                ' failed. That Rights row is deleted so it is not left without its SRight row, and
                ' any error from this delete is ignored.
                If _RightId > 0 Then
                    Try
                        cmd.CommandText = "delete from Rights where rightsId=?"
                        cmd.Parameters.AddWithValue("@rightsId", _RightId)
                        cmd.ExecuteNonQuery()
                    Catch
                    End Try
                    cmd.Parameters.Clear()
                End If
                MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic)
                Exit Sub
            End Try
            ' This is reached only after a successful insert, because the Catch exits. clearME has
            ' blanked txtDiscount, so the box now shows 0.
            If Me.txtDiscount.Text = "" Then Me.txtDiscount.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Turns the tree into User_* flags of 1 or 0. A checked group node grants every right of that
    ''' group, including rights with no child node. Otherwise each child is read by fixed index, and
    ''' rights without a child keep their previous value. Nodes 6 and 7 map straight to profit and
    ''' loss and reminders. The tree must keep at least eight top-level nodes with the child counts
    ''' used here.
    ''' </summary>
    Private Sub Access_Rightes_Val()
        If Me.tvAccess.Nodes(0).Checked = True Then
            ' Group 0 checked sets all fourteen of its rights. Among them are insurance, groups
            ' and genitic, which no child node controls.
            User_ClinicData = 1
            '--------------------------------------------
            User_Treatment = 1
            '--------------------------------------------
            User_Staff = 1
            '--------------------------------------------
            User_Insurance = 1
            '--------------------------------------------
            User_Groups = 1
            '--------------------------------------------
            User_ExpCategory = 1
            '--------------------------------------------
            User_Pro_Cat = 1
            '--------------------------------------------
            User_Products = 1
            '--------------------------------------------
            User_Diseases = 1
            '--------------------------------------------
            User_Specialiest = 1
            '--------------------------------------------
            User_Referral = 1
            '--------------------------------------------
            User_Supplier = 1
            '--------------------------------------------
            User_Genitic = 1
            '--------------------------------------------
            User_AccessRight = 1
        Else
            ' Children 0 to 10 of group 0 map to clinic data, treatment, staff, supplier (3),
            ' referral (4), expense category, product category, products, diseases, specialist and
            ' access rights. For example, ticking only children 0 and 4 gives User_ClinicData 1,
            ' User_Referral 1 and the other nine 0.
            If Me.tvAccess.Nodes(0).Nodes(0).Checked Then
                User_ClinicData = 1
            Else
                User_ClinicData = 0
            End If
            '---------------------------------------------
            If Me.tvAccess.Nodes(0).Nodes(1).Checked Then
                User_Treatment = 1
            Else
                User_Treatment = 0
            End If
            '---------------------------------------------
            If Me.tvAccess.Nodes(0).Nodes(2).Checked Then
                User_Staff = 1
            Else
                User_Staff = 0
            End If
            '---------------------------------------------'---------------------------------------------
            If Me.tvAccess.Nodes(0).Nodes(4).Checked Then
                User_Referral = 1
            Else
                User_Referral = 0
            End If
            '---------------------------------------------
            If Me.tvAccess.Nodes(0).Nodes(3).Checked Then
                User_Supplier = 1
            Else
                User_Supplier = 0
            End If
            '---------------------------------------------'---------------------------------------------
            If Me.tvAccess.Nodes(0).Nodes(5).Checked Then
                User_ExpCategory = 1
            Else
                User_ExpCategory = 0
            End If
            '---------------------------------------------
            If Me.tvAccess.Nodes(0).Nodes(6).Checked Then
                User_Pro_Cat = 1
            Else
                User_Pro_Cat = 0
            End If
            '---------------------------------------------
            If Me.tvAccess.Nodes(0).Nodes(7).Checked Then
                User_Products = 1
            Else
                User_Products = 0
            End If
            '---------------------------------------------
            If Me.tvAccess.Nodes(0).Nodes(8).Checked Then
                User_Diseases = 1
            Else
                User_Diseases = 0
            End If
            '---------------------------------------------
            If Me.tvAccess.Nodes(0).Nodes(9).Checked Then
                User_Specialiest = 1
            Else
                User_Specialiest = 0
            End If
            '---------------------------------------------
            If Me.tvAccess.Nodes(0).Nodes(10).Checked Then
                User_AccessRight = 1
            Else
                User_AccessRight = 0
            End If

        End If
        '----------------------Patient---------------------------
        If Me.tvAccess.Nodes(1).Checked = True Then
            ' Group 1 checked also grants patient medical and prescription. Unchecked, only
            ' children 0 (file) and 1 (photo) are read, and the other two keep their previous
            ' values.
            User_PatFile = 1
            '--------------------------------------------
            User_PatMedical = 1
            '--------------------------------------------
            User_PatPhoto = 1
            '--------------------------------------------
            User_Prescription = 1
            '--------------------------------------------
        Else
            If Me.tvAccess.Nodes(1).Nodes(0).Checked Then
                User_PatFile = 1
            Else
                User_PatFile = 0
            End If
            '---------------------------------------------
            If Me.tvAccess.Nodes(1).Nodes(1).Checked Then
                User_PatPhoto = 1
            Else
                User_PatPhoto = 0
            End If
        End If
        '----------------------Appointments---------------------------
        If Me.tvAccess.Nodes(2).Checked = True Then
            ' Group 2 grants User_Appointment, User_Follow and User_Events together. When it is
            ' unchecked, its children 0, 1 and 2 are read in that order.
            User_Appointment = 1
            ' --------------------------------------------
            User_Follow = 1
            ' --------------------------------------------
            User_Events = 1
        Else
            If Me.tvAccess.Nodes(2).Nodes(0).Checked Then
                User_Appointment = 1
            Else
                User_Appointment = 0
            End If
            '---------------------------------------------
            If Me.tvAccess.Nodes(2).Nodes(1).Checked Then
                User_Follow = 1
            Else
                User_Follow = 0
            End If
            '---------------------------------------------
            If Me.tvAccess.Nodes(2).Nodes(2).Checked Then
                User_Events = 1
            Else
                User_Events = 0
            End If

        End If
        '---------------------Invoices-------------------------
        If Me.tvAccess.Nodes(3).Checked = True Then
            ' Groups 3 and 4 each carry one right, and ticking the group or its single child
            ' grants it equally.
            User_Invoices = 1
        Else
            If Me.tvAccess.Nodes(3).Nodes(0).Checked Then
                User_Invoices = 1
            Else
                User_Invoices = 0
            End If

        End If
        '----------------------Expences---------------------------
        If Me.tvAccess.Nodes(4).Checked = True Then
            User_Expenses = 1
        Else
            If Me.tvAccess.Nodes(4).Nodes(0).Checked Then
                User_Expenses = 1
            Else
                User_Expenses = 0
            End If

        End If
        '------------------------Inventory---------------------------

        If Me.tvAccess.Nodes(5).Checked = True Then
            ' Group 5 covers User_Purchase (child 0) and User_Returns (child 1).
            User_Purchase = 1
            ' --------------------------------------------
            User_Returns = 1
        Else
            If Me.tvAccess.Nodes(5).Nodes(0).Checked Then
                User_Purchase = 1
            Else
                User_Purchase = 0
            End If
            '---------------------------------------------
            If Me.tvAccess.Nodes(5).Nodes(1).Checked Then
                User_Returns = 1
            Else
                User_Returns = 0
            End If

        End If
        '----------------------Profit&Loss---------------------------
        If Me.tvAccess.Nodes(6).Checked = True Then
            ' Nodes 6 and 7 are read directly; no children are consulted.
            User_ProfitLoss = 1
        Else
            User_ProfitLoss = 0
        End If

        If Me.tvAccess.Nodes(7).Checked = True Then
            User_Reminder = 1
        Else
            User_Reminder = 0
        End If


    End Sub
    ''' <summary>
    ''' Mirrors the User_* flags onto the child nodes, by the same indexes Access_Rightes_Val reads,
    ''' and onto nodes 6 and 7 directly. Group nodes 0 to 5 are never set here. A child set to False
    ''' unchecks its group through tvAccess_AfterCheck, while children set to True leave the group
    ''' as it was. Rights with no node, such as insurance or prescription, are not shown.
    ''' </summary>
    Private Sub Access_Rightes_Call()
        If User_ClinicData = 1 Then
            ' Only the exact value 1 ticks a node; 0 or any other value unticks it.
            Me.tvAccess.Nodes(0).Nodes(0).Checked = True
        Else
            Me.tvAccess.Nodes(0).Nodes(0).Checked = False
        End If
        '------------------------------------------------------
        If User_Treatment = 1 Then
            Me.tvAccess.Nodes(0).Nodes(1).Checked = True
        Else
            Me.tvAccess.Nodes(0).Nodes(1).Checked = False
        End If
        '------------------------------------------------------
        If User_Staff = 1 Then
            Me.tvAccess.Nodes(0).Nodes(2).Checked = True
        Else
            Me.tvAccess.Nodes(0).Nodes(2).Checked = False
        End If
        '------------------------------------------------------
        If User_ExpCategory = 1 Then
            Me.tvAccess.Nodes(0).Nodes(5).Checked = True
        Else
            Me.tvAccess.Nodes(0).Nodes(5).Checked = False
        End If
        '------------------------------------------------------
        If User_Pro_Cat = 1 Then
            Me.tvAccess.Nodes(0).Nodes(6).Checked = True
        Else
            Me.tvAccess.Nodes(0).Nodes(6).Checked = False
        End If
        '------------------------------------------------------
        If User_Products = 1 Then
            Me.tvAccess.Nodes(0).Nodes(7).Checked = True
        Else
            Me.tvAccess.Nodes(0).Nodes(7).Checked = False
        End If
        '------------------------------------------------------
        If User_Specialiest = 1 Then
            Me.tvAccess.Nodes(0).Nodes(9).Checked = True
        Else
            Me.tvAccess.Nodes(0).Nodes(9).Checked = False
        End If
        '------------------------------------------------------
        If User_Diseases = 1 Then
            Me.tvAccess.Nodes(0).Nodes(8).Checked = True
        Else
            Me.tvAccess.Nodes(0).Nodes(8).Checked = False
        End If
        '------------------------------------------------------
        If User_Referral = 1 Then
            Me.tvAccess.Nodes(0).Nodes(4).Checked = True
        Else
            Me.tvAccess.Nodes(0).Nodes(4).Checked = False
        End If
        '------------------------------------------------------
        If User_Supplier = 1 Then
            Me.tvAccess.Nodes(0).Nodes(3).Checked = True
        Else
            Me.tvAccess.Nodes(0).Nodes(3).Checked = False
        End If
        '------------------------------------------------------
        If User_AccessRight = 1 Then
            Me.tvAccess.Nodes(0).Nodes(10).Checked = True
        Else
            Me.tvAccess.Nodes(0).Nodes(10).Checked = False
        End If
        '------------------------------------------------------
        '------------------------------------------------------
        If User_PatFile = 1 Then
            Me.tvAccess.Nodes(1).Nodes(0).Checked = True
        Else
            Me.tvAccess.Nodes(1).Nodes(0).Checked = False
        End If
        '------------------------------------------------------
        If User_PatPhoto = 1 Then
            Me.tvAccess.Nodes(1).Nodes(1).Checked = True
        Else
            Me.tvAccess.Nodes(1).Nodes(1).Checked = False
        End If
        '------------------------------------------------------
        If User_Appointment = 1 Then
            Me.tvAccess.Nodes(2).Nodes(0).Checked = True
        Else
            Me.tvAccess.Nodes(2).Nodes(0).Checked = False
        End If
        '-----------------------------------------------------
        If User_Follow = 1 Then
            Me.tvAccess.Nodes(2).Nodes(1).Checked = True
        Else
            Me.tvAccess.Nodes(2).Nodes(1).Checked = False
        End If
        '-----------------------------------------------------
        If User_Events = 1 Then
            Me.tvAccess.Nodes(2).Nodes(2).Checked = True
        Else
            Me.tvAccess.Nodes(2).Nodes(2).Checked = False
        End If
        '-----------------------------------------------------
        '------------------------------------------------------
        If User_Invoices = 1 Then
            Me.tvAccess.Nodes(3).Nodes(0).Checked = True
        Else
            Me.tvAccess.Nodes(3).Nodes(0).Checked = False
        End If

        '------------------------------------------------------
        If User_Expenses = 1 Then
            Me.tvAccess.Nodes(4).Nodes(0).Checked = True
        Else
            Me.tvAccess.Nodes(4).Nodes(0).Checked = False
        End If

        '------------------------------------------------------
        If User_Purchase = 1 Then
            Me.tvAccess.Nodes(5).Nodes(0).Checked = True
        Else
            Me.tvAccess.Nodes(5).Nodes(0).Checked = False
        End If
        '------------------------------------------------------
        If User_Returns = 1 Then
            Me.tvAccess.Nodes(5).Nodes(1).Checked = True
        Else
            Me.tvAccess.Nodes(5).Nodes(1).Checked = False
        End If
        '------------------------------------------------------
        If User_ProfitLoss = 1 Then
            Me.tvAccess.Nodes(6).Checked = True
        Else
            Me.tvAccess.Nodes(6).Checked = False
        End If
        If User_Reminder = 1 Then
            Me.tvAccess.Nodes(7).Checked = True
        Else
            Me.tvAccess.Nodes(7).Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Updates the login of the grid row held in rightsID. It runs the same field checks as saving
    ''' and a duplicate-login check that ignores this row. Then it runs one UPDATE of Rights and
    ''' either updates or inserts the matching SRight row.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim _Pass As String
        Dim i
        Dim temp As Integer
        Dim _Value As Boolean = True
        Dim _Dr As String
        _Value = TextValidation(Me)
        If Not _Value Then Exit Sub

        ' Without a clicked grid row there is nothing to update.
        If rightsID = 0 Then Exit Sub

        If Me.cmbName.SelectedIndex = 0 Then
            Err.SetError(Me.cmbName, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Me.cmbDesognation.Text = "" Then
            Err.SetError(Me.cmbDesognation, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Me.txtLoginName.Text = "" Then
            Err.SetError(Me.txtLoginName, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Me.txtPassword.Text = "" Then
            Err.SetError(Me.txtPassword, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Me.txtConfirmPassword.Text = "" Then
            Err.SetError(Me.txtConfirmPassword, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Me.txtPassword.Text <> Me.txtConfirmPassword.Text Then
            Err.SetError(Me.txtConfirmPassword, "It Shoud be Same Password")
            Exit Sub
        End If

        _Dr = ""

        If Me.clbDoctors.CheckedItems.Count = 0 Then
            _Dr = "0,"
        Else
            For i = 0 To Me.clbDoctors.CheckedItems.Count - 1
                _Dr = _Dr & GetItemData(Me.clbDoctors, Me.clbDoctors.Items.IndexOf(Me.clbDoctors.CheckedItems.Item(CInt(i)))) & ","
            Next
        End If

        ' Unlike saving, an edit with no doctor ticked is refused, so an edited login stores
        ' explicit doctor codes rather than 0.
        If _Dr = "" Or _Dr = "0," Then
            Err.SetError(Me.clbDoctors, "Please Select one at least!")
            Exit Sub
        End If
        ' There is no zeroing here. Rights without a tree node keep the values copied from the
        ' grid row unless their group node is checked.
        Call Access_Rightes_Val()

        If Me.txtDiscount.Text = "" Then Me.txtDiscount.Text = 0

        If Me.CheckBox3.Checked Then
            Me.ChkSearch.Checked = True
            Me.ChkDelete.Checked = True
        End If
        State()
        If Dr.IsClosed = False Then Dr.Close()
        ' rightsId<>? lets the login keep its own name. The two ? marks are filled in the order of
        ' the AddWithValue calls: login, then id.
        cmd.CommandText = "Select * from Rights where emp_login=? and rightsId<>?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@emp_login", Trim(Me.txtLoginName.Text))
        cmd.Parameters.AddWithValue("@rightsId", rightsID)
        Dr = cmd.ExecuteReader
        cmd.Parameters.Clear()
        If Dr.HasRows Then
            MsgBox("The Login Name already exists!", MsgBoxStyle.Critical, Clinic)
            Dr.Close()
            Exit Sub
        End If
        Dr.Close()
        '---------------------------------------------------------------
        _Pass = PwdEncoder.EncryptPass(Me.txtPassword.Text, "&%#@?,:*")
        If Me.CheckBox1.Checked Then
            temp = 1
        Else
            temp = 0
        End If

        ' Every stored right is rewritten from the User_* values, including those the tree cannot
        ' show. Those still hold what CellClick copied from the grid.
        Sql = "update Rights set " & _
         "emp_login=?," & _
         "emp_password=?," & _
         "emp_discount=?," & _
         "emp_clinicdata='" & User_ClinicData & "'," & _
         "emp_treatment='" & User_Treatment & "'," & _
         "emp_staff='" & User_Staff & "'," & _
         "emp_insurance='" & User_Insurance & "'," & _
         "emp_groups='" & User_Groups & "'," & _
         "emp_expcategory='" & User_ExpCategory & "'," & _
         "emp_disease='" & User_Diseases & "'," & _
         "emp_specialest='" & User_Specialiest & "'," & _
         "emp_referral='" & User_Referral & "'," & _
         "emp_supplier='" & User_Supplier & "'," & _
         "emp_accesrigts='" & User_AccessRight & "'," & _
         "emp_patFile='" & User_PatFile & "'," & _
         "emp_patMedical='" & User_PatMedical & "'," & _
         "emp_pre='" & User_Prescription & "'," & _
         "emp_patPhoto='" & User_PatPhoto & "'," & _
         "emp_Appointment='" & User_Appointment & "'," & _
         "emp_Invoices='" & User_Invoices & "'," & _
         "emp_expenses='" & User_Expenses & "'," & _
         "emp_ProfitLoss='" & User_ProfitLoss & "'," & _
         "emp_search= " & Me.ChkSearch.Checked & "," & _
         "emp_delete=" & Me.ChkDelete.Checked & "," & _
         "emp_all=" & Me.CheckBox3.Checked & "," & _
         "All_Doctors ='" & Mid(_Dr, 1, _Dr.Length - 1) & "'," & _
         "emp_Pro_cat = '" & User_Pro_Cat & "'," & _
         "emp_products = '" & User_Products & "'," & _
         "emp_Purchase = '" & User_Purchase & "'," & _
         "emp_returns='" & User_Returns & "'," & _
         "emp_Genitic='" & User_Genitic & "'," & _
         "emp_follow='" & User_Follow & "'," & _
         "emp_Reminder='" & User_Reminder & "'," & _
         "emp_events='" & User_Events & "' where rightsID=" & rightsID
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        ' The three ? marks in the UPDATE are the login, password and discount, in that order.
        cmd.Parameters.AddWithValue("@emp_login", Me.txtLoginName.Text)
        cmd.Parameters.AddWithValue("@emp_password", _Pass)
        cmd.Parameters.AddWithValue("@emp_discount", Me.txtDiscount.Text)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        '-------------Update the SRight table activeforget option------------------
        If Dr.IsClosed = False Then Dr.Close()

        ' SRight may lack a row for this login, so the row is updated when present and inserted
        ' otherwise.
        Sql = "Select * from SRight where Right_id=" & rightsID
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        If Dr.Read Then
            ' The reader is closed before ExecuteNonQuery, because the shared connection cannot
            ' run another command while it is open.
            If Dr.IsClosed = False Then Dr.Close()
            Sql = "Update SRight " & _
                   " set ActiveForget=" & temp & _
                   " where Right_id= " & rightsID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Else
            If Dr.IsClosed = False Then Dr.Close()
            Sql = "insert into SRight (Right_id,Q_Active,FQ,FA,SQ,SA,ActiveForget)values(?,0,0,'',0,'',?)"
            cmd.CommandText = Sql
            ' These fill the two ? marks in order: the rights id, then the ActiveForget flag.
            cmd.Parameters.AddWithValue("@Right_id", rightsID)
            cmd.Parameters.AddWithValue("@ActiveForget", temp)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
        End If

        If Dr.IsClosed = False Then Dr.Close()
        temp = 0
        '-----
        MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)
        Call clearME()
        ' The grid is rebuilt so it shows the edited values and later clicks read fresh data.
        Me.gridView()
    End Sub
    ''' <summary>
    ''' Label8 and Label3 share one toggle. A click on a label not captioned Check All unticks every
    ''' doctor and shows Label3. A click on one captioned Check All ticks every doctor and shows
    ''' Label8. In that branch the visibility swap sits inside the loop, so with an empty doctor
    ''' list the labels stay as they were.
    ''' </summary>
    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
        Dim i As Object
        If Me.Label8.Text <> "Check All" Then
            For i = 0 To Me.clbDoctors.Items.Count - 1
                Me.clbDoctors.SetItemChecked(i, False)
            Next
            Me.Label3.Visible = True
            Me.Label8.Visible = False
        Else
            For i = 0 To Me.clbDoctors.Items.Count - 1
                Me.clbDoctors.SetItemChecked(i, True)
                Me.Label8.Visible = True
                Me.Label3.Visible = False
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same toggle as Label8_Click, driven by Label3's caption.
    ''' </summary>
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Dim i As Object
        If Me.Label3.Text <> "Check All" Then
            For i = 0 To Me.clbDoctors.Items.Count - 1
                Me.clbDoctors.SetItemChecked(i, False)
            Next
            Me.Label3.Visible = True
            Me.Label8.Visible = False
        Else
            For i = 0 To Me.clbDoctors.Items.Count - 1
                Me.clbDoctors.SetItemChecked(i, True)
                Me.Label8.Visible = True
                Me.Label3.Visible = False
            Next
        End If
    End Sub
    Private Sub txtDiscount_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscount.MouseLeave
        txtDiscount.Text = upper(txtDiscount.Text)
    End Sub
    ''' <summary>
    ''' IsNumber runs on every change, including the 0 that cmdSave and cmdEdit write into a blank
    ''' discount box.
    ''' </summary>
    Private Sub txtDiscount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscount.TextChanged
        IsNumber(txtDiscount)
    End Sub

    Private Sub GroupBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Click
        Me.Activate()
    End Sub

    Private Sub GroupBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Click
        Me.Activate()
    End Sub

    Private Sub tvAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tvAccess.Click
        Me.Activate()
    End Sub

    Private Sub GroupBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Click
        Me.Activate()
    End Sub

    Private Sub gridEmployee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridEmployee.Click
        Me.Activate()
    End Sub

End Class
