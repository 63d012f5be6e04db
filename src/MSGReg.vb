''' <summary>
''' Splash form centered and titled with Clinic that fills ProgressBar1 by one every 15 ms; at 100
''' it disposes the timer, hides itself, closes cn, stores the base directory in appPath and shows
''' frmDataSelect.
''' </summary>
Public Class MSGReg
    Private Sub MSGReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Clinic
        Me.StartPosition = FormStartPosition.CenterScreen
        Timer1.Interval = 15
        Timer1.Start()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ProgressBar1.Value >= 100 Then
            Timer1.Dispose()

            Me.Hide()

            cn.Close()
            appPath = AppDomain.CurrentDomain.BaseDirectory
            frmDataSelect.Show()
        Else
            ProgressBar1.Value += 1
        End If
    End Sub
End Class
