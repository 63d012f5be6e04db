''' <summary>
''' Tools > Restore DataBase: the user picks a backup file (as frmBackup writes it) and, after a
''' confirmation, it replaces the open database file (appPath). The shared connection is closed
''' first; the next State() opens the restored file.
''' </summary>
Public Class frmRestore

    Private Sub frmRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdRestore.BackColor = colors.cmd_save
        cmdClose.BackColor = colors.cmd_close
        TextBox1.Text = ""
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = ofd.FileName
        End If
    End Sub

    Private Sub cmdRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestore.Click
        If Trim(TextBox1.Text) = "" OrElse Not System.IO.File.Exists(TextBox1.Text) Then
            MsgBox("Select the Backup file and then Click Restore Button", , Clinic)
            Exit Sub
        End If
        If MsgBox("The data now in the database will be replaced by the backup." & vbCrLf & _
                  "Are you sure you want to restore the database?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, Clinic) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Try
            If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
            cn.Close()
            System.IO.File.Copy(TextBox1.Text, appPath, True)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("The database could not be restored: " & ex.Message, MsgBoxStyle.Critical, Clinic)
            Exit Sub
        End Try
        Me.Cursor = Cursors.Default

        MsgBox("Database Restore Complete", , Clinic)
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
