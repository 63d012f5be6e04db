' Stand-in for the PopupNotifier component (a "notification window" library: a small window that
' slides up in the screen's lower-right corner, like a mail client's new-mail notice). Only the
' members the program uses: the class sits in the global namespace, as the program's
' "Imports PopupNotifier" and "As PopupNotifier" need.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global

    Public Class PopupNotifier
        Inherits Component

        Private mTitleText As String
        Private mContentText As String
        Private mTitleFont As Font = New Font("Segoe UI", 9.0!)
        Private mContentFont As Font = New Font("Segoe UI", 9.0!)
        Private mTitleColor As Color = Color.Gray
        Private mImage As Image
        Private mImagePosition As Point = New Point(12, 21)
        Private mImageSize As Size = New Size(0, 0)
        Private mOptionsMenu As ContextMenuStrip
        Private mSize As Size = New Size(400, 100)
        Private mTextPadding As Padding = New Padding(0)
        Private mCloseButton As Boolean = True
        Private mShowDelay As Integer = 3000
        Private WithEvents mWindow As PopupWindow

        ''' <summary>Raised when the pop-up window is clicked (anywhere but its close button).</summary>
        Public Event Click As EventHandler

        Public Sub New()
        End Sub

        Public Property TitleText() As String
            Get
                Return mTitleText
            End Get
            Set(ByVal value As String)
                mTitleText = value
            End Set
        End Property

        Public Property ContentText() As String
            Get
                Return mContentText
            End Get
            Set(ByVal value As String)
                mContentText = value
            End Set
        End Property

        Public Property TitleFont() As Font
            Get
                Return mTitleFont
            End Get
            Set(ByVal value As Font)
                mTitleFont = value
            End Set
        End Property

        Public Property ContentFont() As Font
            Get
                Return mContentFont
            End Get
            Set(ByVal value As Font)
                mContentFont = value
            End Set
        End Property

        Public Property TitleColor() As Color
            Get
                Return mTitleColor
            End Get
            Set(ByVal value As Color)
                mTitleColor = value
            End Set
        End Property

        Public Property Image() As Image
            Get
                Return mImage
            End Get
            Set(ByVal value As Image)
                mImage = value
            End Set
        End Property

        ''' <summary>Where the image's top-left corner sits in the window.</summary>
        Public Property ImagePosition() As Point
            Get
                Return mImagePosition
            End Get
            Set(ByVal value As Point)
                mImagePosition = value
            End Set
        End Property

        ''' <summary>The size the image is drawn at; an empty size draws it at its own size.</summary>
        Public Property ImageSize() As Size
            Get
                Return mImageSize
            End Get
            Set(ByVal value As Size)
                mImageSize = value
            End Set
        End Property

        ''' <summary>A menu the window shows on a right click.</summary>
        Public Property OptionsMenu() As ContextMenuStrip
            Get
                Return mOptionsMenu
            End Get
            Set(ByVal value As ContextMenuStrip)
                mOptionsMenu = value
            End Set
        End Property

        ''' <summary>The window's size; it grows taller when the text needs it.</summary>
        Public Property Size() As Size
            Get
                Return mSize
            End Get
            Set(ByVal value As Size)
                mSize = value
            End Set
        End Property

        Public Property TextPadding() As Padding
            Get
                Return mTextPadding
            End Get
            Set(ByVal value As Padding)
                mTextPadding = value
            End Set
        End Property

        Public Property CloseButton() As Boolean
            Get
                Return mCloseButton
            End Get
            Set(ByVal value As Boolean)
                mCloseButton = value
            End Set
        End Property

        ''' <summary>How long (ms) the window stays up; it waits longer while the pointer is over it.</summary>
        Public Property ShowDelay() As Integer
            Get
                Return mShowDelay
            End Get
            Set(ByVal value As Integer)
                mShowDelay = value
            End Set
        End Property

        ''' <summary>Shows the window near the screen's lower-right corner with the current texts and image.</summary>
        Public Sub Popup()
            If mWindow Is Nothing OrElse mWindow.IsDisposed Then mWindow = New PopupWindow(Me)
            mWindow.ShowNotice()
        End Sub

        Private Sub mWindow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mWindow.NoticeClicked
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso mWindow IsNot Nothing AndAlso Not mWindow.IsDisposed Then mWindow.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>The pop-up itself: borderless, topmost, out of the task bar, shown without taking the focus.</summary>
        Private Class PopupWindow
            Inherits Form

            Private Const Gap As Integer = 8
            Private Const CloseSize As Integer = 16
            Private ReadOnly Notifier As PopupNotifier
            Private WithEvents HideTimer As New Timer
            Private TitleRect As Rectangle
            Private ContentRect As Rectangle
            Private CloseRect As Rectangle

            Public Event NoticeClicked As EventHandler

            Public Sub New(ByVal owner As PopupNotifier)
                Me.Notifier = owner
                FormBorderStyle = FormBorderStyle.None
                StartPosition = FormStartPosition.Manual
                ShowInTaskbar = False
                TopMost = True
                BackColor = Color.FromArgb(240, 245, 255)
                SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            End Sub

            Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
                Get
                    Return True
                End Get
            End Property

            Public Sub ShowNotice()
                ArrangeNotice()
                Dim wa As Rectangle = Screen.PrimaryScreen.WorkingArea
                Location = New Point(wa.Right - Width - Gap, wa.Bottom - Height - Gap)
                HideTimer.Stop()
                HideTimer.Interval = Math.Max(1, Notifier.ShowDelay)
                If Not Visible Then Show()
                Invalidate()
                HideTimer.Start()
            End Sub

            ''' <summary>Places image, title and content; the window is at least Notifier.Size and tall enough for its text.</summary>
            Private Sub ArrangeNotice()
                Dim textLeft As Integer = Gap + Notifier.TextPadding.Left
                If Notifier.Image IsNot Nothing Then textLeft = Math.Max(textLeft, Notifier.ImagePosition.X + ImageDrawSize().Width + Gap + Notifier.TextPadding.Left)
                Dim w As Integer = Math.Max(Notifier.Size.Width, 120)
                Dim textWidth As Integer = Math.Max(w - textLeft - Gap - Notifier.TextPadding.Right - If(Notifier.CloseButton, CloseSize, 0), 20)
                Dim top As Integer = Gap + Notifier.TextPadding.Top
                Dim titleH As Integer = 0
                Dim contentH As Integer = 0
                Using g As Graphics = CreateGraphics()
                    If Notifier.TitleText <> "" Then titleH = CInt(Math.Ceiling(g.MeasureString(Notifier.TitleText, Notifier.TitleFont, textWidth).Height))
                    If Notifier.ContentText <> "" Then contentH = CInt(Math.Ceiling(g.MeasureString(Notifier.ContentText, Notifier.ContentFont, textWidth).Height))
                End Using
                TitleRect = New Rectangle(textLeft, top, textWidth, titleH)
                ContentRect = New Rectangle(textLeft, top + titleH + If(titleH > 0 AndAlso contentH > 0, 4, 0), textWidth, contentH)
                Dim h As Integer = Math.Max(Notifier.Size.Height, ContentRect.Bottom + Gap + Notifier.TextPadding.Bottom)
                If Notifier.Image IsNot Nothing Then h = Math.Max(h, Notifier.ImagePosition.Y + ImageDrawSize().Height + Gap)
                ClientSize = New Size(w, h)
                CloseRect = New Rectangle(w - CloseSize - 4, 4, CloseSize, CloseSize)
            End Sub

            Private Function ImageDrawSize() As Size
                If Notifier.ImageSize.Width > 0 AndAlso Notifier.ImageSize.Height > 0 Then Return Notifier.ImageSize
                Return Notifier.Image.Size
            End Function

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                MyBase.OnPaint(e)
                Dim g As Graphics = e.Graphics
                g.DrawRectangle(SystemPens.ControlDarkDark, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
                If Notifier.Image IsNot Nothing Then g.DrawImage(Notifier.Image, New Rectangle(Notifier.ImagePosition, ImageDrawSize()))
                If Notifier.TitleText <> "" Then
                    Using b As New SolidBrush(Notifier.TitleColor)
                        g.DrawString(Notifier.TitleText, Notifier.TitleFont, b, TitleRect)
                    End Using
                End If
                If Notifier.ContentText <> "" Then g.DrawString(Notifier.ContentText, Notifier.ContentFont, SystemBrushes.ControlText, ContentRect)
                If Notifier.CloseButton Then
                    Using p As New Pen(Color.DimGray, 2)
                        g.DrawLine(p, CloseRect.Left + 4, CloseRect.Top + 4, CloseRect.Right - 4, CloseRect.Bottom - 4)
                        g.DrawLine(p, CloseRect.Left + 4, CloseRect.Bottom - 4, CloseRect.Right - 4, CloseRect.Top + 4)
                    End Using
                End If
            End Sub

            Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
                MyBase.OnMouseUp(e)
                If e.Button = MouseButtons.Right Then
                    If Notifier.OptionsMenu IsNot Nothing Then Notifier.OptionsMenu.Show(Me, e.Location)
                ElseIf e.Button = MouseButtons.Left Then
                    If Notifier.CloseButton AndAlso CloseRect.Contains(e.Location) Then
                        HideNotice()
                    Else
                        RaiseEvent NoticeClicked(Me, EventArgs.Empty)
                    End If
                End If
            End Sub

            ''' <summary>Closes the window (a hidden one would still count as an open form); Popup makes a new one.</summary>
            Private Sub HideNotice()
                HideTimer.Stop()
                Close()
            End Sub

            Private Sub HideTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles HideTimer.Tick
                ' It stays while the pointer rests on it.
                If Bounds.Contains(Cursor.Position) Then Exit Sub
                HideNotice()
            End Sub

            Protected Overrides Sub Dispose(ByVal disposing As Boolean)
                If disposing Then HideTimer.Dispose()
                MyBase.Dispose(disposing)
            End Sub
        End Class

    End Class

End Namespace
