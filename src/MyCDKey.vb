''' <summary>
''' Shows MySerial in TextBox1 on load; one button copies the box's selected text to the clipboard
''' and the other hides the form.
''' </summary>
Public Class MyCDKey

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TextBox1.Copy()
    End Sub

    Private Sub MyCDKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = MySerial
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()
    End Sub
End Class
