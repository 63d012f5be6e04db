''' <summary>
''' The splash screen the application framework shows while the first form loads
''' (My Project/Application.Designer.vb, OnCreateSplashScreen): the program's name and version.
''' </summary>
Public NotInheritable Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ApplicationTitle.Text = Clinic
        Version.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

End Class
