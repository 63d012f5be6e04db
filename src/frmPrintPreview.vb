''' <summary>
''' Copies the shared imgX and imgY values into nudX and nudY for editing, writes them back and
''' rebuilds the ppc preview on Apply, and prints imgpd only after the psd dialog is confirmed.
''' </summary>
Public Class frmPrintPreview

    Private Sub frmPrintPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nudX.Text = imgX
        nudY.Text = imgY

        imgpd.DocumentName = imgName
    End Sub

    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        imgX = nudX.Text
        imgY = nudY.Text
        ' Makes ppc regenerate its pages so the preview is rebuilt after the stored values change.
        ppc.InvalidatePreview()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If psd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ppc.InvalidatePreview()
            imgpd.Print()
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
