' Stand-in for the VB6 migration run-time's flex grid (MSFlexGrid): a hand-drawn WinForms grid with the VB6 members; rows and columns 0-based, sizes in twips.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports VBLibrary.MSFlexGridLib

Namespace VBLibrary

    ' Holds the indexed properties (TextMatrix, ColWidth, ColAlignment, FixedAlignment); VB6MSFlexGrid adds the
    ' get_/set_ accessor methods beside them, which VB does not allow in one class.
    Public Class VB6MSFlexGridBase
        Inherits Control
        Implements ISupportInitialize

        Private Const TwipsPerPixel As Integer = 15
        Private Const DefaultColPixels As Integer = 64
        Private Const AlignGeneral As Integer = 9

        Private Class CellData
            Public Text As String = ""
            Public Alignment As Integer = -1
            Public ForeColor As Color = Color.Empty
            Public BackColor As Color = Color.Empty
        End Class

        Private mCells As New List(Of CellData())
        Private mRowHeight As New List(Of Integer)
        Private mColWidth As New List(Of Integer)
        Private mColAlign As New List(Of Integer)
        Private mFixedAlign As New List(Of Integer)
        Private mCols As Integer
        Private mFixedRows As Integer = 1
        Private mFixedCols As Integer = 1
        Private mRow As Integer = 1
        Private mCol As Integer = 1
        Private mRowSel As Integer = 1
        Private mColSel As Integer = 1
        Private mTopRow As Integer = 1
        Private mLeftCol As Integer = 1
        Private mMouseRow As Integer
        Private mMouseCol As Integer
        Private mRedraw As Boolean = True
        Private mInitializing As Boolean
        Private mHighLight As HighLightSettings = HighLightSettings.flexHighlightAlways
        Private mSelectionMode As SelectionModeSettings = 0
        Private mScrollBars As ScrollBarsSettings = CType(3, ScrollBarsSettings)
        Private mGridLines As GridLineSettings = CType(1, GridLineSettings)
        Private mGridLinesFixed As GridLineSettings = CType(2, GridLineSettings)
        Private mFocusRect As FocusRectSettings = CType(1, FocusRectSettings)
        Private mBorderStyle As BorderStyleSettings = CType(1, BorderStyleSettings)
        Private mShowV As Boolean
        Private mResizeCol As Integer = -1
        Private mResizeStartX As Integer
        Private mResizeStartWidth As Integer
        Private mResized As Boolean
        Private mShowH As Boolean
        Private WithEvents mVScroll As New VScrollBar()
        Private WithEvents mHScroll As New HScrollBar()

        Public Shadows Event Click()
        Public Event DblClick()

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            MyBase.BackColor = SystemColors.Window
            mVScroll.Visible = False
            mHScroll.Visible = False
            Controls.Add(mVScroll)
            Controls.Add(mHScroll)
            SetCols(2)
            SetRows(2)
        End Sub

        ' ---- ISupportInitialize: what the designer sets between BeginInit and EndInit is the design state;
        ' a Redraw = False written there does not keep the grid blank at run time.
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            mRedraw = True
            UpdateScrollBars()
            Invalidate()
        End Sub

        ' ---- Structure

        Public Property Rows As Integer
            Get
                Return mCells.Count
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Rows")
                SetRows(value)
                Changed(True)
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return mCols
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Cols")
                SetCols(value)
                Changed(True)
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return mFixedRows
            End Get
            Set(value As Integer)
                If value < 0 OrElse value > Rows Then Throw New ArgumentOutOfRangeException("FixedRows")
                mFixedRows = value
                ClampPositions()
                Changed(True)
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return mFixedCols
            End Get
            Set(value As Integer)
                If value < 0 OrElse value > mCols Then Throw New ArgumentOutOfRangeException("FixedCols")
                mFixedCols = value
                ClampPositions()
                Changed(True)
            End Set
        End Property

        Private Sub SetRows(n As Integer)
            While mCells.Count > n
                mCells.RemoveAt(mCells.Count - 1)
                mRowHeight.RemoveAt(mRowHeight.Count - 1)
            End While
            While mCells.Count < n
                mCells.Add(New CellData(mCols - 1) {})
                mRowHeight.Add(-1)
            End While
            If mFixedRows > n Then mFixedRows = n
            ClampPositions()
        End Sub

        Private Sub SetCols(n As Integer)
            For i As Integer = 0 To mCells.Count - 1
                Dim cells As CellData() = mCells(i)
                ReDim Preserve cells(n - 1)
                mCells(i) = cells
            Next
            While mColWidth.Count > n
                mColWidth.RemoveAt(mColWidth.Count - 1)
                mColAlign.RemoveAt(mColAlign.Count - 1)
                mFixedAlign.RemoveAt(mFixedAlign.Count - 1)
            End While
            While mColWidth.Count < n
                mColWidth.Add(-1)
                mColAlign.Add(AlignGeneral)
                mFixedAlign.Add(-1)
            End While
            mCols = n
            If mFixedCols > n Then mFixedCols = n
            ClampPositions()
        End Sub

        ' Keeps the current cell, the selection and the scroll position inside the grid.
        Private Sub ClampPositions()
            Dim lastRow As Integer = Math.Max(Rows - 1, 0)
            Dim lastCol As Integer = Math.Max(mCols - 1, 0)
            mRow = Math.Min(mRow, lastRow)
            mRowSel = Math.Min(mRowSel, lastRow)
            mCol = Math.Min(mCol, lastCol)
            mColSel = Math.Min(mColSel, lastCol)
            mTopRow = Math.Max(Math.Min(mTopRow, lastRow), mFixedRows)
            mLeftCol = Math.Max(Math.Min(mLeftCol, lastCol), mFixedCols)
        End Sub

        ' ---- Current cell and selection

        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(value As Integer)
                CheckRow(value)
                mRow = value
                mRowSel = value
                Changed(False)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(value As Integer)
                CheckCol(value)
                mCol = value
                mColSel = value
                Changed(False)
            End Set
        End Property

        Public Property RowSel As Integer
            Get
                Return mRowSel
            End Get
            Set(value As Integer)
                CheckRow(value)
                mRowSel = value
                Changed(False)
            End Set
        End Property

        Public Property ColSel As Integer
            Get
                Return mColSel
            End Get
            Set(value As Integer)
                CheckCol(value)
                mColSel = value
                Changed(False)
            End Set
        End Property

        ' First scrollable row shown below the fixed rows.
        Public Property TopRow As Integer
            Get
                Return mTopRow
            End Get
            Set(value As Integer)
                CheckRow(value)
                mTopRow = Math.Max(value, mFixedRows)
                UpdateScrollBars()
                Changed(False)
            End Set
        End Property

        Public ReadOnly Property MouseRow As Integer
            Get
                Return mMouseRow
            End Get
        End Property

        Public ReadOnly Property MouseCol As Integer
            Get
                Return mMouseCol
            End Get
        End Property

        ' ---- Cell contents

        ' Text of the current cell (Row, Col).
        Public Shadows Property Text As String
            Get
                Return TextMatrix(mRow, mCol)
            End Get
            Set(value As String)
                TextMatrix(mRow, mCol) = value
            End Set
        End Property

        Public Property TextMatrix(r As Integer, c As Integer) As String
            Get
                CheckRow(r)
                CheckCol(c)
                Dim cell As CellData = mCells(r)(c)
                If cell Is Nothing Then Return ""
                Return cell.Text
            End Get
            Set(value As String)
                CheckRow(r)
                CheckCol(c)
                GetCell(r, c).Text = If(value, "")
                Changed(False)
            End Set
        End Property

        Public Property CellAlignment As AlignmentSettings
            Get
                Dim cell As CellData = mCells(mRow)(mCol)
                If cell Is Nothing OrElse cell.Alignment < 0 Then Return CType(mColAlign(mCol), AlignmentSettings)
                Return CType(cell.Alignment, AlignmentSettings)
            End Get
            Set(value As AlignmentSettings)
                GetCell(mRow, mCol).Alignment = CInt(value)
                Changed(False)
            End Set
        End Property

        Public Property CellForeColor As Color
            Get
                Dim cell As CellData = mCells(mRow)(mCol)
                If cell Is Nothing OrElse cell.ForeColor.IsEmpty Then Return ForeColor
                Return cell.ForeColor
            End Get
            Set(value As Color)
                GetCell(mRow, mCol).ForeColor = value
                Changed(False)
            End Set
        End Property

        Public Property CellBackColor As Color
            Get
                Dim cell As CellData = mCells(mRow)(mCol)
                If cell Is Nothing OrElse cell.BackColor.IsEmpty Then Return BackColor
                Return cell.BackColor
            End Get
            Set(value As Color)
                GetCell(mRow, mCol).BackColor = value
                Changed(False)
            End Set
        End Property

        ' Clears the text and the formatting of every cell; rows, columns and widths stay.
        Public Sub Clear()
            For i As Integer = 0 To mCells.Count - 1
                mCells(i) = New CellData(mCols - 1) {}
            Next
            Changed(False)
        End Sub

        Private Function GetCell(r As Integer, c As Integer) As CellData
            Dim cell As CellData = mCells(r)(c)
            If cell Is Nothing Then
                cell = New CellData()
                mCells(r)(c) = cell
            End If
            Return cell
        End Function

        Private Sub CheckRow(r As Integer)
            If r < 0 OrElse r >= Rows Then Throw New ArgumentOutOfRangeException("Row", r, "Invalid Row value")
        End Sub

        Private Sub CheckCol(c As Integer)
            If c < 0 OrElse c >= mCols Then Throw New ArgumentOutOfRangeException("Col", c, "Invalid Col value")
        End Sub

        ' ---- Columns and rows: sizes in twips

        Public Property ColWidth(c As Integer) As Integer
            Get
                CheckCol(c)
                Return ColPixels(c) * TwipsPerPixel
            End Get
            Set(value As Integer)
                CheckCol(c)
                mColWidth(c) = If(value < 0, -1, CInt(Math.Round(value / TwipsPerPixel)))
                Changed(True)
            End Set
        End Property

        Public Property RowHeight(r As Integer) As Integer
            Get
                CheckRow(r)
                Return RowPixels(r) * TwipsPerPixel
            End Get
            Set(value As Integer)
                CheckRow(r)
                mRowHeight(r) = If(value < 0, -1, CInt(Math.Round(value / TwipsPerPixel)))
                Changed(True)
            End Set
        End Property

        Public Property ColAlignment(c As Integer) As AlignmentSettings
            Get
                CheckCol(c)
                Return CType(mColAlign(c), AlignmentSettings)
            End Get
            Set(value As AlignmentSettings)
                CheckCol(c)
                mColAlign(c) = CInt(value)
                Changed(False)
            End Set
        End Property

        ' Alignment of the fixed cells of a column; until set, they follow ColAlignment.
        Public Property FixedAlignment(c As Integer) As AlignmentSettings
            Get
                CheckCol(c)
                Return CType(If(mFixedAlign(c) < 0, mColAlign(c), mFixedAlign(c)), AlignmentSettings)
            End Get
            Set(value As AlignmentSettings)
                CheckCol(c)
                mFixedAlign(c) = CInt(value)
                Changed(False)
            End Set
        End Property

        ' ---- Appearance and behaviour settings

        Public Property Redraw As Boolean
            Get
                Return mRedraw
            End Get
            Set(value As Boolean)
                If mInitializing Then Return
                mRedraw = value
                If value Then
                    UpdateScrollBars()
                    Invalidate()
                End If
            End Set
        End Property

        Public Property HighLight As HighLightSettings
            Get
                Return mHighLight
            End Get
            Set(value As HighLightSettings)
                mHighLight = value
                Changed(False)
            End Set
        End Property

        Public Property SelectionMode As SelectionModeSettings
            Get
                Return mSelectionMode
            End Get
            Set(value As SelectionModeSettings)
                mSelectionMode = value
                Changed(False)
            End Set
        End Property

        Public Property ScrollBars As ScrollBarsSettings
            Get
                Return mScrollBars
            End Get
            Set(value As ScrollBarsSettings)
                mScrollBars = value
                Changed(True)
            End Set
        End Property

        Public Property GridLines As GridLineSettings
            Get
                Return mGridLines
            End Get
            Set(value As GridLineSettings)
                mGridLines = value
                Changed(False)
            End Set
        End Property

        Public Property GridLinesFixed As GridLineSettings
            Get
                Return mGridLinesFixed
            End Get
            Set(value As GridLineSettings)
                mGridLinesFixed = value
                Changed(False)
            End Set
        End Property

        Public Property FocusRect As FocusRectSettings
            Get
                Return mFocusRect
            End Get
            Set(value As FocusRectSettings)
                mFocusRect = value
                Changed(False)
            End Set
        End Property

        Public Property BorderStyle As BorderStyleSettings
            Get
                Return mBorderStyle
            End Get
            Set(value As BorderStyleSettings)
                mBorderStyle = value
                Changed(True)
            End Set
        End Property

        ''' <summary>
        ''' AllowBigSelection is only stored. A click on a fixed cell here neither moves nor selects
        ''' anything, while MSFlexGrid, with this True, selects the whole row or column whose header
        ''' was clicked.
        ''' </summary>
        Public Property AllowBigSelection As Boolean = True
        Public Property AllowUserResizing As AllowUserResizeSettings
        ''' <summary>
        ''' Appearance is only stored and starts at flexFlat (0). MSFlexGrid defaults to flex3D (1)
        ''' with a sunken border, but this grid always draws a flat one-pixel border unless
        ''' BorderStyle is flexBorderNone.
        ''' </summary>
        Public Property Appearance As AppearanceSettings
        Public Property BackColorBkg As Color = Color.Empty
        Public Property BackColorFixed As Color = Color.Empty
        Public Property BackColorSel As Color = Color.Empty
        Public Property ForeColorFixed As Color = Color.Empty
        Public Property ForeColorSel As Color = Color.Empty
        Public Property GridColor As Color = Color.Empty
        Public Property GridColorFixed As Color = Color.Empty
        ''' <summary>
        ''' GridLineWidth is only stored, so grid lines are always drawn one pixel wide, whereas
        ''' MSFlexGrid draws them this many pixels wide.
        ''' </summary>
        Public Property GridLineWidth As Short = 1
        ''' <summary>
        ''' FormatString is only stored. MSFlexGrid parses it ("|" between columns, ";" before row
        ''' headers, "&lt;", "^" and "&gt;" for alignment) to fill the fixed cells and set column
        ''' widths and alignments, which this grid never does.
        ''' </summary>
        Public Property FormatString As String

        ' ---- VB6 position and size of the control, in twips

        Public Shadows Property Left As Single
            Get
                Return MyBase.Left * TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Left = CInt(value / TwipsPerPixel)
            End Set
        End Property

        Public Shadows Property Top As Single
            Get
                Return MyBase.Top * TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Top = CInt(value / TwipsPerPixel)
            End Set
        End Property

        Public Shadows Property Width As Single
            Get
                Return MyBase.Width * TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Width = Math.Max(CInt(value / TwipsPerPixel), 0)
            End Set
        End Property

        Public Shadows Property Height As Single
            Get
                Return MyBase.Height * TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Height = Math.Max(CInt(value / TwipsPerPixel), 0)
            End Set
        End Property

        ' ---- Layout

        Private Function ColPixels(c As Integer) As Integer
            If mColWidth(c) >= 0 Then Return mColWidth(c)
            Return DefaultColPixels
        End Function

        Private Function RowPixels(r As Integer) As Integer
            If mRowHeight(r) >= 0 Then Return mRowHeight(r)
            Return Math.Max(16, Font.Height + 3)
        End Function

        Private Sub Changed(layout As Boolean)
            If layout Then UpdateScrollBars()
            If mRedraw AndAlso Not mInitializing Then Invalidate()
        End Sub

        ' Area the cells may use: the client area less the border and the visible scroll bars.
        Private Function CellArea() As Rectangle
            Dim r As Rectangle = ClientRectangle
            If mBorderStyle <> 0 Then r.Inflate(-1, -1)
            If mShowV Then r.Width -= mVScroll.Width
            If mShowH Then r.Height -= mHScroll.Height
            Return r
        End Function

        Private Function FixedHeight() As Integer
            Dim h As Integer = 0
            For r As Integer = 0 To mFixedRows - 1
                h += RowPixels(r)
            Next
            Return h
        End Function

        Private Function FixedWidth() As Integer
            Dim w As Integer = 0
            For c As Integer = 0 To mFixedCols - 1
                w += ColPixels(c)
            Next
            Return w
        End Function

        ' Number of scrollable rows that fit from the last row upwards, or columns from the last column leftwards.
        Private Function RowsFittingAtEnd(space As Integer) As Integer
            Dim n As Integer = 0
            Dim r As Integer = Rows - 1
            While r >= mFixedRows AndAlso space >= RowPixels(r)
                space -= RowPixels(r)
                n += 1
                r -= 1
            End While
            Return Math.Max(n, 1)
        End Function

        Private Function ColsFittingAtEnd(space As Integer) As Integer
            Dim n As Integer = 0
            Dim c As Integer = mCols - 1
            While c >= mFixedCols AndAlso space >= ColPixels(c)
                space -= ColPixels(c)
                n += 1
                c -= 1
            End While
            Return Math.Max(n, 1)
        End Function

        Private Sub UpdateScrollBars()
            If mInitializing Then Return
            Dim outer As Rectangle = ClientRectangle
            If mBorderStyle <> 0 Then outer.Inflate(-1, -1)
            Dim totalH As Integer = 0
            For r As Integer = mFixedRows To Rows - 1
                totalH += RowPixels(r)
            Next
            Dim totalW As Integer = 0
            For c As Integer = mFixedCols To mCols - 1
                totalW += ColPixels(c)
            Next
            Dim availH As Integer = outer.Height - FixedHeight()
            Dim availW As Integer = outer.Width - FixedWidth()
            Dim allowV As Boolean = (CInt(mScrollBars) And 2) <> 0
            Dim allowH As Boolean = (CInt(mScrollBars) And 1) <> 0
            Dim needV As Boolean = False
            Dim needH As Boolean = False
            For pass As Integer = 1 To 2
                needV = allowV AndAlso totalH > availH - If(needH, mHScroll.Height, 0)
                needH = allowH AndAlso totalW > availW - If(needV, mVScroll.Width, 0)
            Next
            Dim barW As Integer = SystemInformation.VerticalScrollBarWidth
            Dim barH As Integer = SystemInformation.HorizontalScrollBarHeight
            If needV Then
                mVScroll.SetBounds(outer.Right - barW, outer.Top, barW, outer.Height - If(needH, barH, 0))
                mVScroll.Minimum = mFixedRows
                mVScroll.Maximum = Math.Max(Rows - 1, mFixedRows)
                mVScroll.LargeChange = RowsFittingAtEnd(availH - If(needH, barH, 0))
                mVScroll.SmallChange = 1
                mTopRow = Math.Min(mTopRow, Math.Max(mVScroll.Maximum - mVScroll.LargeChange + 1, mFixedRows))
                mVScroll.Value = Math.Max(Math.Min(mTopRow, mVScroll.Maximum), mVScroll.Minimum)
            Else
                mTopRow = mFixedRows
            End If
            If needH Then
                mHScroll.SetBounds(outer.Left, outer.Bottom - barH, outer.Width - If(needV, barW, 0), barH)
                mHScroll.Minimum = mFixedCols
                mHScroll.Maximum = Math.Max(mCols - 1, mFixedCols)
                mHScroll.LargeChange = ColsFittingAtEnd(availW - If(needV, barW, 0))
                mHScroll.SmallChange = 1
                mLeftCol = Math.Min(mLeftCol, Math.Max(mHScroll.Maximum - mHScroll.LargeChange + 1, mFixedCols))
                mHScroll.Value = Math.Max(Math.Min(mLeftCol, mHScroll.Maximum), mHScroll.Minimum)
            Else
                mLeftCol = mFixedCols
            End If
            mShowV = needV
            mShowH = needH
            mVScroll.Visible = needV
            mHScroll.Visible = needH
        End Sub

        Private Sub mVScroll_ValueChanged(sender As Object, e As EventArgs) Handles mVScroll.ValueChanged
            If mVScroll.Value <> mTopRow Then
                mTopRow = mVScroll.Value
                Invalidate()
            End If
        End Sub

        Private Sub mHScroll_ValueChanged(sender As Object, e As EventArgs) Handles mHScroll.ValueChanged
            If mHScroll.Value <> mLeftCol Then
                mLeftCol = mHScroll.Value
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateScrollBars()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            UpdateScrollBars()
        End Sub

        ' Visible rows in screen order (fixed first, then from TopRow) with their tops, until the area is full.
        Private Iterator Function VisibleRows(area As Rectangle) As IEnumerable(Of KeyValuePair(Of Integer, Integer))
            Dim y As Integer = area.Top
            For r As Integer = 0 To mFixedRows - 1
                If y >= area.Bottom Then Return
                Yield New KeyValuePair(Of Integer, Integer)(r, y)
                y += RowPixels(r)
            Next
            For r As Integer = mTopRow To Rows - 1
                If y >= area.Bottom Then Return
                Yield New KeyValuePair(Of Integer, Integer)(r, y)
                y += RowPixels(r)
            Next
        End Function

        Private Iterator Function VisibleCols(area As Rectangle) As IEnumerable(Of KeyValuePair(Of Integer, Integer))
            Dim x As Integer = area.Left
            For c As Integer = 0 To mFixedCols - 1
                If x >= area.Right Then Return
                Yield New KeyValuePair(Of Integer, Integer)(c, x)
                x += ColPixels(c)
            Next
            For c As Integer = mLeftCol To mCols - 1
                If x >= area.Right Then Return
                Yield New KeyValuePair(Of Integer, Integer)(c, x)
                x += ColPixels(c)
            Next
        End Function

        ' Cell under a point, or -1/-1 outside the cells.
        Private Sub HitTest(p As Point, ByRef hitRow As Integer, ByRef hitCol As Integer)
            hitRow = -1
            hitCol = -1
            Dim area As Rectangle = CellArea()
            If Not area.Contains(p) Then Return
            For Each kv In VisibleRows(area)
                If p.Y >= kv.Value AndAlso p.Y < kv.Value + RowPixels(kv.Key) Then hitRow = kv.Key : Exit For
            Next
            For Each kv In VisibleCols(area)
                If p.X >= kv.Value AndAlso p.X < kv.Value + ColPixels(kv.Key) Then hitCol = kv.Key : Exit For
            Next
            If hitRow < 0 OrElse hitCol < 0 Then
                hitRow = -1
                hitCol = -1
            End If
        End Sub

        ' ---- Painting

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(If(BackColorBkg.IsEmpty, SystemColors.AppWorkspace, BackColorBkg))
            If mBorderStyle <> 0 Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDarkDark, ButtonBorderStyle.Solid)
            If Not mRedraw OrElse Rows = 0 OrElse mCols = 0 Then Return
            Dim area As Rectangle = CellArea()
            g.SetClip(area)
            Dim showSel As Boolean = mHighLight = HighLightSettings.flexHighlightAlways OrElse (mHighLight = HighLightSettings.flexHighlightWithFocus AndAlso Focused)
            Dim r1 As Integer = Math.Min(mRow, mRowSel), r2 As Integer = Math.Max(mRow, mRowSel)
            Dim c1 As Integer = Math.Min(mCol, mColSel), c2 As Integer = Math.Max(mCol, mColSel)
            Dim singleCell As Boolean = r1 = r2 AndAlso c1 = c2
            Dim cols As New List(Of KeyValuePair(Of Integer, Integer))(VisibleCols(area))
            Using fmt As New StringFormat(StringFormatFlags.NoWrap)
                fmt.Trimming = StringTrimming.None
                For Each rv In VisibleRows(area)
                    Dim r As Integer = rv.Key
                    Dim h As Integer = RowPixels(r)
                    For Each cv In cols
                        Dim c As Integer = cv.Key
                        Dim rect As New Rectangle(cv.Value, rv.Value, ColPixels(c), h)
                        If rect.Width <= 0 OrElse rect.Height <= 0 Then Continue For
                        Dim isFixed As Boolean = r < mFixedRows OrElse c < mFixedCols
                        Dim cell As CellData = mCells(r)(c)
                        Dim back As Color
                        Dim fore As Color
                        If isFixed Then
                            back = If(BackColorFixed.IsEmpty, SystemColors.Control, BackColorFixed)
                            fore = If(ForeColorFixed.IsEmpty, SystemColors.ControlText, ForeColorFixed)
                        Else
                            back = If(cell Is Nothing OrElse cell.BackColor.IsEmpty, BackColor, cell.BackColor)
                            fore = If(cell Is Nothing OrElse cell.ForeColor.IsEmpty, ForeColor, cell.ForeColor)
                            If showSel AndAlso Not singleCell AndAlso r >= r1 AndAlso r <= r2 AndAlso c >= c1 AndAlso c <= c2 Then
                                back = If(BackColorSel.IsEmpty, SystemColors.Highlight, BackColorSel)
                                fore = If(ForeColorSel.IsEmpty, SystemColors.HighlightText, ForeColorSel)
                            End If
                        End If
                        Using b As New SolidBrush(back)
                            g.FillRectangle(b, rect)
                        End Using
                        ' Any non-zero GridLines or GridLinesFixed value draws the same flat line
                        ' on the right and bottom edges, while MSFlexGrid draws flexGridInset (2)
                        ' and flexGridRaised (3) as 3D lines.
                        Dim lines As Integer = If(isFixed, CInt(mGridLinesFixed), CInt(mGridLines))
                        If lines <> 0 Then
                            Dim lineColor As Color
                            If isFixed Then
                                lineColor = If(GridColorFixed.IsEmpty, SystemColors.ControlDark, GridColorFixed)
                            Else
                                lineColor = If(GridColor.IsEmpty, Color.Silver, GridColor)
                            End If
                            Using p As New Pen(lineColor)
                                g.DrawLine(p, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                                g.DrawLine(p, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
                            End Using
                        End If
                        If cell IsNot Nothing AndAlso cell.Text <> "" Then
                            Dim align As Integer = cell.Alignment
                            If align < 0 Then align = If(isFixed AndAlso r < mFixedRows AndAlso mFixedAlign(c) >= 0, mFixedAlign(c), mColAlign(c))
                            SetAlignment(fmt, align, cell.Text)
                            Dim textRect As New RectangleF(rect.Left + 2, rect.Top + 1, rect.Width - 4, rect.Height - 2)
                            Using b As New SolidBrush(fore)
                                g.DrawString(cell.Text, Font, b, textRect, fmt)
                            End Using
                        End If
                        ' flexFocusLight (1) and flexFocusHeavy (2) both draw the same dotted
                        ' rectangle here, while MSFlexGrid draws the heavy one thicker.
                        If r = mRow AndAlso c = mCol AndAlso Not isFixed AndAlso Focused AndAlso mFocusRect <> 0 Then
                            ControlPaint.DrawFocusRectangle(g, rect)
                        End If
                    Next
                Next
            End Using
        End Sub

        ' Alignment values 0-8 are left/center/right by three, each top/center/bottom; 9 (general) puts numbers right and text left.
        Private Shared Sub SetAlignment(fmt As StringFormat, align As Integer, text As String)
            If align < 0 OrElse align > 8 Then
                fmt.Alignment = If(IsNumeric(text), StringAlignment.Far, StringAlignment.Near)
                fmt.LineAlignment = StringAlignment.Center
                Return
            End If
            Select Case align \ 3
                Case 0 : fmt.Alignment = StringAlignment.Near
                Case 1 : fmt.Alignment = StringAlignment.Center
                Case Else : fmt.Alignment = StringAlignment.Far
            End Select
            Select Case align Mod 3
                Case 0 : fmt.LineAlignment = StringAlignment.Near
                Case 1 : fmt.LineAlignment = StringAlignment.Center
                Case Else : fmt.LineAlignment = StringAlignment.Far
            End Select
        End Sub

        ' ---- Mouse and keyboard: a click moves Row/Col to the cell before Click is raised

        ' With AllowUserResizing, the right edge of a column in the fixed rows can be dragged; returns that column or -1.
        Private Function ColumnEdgeAt(p As Point) As Integer
            ' Only the column bit of AllowUserResizing is honoured, so flexResizeRows (2) and the
            ' row half of flexResizeBoth (3) give no row resizing here, unlike MSFlexGrid.
            If (CInt(AllowUserResizing) And 1) = 0 OrElse mFixedRows = 0 Then Return -1
            Dim area As Rectangle = CellArea()
            If p.Y < area.Top OrElse p.Y >= area.Top + FixedHeight() Then Return -1
            For Each kv In VisibleCols(area)
                If Math.Abs(p.X - (kv.Value + ColPixels(kv.Key))) <= 2 Then Return kv.Key
            Next
            Return -1
        End Function

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            mResizeCol = -1
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If CanFocus Then Focus()
            mResized = False
            If e.Button = MouseButtons.Left Then
                Dim edge As Integer = ColumnEdgeAt(e.Location)
                If edge >= 0 Then
                    mResizeCol = edge
                    mResizeStartX = e.X
                    mResizeStartWidth = ColPixels(edge)
                    mResized = True
                    MyBase.OnMouseDown(e)
                    Return
                End If
            End If
            Dim hr, hc As Integer
            HitTest(e.Location, hr, hc)
            If hr >= 0 Then
                mMouseRow = hr
                mMouseCol = hc
            End If
            If e.Button = MouseButtons.Left AndAlso hr >= mFixedRows AndAlso hc >= mFixedCols Then
                mRow = hr
                mRowSel = hr
                ' flexSelectionByColumn (2) falls into the Else branch and selects a single cell,
                ' whereas MSFlexGrid selects whole columns in that mode.
                If mSelectionMode = SelectionModeSettings.flexSelectionByRow Then
                    mCol = mFixedCols
                    mColSel = mCols - 1
                Else
                    mCol = hc
                    mColSel = hc
                End If
                Invalidate()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If mResizeCol >= 0 Then
                mColWidth(mResizeCol) = Math.Max(0, mResizeStartWidth + e.X - mResizeStartX)
                Changed(True)
                MyBase.OnMouseMove(e)
                Return
            End If
            If ColumnEdgeAt(e.Location) >= 0 Then
                Cursor = Cursors.VSplit
            ElseIf Cursor Is Cursors.VSplit Then
                ResetCursor()
            End If
            Dim hr, hc As Integer
            HitTest(e.Location, hr, hc)
            If hr >= 0 Then
                mMouseRow = hr
                mMouseCol = hc
            End If
            If e.Button = MouseButtons.Left AndAlso hr >= mFixedRows AndAlso hc >= mFixedCols Then
                If hr <> mRowSel OrElse (mSelectionMode = 0 AndAlso hc <> mColSel) Then
                    mRowSel = hr
                    If mSelectionMode = 0 Then mColSel = hc
                    Invalidate()
                End If
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If mShowV Then
                Dim v As Integer = mVScroll.Value - Math.Sign(e.Delta) * 3
                Dim maxTop As Integer = Math.Max(mVScroll.Maximum - mVScroll.LargeChange + 1, mVScroll.Minimum)
                mVScroll.Value = Math.Max(mVScroll.Minimum, Math.Min(v, maxTop))
            End If
            MyBase.OnMouseWheel(e)
        End Sub

        ' Dragging a column edge is not a click on a cell.
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If mResized Then Return
            RaiseEvent Click()
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ' Arrow and page keys move the current cell inside the scrollable part and keep it in view.
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Rows <= mFixedRows OrElse mCols <= mFixedCols Then Return
            Dim r As Integer = mRow
            Dim c As Integer = mCol
            Dim page As Integer = Math.Max(mVScroll.LargeChange, 1)
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.PageUp : r -= page
                Case Keys.PageDown : r += page
                Case Keys.Home : r = mFixedRows
                Case Keys.End : r = Rows - 1
                Case Else : Return
            End Select
            r = Math.Max(mFixedRows, Math.Min(r, Rows - 1))
            c = Math.Max(mFixedCols, Math.Min(c, mCols - 1))
            mRow = r
            ' A key always collapses the selection to the new cell, even with Shift held, whereas
            ' MSFlexGrid extends the selection with Shift and the arrow keys.
            mRowSel = r
            If mSelectionMode = SelectionModeSettings.flexSelectionByRow Then
                mCol = mFixedCols
                mColSel = mCols - 1
            Else
                mCol = c
                mColSel = c
            End If
            If mShowV Then
                If r < mTopRow Then
                    mVScroll.Value = r
                ElseIf r >= mTopRow + mVScroll.LargeChange Then
                    mVScroll.Value = Math.Min(r - mVScroll.LargeChange + 1, Math.Max(mVScroll.Maximum - mVScroll.LargeChange + 1, mVScroll.Minimum))
                End If
            End If
            If mShowH AndAlso mSelectionMode <> SelectionModeSettings.flexSelectionByRow Then
                If c < mLeftCol Then
                    mHScroll.Value = c
                ElseIf c >= mLeftCol + mHScroll.LargeChange Then
                    mHScroll.Value = Math.Min(c - mHScroll.LargeChange + 1, Math.Max(mHScroll.Maximum - mHScroll.LargeChange + 1, mHScroll.Minimum))
                End If
            End If
            Invalidate()
            e.Handled = True
        End Sub

    End Class

    ' The grid the forms declare: the indexed properties of the base plus their accessor-method forms.
    Public Class VB6MSFlexGrid
        Inherits VB6MSFlexGridBase

        Public Function get_TextMatrix(r As Integer, c As Integer) As String
            Return TextMatrix(r, c)
        End Function

        Public Sub set_TextMatrix(r As Integer, c As Integer, value As String)
            TextMatrix(r, c) = value
        End Sub

        Public Function get_ColWidth(c As Integer) As Integer
            Return ColWidth(c)
        End Function

        Public Sub set_ColWidth(c As Integer, value As Integer)
            ColWidth(c) = value
        End Sub

        Public Sub set_ColAlignment(c As Integer, value As AlignmentSettings)
            ColAlignment(c) = value
        End Sub

        Public Sub set_FixedAlignment(c As Integer, value As AlignmentSettings)
            FixedAlignment(c) = value
        End Sub

    End Class

End Namespace
