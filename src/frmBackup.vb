''' <summary>
''' Tools > BackUp DataBase: the user chooses where the backup goes (TextBox1, by default the
''' bare name "DordaNix.bk"), and MRights.BackUP copies the open database there, filling
''' ProgressBar1 and starting Timer1.
''' </summary>
Public Class frmBackup

    Private Sub frmBackup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdBackup.BackColor = colors.cmd_save
        cmdClose.BackColor = colors.cmd_close
        TextBox1.Text = "DordaNix.bk"
        ProgressBar1.Value = 0
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        sfd.FileName = System.IO.Path.GetFileName(TextBox1.Text)
        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = sfd.FileName
        End If
    End Sub

    Private Sub cmdBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackup.Click
        Me.Cursor = Cursors.WaitCursor
        BackUP()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' BackUP fills the bar before it copies; the timer stops once the bar is full.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ProgressBar1.Value < ProgressBar1.Maximum Then
            ProgressBar1.Value += 1
        Else
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmBackup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Timer1.Enabled = False
    End Sub

End Class
