Imports System.Data.OleDb
Public Class frmDataSelect
    Private WasShown As Boolean

    Private Sub frmDataSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Clinic & " DataBase"
        Me.cmdOK.BackColor = colors.cmd_save
        Me.cmdCancel.BackColor = colors.cmd_close
    End Sub

    Private Sub rbServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbServer.CheckedChanged
        Me.txtServerPath.Enabled = rbServer.Checked
        Me.cmdBrowse.Enabled = rbServer.Checked
    End Sub

    ''' <summary>
    ''' Browses for the server's database file, starting where the last one was chosen, else at
    ''' DBPath.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        If Trim(Gs_ServerPath) <> "" Then
            OpenFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(Gs_ServerPath)
        ElseIf System.IO.Directory.Exists(DBPath) Then
            OpenFileDialog1.InitialDirectory = DBPath
        End If
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.txtServerPath.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Local is the database shipped beside the program, written exactly as Main_Load tells Local
    ''' from Server (Main.ShowDatabaseLocation); Server is the chosen file. appPath and DataPath take the full
    ''' path only once the file opens as the program's database.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim DataFile As String
        If rbLocal.Checked = True Then
            DataFile = System.AppDomain.CurrentDomain.BaseDirectory & "Database/PelnoTro08.mdb"
        Else
            DataFile = Trim(Me.txtServerPath.Text)
            If DataFile = "" Then
                MsgBox("Please select the DataBase file", MsgBoxStyle.Information, Clinic)
                Exit Sub
            End If
        End If

        If Not CanOpen(DataFile) Then
            MsgBox("Connection To DataBase Faild" & vbCrLf & DataFile, MsgBoxStyle.Critical, Clinic)
            Exit Sub
        End If

        cn.Close()
        appPath = DataFile
        DataPath = DataFile
        If rbServer.Checked = True Then Gs_ServerPath = DataFile

        frmLogin.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Opens the file on a connection of its own (State() would end the program) and reads the
    ''' Rights table, which the login needs.
    ''' </summary>
    Private Function CanOpen(ByVal DataFile As String) As Boolean
        Dim TestCn As New OleDbConnection
        Dim TestCmd As New OleDbCommand
        Try
            TestCn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataFile & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False"
            TestCn.Open()
            TestCmd.Connection = TestCn
            TestCmd.CommandText = "select count(*) from Rights"
            TestCmd.ExecuteScalar()
            TestCn.Close()
            Return True
        Catch ex As Exception
            TestCn.Close()
            Return False
        End Try
    End Function

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' The forms before it stay hidden, so closing this window while it is shown ends the
    ''' program. Main_Load closes it once it is hidden.
    ''' </summary>
    Private Sub frmDataSelect_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If WasShown = True And Me.MdiParent Is Nothing And e.CloseReason = CloseReason.UserClosing Then Application.Exit()
    End Sub

    Private Sub frmDataSelect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        WasShown = Me.Visible
    End Sub
End Class
