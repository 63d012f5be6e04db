''' <summary>
''' Maintains chargeable services in the Treatments table. Each service has a price, optional
''' insurance and group discounts, and the departments it belongs to, which are stored twice: as a
''' comma list in T_S_Id and as rows in Treate_Spec. Load fills the lookup combos, generates a code
''' from the setup table and shows the grid. Clicking a grid row copies that record into the edit
''' fields and switches the buttons to edit mode; clearMe switches back to new-record mode. Save
''' inserts a record, Edit updates one, and Delete removes a record together with its linked
''' invoices. The search combos feed subGridView, which builds both the grid's SQL WHERE clause and
''' Gs_SelectionFormula for cmdPrint. All database work goes through the shared cmd, Dr, ad and ds
''' objects, and State() is called before they are reused.
''' </summary>
Public Class frmTreatment
    ''' <summary>
    ''' Key of the record loaded by a grid click. clearMe sets it to Nothing, which is 0 for an
    ''' Integer, and Edit and Delete treat 0 as "no record selected" and exit.
    ''' </summary>
    Dim treatmentID As Integer = 0
    Dim specialityID As Integer = 0
    Dim countPoint As Integer = 0
    Dim iPut As Boolean = False
    Dim treatN As String = ""
    ''' <summary>
    ''' Index of the cmbse combo, captured by subGridView (0 when nothing is selected). cmdPrint
    ''' maps 0, 1 and 2 to a report type.
    ''' </summary>
    Dim grtype As Integer
    ''' <summary>
    ''' Stays True until Load has finished, so the cmbSeSpeciality handler ignores the index changes
    ''' raised while the combos are being filled.
    ''' </summary>
    Dim OnLoadMe As Boolean = True

    Private Sub frmTreatment_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Normalizeall()
    End Sub

    Private Sub frmTreatment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Button colours come from shared values, so every form that uses them matches.
        cmdClear.BackColor = cmd_clear
        cmdSave.BackColor = cmd_save
        cmdEdit.BackColor = cmd_edit
        cmdClose.BackColor = cmd_close
        cmdDelete.BackColor = cmd_delete
        cmdSearch.BackColor = cmd_search
        cmdPrint.BackColor = cmd_print

        State()
        ' Fills the department checked list. The grid-click code treats a stored department list
        ' that starts with "0" as "every department", and Label7/Label8 check or uncheck the whole
        ' list.
        LoadCombo(clbSpiciality, "DEPARTMENTS", "select deptId as code,dept_name as name from DEPARTMENTS order by dept_name", "", 0)
        clbSpiciality.SelectedIndex = 0

        LoadCombo(cmbIns, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "- Select Companies -")
        cmbIns.SelectedIndex = 0

        LoadCombo(cmbGroups, "groubs", "select groub_id as code,groub_name as name from groubs order by groub_name", "- Select Group -")

        LoadCombo(cmbSeIns, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "-Select-")
        LoadCombo(cmbSeGroups, "groubs", "select groub_id as code,groub_name as name from groubs order by groub_name", "Select-")
        LoadCombo(cmbSeSpeciality, "DEPARTMENTS", "select deptId as code,dept_name as name from DEPARTMENTS order by dept_name", "-Select-")
        LoadCombo(CmbProduct, "Products", "select Product_Id as code,Item_Name as name from Products order by Item_Name", "-Select-")
        State()
        Dim fileNoKind
        Dim fileprefix
        ' The shared reader must be closed before cmd can run another query.
        If Not Dr.IsClosed Then Dr.Close()
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        ' Read is called before HasRows is tested. When setup has no row, numbering falls back to
        ' kind 0 with an empty prefix.
        Dr.Read()
        If Dr.HasRows Then
            fileNoKind = Dr.Item("setup_Charge_file_no")
            fileprefix = Dr.Item("setup_Charge_file_prefix")
        Else
            fileNoKind = 0
            fileprefix = ""
        End If
        ' The code box can be typed in only when numbering is FileNoNone; otherwise
        ' Gfn_GenerateFileNo supplies the next code for the Treatments.Code column.
        Txtcode.Enabled = (fileNoKind = FileNoType.FileNoNone)
        Txtcode.Text = Gfn_GenerateFileNo("Treatments", "Code", fileNoKind, fileprefix)
        subGridView()
        ' Starts with no department checked. clearMe below resets the remaining fields and
        ' generates the code again.
        For p As Integer = 0 To clbSpiciality.Items.Count - 1 Step 1
            clbSpiciality.SetItemChecked(p, False)
        Next
        clearMe()
        cmbCharge.SelectedIndex = 0
        Label8.Visible = False
        Label7.Visible = True
        ' From here on, the change handlers of the search combos react normally.
        OnLoadMe = False

    End Sub
    ''' <summary>
    ''' Builds two filters in parallel from the search combos: a SQL WHERE clause for the grid and a
    ''' report selection formula in braces syntax. Every combo at an index above 0 adds one
    ''' condition, joined with "and". Index 0 is each combo's placeholder entry and adds nothing.
    ''' The last step reloads the grid.
    ''' </summary>
    Private Sub subGridView()
        Dim filter As String = ""
        Gs_SelectionFormula = ""
        ' The charge search maps the combo index to Charge_Id as index minus 1. Index 1 gives
        ' Charge_Id 0 (typed name) and index 2 gives Charge_Id 1 (product). Example: index 2 adds
        ' " where Treatments.Charge_Id=1".
        If cmbSeCharge.SelectedIndex > 0 Then
            If filter = "" Then
                filter = " where Treatments.Charge_Id=" & cmbSeCharge.SelectedIndex - 1
            Else
                filter = filter & " and Treatments.Charge_Id=" & cmbSeCharge.SelectedIndex - 1
            End If
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{Treatments.Charge_Id}=" & cmbSeCharge.SelectedIndex - 1
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Treatments.Charge_Id}=" & cmbSeCharge.SelectedIndex - 1
            End If
        End If
        ' The treatment search and the service search both filter on treatId. When both are set,
        ' both conditions are ANDed, so the grid is empty unless they name the same record.
        If cmbseTreatment.SelectedIndex > 0 Then
            If filter = "" Then
                filter = " where Treatments.treatId=" & GetItemData(cmbseTreatment)
            Else
                filter = filter & " and Treatments.treatId=" & GetItemData(cmbseTreatment)
            End If
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{Treatments.treatId}=" & GetItemData(cmbseTreatment)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Treatments.treatId}=" & GetItemData(cmbseTreatment)
            End If
        End If
        If CbSeService.SelectedIndex > 0 Then
            If filter = "" Then
                filter = " where Treatments.treatId=" & GetItemData(CbSeService)
            Else
                filter = filter & " and Treatments.treatId=" & GetItemData(CbSeService)
            End If
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{Treatments.treatId}=" & GetItemData(CbSeService)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Treatments.treatId}=" & GetItemData(CbSeService)
            End If
        End If
        ' SQL matches a department through the Treate_Spec link rows, but the report formula
        ' matches the T_S_Id comma list. It wraps the list in commas and looks for ",id,".
        ' Example: id 3 matches "1,3,7" because ",1,3,7," contains ",3,", yet it does not match
        ' "13".
        If cmbSeSpeciality.SelectedIndex > 0 Then
            If filter = "" Then
                filter = " where Treatments.treatId in (select Treate_Id from Treate_Spec where Spec_Id=" & GetItemData(cmbSeSpeciality) & ")"
            Else
                filter = filter & " and Treatments.treatId in (select Treate_Id from Treate_Spec where Spec_Id=" & GetItemData(cmbSeSpeciality) & ")"
            End If
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "(("","" + {Treatments.T_S_Id} + "","") like ""*," & GetItemData(cmbSeSpeciality) & ",*"")"
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and (("","" + {Treatments.T_S_Id} + "","") like ""*," & GetItemData(cmbSeSpeciality) & ",*"")"
            End If
        End If

        If cmbSeGroups.SelectedIndex > 0 Then
            If filter = "" Then
                filter = " where Treatments.gropCo=" & GetItemData(cmbSeGroups)
            Else
                filter = filter & " and Treatments.gropCo=" & GetItemData(cmbSeGroups)
            End If
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{Treatments.gropCo}=" & GetItemData(cmbSeGroups)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Treatments.gropCo}=" & GetItemData(cmbSeGroups)
            End If
        End If

        If cmbSeIns.SelectedIndex > 0 Then
            If filter = "" Then
                filter = " where Treatments.inscompany=" & GetItemData(cmbSeIns)
            Else
                filter = filter & " and Treatments.inscompany=" & GetItemData(cmbSeIns)
            End If
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{Treatments.inscompany}=" & GetItemData(cmbSeIns)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Treatments.inscompany}=" & GetItemData(cmbSeIns)
            End If
        End If
        ' grtype is recorded here so that cmdPrint, which calls this method, knows which report to
        ' open.
        If cmbse.SelectedIndex > 0 Then grtype = cmbse.SelectedIndex Else grtype = 0

        State()
        ' Removes the previous tables so Fill builds a fresh Treatments table instead of adding
        ' rows to the old one.
        ds.Tables.Clear()
        ' Only the 10 newest records are shown, ordered by treatId descending. The IIf shows the
        ' typed name for Charge_Id 0 and the product name otherwise. The column order of this
        ' select list is relied on by position, both below and in gridTreatment_CellClick, so any
        ' column added or moved must be matched there.
        cmd.CommandText = "SELECT TOP 10 Treatments.treatId, Treatments.treat_name,IIf(Treatments.Charge_Id=0,Treatments.treat_name,Products.Item_Name), Treatments.treat_price, Treatments.treat_date_created, Treatments.treat_date_modified, Treatments.inscompany, Treatments.insPrice, Treatments.insPercent, Treatments.insAll, Treatments.gropCo, Treatments.gropPrice, Treatments.groupPercent, Treatments.groupAll, Patient_Insurances.Ins_name, Treatments.T_S_Id, Treatments.Ins, Treatments.Grp, Round(Treatments.treat_price) AS Service, Round(Treatments.Ins) AS InsP, Round(Treatments.Grp) AS GrpP, Patient_Insurances.Ins_name, groubs.groub_name, Treatments.Code, Treatments.Charge_Id, Treatments.Product_Id, Products.Item_Name FROM ((Treatments LEFT JOIN Patient_Insurances ON Treatments.inscompany = Patient_Insurances.InsId) LEFT JOIN groubs ON Treatments.gropCo = groubs.groub_id) LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id " & filter & " ORDER BY Treatments.treatId DESC"
        ad.SelectCommand = cmd
        ad.Fill(ds, "Treatments")
        gridTreatment.DataSource = ds.Tables("Treatments")
        ' Only column 2 (charge name), column 3 (price) and column 23 (code) stay visible. Every
        ' other column is hidden but still read by the grid-click handler.
        With gridTreatment
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).HeaderCell.Value = "Charge"
            .Columns(3).HeaderCell.Value = "Price"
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
            .Columns(23).HeaderCell.Value = "Code #"
            .Columns(24).Visible = False
            .Columns(25).Visible = False
            .Columns(26).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Clears the form and then unchecks every department, which clearMe itself does not do.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Call clearMe()
        For p As Integer = 0 To clbSpiciality.Items.Count - 1 Step 1
            clbSpiciality.SetItemChecked(p, False)
        Next
    End Sub
    ''' <summary>
    ''' Puts the form into new-record mode. It empties the fields, generates a new code, resets
    ''' every combo to its placeholder, reloads the grid, enables Save and disables Edit and Delete.
    ''' The insurance and provider boxes are disabled when the MoSch access flags are off.
    ''' </summary>
    Private Sub clearMe()
        Clear(Me)
        ' Resetting the key to 0 makes Edit and Delete exit until a grid row is clicked again.
        treatmentID = Nothing


        Dim fileNoKind
        Dim fileprefix
        ' Reads the setup row again so that each new record gets a freshly generated code.
        State()
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        Dr.Read()
        If Dr.HasRows Then
            fileNoKind = Dr.Item("setup_Charge_file_no")
            fileprefix = Dr.Item("setup_Charge_file_prefix")
        Else
            fileNoKind = 0
            fileprefix = ""
        End If
        Txtcode.Enabled = (fileNoKind = FileNoType.FileNoNone)
        Txtcode.Text = Gfn_GenerateFileNo("Treatments", "Code", fileNoKind, fileprefix)


        ' Setting these indexes raises the SelectedIndexChanged handlers of any combo whose index
        ' changes. Several of those handlers reload combos or re-run subGridView.
        clbSpiciality.SelectedIndex = 0
        cmbSeSpeciality.SelectedIndex = 0
        cmbCharge.SelectedIndex = 0
        cmbSeCharge.SelectedIndex = 0
        cmbseTreatment.SelectedIndex = 0
        CmbProduct.SelectedIndex = 0

        cmbse.SelectedIndex = 0
        cmbSeGroups.SelectedIndex = 0
        cmbSeIns.SelectedIndex = 0
        ' Unchecking the insurance and group boxes runs their CheckedChanged handlers, which
        ' disable the related inputs.
        cbInsPrice.Checked = False
        cbGroups.Checked = False
        cmbIns.SelectedIndex = 0
        rbInsPrice.Checked = False
        rbInsPercent.Checked = False
        txtInsPrice.Text = ""
        txtInsPercent.Text = ""
        cbInsAll.Checked = False
        cmbGroups.SelectedIndex = 0
        rbGroPrice.Checked = False
        rbGroPercent.Checked = False
        txtGroPrice.Text = ""
        txtGroPercent.Text = ""
        cbGroupsAll.Checked = False
        cbGroupsAll.Checked = False
        txtInsPrice.Text = ""
        ' The search combos are now at index 0, so the grid shows the latest records without a
        ' filter.
        subGridView()
        Err.Clear()
        iPut = False
        txtTreatment.ReadOnly = False
        clbSpiciality.Enabled = True
        Label8.Visible = False
        Label7.Visible = True
        ' FormValidate runs between the Save and the Edit/Delete settings, so the explicit Enabled
        ' values that follow it are the ones that remain.
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        If Not MoSch.Access_Insurance Then GroupBox3.Enabled = False
        If Not MoSch.Access_Providers Then GroupBox4.Enabled = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the clicked record from its hidden grid columns into the edit fields and switches the
    ''' buttons to edit mode. Any exception leaves Edit and Delete disabled.
    ''' </summary>
    Private Sub gridTreatment_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridTreatment.CellClick
        Dim c As Boolean = True
        ' Header-row clicks report RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Try
            With gridTreatment
                Dim row As Int16 = .CurrentCell.RowIndex
                treatmentID = .Rows(row).Cells(0).Value.ToString
                txtTreatment.Text = .Rows(row).Cells(1).Value.ToString
                ' Column 15 is the T_S_Id comma list of department codes.
                Dim spec = Split(.Rows(row).Cells(15).Value, ",")
                ' A list starting with "0" first checks every department; any other list first
                ' unchecks them. Each listed code is then checked. Example: "2,5" unchecks all,
                ' then checks departments 2 and 5.
                If spec(0) = "0" Then
                    c = True
                Else
                    c = False
                End If

                For q As Integer = 0 To clbSpiciality.Items.Count - 1
                    clbSpiciality.SetItemChecked(q, c)
                Next

                For q As Integer = 0 To UBound(spec) Step 1

                    CheckItem(clbSpiciality, True, Val(spec(q)))
                Next

                ' Older records with a blank code get a newly generated one, using the same setup
                ' lookup as Load.
                Txtcode.Text = .Rows(row).Cells(23).Value.ToString
                If Txtcode.Text = "" Then
                    Dim fileNoKind
                    Dim fileprefix
                    State()
                    cmd.CommandText = "select * from setup"
                    Dr = cmd.ExecuteReader
                    Dr.Read()
                    If Dr.HasRows Then
                        fileNoKind = Dr.Item("setup_Charge_file_no")
                        fileprefix = Dr.Item("setup_Charge_file_prefix")
                    Else
                        fileNoKind = 0
                        fileprefix = ""
                    End If
                    Txtcode.Enabled = (fileNoKind = FileNoType.FileNoNone)
                    Txtcode.Text = Gfn_GenerateFileNo("Treatments", "Code", fileNoKind, fileprefix)

                End If

                ' Column 24 is Charge_Id. Setting cmbCharge runs its handler, which clears
                ' txtPrice, so the price must be copied after this step (as it is below) or it
                ' would be wiped.
                Dim select_combo As Byte = .Rows(row).Cells(24).Value
                cmbCharge.SelectedIndex = select_combo
                Select Case select_combo
                    Case 0
                        txtTreatment.Visible = True
                        txtTreatment.Text = .Rows(row).Cells(1).Value.ToString
                        CmbProduct.Visible = False
                    Case 1
                        CmbProduct.Visible = True
                        ' Product charges select the product whose id is in column 25, and the
                        ' name box is hidden.
                        SelectCombo(CmbProduct, .Rows(row).Cells(25).Value, "")
                        txtTreatment.Visible = False
                End Select
                txtPrice.Text = .Rows(row).Cells(3).Value.ToString
                ' Setting cmbIns runs its handler, which may pre-fill percent mode from other
                ' records. The radio buttons and text boxes are set after it, so this row's own
                ' values win.
                SelectCombo(cmbIns, .Rows(row).Cells(6).Value, "")
                ' A radio button is checked when its stored value is non-zero. Its handler zeroes
                ' the other field and, for price mode, unchecks "all", so the text boxes and the
                ' "all" flag are copied only after the radio buttons.
                rbInsPrice.Checked = (Val(.Rows(row).Cells(7).Value.ToString) <> 0)
                rbInsPercent.Checked = (Val(.Rows(row).Cells(8).Value.ToString) <> 0)
                txtInsPrice.Text = .Rows(row).Cells(7).Value.ToString
                txtInsPercent.Text = .Rows(row).Cells(8).Value.ToString
                cbInsAll.Checked = (Val(.Rows(row).Cells(9).Value.ToString) = 1)
                SelectCombo(cmbGroups, .Rows(row).Cells(10).Value, "")
                rbGroPrice.Checked = (Val(.Rows(row).Cells(11).Value.ToString) <> 0)
                rbGroPercent.Checked = (Val(.Rows(row).Cells(12).Value.ToString) <> 0)
                txtGroPrice.Text = .Rows(row).Cells(11).Value.ToString
                txtGroPercent.Text = .Rows(row).Cells(12).Value.ToString
                cbGroupsAll.Checked = (Val(.Rows(row).Cells(13).Value.ToString) = 1)
            End With
        Catch ex As Exception
            cmdEdit.Enabled = False
            cmdDelete.Enabled = False
            Exit Sub
        End Try
        ' The insurance box is ticked when either the fixed price or the percent holds something
        ' other than blank or "0". The group box below follows the same rule.
        If (Trim(txtInsPrice.Text) = "" Or Trim(txtInsPrice.Text) = "0") And (Trim(txtInsPercent.Text) = "" Or Trim(txtInsPercent.Text) = "0") Then
            cbInsPrice.Checked = False
        Else
            cbInsPrice.Checked = True
        End If
        If (Trim(txtGroPrice.Text) = "" Or Trim(txtGroPrice.Text) = "0") And (Trim(txtGroPercent.Text) = "" Or Trim(txtGroPercent.Text) = "0") Then
            cbGroups.Checked = False
        Else
            cbGroups.Checked = True
        End If
        ' Edit mode: Save is disabled so that the loaded record can only be updated or deleted.
        cmdEdit.Enabled = True
        cmdDelete.Enabled = True
        FormValidate(Me)
        cmdSave.Enabled = False
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        subGridView()
    End Sub

    ''' <summary>
    ''' Rebuilds the service search list for the chosen department and then refreshes the grid.
    ''' Index 0 lists every treatment. Otherwise the list comes from the Treate_Spec link rows,
    ''' grouped so that each treatment appears once.
    ''' </summary>
    Private Sub cmbSpeciality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeSpeciality.SelectedIndexChanged
        If OnLoadMe Then Exit Sub
        Err.Clear()
        If cmbSeSpeciality.SelectedIndex = 0 Then
            LoadCombo(CbSeService, "Treatments", "select treatId as code,treat_name as name from Treatments order by treat_name", "-Select-")
        Else
            LoadCombo(CbSeService, "DEPARTMENTS", "SELECT Treatments.treatId AS code, Treatments.treat_name AS name FROM Treate_Spec INNER JOIN Treatments ON Treate_Spec.Treate_Id = Treatments.treatId where spec_id=" & GetItemData(cmbSeSpeciality) & " GROUP BY Treatments.treatId, Treatments.treat_name ORDER BY Treatments.treat_name", "-- Select --")
        End If
        subGridView()
    End Sub

    Private Sub txtSearchTret_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        subGridView()
    End Sub

    ''' <summary>
    ''' Deletes the selected record after confirmation. If invoices reference it, a second
    ''' confirmation is asked, and then those invoices are deleted together with their payments and
    ''' amounts.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If treatmentID = Nothing Then Exit Sub
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            Dim lst As New ArrayList
            Dim inv_id As Integer
            State()
            ' Invoice ids are collected into a list first, and the reader is closed before any
            ' delete runs on the same command.
            Sql = "Select inv_id from inv_treatments where inv_treatid = " & treatmentID
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    lst.Add(Dr("inv_id"))
                End While
            End If
            Dr.Close()
            ' The second confirmation appears only when linked invoices exist. Answering No stops
            ' the delete before anything is written.
            If Not lst.Count = 0 Then
                If MsgBox("This " & "Service" & " is linked whith " & "Invoice" & ", Do you like to continue deleting?!", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.No Then Exit Sub
            End If
            inv_id = Nothing
            ' For each invoice, its payments and amounts are deleted before the invoice row
            ' itself.
            For Each inv_id In lst
                Sql = "delete from inv_payments where inv_id=" & inv_id
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                Sql = "delete from inv_amounts where inv_id=" & inv_id
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                Sql = "delete from Invoices where inv_id=" & inv_id
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next
            State()
            ' After the invoices, the record's invoice link rows are deleted, then the record
            ' itself, then its department links.
            Sql = "delete from inv_treatments where inv_treatid=" & treatmentID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            State()
            Sql = "delete from Treatments where treatId=" & treatmentID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            'delete the Specialities selected in spec file
            Sql = "delete from Treate_spec where treate_Id=" & treatmentID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox("Data Was Deleted Successfuly", , msgTitle)
            ' clearMe runs here and again after the If block; the Else branch exits before either.
            clearMe()
            subGridView()
            For p As Integer = 0 To clbSpiciality.Items.Count - 1 Step 1
                clbSpiciality.SetItemChecked(p, False)
            Next
        Else
            Exit Sub
        End If
        clearMe()
        ' The service search list is emptied and reloaded so that the deleted name disappears from
        ' it.
        CbSeService.Items.Clear()
        LoadCombo(CbSeService, "Treatments", "select treatid as code,treat_name as name from Treatments order by treat_name", "Select-")

    End Sub

    ''' <summary>
    ''' Updates the selected record. Every check sets an error marker on the failing control and
    ''' exits before any write. Once all checks pass, the department links are replaced, the
    ''' discounted prices are derived and one UPDATE is issued.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim selected As Boolean = True
        If Not TextValidation(Me) Then Exit Sub

        ' Without the MoSch.Access_Treatments flag nothing is saved, whatever the answer. Yes only
        ' opens the upgrade page in the browser.
        If Not MoSch.Access_Treatments Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.product-vendor.example/upgrade/upgrade.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
                Exit Sub
            End If
            Exit Sub
        End If

        If treatmentID = Nothing Then Exit Sub
        ' A typed name is required only for charge type 0 (typed service). Charge type 1 requires
        ' a product instead.
        If cmbCharge.SelectedIndex = 0 Then
            If Trim(txtTreatment.Text) = "" Then
                Err.SetError(txtTreatment, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
        End If
        If Trim(Txtcode.Text) = "" Then
            Err.SetError(Txtcode, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If
        If Trim(txtPrice.Text) = "" Then
            Err.SetError(txtPrice, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If
        ' cmbCharge index 0 means a typed name and 1 means a product. selectprod stays 0 for typed
        ' charges.
        Dim chargeType As Byte = 0
        Dim selectprod As Integer = 0
        chargeType = cmbCharge.SelectedIndex
        Select Case chargeType
            Case 0
                If Trim(txtTreatment.Text) = "" Then
                    Err.SetError(txtTreatment, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Dim p As Object = txtTreatment.Text
                    Err.Clear()
                End If
            Case 1
                If CmbProduct.SelectedIndex = 0 Then
                    Err.SetError(CmbProduct, "Select an Item")
                    Exit Sub
                Else
                    selectprod = GetItemData(CmbProduct)
                    Err.Clear()
                End If

        End Select

        ' The department codes are joined with a trailing comma, for example "2,5,". The comma is
        ' removed with Mid when the UPDATE is built.
        Dim strtreats As String = ""
        If clbSpiciality.CheckedItems.Count = 0 Then
            strtreats = ""
        Else
            For i As Integer = 0 To clbSpiciality.CheckedItems.Count - 1 Step 1
                strtreats = strtreats & GetItemData(clbSpiciality, clbSpiciality.Items.IndexOf(clbSpiciality.CheckedItems(i))) & ","
            Next
        End If
        If strtreats = "" Then
            Err.SetError(clbSpiciality, "Select an Item")
            Exit Sub
        End If
        ' The insurance discount needs a company and one mode. A fixed price is checked against
        ' the main price; for example, with price 100 an insurance price of 120 is rejected and
        ' cleared. A percent above 50 is rejected. The mode not chosen is forced to "0".
        If cbInsPrice.Checked() Then
            If cmbIns.SelectedIndex = 0 Then
                Err.SetError(cmbIns, "Select an Item")
                Exit Sub
            Else
                Err.Clear()
            End If
            If rbInsPrice.Checked = False And rbInsPercent.Checked = False Then
                Err.SetError(PanelIns, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            If rbInsPrice.Checked Then
                If Trim(txtInsPrice.Text) = "" Then
                    Err.SetError(txtInsPrice, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()
                End If
                If CDbl(Trim(txtPrice.Text)) < CDbl(Trim(txtInsPrice.Text)) Then
                    Err.SetError(txtInsPrice, "Must Be <= Price")
                    txtInsPrice.Text = ""
                    Exit Sub
                Else
                    Err.Clear()
                End If
            Else
                txtInsPrice.Text = "0"
            End If
            If rbInsPercent.Checked Then
                If Trim(txtInsPercent.Text) = "" Then
                    Err.SetError(txtInsPercent, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()
                End If
                ' The text is converted to a number for this comparison, so "60" fails and "50"
                ' passes.
                If 50 < Trim(txtInsPercent.Text) Then
                    Err.SetError(txtInsPercent, "Must Be <= 50% ")
                    txtInsPercent.Text = ""
                    Exit Sub
                Else
                    Err.Clear()
                End If
            Else
                txtInsPercent.Text = "0"
            End If
        Else
            ' With the insurance box unticked, all insurance fields are emptied; the blanks become
            ' 0 before the update.
            cmbIns.SelectedIndex = 0
            rbInsPrice.Checked = False
            txtInsPrice.Text = ""
            rbInsPercent.Checked = False
            txtInsPercent.Text = ""
            cbInsAll.Checked = False
            Err.Clear()
        End If

        ' Same rules for the group discount as for insurance above.
        If cbGroups.Checked() Then
            If cmbGroups.SelectedIndex = 0 Then
                Err.SetError(cmbGroups, "Select an Item")
                Exit Sub
            Else
                Err.Clear()
            End If
            If rbGroPrice.Checked = False And rbGroPercent.Checked = False Then
                Err.SetError(PanelGroup, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            If rbGroPrice.Checked Then
                If Trim(txtGroPrice.Text) = "" Then
                    Err.SetError(rbGroPrice, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()
                End If
                If CDbl(Trim(txtPrice.Text)) < CDbl(Trim(txtGroPrice.Text)) Then
                    Err.SetError(txtGroPrice, "Must Be <= Price")
                    txtGroPrice.Text = ""
                    Exit Sub
                Else
                    Err.Clear()
                End If
            Else
                txtGroPrice.Text = "0"
            End If
            If rbGroPercent.Checked Then
                If Trim(txtGroPercent.Text) = "" Then
                    Err.SetError(txtGroPercent, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()
                End If
                If 50 < Trim(txtGroPercent.Text) Then
                    Err.SetError(txtGroPercent, "Must Be <= 50% ")
                    txtGroPercent.Text = ""
                    Exit Sub
                Else
                    Err.Clear()
                End If
            Else
                txtGroPercent.Text = "0"
            End If
        Else
            cmbGroups.SelectedIndex = 0
            rbGroPrice.Checked = False
            txtGroPrice.Text = ""
            rbGroPercent.Checked = False
            txtGroPercent.Text = ""
            cbGroupsAll.Checked = False
            Err.Clear()
        End If

        Dim insall As Integer
        If cbInsAll.Checked = True Then
            insall = 1
        Else
            insall = 0
        End If
        Dim grpall As Integer
        If cbGroupsAll.Checked = True Then
            grpall = 1
        Else
            grpall = 0
        End If

        ' An empty key from an unselected combo is stored as 0.
        Dim cbIns As String = GetItemData(cmbIns)
        If cbIns = "" Then cbIns = 0
        Dim cbGr As String = GetItemData(cmbGroups)
        If cbGr = "" Then cbGr = 0
        ' With "apply to all" in percent mode, every other record of the same group that already
        ' has groupAll=1 and a non-zero percent gets the new percent. This runs before the current
        ' record is written. In price mode the percent is zeroed instead.
        If grpall = 1 Then
            If rbGroPrice.Checked Then
                txtGroPercent.Text = "0"
            ElseIf rbGroPercent.Checked Then
                State()
                Sql = "update Treatments set groupPercent='" & Trim(txtGroPercent.Text) & "' where groupAll=1 and groupPercent<>'0' and gropCo=" & GetItemData(cmbGroups)
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                txtGroPrice.Text = "0"
            End If
        End If
        ' The same "apply to all" spreading for the insurance company.
        If insall = 1 Then
            If rbInsPrice.Checked Then
                txtInsPercent.Text = "0"
            ElseIf rbInsPercent.Checked Then
                State()
                Sql = "update Treatments set insPercent='" & Trim(txtInsPercent.Text) & "' where insAll=1 and insPercent<>'0' and inscompany=" & GetItemData(cmbIns)
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                txtInsPrice.Text = "0"
            End If
        End If
        ' Blank discount fields become "0" so the Double conversions below cannot fail on empty
        ' text.
        If Trim(txtGroPercent.Text) = "" Then txtGroPercent.Text = "0"
        If Trim(txtGroPrice.Text = "") Then txtGroPrice.Text = "0"
        If Trim(txtInsPercent.Text) = "" Then txtInsPercent.Text = "0"
        If Trim(txtInsPrice.Text) = "" Then txtInsPrice.Text = "0"

        State()


        'delete the Specialities selected in spec file
        Sql = "delete from Treate_Spec where treate_Id=" & treatmentID
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        For p As Integer = 0 To clbSpiciality.CheckedItems.Count - 1 Step 1
            'fill table Treate_spec generated from Treatment and Specialities
            Sql = "Insert into Treate_Spec(Treate_Id,Spec_Id) values(" & treatmentID & "," & GetItemData(clbSpiciality, clbSpiciality.Items.IndexOf(clbSpiciality.CheckedItems(p))) & " )"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Next
        ' The stored insurance and group prices are derived. A non-zero percent gives price × (100
        ' − percent) / 100; otherwise the fixed price is used. Example: price 200 at 10% gives
        ' 180, while percent 0 with a fixed 150 gives 150.
        Dim mainprice As Double = Trim(txtPrice.Text)
        Dim Inspriceorg As Double = Trim(txtInsPrice.Text)
        Dim Inspercent As Double = Trim(txtInsPercent.Text)
        Dim Grpriceorg As Double = Trim(txtGroPrice.Text)
        Dim Grpercent As Double = Trim(txtGroPercent.Text)
        Dim Insp, Grp As Double
        If Inspercent = 0 Then
            Insp = Inspriceorg
        Else
            Insp = mainprice * ((100 - Inspercent) / 100)
        End If
        If Grpercent = 0 Then
            Grp = Grpriceorg
        Else
            Grp = mainprice * ((100 - Grpercent) / 100)
        End If
        'fill the table treatment
        Sql = "Update Treatments set treat_name = ?,treat_price = '" & Trim(txtPrice.Text) & "',"
        Sql = Sql & "inscompany = '" & cbIns & "',insPrice = '" & Trim(txtInsPrice.Text) & "',insPercent = '" & Trim(txtInsPercent.Text) & "',"
        Sql = Sql & "insAll = '" & Trim(insall) & "',gropCo = '" & cbGr & "',gropPrice = '" & Trim(txtGroPrice.Text) & "',"
        Sql = Sql & "groupPercent = '" & Trim(txtGroPercent.Text) & "',groupAll = '" & grpall & "',"
        Sql = Sql & "T_S_Id ='" & Mid(strtreats, 1, strtreats.Length - 1) & "',Code=?,Charge_Id=" & chargeType & ",Product_Id=" & selectprod & ",Ins=" & Insp & ",Grp=" & Grp & ""
        Sql = Sql & " where treatId=" & treatmentID
        cmd.CommandText = Sql
        ' Parameters are cleared before and after the update so that later commands on the shared
        ' cmd do not carry them.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@treat_name", Trim(txtTreatment.Text))
        cmd.Parameters.AddWithValue("@Code", Trim(Txtcode.Text))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

        MsgBox(msgEdited, MsgBoxStyle.Information, msgTitle)
        ' The form returns to new-record mode and every department is unchecked.
        clearMe()
        For p As Integer = 0 To clbSpiciality.Items.Count - 1 Step 1
            clbSpiciality.SetItemChecked(p, False)
        Next
        Label7.Visible = True
        Label8.Visible = False
    End Sub

    ''' <summary>
    ''' Inserts a new record. It runs the same validation as Edit, then inserts the record, reads
    ''' its new key and inserts one Treate_Spec link per checked department.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim selected As Boolean = True
        If Not TextValidation(Me) Then Exit Sub
        If Not MoSch.Access_Treatments Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.product-vendor.example/upgrade/upgrade.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
                Exit Sub
            End If
            Exit Sub
        End If

        ' Saving requires a highlighted item in the department list as well as at least one
        ' checked item.
        If clbSpiciality.SelectedItems.Count = 0 Then
            Err.SetError(clbSpiciality, "Select an Item")
            Exit Sub
        Else
            Err.Clear()
        End If

        Dim str As String = ""
        If clbSpiciality.CheckedItems.Count = 0 Then
            str = ""
            Err.SetError(clbSpiciality, "Select an Item")
            Exit Sub
        Else
            For p As Integer = 0 To clbSpiciality.CheckedItems.Count - 1 Step 1
                str = str & GetItemData(clbSpiciality, clbSpiciality.Items.IndexOf(clbSpiciality.CheckedItems(p))) & ","
            Next
        End If
        str = str.Substring(0, str.Length - 1)
        If Trim(Txtcode.Text) = "" Then
            Err.SetError(Txtcode, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If
        If Trim(txtPrice.Text) = "" Then
            Err.SetError(txtPrice, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If
        If cbInsPrice.Checked() Then
            If cmbIns.SelectedIndex = 0 Then
                Err.SetError(cmbIns, "Select an Item")
                Exit Sub
            Else
                Err.Clear()
            End If
            If rbInsPrice.Checked = False And rbInsPercent.Checked = False Then
                Err.SetError(PanelIns, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            If rbInsPrice.Checked Then
                If Trim(txtInsPrice.Text) = "" Then
                    Err.SetError(txtInsPrice, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()
                End If
                If CDbl(Trim(txtPrice.Text)) < CDbl(Trim(txtInsPrice.Text)) Then
                    Err.SetError(txtInsPrice, "Must Be <= Price")
                    txtInsPrice.Text = ""
                    Exit Sub
                Else
                    Err.Clear()
                End If
            Else
                ' Unlike Edit, Save blanks the unused discount field here; the blank is turned
                ' into 0 further down.
                txtInsPrice.Text = ""
            End If
            If rbInsPercent.Checked Then
                If Trim(txtInsPercent.Text) = "" Then
                    Err.SetError(txtInsPercent, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()
                End If
                If 50 < Trim(txtInsPercent.Text) Then
                    Err.SetError(txtInsPercent, "Must Be <= 50% ")
                    txtInsPercent.Text = ""
                    Exit Sub
                Else
                    Err.Clear()
                End If
            Else
                txtInsPercent.Text = ""
            End If
        Else
            cmbIns.SelectedIndex = 0
            rbInsPrice.Checked = False
            txtInsPrice.Text = ""
            rbInsPercent.Checked = False
            txtInsPercent.Text = ""
            cbInsAll.Checked = False
            Err.Clear()
        End If

        If cbGroups.Checked() Then
            If cmbGroups.SelectedIndex = 0 Then
                Err.SetError(cmbGroups, "Select an Item")
                Exit Sub
            Else
                Err.Clear()
            End If
            If rbGroPrice.Checked = False And rbGroPercent.Checked = False Then
                Err.SetError(PanelGroup, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            If rbGroPrice.Checked Then
                If Trim(txtGroPrice.Text) = "" Then
                    Err.SetError(rbGroPrice, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()
                End If
                If CDbl(Trim(txtPrice.Text)) < CDbl(Trim(txtGroPrice.Text)) Then
                    Err.SetError(txtGroPrice, "Must Be <= Price")
                    txtGroPrice.Text = ""
                    Exit Sub
                Else
                    Err.Clear()
                End If
            Else
                txtGroPrice.Text = ""
            End If

            If rbGroPercent.Checked Then
                If Trim(txtGroPercent.Text) = "" Then
                    Err.SetError(txtGroPercent, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()
                End If
                If 50 < Trim(txtGroPercent.Text) Then
                    Err.SetError(txtGroPercent, "Must Be <= 50% ")
                    txtGroPercent.Text = ""
                    Exit Sub
                Else
                    Err.Clear()
                End If
            Else
                txtGroPercent.Text = ""
            End If
        Else
            cmbGroups.SelectedIndex = 0
            rbGroPrice.Checked = False
            txtGroPrice.Text = ""
            rbGroPercent.Checked = False
            txtGroPercent.Text = ""
            cbGroupsAll.Checked = False
            Err.Clear()
        End If
        Dim stringtreats As String = ""
        If clbSpiciality.CheckedItems.Count = 0 Then
            stringtreats = ""
        Else
            For i As Integer = 0 To clbSpiciality.CheckedItems.Count - 1 Step 1
                stringtreats = stringtreats & GetItemData(clbSpiciality, clbSpiciality.Items.IndexOf(clbSpiciality.CheckedItems(i))) & ","
            Next
        End If
        If stringtreats = "" Then
            Err.SetError(clbSpiciality, "Please Select one at least!")
            Exit Sub
        Else
            Err.Clear()
        End If
        Dim insall As Integer
        If cbInsAll.Checked = True Then
            insall = 1
        Else
            insall = 0
        End If
        Dim grpall As Integer
        If cbGroupsAll.Checked = True Then
            grpall = 1
        Else
            grpall = 0
        End If
        Dim cbIns As String = GetItemData(cmbIns)
        If cbIns = "" Then cbIns = 0
        Dim cbGr As String = GetItemData(cmbGroups)
        If cbGr = "" Then cbGr = 0
        ' Same "apply to all" spreading as in Edit: other records of this group or company with
        ' the flag and a non-zero percent get the new percent.
        If grpall = 1 Then
            If rbGroPrice.Checked Then
                txtGroPercent.Text = 0
            ElseIf rbGroPercent.Checked Then
                State()
                Sql = "update Treatments set groupPercent='" & Trim(txtGroPercent.Text) & "' where groupAll=1 and groupPercent<>'0' and gropCo=" & GetItemData(cmbGroups)
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                txtGroPrice.Text = 0
            End If
        End If
        If insall = 1 Then
            If rbInsPrice.Checked Then
                txtInsPercent.Text = 0
            ElseIf rbInsPercent.Checked Then
                State()
                Sql = "update Treatments set insPercent='" & Trim(txtInsPercent.Text) & "' where insAll=1 and insPercent<>'0' and inscompany=" & GetItemData(cmbIns)
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                txtInsPrice.Text = 0
            End If
        End If
        ' Blank price and discount fields become 0 before the conversions to Double.
        If Trim(txtGroPercent.Text) = "" Then txtGroPercent.Text = 0
        If Trim(txtGroPrice.Text) = "" Then txtGroPrice.Text = 0
        If Trim(txtInsPercent.Text) = "" Then txtInsPercent.Text = 0
        If Trim(txtInsPrice.Text) = "" Then txtInsPrice.Text = 0

        If Trim(txtPrice.Text) = "" Then txtPrice.Text = "0"
        If Trim(txtInsPrice.Text) = "" Then txtInsPrice.Text = "0"
        If Trim(txtInsPercent.Text) = "" Then txtInsPercent.Text = "0"
        If Trim(txtGroPrice.Text) = "" Then txtGroPrice.Text = "0"
        If Trim(txtGroPercent.Text) = "" Then txtGroPercent.Text = "0"

        ' Insurance and group prices are derived exactly as in Edit: a non-zero percent wins over
        ' a fixed price.
        Dim mainprice As Double = Trim(txtPrice.Text)
        Dim Inspriceorg As Double = Trim(txtInsPrice.Text)
        Dim Inspercent As Double = Trim(txtInsPercent.Text)
        Dim Grpriceorg As Double = Trim(txtGroPrice.Text)
        Dim Grpercent As Double = Trim(txtGroPercent.Text)
        Dim Insp, Grp As Double

        If Inspercent = 0 Then
            Insp = Inspriceorg
        Else
            Insp = mainprice * ((100 - Inspercent) / 100)
        End If

        If Grpercent = 0 Then
            Grp = Grpriceorg
        Else
            Grp = mainprice * ((100 - Grpercent) / 100)
        End If

        Dim chargeType As Byte = 0
        Dim query_prod As String
        Dim selectprod As Integer = 0
        chargeType = cmbCharge.SelectedIndex
        ' For product charges query_prod is never assigned, and Trim of Nothing yields "". Such
        ' records are therefore stored with an empty name, and the grid shows the product name
        ' through its IIf.
        Select Case chargeType
            Case 0
                If Trim(txtTreatment.Text) = "" Then
                    Err.SetError(txtTreatment, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    query_prod = txtTreatment.Text
                    Err.Clear()
                End If
            Case 1
                If CmbProduct.SelectedIndex = 0 Then
                    Err.SetError(CmbProduct, "Select an Item")
                    Exit Sub
                Else
                    selectprod = GetItemData(CmbProduct)
                    Err.Clear()
                End If
        End Select


        State()


        ' Only the name and the code go in as ? parameters, in that order; all other values are
        ' built into the SQL text.
        Sql = "insert into Treatments(treat_name,treat_price,inscompany,insPrice,insPercent,insAll,gropCo,gropPrice,groupPercent,groupAll,T_S_Id,Ins,Grp,Code,Charge_Id,Product_Id)values(?,'" & Trim(txtPrice.Text) & "','" & cbIns & "','" & Trim(txtInsPrice.Text) & "','" & Trim(txtInsPercent.Text) & "','" & Trim(insall) & "','" & cbGr & "','" & Trim(txtGroPrice.Text) & "','" & Trim(txtGroPercent.Text) & "','" & grpall & "','" & Mid(stringtreats, 1, stringtreats.Length - 1) & "'," & Insp & "," & Grp & ",?," & chargeType & "," & selectprod & ")"
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@treat_name", Trim(query_prod))
        cmd.Parameters.AddWithValue("@Code", Trim(Txtcode.Text))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

        Dim Tid As Integer
        Try
            ' @@IDENTITY returns the key generated by the last insert on this connection, and that
            ' key is used for the link rows. If the result cannot be cast to Integer, 1 is used.
            cmd.CommandText = "Select @@IDENTITY"
            Tid = cmd.ExecuteScalar()
        Catch ex As InvalidCastException
            Tid = 1
        End Try
        State()
        'fill table Treate_spec generated from Treatment and Specialities
        For p As Integer = 0 To clbSpiciality.CheckedItems.Count - 1 Step 1
            Sql = "Insert into Treate_Spec(Treate_Id,Spec_Id) values(" & Tid & "," & GetItemData(clbSpiciality, clbSpiciality.Items.IndexOf(clbSpiciality.CheckedItems(p))) & " )"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Next
        ' Only the No branch unchecks the departments. With Yes, clearMe runs, and clearMe itself
        ' contains no unchecking of the list, so the next charge can be added for the same
        ' departments.
        Dim msg As String = RMadule.msgSuccess & "Do you want to add more Charges to the same specialities?!"
        If MsgBox(msg, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.No Then
            clearMe()
            For p As Integer = 0 To clbSpiciality.Items.Count - 1 Step 1
                clbSpiciality.SetItemChecked(p, False)
            Next
        Else
            clearMe()
        End If
        ' The service search list is reloaded so that the new name appears in it.
        CbSeService.Items.Clear()
        LoadCombo(CbSeService, "Treatments", "select treatid as code,treat_name as name from Treatments order by treat_name", "Select-")
    End Sub

    ''' <summary>
    ''' Writes checkDouble's result back into the box. Assigning Text raises TextChanged again only
    ''' when the value differs, so the repeat stops once checkDouble returns its input unchanged.
    ''' </summary>
    Private Sub txtPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrice.TextChanged
        txtPrice.Text = checkDouble(txtPrice.Text)
    End Sub

    Private Sub cbInsPrice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbInsPrice.CheckedChanged
        cbInsPriceSub()
    End Sub
    ''' <summary>
    ''' Enables the company combo, the "all" box and the mode panel only while the insurance box is
    ''' ticked.
    ''' </summary>
    Private Sub cbInsPriceSub()
        If cbInsPrice.Checked Then
            cmbIns.Enabled = True
            cbInsAll.Enabled = True
            PanelIns.Enabled = True
        Else
            cmbIns.Enabled = False
            cbInsAll.Enabled = False
            PanelIns.Enabled = False
        End If
    End Sub

    Private Sub cbGroups_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbGroups.CheckedChanged
        cbGroupsSub()
    End Sub
    ''' <summary>
    ''' Same enabling rule for the group inputs.
    ''' </summary>
    Private Sub cbGroupsSub()
        If cbGroups.Checked Then
            cmbGroups.Enabled = True
            cbGroupsAll.Enabled = True
            PanelGroup.Enabled = True
        Else
            cmbGroups.Enabled = False
            cbGroupsAll.Enabled = False
            PanelGroup.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fixed-price mode shows the price box, sets the percent to "0", and unchecks and disables
    ''' "all". "Apply to all" is therefore only available in percent mode.
    ''' </summary>
    Private Sub rbInsPrice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbInsPrice.CheckedChanged
        If rbInsPrice.Checked Then
            txtInsPrice.Visible = True
            txtInsPrice.Enabled = True
            txtInsPercent.Text = "0"
            cbInsAll.Checked = False
            cbInsAll.Enabled = False
        Else
            txtInsPrice.Visible = False
            txtInsPrice.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Percent mode shows the percent box, empties the fixed price and re-enables "all".
    ''' </summary>
    Private Sub rbInsPercent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbInsPercent.CheckedChanged
        If rbInsPercent.Checked Then
            txtInsPercent.Visible = True
            txtInsPercent.Enabled = True
            txtInsPrice.Text = ""
            cbInsAll.Enabled = True
        Else
            txtInsPercent.Visible = False
            txtInsPercent.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Group counterpart of the fixed-price mode.
    ''' </summary>
    Private Sub rbGroPrice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGroPrice.CheckedChanged
        If rbGroPrice.Checked Then
            txtGroPrice.Visible = True
            txtGroPrice.Enabled = True
            txtGroPercent.Text = "0"
            cbGroupsAll.Checked = False
            cbGroupsAll.Enabled = False
        Else
            txtGroPrice.Visible = False
            txtGroPrice.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Group counterpart of the percent mode.
    ''' </summary>
    Private Sub rbGroPercent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGroPercent.CheckedChanged
        If rbGroPercent.Checked Then
            txtGroPercent.Visible = True
            txtGroPercent.Enabled = True
            txtGroPrice.Text = ""
            cbGroupsAll.Enabled = True
        Else
            txtGroPercent.Visible = False
            txtGroPercent.Enabled = False
        End If
    End Sub

  
    ''' <summary>
    ''' Opens the report for the current search. subGridView rebuilds Gs_SelectionFormula from the
    ''' search combos and records grtype, which selects the report type. A grtype other than 0, 1 or
    ''' 2 leaves Gd_Report unchanged.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportState()
        Gs_SelectionFormula = ""
        Cursor = Cursors.WaitCursor
        subGridView()
        If grtype = 0 Then
            Gd_Report = ReportsType.Treatment

        ElseIf grtype = 1 Then
            Gd_Report = ReportsType.TreatmentTR
        ElseIf grtype = 2 Then
            Gd_Report = ReportsType.Treatmentspec

        End If
        frmReport.Show()

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The loop runs i from 1 up to Items.Count and counts checked items, then sets item 0 from
    ''' that count. Any exception inside the block is caught and ignored, leaving the checks as they
    ''' are.
    ''' </summary>
    Private Sub clbSpiciality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbSpiciality.SelectedIndexChanged
        Try
            Dim k = 0
            For i As Integer = 1 To clbSpiciality.Items.Count Step 1
                If clbSpiciality.GetItemChecked(i) Then
                    k = k + 1
                End If
            Next
            If clbSpiciality.Items.Count = k Then
                clbSpiciality.SetItemChecked(0, True)
            Else
                clbSpiciality.SetItemChecked(0, False)

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The label text decides the action: "Check All" checks every department and swaps to Label8;
    ''' any other text unchecks all and shows Label7 again. Label8_Click has the same logic.
    ''' </summary>
    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click
        If Label7.Text <> "Check All" Then
            For p As Integer = 0 To clbSpiciality.Items.Count - 1 Step 1
                clbSpiciality.SetItemChecked(p, False)
            Next
            Label7.Visible = True
            Label8.Visible = False
        Else
            For p As Integer = 0 To clbSpiciality.Items.Count - 1 Step 1
                clbSpiciality.SetItemChecked(p, True)
                Label8.Visible = True
                Label7.Visible = False
            Next
        End If

    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
        If Label8.Text <> "Check All" Then
            For p As Integer = 0 To clbSpiciality.Items.Count - 1 Step 1
                clbSpiciality.SetItemChecked(p, False)
            Next
            Label7.Visible = True
            Label8.Visible = False
        Else
            For p As Integer = 0 To clbSpiciality.Items.Count - 1 Step 1
                clbSpiciality.SetItemChecked(p, True)
                Label8.Visible = True
                Label7.Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Changing the service, group or insurance search combo refreshes the grid at once.
    ''' </summary>
    Private Sub CbSeService_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbSeService.SelectedIndexChanged
        subGridView()
    End Sub

    Private Sub cmbSeGroups_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeGroups.SelectedIndexChanged
        subGridView()
    End Sub

    Private Sub cmbSeIns_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeIns.SelectedIndexChanged
        subGridView()
    End Sub

   
    ''' <summary>
    ''' The same write-back pattern as txtPrice, applied to each discount box.
    ''' </summary>
    Private Sub txtInsPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInsPrice.TextChanged
        txtInsPrice.Text = checkDouble(txtInsPrice.Text)
    End Sub

    Private Sub txtInsPercent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInsPercent.TextChanged
        txtInsPercent.Text = checkDouble(txtInsPercent.Text)
    End Sub

    Private Sub txtGroPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGroPrice.TextChanged
        txtGroPrice.Text = checkDouble(txtGroPrice.Text)
    End Sub

    Private Sub txtGroPercent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGroPercent.TextChanged
        txtGroPercent.Text = checkDouble(txtGroPercent.Text)
    End Sub

    Private Sub txtTreatment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTreatment.TextChanged

    End Sub

    ''' <summary>
    ''' The name is passed through upper when the box loses focus, so stored names follow that
    ''' casing.
    ''' </summary>
    Private Sub txtTreatment_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTreatment.Leave
        txtTreatment.Text = upper(txtTreatment.Text)
    End Sub

    Private Sub gridTreatment_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridTreatment.CellContentClick

    End Sub
    ''' <summary>
    ''' Pre-fills the insurance discount from records that already use this company. Only the first
    ''' row returned is read; if it has insAll=1 and a non-zero percent, percent mode and "all" are
    ''' switched on with that percent. When no record uses the company, the insurance inputs are
    ''' reset.
    ''' </summary>
    Private Sub cmbIns_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIns.SelectedIndexChanged
        State()
        cmd.CommandText = "select insAll,insPercent from Treatments where inscompany= " & GetItemData(cmbIns)
        Dr = cmd.ExecuteReader()
        Dr.Read()
        If Dr.HasRows Then

            Dim checkall As Integer = Dr("insAll")
            Dim insper As Double = Dr("insPercent")
            If checkall = 1 Then
                If Not insper = 0 Then
                    txtInsPercent.Text = insper
                    txtInsPercent.Visible = True
                    rbInsPercent.Checked = True
                    cbInsAll.Checked = True
                End If
            End If
        Else
            txtInsPercent.Text = ""
            txtInsPrice.Visible = False
            txtInsPercent.Visible = False
            rbInsPrice.Checked = False
            rbInsPercent.Checked = False
            cbInsAll.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the insurance version, this loops over every record of the group. Each record with
    ''' groupAll=1 and a non-zero percent sets the fields, so the last qualifying row read wins.
    ''' </summary>
    Private Sub cmbGroups_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGroups.SelectedIndexChanged
        State()
        cmd.CommandText = "select groupAll,groupPercent from Treatments where gropCo= " & GetItemData(cmbGroups)
        Dr = cmd.ExecuteReader()
        Dr.Read()
        If Dr.HasRows Then
            Do
                Dim checkall As Integer = Dr("groupAll")
                Dim grperper As Double = Dr("groupPercent")
                If checkall = 1 Then
                    If Not grperper = 0 Then
                        txtGroPercent.Text = grperper
                        txtGroPercent.Visible = True
                        rbGroPercent.Checked = True
                        cbGroupsAll.Checked = True
                    End If
                End If
            Loop While Dr.Read()
        Else
            txtGroPercent.Text = ""
            txtGroPrice.Visible = False
            txtGroPercent.Visible = False
            rbGroPercent.Checked = False
            cbGroupsAll.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Changing the charge type re-enables and empties the price. Index 0 shows the typed-name box
    ''' and index 1 shows the product combo.
    ''' </summary>
    Private Sub cmbCharge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCharge.SelectedIndexChanged
        txtPrice.Enabled = True
        txtPrice.Text = ""
        Dim select_combo As Integer = cmbCharge.SelectedIndex
        Select Case select_combo
            Case 0
                txtTreatment.Visible = True
                CmbProduct.Visible = False
            Case 1
                txtTreatment.Visible = False
                CmbProduct.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the treatment search list for the chosen charge type and then refreshes the grid.
    ''' Index 0 lists every charge; any other index filters on Charge_Id = index − 1, the same
    ''' mapping subGridView uses. For example, index 2 lists only product charges.
    ''' </summary>
    Private Sub cmbSeCharge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeCharge.SelectedIndexChanged
        Sql = "SELECT Treatments.treatId as code,IIf(Treatments.Charge_Id=0,Treatments.treat_name,Products.Item_Name) as name FROM ((Treatments LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id) LEFT JOIN groubs ON Treatments.gropCo = groubs.groub_id) LEFT JOIN Patient_Insurances ON Treatments.inscompany = Patient_Insurances.InsId"
        Dim order As String = " ORDER BY Treatments.treat_name"
        Dim chargeType As Integer = cmbSeCharge.SelectedIndex
        Select Case chargeType
            Case 0
                LoadCombo(cmbseTreatment, "Treatments", Sql & order, "Select", 0)
            Case Else
                LoadCombo(cmbseTreatment, "Treatments", Sql & " where Treatments.Charge_Id = " & cmbSeCharge.SelectedIndex - 1 & " " & order, "-Select-", 0)
        End Select
        subGridView()


    End Sub
End Class
