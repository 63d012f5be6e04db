''' <summary>
''' Browser window that hands control back to FrmActivation when it closes; its load and
''' document-completed handlers do nothing.
''' </summary>
Public Class Web_ACT

    Private Sub Web_ACT_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FrmActivation.Show()
        ' Button2 is relabelled only when regrfrm is True; otherwise its current text stays as it
        ' is.
        If regrfrm = True Then
            FrmActivation.Button2.Text = "Continue Register"
        End If
        WebBrowser1.Stop()
        ' Un-minimizes or un-maximizes the activation form after showing it.
        FrmActivation.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Web_ACT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub
End Class
