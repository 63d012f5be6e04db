''' <summary>
''' Help > About: the program's name (Clinic), its version (the assembly's) and its company.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & Clinic
        LabelProductName.Text = Clinic
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
        LabelCompanyName.Text = Company
        OKButton.BackColor = colors.cmd_close
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
