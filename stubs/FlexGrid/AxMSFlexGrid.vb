' Stand-in for the Microsoft FlexGrid Control 6.0 (the ActiveX control MSFLXGRD.OCX) as the program sees
' it through its Windows Forms wrapper: the interop namespaces AxMSFlexGridLib (AxMSFlexGrid and its
' mouse-event argument types) and MSFlexGridLib (the setting enums). ActiveX does not run under Mono, so
' this is a managed control with the members the program uses. Sizes are in twips, as the real grid's.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.MSFlexGridLib

    Public Enum MergeCellsSettings
        flexMergeNever = 0
        flexMergeFree = 1
        flexMergeRestrictRows = 2
        flexMergeRestrictColumns = 3
        flexMergeRestrictAll = 4
    End Enum

    Public Enum AllowUserResizeSettings
        flexResizeNone = 0
        flexResizeColumns = 1
        flexResizeRows = 2
        flexResizeBoth = 3
    End Enum

End Namespace

Namespace Global.AxMSFlexGridLib

    Public Class DMSFlexGridEvents_MouseDownEvent
        Public button As Short
        Public shift As Short
        Public x As Integer
        Public y As Integer

        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Integer, ByVal y As Integer)
            Me.button = button
            Me.shift = shift
            Me.x = x
            Me.y = y
        End Sub
    End Class

    Public Class DMSFlexGridEvents_MouseMoveEvent
        Public button As Short
        Public shift As Short
        Public x As Integer
        Public y As Integer

        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Integer, ByVal y As Integer)
            Me.button = button
            Me.shift = shift
            Me.x = x
            Me.y = y
        End Sub
    End Class

    Public Class DMSFlexGridEvents_MouseUpEvent
        Public button As Short
        Public shift As Short
        Public x As Integer
        Public y As Integer

        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Integer, ByVal y As Integer)
            Me.button = button
            Me.shift = shift
            Me.x = x
            Me.y = y
        End Sub
    End Class

    Public Delegate Sub DMSFlexGridEvents_MouseDownEventHandler(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseDownEvent)
    Public Delegate Sub DMSFlexGridEvents_MouseMoveEventHandler(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseMoveEvent)
    Public Delegate Sub DMSFlexGridEvents_MouseUpEventHandler(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseUpEvent)

    ''' <summary>
    ''' The grid: Rows x Cols cells, the first row and column fixed (headers). Row/Col is the current
    ''' cell that Text and the Cell* properties act on; a left click makes the clicked cell current.
    ''' </summary>
    Public Class AxMSFlexGrid
        Inherits Control
        Implements ISupportInitialize

        ' 1440 twips to the inch, 96 pixels to the inch.
        Private Const TwipsPerPixel As Integer = 15
        ' Text sits this many pixels off the cell's edges.
        Private Const CellMargin As Integer = 2
        ' How near (pixels) a grid line the pointer must be to drag it.
        Private Const ResizeGrip As Integer = 3
        ' flexAlignGeneral: text left, numbers right, both centred vertically.
        Private Const AlignGeneral As Short = 9

        Private Class CellInfo
            Public Text As String = ""
            Public BackColor As Color = Color.Empty
            Public ForeColor As Color = Color.Empty
            Public Alignment As Short = -1
        End Class

        Private Class ColInfo
            Public Width As Integer = -1
            Public Alignment As Short = AlignGeneral
            Public FixedAlignment As Short = -1
            Public Merge As Boolean
        End Class

        Private mCells As New List(Of List(Of CellInfo))
        Private mColInfo As New List(Of ColInfo)
        Private mRowHeight As New List(Of Integer)
        Private mFixedRows As Integer = 1
        Private mFixedCols As Integer = 1
        Private mRow As Integer = 1
        Private mCol As Integer = 1
        Private mTopRow As Integer = 1
        Private mLeftCol As Integer = 1
        Private mMouseRow As Integer = -1
        Private mMouseCol As Integer = -1
        Private mMergeCells As MSFlexGridLib.MergeCellsSettings = MSFlexGridLib.MergeCellsSettings.flexMergeNever
        Private mAllowUserResizing As MSFlexGridLib.AllowUserResizeSettings = MSFlexGridLib.AllowUserResizeSettings.flexResizeNone
        Private mWordWrap As Boolean
        Private mOcxState As AxHost.State
        ' A grid line being dragged: the column (or row) it ends, where the drag began, and its size then.
        Private mResizeCol As Integer = -1
        Private mResizeRow As Integer = -1
        Private mResizeStart As Integer
        Private mResizeSize As Integer

        Private WithEvents VBar As New VScrollBar
        Private WithEvents HBar As New HScrollBar

        Public Event EnterCell As EventHandler
        Public Event MouseDownEvent As DMSFlexGridEvents_MouseDownEventHandler
        Public Event MouseMoveEvent As DMSFlexGridEvents_MouseMoveEventHandler
        Public Event MouseUpEvent As DMSFlexGridEvents_MouseUpEventHandler

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            MyBase.BackColor = SystemColors.Window
            TabStop = True
            VBar.Dock = DockStyle.Right
            VBar.Visible = False
            HBar.Dock = DockStyle.Bottom
            HBar.Visible = False
            Controls.Add(VBar)
            Controls.Add(HBar)
            ' The real grid starts with two rows and two columns, one of each fixed.
            Rows = 2
            Cols = 2
        End Sub

