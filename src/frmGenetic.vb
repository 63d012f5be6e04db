''' <summary>
''' Masters > Ethnic / Genetics: the list kept in PATIENT_NATIONALITY (locationId, location), the
''' table frmSupplier's "Ethnic" buttons add to and delete from; the report types Genitic and
''' Genitic_view stand beside Country and Country_view as that table stands beside Country. Kept
''' the way frmSpecialities keeps the departments.
''' </summary>
Public Class frmGenetic
    Private locationId As Integer

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        txtGenetic.Text = ""
        locationId = Nothing
        Err.Clear()
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdDelete.Enabled = False
        cmdEdit.Enabled = False
    End Sub

    Private Sub gridView()
        State()
        ds.Tables.Clear()
        cmd.CommandText = "SELECT locationId,location from PATIENT_NATIONALITY order by location"
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_NATIONALITY")

        grdGenetic.DataSource = ds.Tables("PATIENT_NATIONALITY")

        With grdGenetic
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Ethnic Name"
        End With
    End Sub

    Private Sub frmGenetic_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Normalizeall()
    End Sub

    Private Sub frmGenetic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormValidate(Me)

        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdClose.BackColor = colors.cmd_close
        cmdDelete.BackColor = colors.cmd_delete

        gridView()

        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
    End Sub

    Private Sub grdGenetic_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdGenetic.CellClick
        Try
            Dim ind As Int16

            With grdGenetic
                ind = .CurrentCell.RowIndex
                locationId = .Rows(ind).Cells(0).Value.ToString
                txtGenetic.Text = .Rows(ind).Cells(1).Value.ToString
            End With

        Catch ex As Exception

        End Try
        cmdEdit.Enabled = True
        FormValidate(Me)
        cmdSave.Enabled = False
    End Sub

    ''' <summary>
    ''' True when another row has the same name, letter case and spaces aside.
    ''' </summary>
    Private Function NameExists(ByVal name As String, ByVal exceptId As Integer) As Boolean
        Dim loopvalue As String = LCase(Trim(name)).Replace(" ", "")
        Dim found As Boolean = False
        State()
        cmd.CommandText = "Select locationId,location from PATIENT_NATIONALITY"
        Dr = cmd.ExecuteReader
        While Dr.Read
            If CInt(Dr("locationId")) <> exceptId AndAlso LCase(Trim(Dr("location").ToString)).Replace(" ", "") = loopvalue Then
                found = True
            End If
        End While
        Dr.Close()
        Return found
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim Focused As Boolean = True
        Focused = TextValidation(Me)
        If Not Focused Then Exit Sub

        If Trim(txtGenetic.Text) = "" Then
            Err.SetError(txtGenetic, "Cannot leave this Field blank")
            Exit Sub
        End If
        Err.Clear()

        If NameExists(txtGenetic.Text, 0) Then
            MsgBox("This Ethnic Exist ", MsgBoxStyle.Information, Clinic)
            txtGenetic.Text = ""
            Exit Sub
        End If

        ' locationId is no AutoNumber: the next key is the maximum plus one, as frmPatFile and
        ' frmSupplier add to this table.
        State()
        cmd.CommandText = "Select Max(locationId) From PATIENT_NATIONALITY"
        Dim maxId As Object = cmd.ExecuteScalar
        Dim nextId As Integer = IIf(IsDBNull(maxId) OrElse maxId Is Nothing, 0, maxId) + 1

        Sql = "Insert Into PATIENT_NATIONALITY(locationId,location)Values(?,?)"
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", nextId)
        cmd.Parameters.AddWithValue("?", Trim(txtGenetic.Text))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        txtGenetic.Text = ""
        gridView()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim Focused As Boolean = True
        Focused = TextValidation(Me)
        If Not Focused Then Exit Sub

        If Trim(txtGenetic.Text) = "" Then
            Err.SetError(txtGenetic, "Cannot leave this Field blank")
            Exit Sub
        End If
        Err.Clear()
        If locationId = Nothing Then Exit Sub

        If NameExists(txtGenetic.Text, locationId) Then
            MsgBox("This Ethnic Exist ", MsgBoxStyle.Information, Clinic)
            Exit Sub
        End If

        State()
        Sql = "update PATIENT_NATIONALITY set location=? where locationId=?"
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", Trim(txtGenetic.Text))
        cmd.Parameters.AddWithValue("?", locationId)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)

        txtGenetic.Text = ""
        locationId = Nothing
        gridView()
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Resets the customers who have it to none (as the customer file's own delete does), then
    ''' deletes it.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If locationId = Nothing Then Exit Sub

        If MsgBox(msgDeleteCo & vbCrLf & "The Customers' Ethnic will be updated", _
                MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then

            State()
            cmd.CommandText = "update PATIENT_DETAILS set patient_nationality=0 where patient_nationality=?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", locationId)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            cmd.CommandText = "Delete From PATIENT_NATIONALITY Where locationId=?"
            cmd.Parameters.AddWithValue("?", locationId)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            MsgBox("Data Was Deleted Successfully", MsgBoxStyle.OkOnly, msgTitle)

            txtGenetic.Text = ""
            locationId = Nothing
            gridView()
        Else : Exit Sub
        End If
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub txtGenetic_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGenetic.TextChanged
        If Trim(txtGenetic.Text) <> "" Then
            Err.Clear()
        End If
    End Sub

    Private Sub txtGenetic_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGenetic.Leave
        txtGenetic.Text = upper(Trim(txtGenetic.Text))
    End Sub
End Class
