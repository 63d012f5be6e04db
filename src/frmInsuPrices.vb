''' <summary>
''' Keeps prices in the Ins_price table, one price for each department, treatment and insurance
''' combination. Load fills both sets of combos, resets the form and fills the grid. Clicking a grid
''' row loads that row back into the inputs and remembers its key in priceid. Save inserts a row,
''' Edit updates it and Delete removes it, and each then clears the form and refreshes the grid.
''' Every handler calls State() before using the shared command, adapter, dataset or reader.
''' </summary>
Public Class frmInsuPrices
    ''' <summary>
    ''' Key of the grid row being edited. Zero means no row is loaded, and Edit and Delete then do
    ''' nothing. CellClick sets it, and ClearMe and CellClick's Catch reset it.
    ''' </summary>
    Private priceid As Integer
    Private Sub frmInsuPrices_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub frmInsuPrices_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MainModule.FormValidate(Me)
        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdClose.BackColor = colors.cmd_close
        cmdDelete.BackColor = colors.cmd_delete
        cmdPrint.BackColor = colors.cmd_print

        ' Save and Edit reject a SelectedIndex of 0 as nothing chosen, and ClearMe returns every
        ' combo to index 0.
        RMadule.LoadCombo(cmbSpeciality, "DEPARTMENTS", "select deptId as code,dept_name as name from DEPARTMENTS order by dept_name", "-- Select --", 0.0)
        RMadule.LoadCombo(cmbTreatment, "Treatments", "select treatId as code,treat_name as name from Treatments order by treat_name", "-- Select --", 0.0)
        RMadule.LoadCombo(cmbInsurance, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "-- Select --", 0.0)

        'For screen search load combos
        RMadule.LoadCombo(cmbSerSpeciality, "DEPARTMENTS", "select deptId as code,dept_name as name from DEPARTMENTS order by dept_name", "-- Select --", 0.0)
        RMadule.LoadCombo(cmbSearTreatment, "Treatments", "select treatId as code,treat_name as name from Treatments order by treat_name", "-- Select --", 0.0)
        RMadule.LoadCombo(cmbSearInsurance, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "-- Select --", 0.0)

        ' ClearMe sets SelectedIndex on the combos, so it must run after they are filled; setting
        ' index 0 on an empty combo throws.
        ClearMe()
        gridView()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearMe()
    End Sub

    Private Sub ClearMe()
        txtPrice.Text = ""
        cmbInsurance.SelectedIndex = 0
        cmbSearInsurance.SelectedIndex = 0
        cmbSearTreatment.SelectedIndex = 0
        cmbSerSpeciality.SelectedIndex = 0
        ' Changing cmbSpeciality raises SelectedIndexChanged, which reloads cmbTreatment.
        ' Resetting cmbTreatment afterwards leaves it at index 0 of the list that is current after
        ' that reload.
        cmbSpeciality.SelectedIndex = 0
        cmbTreatment.SelectedIndex = 0

        priceid = 0
    End Sub

    Private Sub gridView()
        State()
        ' Without this, Fill would append to the Ins_price table already held in ds and show rows
        ' twice after each refresh.
        ds.Tables.Clear()
        ' Inner joins drop any price row whose department, treatment or insurance code has no
        ' match. priceid comes last so that it lands in column 4, which is hidden but read by
        ' CellClick.
        cmd.CommandText = "SELECT DEPARTMENTS.dept_name, Treatments.treat_name, Patient_Insurances.Ins_name, " & _
                          "Ins_price.Price,Ins_price.priceid " & _
                          "FROM ((DEPARTMENTS INNER JOIN Ins_price ON DEPARTMENTS.deptId = Ins_price.spe_code) INNER JOIN Treatments ON Ins_price.Treat_code = Treatments.treatId) INNER JOIN Patient_Insurances ON Ins_price.Ins_CompId = Patient_Insurances.InsId"
        ad.SelectCommand = cmd
        ad.Fill(ds, "Ins_price")
        gridInsurance.DataSource = ds.Tables("Ins_price")

        With gridInsurance
            ' Column positions follow the SELECT list order; changing the query means changing
            ' these indexes and the ones in CellClick.
            .Columns(0).HeaderCell.Value = "Department"
            .Columns(1).HeaderCell.Value = "Treatment"
            .Columns(2).HeaderCell.Value = "Insurance"
            .Columns(3).HeaderCell.Value = "Price"
            .Columns(4).Visible = False
        End With
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim ok As Boolean = True
        ok = MainModule.TextValidation(Me)
        If ok = False Then
            Exit Sub
        End If

        ' Checks stop at the first combo left unset, and Err.SetError marks only that one.
        If cmbSpeciality.SelectedIndex = 0 Then
            Err.SetError(cmbSpeciality, "Please Select an Item")
            Exit Sub
        End If
        If cmbTreatment.SelectedIndex = 0 Then
            Err.SetError(cmbTreatment, "Please Select an Item")
            Exit Sub
        End If
        If cmbInsurance.SelectedIndex = 0 Then
            Err.SetError(cmbInsurance, "Please Select an Item")
            Exit Sub
        End If

        State()
        Sql = "insert into Ins_price(Treat_code,Ins_CompId,Price,spe_code)values(@treat,@ins,@price,@spe)"

        cmd.CommandText = Sql
        ' cmd is shared with the other handlers, so its parameters are cleared before use. The
        ' Finally clears them again even if ExecuteNonQuery throws, so they cannot ride along with
        ' the next command text.
        cmd.Parameters.Clear()
        Try
            ' Parameters are added in the same order as the placeholders in the SQL, which matters
            ' for providers that bind by position. The price goes in as the raw textbox string.
            AddParam("@treat", GetItemData(cmbTreatment, -1))
            AddParam("@ins", GetItemData(cmbInsurance, -1))
            AddParam("@price", txtPrice.Text)
            AddParam("@spe", GetItemData(cmbSpeciality, -1))
            cmd.ExecuteNonQuery()
        Finally
            cmd.Parameters.Clear()
        End Try
        MsgBox(msgSuccess, , msgTitle)
        ClearMe()
        gridView()

    End Sub

    Private Sub cmbSpeciality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSpeciality.SelectedIndexChanged
        ' Reloads treatments for the chosen department only, so any earlier treatment choice is
        ' lost whenever the department changes.
        RMadule.LoadCombo(cmbTreatment, "Treatments", "select treatId as code,treat_name as name from Treatments where speid=" & GetItemData(cmbSpeciality, -1) & " order by treat_name", "-- Select --", 0.0)

    End Sub

    Private Sub gridInsurance_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridInsurance.CellClick
        Try
            Dim spe, treat, ins As Integer
            'Display data on textboxes to edit
            Dim i As Int16
            i = CShort(gridInsurance.CurrentCell.RowIndex)


            ' Reads the hidden key from column 4 and the price from column 3, matching the order
            ' of gridView's SELECT.
            priceid = CInt(gridInsurance.Rows(i).Cells(4).Value.ToString)
            txtPrice.Text = gridInsurance.Rows(i).Cells(3).Value.ToString

            State()
            ' Closes a reader left open on the shared command before a new one is opened.
            Dr.Close()
            cmd.CommandText = "select * from Ins_price where priceid=" & priceid
            Dr = cmd.ExecuteReader
            ' The result of Read is not checked. If no row matches, the Item reads below throw and
            ' the Catch clears priceid.
            Dr.Read()

            spe = CInt(Dr.Item("spe_code"))
            treat = CInt(Dr.Item("Treat_code"))
            ins = CInt(Dr.Item("Ins_CompId"))
            Dr.Close()

            ' The department must be selected first, because its change reloads cmbTreatment; a
            ' treatment chosen before that would be wiped out.
            SelectCombo(cmbSpeciality, spe, "")
            SelectCombo(cmbTreatment, treat, "")
            SelectCombo(cmbInsurance, ins, "")

        Catch ex As Exception
            If Dr IsNot Nothing Then Dr.Close()
            ' No row could be loaded, so Edit and Delete must not act on a stale key.
            priceid = 0

        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Nothing happens unless a grid row has been loaded.
        If priceid = 0 Then
            Exit Sub
        End If

        If MsgBox(msgDeleteCo, vbYesNo, msgTitle) = vbYes Then
            State()
            RMadule.Sql = "delete from Ins_price where priceid=" & priceid
            cmd.CommandText = RMadule.Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, , msgTitle)
            ClearMe()
            gridView()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim ok As Boolean = True
        ok = MainModule.TextValidation(Me)
        If ok = False Then
            Exit Sub
        End If

        If cmbSpeciality.SelectedIndex = 0 Then
            Err.SetError(cmbSpeciality, "Please Select an Item")
            Exit Sub
        End If
        If cmbTreatment.SelectedIndex = 0 Then
            Err.SetError(cmbTreatment, "Please Select an Item")
            Exit Sub
        End If
        If cmbInsurance.SelectedIndex = 0 Then
            Err.SetError(cmbInsurance, "Please Select an Item")
            Exit Sub
        End If
        ' Checked after the field validation, so the error marks still show even when no row is
        ' loaded to update.
        If priceid = 0 Then
            Exit Sub
        End If

        State()

        ' The key is appended into the SQL text; the edited values travel as parameters, in the
        ' same order as Save.
        Sql = "update Ins_price set Treat_code=@treat,Ins_CompId=@ins,Price=@price,spe_code=@spe where priceid=" & priceid
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        Try
            AddParam("@treat", GetItemData(cmbTreatment, -1))
            AddParam("@ins", GetItemData(cmbInsurance, -1))
            AddParam("@price", txtPrice.Text)
            AddParam("@spe", GetItemData(cmbSpeciality, -1))
            cmd.ExecuteNonQuery()
        Finally
            cmd.Parameters.Clear()
        End Try
        MsgBox(msgEdited, , msgTitle)
        ClearMe()
        gridView()
    End Sub

    ''' <summary>
    ''' Uses the command's CreateParameter, so the parameter matches whatever provider cmd belongs
    ''' to.
    ''' </summary>
    Private Sub AddParam(ByVal name As String, ByVal value As Object)
        Dim p As System.Data.IDbDataParameter = cmd.CreateParameter()
        p.ParameterName = name
        p.Value = value
        cmd.Parameters.Add(p)
    End Sub

    Private Sub txtPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrice.TextChanged
        IsNumber(txtPrice)
    End Sub
End Class
