''' <summary>
''' Masters > Business Fields: the list kept in DISEASES, which the customer file ticks into
''' patient_diseases and PATIENT_DETAILS.patient_disease. Kept the way frmSpecialities keeps the
''' departments.
''' </summary>
Public Class frmReferrall
    Private diseaseId As Integer

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        txtDisease.Text = ""
        diseaseId = Nothing
        Err.Clear()
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdDelete.Enabled = False
        cmdEdit.Enabled = False
    End Sub

    Private Sub gridView()
        State()
        ds.Tables.Clear()
        cmd.CommandText = "SELECT diseaseId,disease_name from DISEASES order by disease_name"
        ad.SelectCommand = cmd
        ad.Fill(ds, "DISEASES")

        grdDisease.DataSource = ds.Tables("DISEASES")

        With grdDisease
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Business Field"
        End With
    End Sub

    Private Sub frmReferrall_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Normalizeall()
    End Sub

    Private Sub frmReferrall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormValidate(Me)

        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdClose.BackColor = colors.cmd_close
        cmdDelete.BackColor = colors.cmd_delete
        cmdPrint.BackColor = colors.cmd_print

        gridView()

        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
    End Sub

    Private Sub grdDisease_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDisease.CellClick
        Try
            Dim ind As Int16

            With grdDisease
                ind = .CurrentCell.RowIndex
                diseaseId = .Rows(ind).Cells(0).Value.ToString
                txtDisease.Text = .Rows(ind).Cells(1).Value.ToString
            End With

        Catch ex As Exception

        End Try
        cmdEdit.Enabled = True
        FormValidate(Me)
        cmdSave.Enabled = False
    End Sub

    ''' <summary>
    ''' True when another business field has the same name, letter case and spaces aside.
    ''' </summary>
    Private Function NameExists(ByVal name As String, ByVal exceptId As Integer) As Boolean
        Dim loopvalue As String = LCase(Trim(name)).Replace(" ", "")
        Dim found As Boolean = False
        State()
        cmd.CommandText = "Select diseaseId,disease_name from DISEASES"
        Dr = cmd.ExecuteReader
        While Dr.Read
            If CInt(Dr("diseaseId")) <> exceptId AndAlso LCase(Trim(Dr("disease_name").ToString)).Replace(" ", "") = loopvalue Then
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

        If Trim(txtDisease.Text) = "" Then
            Err.SetError(txtDisease, "Cannot leave this Field blank")
            Exit Sub
        End If
        Err.Clear()

        If NameExists(txtDisease.Text, 0) Then
            MsgBox("This Business Field Exist ", MsgBoxStyle.Information, Clinic)
            txtDisease.Text = ""
            Exit Sub
        End If

        State()
        Sql = "insert into DISEASES(disease_name)values(?)"
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", Trim(txtDisease.Text))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        txtDisease.Text = ""
        gridView()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim Focused As Boolean = True
        Focused = TextValidation(Me)
        If Not Focused Then Exit Sub

        If Trim(txtDisease.Text) = "" Then
            Err.SetError(txtDisease, "Cannot leave this Field blank")
            Exit Sub
        End If
        Err.Clear()
        If diseaseId = Nothing Then Exit Sub

        If NameExists(txtDisease.Text, diseaseId) Then
            MsgBox("This Business Field Exist ", MsgBoxStyle.Information, Clinic)
            Exit Sub
        End If

        State()
        Sql = "update DISEASES set disease_name=? where diseaseId=?"
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", Trim(txtDisease.Text))
        cmd.Parameters.AddWithValue("?", diseaseId)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)

        txtDisease.Text = ""
        diseaseId = Nothing
        gridView()
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Takes the field off every customer that has it (patient_diseases rows and the id list in
    ''' PATIENT_DETAILS.patient_disease), then deletes it.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If diseaseId = Nothing Then Exit Sub

        If MsgBox(msgDeleteCo & vbCrLf & "The Customers' Business Fields will be updated", _
                MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then

            Dim patients As New ArrayList()
            Dim lists As New ArrayList()
            State()
            cmd.CommandText = "Select patientId,patient_disease from PATIENT_DETAILS where patientId in (select patientid from patient_diseases where diseaseid=?)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", diseaseId)
            Dr = cmd.ExecuteReader
            cmd.Parameters.Clear()
            While Dr.Read
                patients.Add(CInt(Dr("patientId")))
                lists.Add(Dr("patient_disease").ToString)
            End While
            Dr.Close()

            For i As Integer = 0 To patients.Count - 1
                ' A list starting with 0 means every field; it stays as it is.
                Dim tokens As String() = lists(i).Split(","c)
                If tokens(0) = "0" Then Continue For
                Dim kept As New List(Of String)
                For Each token As String In tokens
                    If Trim(token) <> "" AndAlso Val(token) <> diseaseId Then kept.Add(Trim(token))
                Next
                cmd.CommandText = "update PATIENT_DETAILS set patient_disease=? where patientId=?"
                cmd.Parameters.AddWithValue("?", String.Join(",", kept.ToArray))
                cmd.Parameters.AddWithValue("?", patients(i))
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
            Next

            cmd.CommandText = "delete from patient_diseases where diseaseid=?"
            cmd.Parameters.AddWithValue("?", diseaseId)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            cmd.CommandText = "delete from DISEASES where diseaseId=?"
            cmd.Parameters.AddWithValue("?", diseaseId)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            MsgBox("Data Was Deleted Successfully", MsgBoxStyle.OkOnly, msgTitle)

            txtDisease.Text = ""
            diseaseId = Nothing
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

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportState()
        Me.Cursor = Cursors.WaitCursor
        Gs_SelectionFormula = ""
        Gd_Report = ReportsType.Disease
        frmReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtDisease_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisease.TextChanged
        If Trim(txtDisease.Text) <> "" Then
            Err.Clear()
        End If
    End Sub

    Private Sub txtDisease_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisease.Leave
        txtDisease.Text = upper(Trim(txtDisease.Text))
    End Sub
End Class
