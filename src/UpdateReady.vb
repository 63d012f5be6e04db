''' <summary>
''' Shown by the update check (Main.UpdateCheck.vb, Timer2_Tick and Check For Update) when a newer version
''' is published for a licensed copy. Download points UpdateFilePath at the new version and opens
''' DownloadUPdate, which reads the path when it is constructed; Later closes without it.
''' </summary>
Public Class UpdateReady

    ''' <summary>
    ''' The new version's setup, beside the version file the check reads.
    ''' </summary>
    Private Const NewVersionFile As String = "http://www.vendor.example/latestupdate/PelnoTro.exe"

    Private Sub UpdateReady_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "A new version of " & Clinic & " is ready." & vbCrLf & "Do you want to download it now?"
        cmdDownload.BackColor = colors.cmd_save
        cmdLater.BackColor = colors.cmd_close
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        UpdateFilePath = NewVersionFile
        DownloadUPdate.MdiParent = Me.MdiParent
        DownloadUPdate.Show()
        Me.Close()
    End Sub

    Private Sub cmdLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLater.Click
        Me.Close()
    End Sub

End Class