#Region "Initialisation"
        ''' <summary>The ActiveX control's saved properties; the designer hands them over. Nothing in them is needed here.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState() As AxHost.State
            Get
                Return mOcxState
            End Get
            Set(ByVal value As AxHost.State)
                mOcxState = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
#End Region

#Region "Layout of rows and columns"
        Public Property Rows() As Integer
            Get
                Return mCells.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentException("Invalid Row value")
                While mCells.Count > value
                    mCells.RemoveAt(mCells.Count - 1)
                    mRowHeight.RemoveAt(mRowHeight.Count - 1)
                End While
                While mCells.Count < value
                    Dim r As New List(Of CellInfo)
                    For c As Integer = 0 To mColInfo.Count - 1
                        r.Add(New CellInfo)
                    Next
                    mCells.Add(r)
                    mRowHeight.Add(-1)
                End While
                If mRow >= value Then mRow = Math.Max(value - 1, 0)
                If mTopRow >= value Then mTopRow = Math.Max(mFixedRows, value - 1)
                Changed()
            End Set
        End Property

        Public Property Cols() As Integer
            Get
                Return mColInfo.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentException("Invalid Col value")
                While mColInfo.Count > value
                    mColInfo.RemoveAt(mColInfo.Count - 1)
                    For Each r As List(Of CellInfo) In mCells
                        r.RemoveAt(r.Count - 1)
                    Next
                End While
                While mColInfo.Count < value
                    mColInfo.Add(New ColInfo)
                    For Each r As List(Of CellInfo) In mCells
                        r.Add(New CellInfo)
                    Next
                End While
                If mCol >= value Then mCol = Math.Max(value - 1, 0)
                If mLeftCol >= value Then mLeftCol = Math.Max(mFixedCols, value - 1)
                Changed()
            End Set
        End Property

        ''' <summary>Width of column index in twips; -1 gives the default width back.</summary>
        Public Property ColWidth(ByVal index As Integer) As Integer
            Get
                CheckCol(index)
                Return ColWidthPixels(index) * TwipsPerPixel
            End Get
            Set(ByVal value As Integer)
                CheckCol(index)
                mColInfo(index).Width = If(value < 0, -1, value)
                Changed()
            End Set
        End Property

        ''' <summary>Height of row index in twips; -1 gives the default height back.</summary>
        Public Property RowHeight(ByVal index As Integer) As Integer
            Get
                CheckRow(index)
                Return RowHeightPixels(index) * TwipsPerPixel
            End Get
            Set(ByVal value As Integer)
                CheckRow(index)
                mRowHeight(index) = If(value < 0, -1, value)
                Changed()
            End Set
        End Property

        ''' <summary>Alignment of the column's cells (0-8 left/centre/right by top/centre/bottom, 9 general).</summary>
        Public Property ColAlignment(ByVal index As Integer) As Short
            Get
                CheckCol(index)
                Return mColInfo(index).Alignment
            End Get
            Set(ByVal value As Short)
                CheckCol(index)
                mColInfo(index).Alignment = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Alignment of the column's fixed (header) cells; unset, they follow ColAlignment.</summary>
        Public Property FixedAlignment(ByVal index As Integer) As Short
            Get
                CheckCol(index)
                Return If(mColInfo(index).FixedAlignment < 0, mColInfo(index).Alignment, mColInfo(index).FixedAlignment)
            End Get
            Set(ByVal value As Short)
                CheckCol(index)
                mColInfo(index).FixedAlignment = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Whether equal adjacent cells of the column are drawn as one (while MergeCells is on).</summary>
        Public Property MergeCol(ByVal index As Integer) As Boolean
            Get
                CheckCol(index)
                Return mColInfo(index).Merge
            End Get
            Set(ByVal value As Boolean)
                CheckCol(index)
                mColInfo(index).Merge = value
                Invalidate()
            End Set
        End Property

        Public Property MergeCells() As MSFlexGridLib.MergeCellsSettings
            Get
                Return mMergeCells
            End Get
            Set(ByVal value As MSFlexGridLib.MergeCellsSettings)
                mMergeCells = value
                Invalidate()
            End Set
        End Property

        Public Property WordWrap() As Boolean
            Get
                Return mWordWrap
            End Get
            Set(ByVal value As Boolean)
                mWordWrap = value
                Invalidate()
            End Set
        End Property

        Public Property AllowUserResizing() As MSFlexGridLib.AllowUserResizeSettings
            Get
                Return mAllowUserResizing
            End Get
            Set(ByVal value As MSFlexGridLib.AllowUserResizeSettings)
                mAllowUserResizing = value
            End Set
        End Property
