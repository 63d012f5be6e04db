<System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
<System.Runtime.InteropServices.ComVisible(True), System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1001")> _
Public Class Advertsment
    Private FBuzz As Integer
    Private Sub Advertsment_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        If DBTree.Surv = True Then

            Me.Hide()
            FrmActivation.Show()
            DBTree.Surv = False

        Else
            Main.Timer2.Interval = 100
            Main.Timer2.Enabled = True
            Dim obj As Form
            For Each obj In Main.MdiChildren
                obj.WindowState = FormWindowState.Normal
            Next

            MsgBox("You Must Make survey then After 24 hours you will Recieve Your Serial Number", MsgBoxStyle.Information, Clinic)

        End If


    End Sub

    Private Sub Advertsment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If DBTree.Surv = True Then
            Me.StartPosition = FormStartPosition.CenterScreen
            Dim ss As String
            ss = System.AppDomain.CurrentDomain.BaseDirectory & "Database/Avretsment.html"
            Me.WebBrowser1.Navigate(New Uri(ss))
       
        Else


            Dim pagePath As String
            pagePath = System.AppDomain.CurrentDomain.BaseDirectory & "Database/Avretsment.html"
            Me.WebBrowser1.Navigate(New Uri(pagePath))
            Me.WebBrowser1.ObjectForScripting = Me
            Me.MdiParent = Main


            Dim obj As Form
            For Each obj In Main.MdiChildren
                If obj.Text = "http://www.vendor.example" Then
                Else
                    obj.WindowState = FormWindowState.Minimized
                End If
            Next
            frmLoad(Me)
            Timer2.Enabled = True
            Timer1.Interval = 3
            Timer1.Enabled = True
            FBuzz = 5
            Dim flnm As String
            flnm = System.AppDomain.CurrentDomain.BaseDirectory & "JSond.wav"

        End If

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Left = Left + FBuzz
        Top = Top + FBuzz
        FBuzz = -FBuzz
        Timer1.Interval = Timer1.Interval + 3
        If Timer1.Interval >= 60 Then Timer1.Enabled = False

    End Sub
End Class
