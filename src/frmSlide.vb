''' <summary>
''' The slide show of a photo record (frmnewPatPhoto's Slide Show button): the record's photos,
''' handed in Photos, one after another every tmrSlide.Interval; Prev/Next step by hand and
''' Pause/Play stops and starts the show. Files that are no pictures are passed over.
''' </summary>
Public Class frmSlide

    ''' <summary>
    ''' Paths of the photos to show, set by the opener before Show.
    ''' </summary>
    Friend Photos As String() = New String() {}
    Private current As Integer = -1

    Private Sub frmSlide_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdClose.BackColor = colors.cmd_close
        current = -1
        If Photos.Length = 0 Then
            lblPhoto.Text = "no photo to display"
            cmdPrev.Enabled = False
            cmdPlay.Enabled = False
            cmdNext.Enabled = False
            Exit Sub
        End If
        ShowNext(1)
        tmrSlide.Enabled = True
    End Sub

    ''' <summary>
    ''' Moves by step (1 or -1), going round at either end, to the next file that loads as a
    ''' picture. Stops the show when none does.
    ''' </summary>
    Private Sub ShowNext(ByVal stepBy As Integer)
        For tries As Integer = 1 To Photos.Length
            current = (current + stepBy + Photos.Length) Mod Photos.Length
            Try
                ' Loaded through a copy so that the file is not held open.
                Dim pic As Image
                Using fileImage As Image = Image.FromFile(Photos(current))
                    pic = New Bitmap(fileImage)
                End Using
                If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
                PictureBox1.Image = pic
                lblPhoto.Text = (current + 1) & " / " & Photos.Length & "   " & System.IO.Path.GetFileName(Photos(current))
                Exit Sub
            Catch ex As Exception
            End Try
        Next
        tmrSlide.Enabled = False
        lblPhoto.Text = "no photo to display"
    End Sub

    Private Sub tmrSlide_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSlide.Tick
        ShowNext(1)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ShowNext(1)
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        ShowNext(-1)
    End Sub

    Private Sub cmdPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlay.Click
        tmrSlide.Enabled = Not tmrSlide.Enabled
        If tmrSlide.Enabled Then
            cmdPlay.Text = "Pause"
        Else
            cmdPlay.Text = "Play"
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmSlide_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        tmrSlide.Enabled = False
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
    End Sub

End Class