#End Region

#Region "The current cell"
        Public Property Row() As Integer
            Get
                Return mRow
            End Get
            Set(ByVal value As Integer)
                CheckRow(value)
                If value <> mRow Then
                    mRow = value
                    CurrentCellChanged()
                End If
            End Set
        End Property

        Public Property Col() As Integer
            Get
                Return mCol
            End Get
            Set(ByVal value As Integer)
                CheckCol(value)
                If value <> mCol Then
                    mCol = value
                    CurrentCellChanged()
                End If
            End Set
        End Property

        ''' <summary>The current cell's text.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Overrides Property Text() As String
            Get
                ' The base constructor may ask before the cells exist.
                If mCells Is Nothing OrElse mCells.Count = 0 OrElse mColInfo.Count = 0 Then Return ""
                Return Current.Text
            End Get
            Set(ByVal value As String)
                If mCells Is Nothing Then Exit Property
                Current.Text = If(value, "")
                Invalidate()
            End Set
        End Property

        Public Property TextMatrix(ByVal row As Integer, ByVal col As Integer) As String
            Get
                Return CellAt(row, col).Text
            End Get
            Set(ByVal value As String)
                CellAt(row, col).Text = If(value, "")
                Invalidate()
            End Set
        End Property

        ''' <summary>The current cell's alignment; unset, it follows the column's.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellAlignment() As Short
            Get
                Return EffectiveAlignment(mRow, mCol)
            End Get
            Set(ByVal value As Short)
                Current.Alignment = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The current cell's own background; Color.Empty when it has none (the grid's colour shows).</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellBackColor() As Color
            Get
                Return Current.BackColor
            End Get
            Set(ByVal value As Color)
                Current.BackColor = value
                Invalidate()
            End Set
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellForeColor() As Color
            Get
                Return Current.ForeColor
            End Get
            Set(ByVal value As Color)
                Current.ForeColor = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The current cell's height in twips.</summary>
        <Browsable(False)>
        Public ReadOnly Property CellHeight() As Integer
            Get
                Return RowHeight(mRow)
            End Get
        End Property

        ''' <summary>The current cell's width in twips.</summary>
        <Browsable(False)>
        Public ReadOnly Property CellWidth() As Integer
            Get
                Return ColWidth(mCol)
            End Get
        End Property

        ''' <summary>The row under the mouse pointer at the last mouse event; -1 off the cells.</summary>
        <Browsable(False)>
        Public ReadOnly Property MouseRow() As Integer
            Get
                Return mMouseRow
            End Get
        End Property

        ''' <summary>The column under the mouse pointer at the last mouse event; -1 off the cells.</summary>
        <Browsable(False)>
        Public ReadOnly Property MouseCol() As Integer
            Get
                Return mMouseCol
            End Get
        End Property
#End Region

#Region "Helpers"
        Private ReadOnly Property Current() As CellInfo
            Get
                Return CellAt(mRow, mCol)
            End Get
        End Property

        Private Function CellAt(ByVal row As Integer, ByVal col As Integer) As CellInfo
            If row < 0 OrElse row >= mCells.Count OrElse col < 0 OrElse col >= mColInfo.Count Then
                Throw New IndexOutOfRangeException("Subscript out of range")
            End If
            Return mCells(row)(col)
        End Function

        Private Sub CheckRow(ByVal index As Integer)
            If index < 0 OrElse index >= mCells.Count Then Throw New ArgumentException("Invalid Row value")
        End Sub

        Private Sub CheckCol(ByVal index As Integer)
            If index < 0 OrElse index >= mColInfo.Count Then Throw New ArgumentException("Invalid Col value")
        End Sub

        Private Sub CurrentCellChanged()
            Invalidate()
            RaiseEvent EnterCell(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Rows or columns were added, removed or resized.</summary>
        Private Sub Changed()
            If VBar Is Nothing Then Exit Sub
            UpdateScrollBars()
            Invalidate()
        End Sub

        Private Function DefaultRowHeightPixels() As Integer
            Return Font.Height + 4
        End Function

        Private Function RowHeightPixels(ByVal r As Integer) As Integer
            If mRowHeight(r) < 0 Then Return DefaultRowHeightPixels()
            Return CInt(Math.Round(mRowHeight(r) / TwipsPerPixel))
        End Function

        Private Function ColWidthPixels(ByVal c As Integer) As Integer
            If mColInfo(c).Width < 0 Then Return 64
            Return CInt(Math.Round(mColInfo(c).Width / TwipsPerPixel))
        End Function

        Private Function EffectiveAlignment(ByVal r As Integer, ByVal c As Integer) As Short
            Dim a As Short = CellAt(r, c).Alignment
            If a >= 0 Then Return a
            If r < mFixedRows OrElse c < mFixedCols Then Return FixedAlignment(c)
            Return mColInfo(c).Alignment
        End Function

        ''' <summary>The rows a merged block around (r, c) covers; (r, r) when the cell stands alone.</summary>
        Private Sub MergedRange(ByVal r As Integer, ByVal c As Integer, ByRef first As Integer, ByRef last As Integer)
            first = r
            last = r
            If mMergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever OrElse Not mColInfo(c).Merge Then Exit Sub
            If r < mFixedRows Then Exit Sub
            Dim t As String = mCells(r)(c).Text
            If t = "" Then Exit Sub
            While first - 1 >= mFixedRows AndAlso mCells(first - 1)(c).Text = t
                first -= 1
            End While
            While last + 1 < mCells.Count AndAlso mCells(last + 1)(c).Text = t
                last += 1
            End While
        End Sub

        Private ReadOnly Property CellArea() As Rectangle
            Get
                Dim w As Integer = ClientSize.Width - If(VBar.Visible, VBar.Width, 0)
                Dim h As Integer = ClientSize.Height - If(HBar.Visible, HBar.Height, 0)
                Return New Rectangle(0, 0, Math.Max(w, 0), Math.Max(h, 0))
            End Get
        End Property

        Private Function FixedHeight() As Integer
            Dim h As Integer = 0
            For r As Integer = 0 To Math.Min(mFixedRows, mCells.Count) - 1
                h += RowHeightPixels(r)
            Next
            Return h
        End Function

        Private Function FixedWidth() As Integer
            Dim w As Integer = 0
            For c As Integer = 0 To Math.Min(mFixedCols, mColInfo.Count) - 1
                w += ColWidthPixels(c)
            Next
            Return w
        End Function

        ''' <summary>Top edge of row r on screen (rows scrolled off the top get negative offsets).</summary>
        Private Function RowTop(ByVal r As Integer) As Integer
            If r < mFixedRows Then
                Dim y As Integer = 0
                For i As Integer = 0 To r - 1
                    y += RowHeightPixels(i)
                Next
                Return y
            End If
            Dim top As Integer = FixedHeight()
            If r >= mTopRow Then
                For i As Integer = mTopRow To r - 1
                    top += RowHeightPixels(i)
                Next
            Else
                For i As Integer = r To mTopRow - 1
                    top -= RowHeightPixels(i)
                Next
            End If
            Return top
        End Function

        Private Function ColLeft(ByVal c As Integer) As Integer
            If c < mFixedCols Then
                Dim x As Integer = 0
                For i As Integer = 0 To c - 1
                    x += ColWidthPixels(i)
                Next
                Return x
            End If
            Dim left As Integer = FixedWidth()
            If c >= mLeftCol Then
                For i As Integer = mLeftCol To c - 1
                    left += ColWidthPixels(i)
                Next
            Else
                For i As Integer = c To mLeftCol - 1
                    left -= ColWidthPixels(i)
                Next
            End If
            Return left
        End Function

        ''' <summary>The cell at a point of the control, or -1/-1 off the cells.</summary>
        Private Sub HitTest(ByVal p As Point, ByRef row As Integer, ByRef col As Integer)
            row = -1
            col = -1
            If Not CellArea.Contains(p) Then Exit Sub
            Dim y As Integer = 0
            For r As Integer = 0 To mCells.Count - 1
                If r >= mFixedRows AndAlso r < mTopRow Then Continue For
                Dim h As Integer = RowHeightPixels(r)
                If p.Y >= y AndAlso p.Y < y + h Then
                    row = r
                    Exit For
                End If
                y += h
            Next
            Dim x As Integer = 0
            For c As Integer = 0 To mColInfo.Count - 1
                If c >= mFixedCols AndAlso c < mLeftCol Then Continue For
                Dim w As Integer = ColWidthPixels(c)
                If p.X >= x AndAlso p.X < x + w Then
                    col = c
                    Exit For
                End If
                x += w
            Next
            If row < 0 OrElse col < 0 Then
                row = -1
                col = -1
            End If
        End Sub
#End Region

#Region "Scrolling"
        ''' <summary>The last first-row that still leaves no empty space under the last row.</summary>
        Private Function MaxTopRow(ByVal height As Integer) As Integer
            Dim room As Integer = height - FixedHeight()
            Dim r As Integer = mCells.Count - 1
            Dim used As Integer = 0
            While r >= mFixedRows
                used += RowHeightPixels(r)
                If used > room Then Return Math.Min(r + 1, mCells.Count - 1)
                r -= 1
            End While
            Return mFixedRows
        End Function

        Private Function MaxLeftCol(ByVal width As Integer) As Integer
            Dim room As Integer = width - FixedWidth()
            Dim c As Integer = mColInfo.Count - 1
            Dim used As Integer = 0
            While c >= mFixedCols
                used += ColWidthPixels(c)
                If used > room Then Return Math.Min(c + 1, mColInfo.Count - 1)
                c -= 1
            End While
            Return mFixedCols
        End Function

        Private Sub UpdateScrollBars()
            Dim totalH As Integer = 0
            For r As Integer = 0 To mCells.Count - 1
                totalH += RowHeightPixels(r)
            Next
            Dim totalW As Integer = 0
            For c As Integer = 0 To mColInfo.Count - 1
                totalW += ColWidthPixels(c)
            Next
            Dim needV As Boolean = totalH > ClientSize.Height
            Dim needH As Boolean = totalW > ClientSize.Width - If(needV, VBar.Width, 0)
            If needH AndAlso Not needV Then needV = totalH > ClientSize.Height - HBar.Height
            Dim h As Integer = ClientSize.Height - If(needH, HBar.Height, 0)
            Dim w As Integer = ClientSize.Width - If(needV, VBar.Width, 0)

            Dim maxTop As Integer = If(needV, MaxTopRow(h), mFixedRows)
            If mTopRow > maxTop Then mTopRow = maxTop
            If mTopRow < mFixedRows Then mTopRow = Math.Min(mFixedRows, Math.Max(mCells.Count - 1, 0))
            VBar.Visible = needV
            If needV Then
                VBar.Minimum = mFixedRows
                ' The page is the rows (columns) from the last first-row on; Maximum first, as the page may not exceed the range.
                Dim pageVBar As Integer = Math.Max(1, mCells.Count - maxTop)
                VBar.Maximum = maxTop + pageVBar - 1
                VBar.LargeChange = pageVBar
                VBar.SmallChange = 1
                VBar.Value = mTopRow
            End If

            Dim maxLeft As Integer = If(needH, MaxLeftCol(w), mFixedCols)
            If mLeftCol > maxLeft Then mLeftCol = maxLeft
            If mLeftCol < mFixedCols Then mLeftCol = Math.Min(mFixedCols, Math.Max(mColInfo.Count - 1, 0))
            HBar.Visible = needH
            If needH Then
                HBar.Minimum = mFixedCols
                ' The page is the rows (columns) from the last first-row on; Maximum first, as the page may not exceed the range.
                Dim pageHBar As Integer = Math.Max(1, mColInfo.Count - maxLeft)
                HBar.Maximum = maxLeft + pageHBar - 1
                HBar.LargeChange = pageHBar
                HBar.SmallChange = 1
                HBar.Value = mLeftCol
            End If
        End Sub

        Private Sub VBar_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles VBar.Scroll
            mTopRow = e.NewValue
            Invalidate()
        End Sub

        Private Sub HBar_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles HBar.Scroll
            mLeftCol = e.NewValue
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If Not VBar.Visible Then Exit Sub
            Dim maxTop As Integer = VBar.Maximum - VBar.LargeChange + 1
            mTopRow = Math.Max(VBar.Minimum, Math.Min(maxTop, mTopRow - Math.Sign(e.Delta) * 3))
            VBar.Value = mTopRow
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If VBar IsNot Nothing Then UpdateScrollBars()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            Changed()
        End Sub
#End Region

#Region "Painting"
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim area As Rectangle = CellArea
            g.Clear(SystemColors.AppWorkspace)
            If mCells.Count = 0 OrElse mColInfo.Count = 0 Then Exit Sub
            Dim fixedH As Integer = FixedHeight()
            Dim fixedW As Integer = FixedWidth()

            For r As Integer = 0 To mCells.Count - 1
                If r >= mFixedRows AndAlso r < mTopRow Then Continue For
                Dim top As Integer = RowTop(r)
                If top >= area.Bottom Then Exit For
                For c As Integer = 0 To mColInfo.Count - 1
                    If c >= mFixedCols AndAlso c < mLeftCol Then Continue For
                    Dim left As Integer = ColLeft(c)
                    If left >= area.Right Then Exit For
                    Dim first, last As Integer
                    MergedRange(r, c, first, last)
                    ' A merged block is drawn once, at its first row on screen.
                    If first < r AndAlso Not (r = mTopRow AndAlso first < mTopRow) Then Continue For
                    Dim y1 As Integer = RowTop(first)
                    Dim y2 As Integer = RowTop(last) + RowHeightPixels(last)
                    Dim cell As New Rectangle(left, y1, ColWidthPixels(c), y2 - y1)
                    Dim clip As Rectangle = area
                    If r >= mFixedRows Then clip = Rectangle.FromLTRB(area.Left, Math.Min(fixedH, area.Bottom), area.Right, area.Bottom)
                    If c >= mFixedCols Then clip = Rectangle.FromLTRB(Math.Min(fixedW, clip.Right), clip.Top, clip.Right, clip.Bottom)
                    g.SetClip(clip)
                    DrawCell(g, first, c, cell, r < mFixedRows OrElse c < mFixedCols)
                    g.ResetClip()
                Next
            Next
            ' The current cell (its whole merged block) gets the focus frame while the grid has the focus.
            If Focused AndAlso mRow >= mFixedRows AndAlso mCol >= mFixedCols AndAlso mRow < mCells.Count AndAlso mCol < mColInfo.Count Then
                Dim first, last As Integer
                MergedRange(mRow, mCol, first, last)
                Dim y1 As Integer = RowTop(first)
                Dim y2 As Integer = RowTop(last) + RowHeightPixels(last)
                g.SetClip(Rectangle.FromLTRB(Math.Min(fixedW, area.Right), Math.Min(fixedH, area.Bottom), area.Right, area.Bottom))
                ControlPaint.DrawFocusRectangle(g, New Rectangle(ColLeft(mCol) + 1, y1 + 1, ColWidthPixels(mCol) - 3, y2 - y1 - 3))
                g.ResetClip()
            End If
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawCell(ByVal g As Graphics, ByVal r As Integer, ByVal c As Integer, ByVal cell As Rectangle, ByVal isFixed As Boolean)
            If cell.Width <= 0 OrElse cell.Height <= 0 Then Exit Sub
            Dim info As CellInfo = mCells(r)(c)
            Dim back As Color = info.BackColor
            If back.IsEmpty Then back = If(isFixed, SystemColors.Control, BackColor)
            Using b As New SolidBrush(back)
                g.FillRectangle(b, cell)
            End Using

            If info.Text <> "" Then
                Dim fore As Color = info.ForeColor
                If fore.IsEmpty Then fore = If(isFixed, SystemColors.ControlText, ForeColor)
                Dim text As String = info.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
                Dim a As Short = EffectiveAlignment(r, c)
                Using sf As New StringFormat(StringFormatFlags.NoClip)
                    sf.Trimming = StringTrimming.None
                    If Not mWordWrap Then
                        sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoWrap
                        text = text.Replace(vbLf, " ")
                    End If
                    If a = AlignGeneral Then
                        sf.Alignment = If(IsNumeric(info.Text), StringAlignment.Far, StringAlignment.Near)
                        sf.LineAlignment = StringAlignment.Center
                    Else
                        Select Case a \ 3
                            Case 0 : sf.Alignment = StringAlignment.Near
                            Case 1 : sf.Alignment = StringAlignment.Center
                            Case Else : sf.Alignment = StringAlignment.Far
                        End Select
                        Select Case a Mod 3
                            Case 0 : sf.LineAlignment = StringAlignment.Near
                            Case 1 : sf.LineAlignment = StringAlignment.Center
                            Case Else : sf.LineAlignment = StringAlignment.Far
                        End Select
                    End If
                    Dim textRect As New RectangleF(cell.Left + CellMargin, cell.Top + 1, cell.Width - 2 * CellMargin, cell.Height - 2)
                    Dim old As Region = g.Clip
                    g.IntersectClip(cell)
                    Using fb As New SolidBrush(fore)
                        g.DrawString(text, Font, fb, textRect, sf)
                    End Using
                    g.Clip = old
                End Using
            End If

            If isFixed Then
                g.DrawLine(SystemPens.ControlLightLight, cell.Left, cell.Top, cell.Right - 1, cell.Top)
                g.DrawLine(SystemPens.ControlLightLight, cell.Left, cell.Top, cell.Left, cell.Bottom - 1)
                g.DrawLine(SystemPens.ControlDark, cell.Right - 1, cell.Top, cell.Right - 1, cell.Bottom - 1)
                g.DrawLine(SystemPens.ControlDark, cell.Left, cell.Bottom - 1, cell.Right - 1, cell.Bottom - 1)
            Else
                g.DrawLine(Pens.Silver, cell.Right - 1, cell.Top, cell.Right - 1, cell.Bottom - 1)
                g.DrawLine(Pens.Silver, cell.Left, cell.Bottom - 1, cell.Right - 1, cell.Bottom - 1)
            End If
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub
#End Region

#Region "Mouse and keyboard"
        Private Shared Function ButtonCode(ByVal b As MouseButtons) As Short
            Dim code As Short = 0
            If (b And MouseButtons.Left) <> 0 Then code = code Or 1S
            If (b And MouseButtons.Right) <> 0 Then code = code Or 2S
            If (b And MouseButtons.Middle) <> 0 Then code = code Or 4S
            Return code
        End Function

        Private Shared Function ShiftCode() As Short
            Dim code As Short = 0
            If (Control.ModifierKeys And Keys.Shift) <> 0 Then code = code Or 1S
            If (Control.ModifierKeys And Keys.Control) <> 0 Then code = code Or 2S
            If (Control.ModifierKeys And Keys.Alt) <> 0 Then code = code Or 4S
            Return code
        End Function

        Private Sub TrackMouse(ByVal p As Point)
            HitTest(p, mMouseRow, mMouseCol)
        End Sub

        ''' <summary>The column whose right edge (in the fixed rows) or the row whose bottom edge (in the fixed columns) is under p.</summary>
        Private Sub ResizeTarget(ByVal p As Point, ByRef col As Integer, ByRef row As Integer)
            col = -1
            row = -1
            If p.Y < FixedHeight() AndAlso (mAllowUserResizing And MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns) <> 0 Then
                For c As Integer = 0 To mColInfo.Count - 1
                    If c >= mFixedCols AndAlso c < mLeftCol Then Continue For
                    If Math.Abs(p.X - (ColLeft(c) + ColWidthPixels(c))) <= ResizeGrip Then col = c
                Next
            End If
            If p.X < FixedWidth() AndAlso (mAllowUserResizing And MSFlexGridLib.AllowUserResizeSettings.flexResizeRows) <> 0 Then
                For r As Integer = 0 To mCells.Count - 1
                    If r >= mFixedRows AndAlso r < mTopRow Then Continue For
                    If Math.Abs(p.Y - (RowTop(r) + RowHeightPixels(r))) <= ResizeGrip Then row = r
                Next
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If CanFocus Then Focus()
            TrackMouse(e.Location)
            If e.Button = MouseButtons.Left Then
                ResizeTarget(e.Location, mResizeCol, mResizeRow)
                If mResizeCol >= 0 Then
                    mResizeStart = e.X
                    mResizeSize = ColWidthPixels(mResizeCol)
                    mResizeRow = -1
                ElseIf mResizeRow >= 0 Then
                    mResizeStart = e.Y
                    mResizeSize = RowHeightPixels(mResizeRow)
                ElseIf mMouseRow >= mFixedRows AndAlso mMouseCol >= mFixedCols Then
                    ' A click on a non-fixed cell makes it the current cell.
                    If mMouseRow <> mRow OrElse mMouseCol <> mCol Then
                        mRow = mMouseRow
                        mCol = mMouseCol
                        CurrentCellChanged()
                    End If
                End If
            End If
            MyBase.OnMouseDown(e)
            RaiseEvent MouseDownEvent(Me, New DMSFlexGridEvents_MouseDownEvent(ButtonCode(e.Button), ShiftCode(), e.X, e.Y))
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            TrackMouse(e.Location)
            If mResizeCol >= 0 Then
                mColInfo(mResizeCol).Width = Math.Max(0, mResizeSize + e.X - mResizeStart) * TwipsPerPixel
                Changed()
            ElseIf mResizeRow >= 0 Then
                mRowHeight(mResizeRow) = Math.Max(0, mResizeSize + e.Y - mResizeStart) * TwipsPerPixel
                Changed()
            Else
                Dim rc, rr As Integer
                ResizeTarget(e.Location, rc, rr)
                Cursor = If(rc >= 0, Cursors.VSplit, If(rr >= 0, Cursors.HSplit, Cursors.Default))
            End If
            MyBase.OnMouseMove(e)
            RaiseEvent MouseMoveEvent(Me, New DMSFlexGridEvents_MouseMoveEvent(ButtonCode(e.Button), ShiftCode(), e.X, e.Y))
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            TrackMouse(e.Location)
            mResizeCol = -1
            mResizeRow = -1
            MyBase.OnMouseUp(e)
            RaiseEvent MouseUpEvent(Me, New DMSFlexGridEvents_MouseUpEvent(ButtonCode(e.Button), ShiftCode(), e.X, e.Y))
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>The arrow keys move the current cell over the non-fixed cells and scroll it into view.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim r As Integer = mRow
            Dim c As Integer = mCol
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Else : Exit Sub
            End Select
            r = Math.Max(mFixedRows, Math.Min(r, mCells.Count - 1))
            c = Math.Max(mFixedCols, Math.Min(c, mColInfo.Count - 1))
            If r < 0 OrElse c < 0 OrElse (r = mRow AndAlso c = mCol) Then Exit Sub
            mRow = r
            mCol = c
            If VBar.Visible Then
                If r < mTopRow Then mTopRow = r
                While RowTop(r) + RowHeightPixels(r) > CellArea.Bottom AndAlso mTopRow < r
                    mTopRow += 1
                End While
            End If
            If HBar.Visible Then
                If c < mLeftCol Then mLeftCol = c
                While ColLeft(c) + ColWidthPixels(c) > CellArea.Right AndAlso mLeftCol < c
                    mLeftCol += 1
                End While
            End If
            UpdateScrollBars()
            CurrentCellChanged()
            e.Handled = True
        End Sub
#End Region

    End Class

End Namespace
