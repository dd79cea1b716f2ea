' Stand-in for the ComponentOne grid C1.Win.C1FlexGrid.C1FlexGrid: a control that holds cells,
' draws them with their styles (fixed and frozen rows and columns, merged cells, selection,
' highlight, focus), scrolls, selects with mouse and keys, edits a cell in place (text box,
' drop-down list for a ComboList, check box for Boolean columns), raises the events the program
' handles, sorts, clears and prints. Own code written from the program's callers; only what they use.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.C1.Win.C1FlexGrid

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Public Event BeforeEdit As RowColEventHandler
        Public Event AfterEdit As RowColEventHandler
        Public Event BeforeRowColChange As RangeEventHandler
        Public Event AfterRowColChange As RangeEventHandler
        Public Event RowColChange As EventHandler
        Public Event BeforeSelChange As RangeEventHandler
        Public Event AfterSelChange As RangeEventHandler
        Public Event SelChange As EventHandler
        Public Event LeaveCell As EventHandler
        Public Event BeforeMouseDown As BeforeMouseDownEventHandler

        Private ReadOnly _rows As New RowCollection()
        Private _cols As New ColumnCollection()
        Private _styles As New CellStyleCollection()
        Private _row As Integer = -1, _col As Integer = -1, _rowSel As Integer = -1, _colSel As Integer = -1
        Private _mouseRow As Integer = -1, _mouseCol As Integer = -1
        Private _scrollX As Integer, _scrollY As Integer
        Private ReadOnly _hsb As New HScrollBar()
        Private ReadOnly _vsb As New VScrollBar()
        Private _editor As Control
        Private _editRow As Integer = -1, _editCol As Integer = -1
        Private _dragging As Boolean
        Private _resizeCol As Integer = -1
        Private _printer As GridPrinter
        Private _scrollBars As ScrollBars = ScrollBars.Both

        Public AllowEditing As Boolean = True
        ' Kept as the designer sets them; the program sorts in code and shows no sort glyphs, and
        ' nothing here sorts on a header click, drags columns or sizes them by content.
        Public AllowSorting As AllowSortingEnum = AllowSortingEnum.SingleColumn
        Public AllowResizing As AllowResizingEnum = AllowResizingEnum.Columns
        Public AllowDragging As AllowDraggingEnum = AllowDraggingEnum.Columns
        Public AutoResize As Boolean = True
        Public ShowSort As Boolean = True
        ''' <summary>
        ''' ScrollTrack is never read. The bars' ValueChanged fires while the thumb is dragged, so
        ''' this stub always scrolls along with the thumb. In the ComponentOne grid, ScrollTrack set
        ''' to False makes the grid wait until the thumb is released.
        ''' </summary>
        Public ScrollTrack As Boolean = True
        Public ReadOnly Tree As New GridTree()
        Private _allowMerging As AllowMergingEnum = AllowMergingEnum.None
        Private _highLight As HighLightEnum = HighLightEnum.Always
        Private _focusRect As FocusRectEnum = FocusRectEnum.Light
        Private _selectionMode As SelectionModeEnum = SelectionModeEnum.Default
        Private _extendLastCol As Boolean

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or _
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            _rows.Attach(Me) : _cols.Attach(Me) : _styles.Attach(Me)
            _rows.Count = 50
            _cols.Count = 10
            _hsb.Visible = False : _vsb.Visible = False
            _hsb.TabStop = False : _vsb.TabStop = False
            AddHandler _hsb.ValueChanged, AddressOf OnScrollBar
            AddHandler _vsb.ValueChanged, AddressOf OnScrollBar
            Controls.Add(_hsb) : Controls.Add(_vsb)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            LayoutChanged()
        End Sub

#Region "Properties"
        Public ReadOnly Property Rows() As RowCollection
            Get
                Return _rows
            End Get
        End Property
        Public Property Cols() As ColumnCollection
            Get
                Return _cols
            End Get
            Set(ByVal value As ColumnCollection)
                _cols = value : _cols.Attach(Me) : _col = -1 : _colSel = -1 : CountChanged() ' cursor to the first scrollable column
            End Set
        End Property
        Public Property Styles() As CellStyleCollection
            Get
                Return _styles
            End Get
            Set(ByVal value As CellStyleCollection)
                _styles = value : _styles.Attach(Me) : Invalidate()
            End Set
        End Property
        Public Property AllowMerging() As AllowMergingEnum
            Get
                Return _allowMerging
            End Get
            Set(ByVal value As AllowMergingEnum)
                _allowMerging = value : Invalidate()
            End Set
        End Property
        Public Property HighLight() As HighLightEnum
            Get
                Return _highLight
            End Get
            Set(ByVal value As HighLightEnum)
                _highLight = value : Invalidate()
            End Set
        End Property
        Public Property FocusRect() As FocusRectEnum
            Get
                Return _focusRect
            End Get
            Set(ByVal value As FocusRectEnum)
                _focusRect = value : Invalidate()
            End Set
        End Property
        Public Property SelectionMode() As SelectionModeEnum
            Get
                Return _selectionMode
            End Get
            Set(ByVal value As SelectionModeEnum)
                _selectionMode = value : Invalidate()
            End Set
        End Property
        Public Property ExtendLastCol() As Boolean
            Get
                Return _extendLastCol
            End Get
            Set(ByVal value As Boolean)
                _extendLastCol = value : LayoutChanged()
            End Set
        End Property
        Public Property ScrollBars() As ScrollBars
            Get
                Return _scrollBars
            End Get
            Set(ByVal value As ScrollBars)
                _scrollBars = value : LayoutChanged()
            End Set
        End Property

        Public ReadOnly Property MouseRow() As Integer
            Get
                Return _mouseRow
            End Get
        End Property
        Public ReadOnly Property MouseCol() As Integer
            Get
                Return _mouseCol
            End Get
        End Property

        ''' <summary>The cursor's row; setting it moves the cursor and raises the change events.</summary>
        Public Property Row() As Integer
            Get
                Return _row
            End Get
            Set(ByVal value As Integer)
                MoveTo(value, _col, value, _col)
            End Set
        End Property
        Public Property Col() As Integer
            Get
                Return _col
            End Get
            Set(ByVal value As Integer)
                MoveTo(_row, value, _row, value)
            End Set
        End Property
        Public ReadOnly Property Selection() As CellRange
            Get
                Return New CellRange(Me, _row, _col, _rowSel, _colSel)
            End Get
        End Property

        Public ReadOnly Property PrintParameters() As GridPrinter
            Get
                If _printer Is Nothing Then _printer = New GridPrinter(Me)
                Return _printer
            End Get
        End Property
#End Region

#Region "Data"
        Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Return GetData(row, col)
            End Get
            Set(ByVal value As Object)
                SetData(row, col, value)
            End Set
        End Property

        Public Function GetData(ByVal row As Integer, ByVal col As Integer) As Object
            CheckCell(row, col)
            Return _rows(row).GetCell(col)
        End Function

        ''' <summary>Stores the value, as the column's DataType where it converts, else as given.</summary>
        Public Sub SetData(ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
            CheckCell(row, col)
            Dim ok As Boolean
            ' fixed cells (headers) hold any value; the column's DataType applies to the scrollable cells
            Dim v As Object = If(row < _rows.Fixed OrElse col < _cols.Fixed, value, Coerce(value, _cols(col).DataType, ok))
            _rows(row).SetCell(col, If(ok, v, value))
            Invalidate()
        End Sub

        ''' <summary>The cell's value as it is shown.</summary>
        Public Function GetDataDisplay(ByVal row As Integer, ByVal col As Integer) As String
            Dim v As Object = GetData(row, col)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            Dim fmt As String = _cols(col).Format
            If TypeOf v Is Date AndAlso String.IsNullOrEmpty(fmt) AndAlso CDate(v).TimeOfDay = TimeSpan.Zero Then fmt = "d"
            If Not String.IsNullOrEmpty(fmt) AndAlso TypeOf v Is IFormattable Then
                Return DirectCast(v, IFormattable).ToString(fmt, Globalization.CultureInfo.CurrentCulture)
            End If
            Return Convert.ToString(v, Globalization.CultureInfo.CurrentCulture)
        End Function

        Private Shared Function Coerce(ByVal value As Object, ByVal t As Type, ByRef ok As Boolean) As Object
            ok = True
            If t Is Nothing OrElse value Is Nothing OrElse TypeOf value Is DBNull OrElse t.IsInstanceOfType(value) Then Return value
            If TypeOf value Is String AndAlso CStr(value).Trim() = "" AndAlso t IsNot GetType(String) Then Return Nothing
            Try
                Return Microsoft.VisualBasic.CompilerServices.Conversions.ChangeType(value, t)
            Catch ex As Exception
                ok = False
                Return value
            End Try
        End Function

        Private Sub CheckCell(ByVal row As Integer, ByVal col As Integer)
            If row < 0 OrElse row >= _rows.Count Then Throw New ArgumentOutOfRangeException("row", row, "Zeile außerhalb des Gitters")
            If col < 0 OrElse col >= _cols.Count Then Throw New ArgumentOutOfRangeException("col", col, "Spalte außerhalb des Gitters")
        End Sub

        Public Function GetCellRange(ByVal row As Integer, ByVal col As Integer) As CellRange
            Return New CellRange(Me, row, col, row, col)
        End Function
        Public Function GetCellRange(ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer) As CellRange
            Return New CellRange(Me, r1, c1, r2, c2)
        End Function

        Public Sub SetCellStyle(ByVal row As Integer, ByVal col As Integer, ByVal style As CellStyle)
            CheckCell(row, col)
            _rows(row).SetStyle(col, style)
            Invalidate()
        End Sub

        ''' <summary>
        ''' The cell's own style; for a cell without one, the style it is drawn with (its row's or
        ''' column's style, else the grid's Fixed, Frozen or Normal style).
        ''' </summary>
        Public Function GetCellStyle(ByVal row As Integer, ByVal col As Integer) As CellStyle
            CheckCell(row, col)
            Dim s As CellStyle = _rows(row).GetStyle(col)
            If s Is Nothing Then s = _rows(row).Style
            If s Is Nothing Then s = _cols(col).Style
            If s Is Nothing Then s = BaseStyle(row, col)
            Return s
        End Function

        Private Function BaseStyle(ByVal row As Integer, ByVal col As Integer) As CellStyle
            If row < _rows.Fixed OrElse col < _cols.Fixed Then Return _styles.Fixed
            If row < _rows.Fixed + _rows.Frozen OrElse col < _cols.Fixed + _cols.Frozen Then Return _styles.Frozen
            Return _styles.Normal
        End Function

        ''' <summary>Sets one style setting on every cell of a range (CellRange.StyleNew).</summary>
        Friend Sub ApplyToRange(ByVal rg As CellRange, ByVal key As String, ByVal value As Object)
            Dim copies As New Dictionary(Of CellStyle, CellStyle)
            For r As Integer = Math.Max(0, rg.TopRow) To Math.Min(_rows.Count - 1, rg.BottomRow)
                For c As Integer = Math.Max(0, rg.LeftCol) To Math.Min(_cols.Count - 1, rg.RightCol)
                    Dim own As CellStyle = _rows(r).GetStyle(c)
                    Dim ns As CellStyle = Nothing
                    If own Is Nothing Then
                        ns = New CellStyle(Nothing, Me)
                        ns.Parent = _styles.Normal
                    ElseIf Not copies.TryGetValue(own, ns) Then
                        ns = own.Clone(Me)
                        copies(own) = ns
                    End If
                    ns.Props(key) = value
                    _rows(r).SetStyle(c, ns)
                Next
            Next
            Invalidate()
        End Sub

        Public Overloads Sub Clear()
            Clear(ClearFlags.All, 0, 0, _rows.Count - 1, _cols.Count - 1)
        End Sub
        Public Overloads Sub Clear(ByVal flags As ClearFlags)
            Clear(flags, 0, 0, _rows.Count - 1, _cols.Count - 1)
        End Sub
        Public Overloads Sub Clear(ByVal flags As ClearFlags, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            FinishEditing(False)
            For r As Integer = Math.Max(0, Math.Min(r1, r2)) To Math.Min(_rows.Count - 1, Math.Max(r1, r2))
                For c As Integer = Math.Max(0, Math.Min(c1, c2)) To Math.Min(_cols.Count - 1, Math.Max(c1, c2))
                    If (flags And ClearFlags.Content) <> 0 AndAlso c < _rows(r).Data.Count Then _rows(r).Data(c) = Nothing
                    If (flags And ClearFlags.Style) <> 0 AndAlso c < _rows(r).CellStyles.Count Then _rows(r).CellStyles(c) = Nothing
                Next
            Next
            Invalidate()
        End Sub

        ''' <summary>
        ''' Sorts the scrollable rows by a column (rows move with their data and styles; equal
        ''' keys keep their order; empty cells come first). SortFlags.None leaves the order.
        ''' </summary>
        Public Sub Sort(ByVal flags As SortFlags, ByVal col As Integer)
            If (flags And (SortFlags.Ascending Or SortFlags.Descending)) = 0 Then Return
            FinishEditing(True)
            Dim first As Integer = _rows.Fixed
            If first >= _rows.Count Then Return
            Dim part As List(Of Row) = _rows.Items.GetRange(first, _rows.Count - first)
            Dim desc As Boolean = (flags And SortFlags.Descending) <> 0
            Dim ignoreCase As Boolean = (flags And SortFlags.IgnoreCase) <> 0
            Dim keyed As New List(Of KeyValuePair(Of Integer, Row))
            For i As Integer = 0 To part.Count - 1
                keyed.Add(New KeyValuePair(Of Integer, Row)(i, part(i)))
            Next
            keyed.Sort(Function(a As KeyValuePair(Of Integer, Row), b As KeyValuePair(Of Integer, Row)) As Integer
                           Dim res As Integer = CompareCells(a.Value.GetCell(col), b.Value.GetCell(col), ignoreCase)
                           If desc Then res = -res
                           If res = 0 Then res = a.Key.CompareTo(b.Key)
                           Return res
                       End Function)
            For i As Integer = 0 To keyed.Count - 1
                _rows.Items(first + i) = keyed(i).Value
            Next
            Invalidate()
        End Sub

        Private Shared Function CompareCells(ByVal a As Object, ByVal b As Object, ByVal ignoreCase As Boolean) As Integer
            Dim ea As Boolean = a Is Nothing OrElse TypeOf a Is DBNull OrElse Convert.ToString(a) = ""
            Dim eb As Boolean = b Is Nothing OrElse TypeOf b Is DBNull OrElse Convert.ToString(b) = ""
            If ea OrElse eb Then Return If(ea, 0, 1) - If(eb, 0, 1)
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return DirectCast(a, IComparable).CompareTo(b)
            If IsNumeric(a) AndAlso IsNumeric(b) AndAlso Not TypeOf a Is String AndAlso Not TypeOf b Is String Then Return CDbl(a).CompareTo(CDbl(b))
            Return String.Compare(Convert.ToString(a), Convert.ToString(b), ignoreCase, Globalization.CultureInfo.CurrentCulture)
        End Function
#End Region

#Region "Cursor and selection"
        Public Overloads Sub [Select](ByVal row As Integer, ByVal col As Integer)
            MoveTo(row, col, row, col)
        End Sub
        Public Overloads Sub [Select](ByVal row As Integer, ByVal col As Integer, ByVal rowSel As Integer, ByVal colSel As Integer)
            MoveTo(row, col, rowSel, colSel)
        End Sub

        ''' <summary>
        ''' Moves cursor and selection. Order of events: BeforeRowColChange, BeforeSelChange (both
        ''' can cancel), LeaveCell (Row/Col still the old cell), then RowColChange, SelChange,
        ''' AfterRowColChange, AfterSelChange.
        ''' </summary>
        Private Sub MoveTo(ByVal row As Integer, ByVal col As Integer, ByVal rowSel As Integer, ByVal colSel As Integer)
            row = Clamp(row, _rows.Count) : rowSel = Clamp(rowSel, _rows.Count)
            col = Clamp(col, _cols.Count) : colSel = Clamp(colSel, _cols.Count)
            If _selectionMode = SelectionModeEnum.Cell OrElse _selectionMode = SelectionModeEnum.Row OrElse _selectionMode = SelectionModeEnum.Column Then
                rowSel = row : colSel = col
            End If
            If row = _row AndAlso col = _col AndAlso rowSel = _rowSel AndAlso colSel = _colSel Then Return
            FinishEditing(True)
            Dim cursorMoves As Boolean = row <> _row OrElse col <> _col
            If Not cursorMoves AndAlso rowSel = _rowSel AndAlso colSel = _colSel Then Return
            Dim oldCursor As New CellRange(Me, _row, _col, _row, _col)
            Dim newCursor As New CellRange(Me, row, col, row, col)
            Dim oldSel As CellRange = Selection
            Dim newSel As New CellRange(Me, row, col, rowSel, colSel)
            If cursorMoves Then
                Dim e As New RangeEventArgs(oldCursor, newCursor)
                RaiseEvent BeforeRowColChange(Me, e)
                If e.Cancel Then Return
            End If
            Dim es As New RangeEventArgs(oldSel, newSel)
            RaiseEvent BeforeSelChange(Me, es)
            If es.Cancel Then Return
            If cursorMoves Then RaiseEvent LeaveCell(Me, EventArgs.Empty)
            _row = row : _col = col : _rowSel = rowSel : _colSel = colSel
            ShowCell(rowSel, colSel)
            Invalidate()
            If cursorMoves Then RaiseEvent RowColChange(Me, EventArgs.Empty)
            RaiseEvent SelChange(Me, EventArgs.Empty)
            If cursorMoves Then RaiseEvent AfterRowColChange(Me, New RangeEventArgs(oldCursor, newCursor))
            RaiseEvent AfterSelChange(Me, New RangeEventArgs(oldSel, newSel))
        End Sub

        Private Shared Function Clamp(ByVal v As Integer, ByVal count As Integer) As Integer
            If v < -1 Then Return -1
            If v >= count Then Return count - 1
            Return v
        End Function

        ''' <summary>After a change of counts: keeps cursor and selection inside the grid.</summary>
        Friend Sub CountChanged()
            If _row >= _rows.Count OrElse (_row < 0 AndAlso _rows.Count > _rows.Fixed) Then _row = If(_rows.Count > _rows.Fixed, If(_row < 0, _rows.Fixed, _rows.Count - 1), -1)
            If _col >= _cols.Count OrElse (_col < 0 AndAlso _cols.Count > _cols.Fixed) Then _col = If(_cols.Count > _cols.Fixed, If(_col < 0, _cols.Fixed, _cols.Count - 1), -1)
            _rowSel = Math.Min(_rowSel, _rows.Count - 1) : _colSel = Math.Min(_colSel, _cols.Count - 1)
            If _rowSel < 0 Then _rowSel = _row
            If _colSel < 0 Then _colSel = _col
            If _editor IsNot Nothing AndAlso (_editRow >= _rows.Count OrElse _editCol >= _cols.Count) Then FinishEditing(False)
            LayoutChanged()
        End Sub
#End Region

#Region "Layout"
        Private _inLayout As Boolean

        Friend Sub LayoutChanged()
            If _inLayout Then Return
            _inLayout = True
            Try
                UpdateScrollBars()
            Finally
                _inLayout = False
            End Try
            Invalidate()
        End Sub

        Friend ReadOnly Property DefaultRowHeight() As Integer
            Get
                If _rows.DefaultSize > 0 Then Return _rows.DefaultSize
                Return Font.Height + 4
            End Get
        End Property

        Friend Function RowHeight(ByVal r As Integer) As Integer
            Dim it As Row = _rows(r)
            If Not it.Visible Then Return 0
            Return If(it.Size >= 0, it.Size, DefaultRowHeight)
        End Function

        Friend Function ColWidth(ByVal c As Integer) As Integer
            Dim it As Column = _cols(c)
            If Not it.Visible Then Return 0
            Return If(it.Size >= 0, it.Size, DefaultColWidth)
        End Function

        Friend ReadOnly Property DefaultColWidth() As Integer
            Get
                Return If(_cols.DefaultSize > 0, _cols.DefaultSize, 80)
            End Get
        End Property

        Private ReadOnly Property StaticRows() As Integer
            Get
                Return Math.Min(_rows.Count, _rows.Fixed + _rows.Frozen)
            End Get
        End Property
        Private ReadOnly Property StaticCols() As Integer
            Get
                Return Math.Min(_cols.Count, _cols.Fixed + _cols.Frozen)
            End Get
        End Property

        ''' <summary>Left edges of all columns on screen (last entry: right edge of the last column).</summary>
        Private Function ColEdges() As Integer()
            Dim n As Integer = _cols.Count
            Dim x(n) As Integer
            Dim pos As Integer = 0
            Dim lastVisible As Integer = -1
            For c As Integer = 0 To n - 1
                If _cols(c).Visible Then lastVisible = c
            Next
            For c As Integer = 0 To n - 1
                If c = StaticCols Then pos -= _scrollX
                x(c) = pos
                Dim w As Integer = ColWidth(c)
                If _extendLastCol AndAlso c = lastVisible AndAlso pos + w < DataWidth() Then w = DataWidth() - pos
                pos += w
            Next
            x(n) = pos
            Return x
        End Function

        Private Function RowEdges() As Integer()
            Dim n As Integer = _rows.Count
            Dim y(n) As Integer
            Dim pos As Integer = 0
            For r As Integer = 0 To n - 1
                If r = StaticRows Then pos -= _scrollY
                y(r) = pos
                pos += RowHeight(r)
            Next
            y(n) = pos
            Return y
        End Function

        Private Function DataWidth() As Integer
            Return ClientSize.Width - If(_vsb.Visible, _vsb.Width, 0)
        End Function
        Private Function DataHeight() As Integer
            Return ClientSize.Height - If(_hsb.Visible, _hsb.Height, 0)
        End Function

        Private Sub UpdateScrollBars()
            Dim totalW As Integer = 0, staticW As Integer = 0, totalH As Integer = 0, staticH As Integer = 0
            For c As Integer = 0 To _cols.Count - 1
                totalW += ColWidth(c)
                If c < StaticCols Then staticW += ColWidth(c)
            Next
            For r As Integer = 0 To _rows.Count - 1
                totalH += RowHeight(r)
                If r < StaticRows Then staticH += RowHeight(r)
            Next
            Dim allowH As Boolean = _scrollBars = ScrollBars.Horizontal OrElse _scrollBars = ScrollBars.Both
            Dim allowV As Boolean = _scrollBars = ScrollBars.Vertical OrElse _scrollBars = ScrollBars.Both
            Dim needV As Boolean = allowV AndAlso totalH > ClientSize.Height
            Dim needH As Boolean = allowH AndAlso totalW > ClientSize.Width - If(needV, _vsb.Width, 0)
            If needH AndAlso Not needV Then needV = allowV AndAlso totalH > ClientSize.Height - _hsb.Height
            _vsb.Visible = needV : _hsb.Visible = needH
            Dim w As Integer = ClientSize.Width - If(needV, _vsb.Width, 0)
            Dim h As Integer = ClientSize.Height - If(needH, _hsb.Height, 0)
            _vsb.SetBounds(ClientSize.Width - _vsb.Width, 0, _vsb.Width, Math.Max(0, h))
            _hsb.SetBounds(0, ClientSize.Height - _hsb.Height, Math.Max(0, w), _hsb.Height)
            Dim maxY As Integer = Math.Max(0, totalH - h)
            Dim maxX As Integer = Math.Max(0, totalW - w)
            If Not needV Then maxY = 0
            If Not needH Then maxX = 0
            _scrollY = Math.Min(_scrollY, maxY) : _scrollX = Math.Min(_scrollX, maxX)
            SetBar(_vsb, maxY, Math.Max(1, h - staticH), _scrollY)
            SetBar(_hsb, maxX, Math.Max(1, w - staticW), _scrollX)
        End Sub

        Private Shared Sub SetBar(ByVal sb As ScrollBar, ByVal max As Integer, ByVal page As Integer, ByVal value As Integer)
            sb.Minimum = 0
            sb.LargeChange = page
            sb.SmallChange = 20
            sb.Maximum = max + page - 1
            sb.Value = Math.Max(0, Math.Min(value, max))
        End Sub

        Private Sub OnScrollBar(ByVal sender As Object, ByVal e As EventArgs)
            If _inLayout Then Return
            FinishEditing(True)
            _scrollX = _hsb.Value : _scrollY = _vsb.Value
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            LayoutChanged()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            LayoutChanged()
        End Sub

        ''' <summary>Scrolls so that the cell is in view.</summary>
        Private Sub ShowCell(ByVal row As Integer, ByVal col As Integer)
            Dim changed As Boolean = False
            If row >= StaticRows AndAlso row < _rows.Count AndAlso _vsb.Visible Then
                Dim y() As Integer = RowEdges()
                Dim top As Integer = If(StaticRows > 0, y(StaticRows - 1) + RowHeight(StaticRows - 1), 0)
                If y(row) < top Then
                    _scrollY -= top - y(row) : changed = True
                ElseIf y(row) + RowHeight(row) > DataHeight() Then
                    _scrollY += Math.Min(y(row) - top, y(row) + RowHeight(row) - DataHeight()) : changed = True
                End If
            End If
            If col >= StaticCols AndAlso col < _cols.Count AndAlso _hsb.Visible Then
                Dim x() As Integer = ColEdges()
                Dim left As Integer = If(StaticCols > 0, x(StaticCols - 1) + ColWidth(StaticCols - 1), 0)
                If x(col) < left Then
                    _scrollX -= left - x(col) : changed = True
                ElseIf x(col) + ColWidth(col) > DataWidth() Then
                    _scrollX += Math.Min(x(col) - left, x(col) + ColWidth(col) - DataWidth()) : changed = True
                End If
            End If
            If changed Then
                _scrollX = Math.Max(0, _scrollX) : _scrollY = Math.Max(0, _scrollY)
                LayoutChanged()
            End If
        End Sub

        ''' <summary>The cell at a point of the client area, or -1.</summary>
        Private Sub HitTest(ByVal pt As Point, ByRef row As Integer, ByRef col As Integer)
            row = -1 : col = -1
            If pt.X >= DataWidth() OrElse pt.Y >= DataHeight() OrElse pt.X < 0 OrElse pt.Y < 0 Then Return
            Dim y() As Integer = RowEdges()
            Dim x() As Integer = ColEdges()
            Dim staticH As Integer = 0, staticW As Integer = 0
            For r As Integer = 0 To StaticRows - 1 : staticH += RowHeight(r) : Next
            For c As Integer = 0 To StaticCols - 1 : staticW += ColWidth(c) : Next
            For r As Integer = 0 To _rows.Count - 1
                If RowHeight(r) = 0 OrElse (r >= StaticRows AndAlso pt.Y < staticH) Then Continue For
                If pt.Y >= y(r) AndAlso pt.Y < y(r) + RowHeight(r) Then row = r : Exit For
            Next
            For c As Integer = 0 To _cols.Count - 1
                If x(c + 1) - x(c) <= 0 OrElse (c >= StaticCols AndAlso pt.X < staticW) Then Continue For
                If pt.X >= x(c) AndAlso pt.X < x(c + 1) Then col = c : Exit For
            Next
            If row < 0 OrElse col < 0 Then row = -1 : col = -1
        End Sub

        Private Function CellBounds(ByVal row As Integer, ByVal col As Integer) As Rectangle
            Dim y() As Integer = RowEdges()
            Dim x() As Integer = ColEdges()
            Return Rectangle.FromLTRB(x(col), y(row), x(col + 1), y(row) + RowHeight(row))
        End Function
#End Region

#Region "Merging"
        Private Function MergesCol(ByVal row As Integer, ByVal col As Integer) As Boolean
            If _allowMerging = AllowMergingEnum.None OrElse Not _cols(col).AllowMerging Then Return False
            ' Spill merges no equal data cells (it lets long text run into empty neighbours).
            If _allowMerging = AllowMergingEnum.FixedOnly OrElse _allowMerging = AllowMergingEnum.Spill Then Return row < _rows.Fixed
            Return True
        End Function

        ''' <summary>Rows of one column that show the same text merge into one cell.</summary>
        Friend Function MergedRange(ByVal row As Integer, ByVal col As Integer) As CellRange
            ' Merging here runs only down one column, and Rows().AllowMerging is never consulted.
            ' In the ComponentOne grid, a row whose AllowMerging is set can also merge equal
            ' neighbouring cells across its columns; this stub never does that.
            Dim top As Integer = row, bottom As Integer = row
            If MergesCol(row, col) Then
                Dim txt As String = GetDataDisplay(row, col)
                If txt <> "" Then
                    Dim band As Boolean = row < _rows.Fixed
                    While top > 0 AndAlso (top - 1 < _rows.Fixed) = band AndAlso MergesCol(top - 1, col) AndAlso GetDataDisplay(top - 1, col) = txt
                        top -= 1
                    End While
                    While bottom < _rows.Count - 1 AndAlso (bottom + 1 < _rows.Fixed) = band AndAlso MergesCol(bottom + 1, col) AndAlso GetDataDisplay(bottom + 1, col) = txt
                        bottom += 1
                    End While
                End If
            End If
            Return New CellRange(Me, top, col, bottom, col)
        End Function
#End Region

#Region "Painting"
        ''' <summary>Settings of a cell as drawn: Normal, Fixed/Frozen, column, row, cell, highlight, focus.</summary>
        Private Function Compose(ByVal row As Integer, ByVal col As Integer, ByVal selected As Boolean, ByVal focus As Boolean) As Dictionary(Of String, Object)
            Dim d As New Dictionary(Of String, Object)
            d("BackColor") = BackColor : d("ForeColor") = ForeColor : d("Font") = Font
            d("TextAlign") = TextAlignEnum.GeneralCenter
            d("Border.Style") = BorderStyleEnum.Flat : d("Border.Width") = 1
            d("Border.Color") = SystemColors.ControlDark : d("Border.Direction") = BorderDirEnum.Both
            Layer(d, _styles.Normal)
            Dim isFixed As Boolean = row < _rows.Fixed OrElse col < _cols.Fixed
            If isFixed Then
                Layer(d, _styles.Fixed)
            ElseIf row < StaticRows OrElse col < StaticCols Then
                Layer(d, _styles.Frozen)
            End If
            Dim ta As Nullable(Of TextAlignEnum) = If(isFixed, _cols(col).TextAlignFixed, _cols(col).TextAlign)
            If ta.HasValue Then d("TextAlign") = ta.Value
            Layer(d, _cols(col).Style)
            Layer(d, _rows(row).Style)
            Layer(d, _rows(row).GetStyle(col))
            If selected Then Frame(d, _styles.Highlight)
            If focus Then Frame(d, _styles.Focus)
            Return d
        End Function

        Private Shared Sub Layer(ByVal d As Dictionary(Of String, Object), ByVal s As CellStyle)
            If s Is Nothing Then Return
            For Each kv As KeyValuePair(Of String, Object) In s.Props
                d(kv.Key) = kv.Value
            Next
        End Sub

        ''' <summary>Highlight and Focus: their colours and font apply; their border is a frame around the cell.</summary>
        Private Shared Sub Frame(ByVal d As Dictionary(Of String, Object), ByVal s As CellStyle)
            For Each kv As KeyValuePair(Of String, Object) In s.Props
                If kv.Key.StartsWith("Border.") Then
                    d("Frame." & kv.Key.Substring(7)) = kv.Value
                Else
                    d(kv.Key) = kv.Value
                End If
            Next
        End Sub

        Private Function IsSelected(ByVal row As Integer, ByVal col As Integer) As Boolean
            If _row < 0 OrElse _col < 0 OrElse row < _rows.Fixed OrElse col < _cols.Fixed Then Return False
            If _highLight = HighLightEnum.Never OrElse (_highLight = HighLightEnum.WithFocus AndAlso Not ContainsFocus) Then Return False
            Dim sel As CellRange = Selection
            Select Case _selectionMode
                Case SelectionModeEnum.Row, SelectionModeEnum.RowRange, SelectionModeEnum.ListBox
                    Return row >= sel.TopRow AndAlso row <= sel.BottomRow
                Case SelectionModeEnum.Column, SelectionModeEnum.ColumnRange
                    Return col >= sel.LeftCol AndAlso col <= sel.RightCol
            End Select
            Return sel.Contains(row, col)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Using b As New SolidBrush(_styles.EmptyArea.BackColor)
                g.FillRectangle(b, ClientRectangle)
            End Using
            If _rows.Count = 0 OrElse _cols.Count = 0 Then Return
            Dim y() As Integer = RowEdges()
            Dim x() As Integer = ColEdges()
            Dim painted As New HashSet(Of Long)
            ' scrolling part first, then the fixed and frozen parts over it
            For pass As Integer = 0 To 3
                Dim rowsStatic As Boolean = pass >= 2
                Dim colsStatic As Boolean = pass = 1 OrElse pass = 3
                Dim state As Drawing2D.GraphicsState = g.Save()
                g.SetClip(New Rectangle(0, 0, DataWidth(), DataHeight()))
                For r As Integer = 0 To _rows.Count - 1
                    If (r < StaticRows) <> rowsStatic OrElse RowHeight(r) = 0 Then Continue For
                    If y(r) > DataHeight() OrElse y(r) + RowHeight(r) < 0 Then Continue For
                    For c As Integer = 0 To _cols.Count - 1
                        If (c < StaticCols) <> colsStatic OrElse x(c + 1) - x(c) <= 0 Then Continue For
                        If x(c) > DataWidth() OrElse x(c + 1) < 0 Then Continue For
                        Dim mr As CellRange = MergedRange(r, c)
                        Dim key As Long = CLng(mr.r1) * 100000L + c
                        If painted.Contains(key) Then Continue For
                        painted.Add(key)
                        Dim rc As Rectangle = Rectangle.FromLTRB(x(c), y(mr.r1), x(c + 1), y(mr.r2) + RowHeight(mr.r2))
                        DrawCell(g, rc, mr.r1, c, False, mr)
                    Next
                Next
                g.Restore(state)
            Next
        End Sub

        Friend Sub DrawCell(ByVal g As Graphics, ByVal rc As Rectangle, ByVal row As Integer, ByVal col As Integer, ByVal printing As Boolean)
            DrawCell(g, rc, row, col, printing, New CellRange(Me, row, col, row, col))
        End Sub

        Private Sub DrawCell(ByVal g As Graphics, ByVal rc As Rectangle, ByVal row As Integer, ByVal col As Integer, ByVal printing As Boolean, ByVal mr As CellRange)
            Dim isCursor As Boolean = Not printing AndAlso _row >= mr.r1 AndAlso _row <= mr.r2 AndAlso _col = col
            Dim selected As Boolean = Not printing AndAlso (IsSelected(row, col) OrElse (isCursor AndAlso IsSelected(_row, col)))
            ' without a focus rectangle the cursor cell is painted with the Highlight style only
            Dim d As Dictionary(Of String, Object) = Compose(row, col, selected, isCursor AndAlso row >= _rows.Fixed AndAlso col >= _cols.Fixed AndAlso _focusRect <> FocusRectEnum.None)
            Using b As New SolidBrush(CType(d("BackColor"), Color))
                g.FillRectangle(b, rc)
            End Using
            Dim dt As Type = _cols(col).DataType
            Dim v As Object = _rows(row).GetCell(col)
            If dt Is GetType(Boolean) AndAlso row >= _rows.Fixed AndAlso Not (TypeOf v Is String) Then
                Dim s As Integer = Math.Min(13, Math.Min(rc.Width, rc.Height) - 2)
                If s > 4 Then
                    Dim chk As Boolean = v IsNot Nothing AndAlso Not TypeOf v Is DBNull AndAlso CBool(v)
                    ControlPaint.DrawCheckBox(g, rc.Left + (rc.Width - s) \ 2, rc.Top + (rc.Height - s) \ 2, s, s, If(chk, ButtonState.Checked Or ButtonState.Flat, ButtonState.Flat))
                End If
            Else
                Dim txt As String = GetDataDisplay(row, col)
                If txt <> "" Then
                    Dim ta As TextAlignEnum = CType(d("TextAlign"), TextAlignEnum)
                    Using sf As StringFormat = MakeFormat(ta, v)
                        Using b As New SolidBrush(CType(d("ForeColor"), Color))
                            ' DrawString clips the text to this rectangle because no NoClip flag
                            ' is set. Long text is cut at the cell's edge even with AllowMerging
                            ' Spill, whereas the ComponentOne grid lets it run into empty
                            ' neighbouring cells.
                            Dim tr As New RectangleF(rc.Left + 2, rc.Top + 1, rc.Width - 4, rc.Height - 2)
                            g.DrawString(txt, CType(d("Font"), Font), b, tr, sf)
                        End Using
                    End Using
                End If
            End If
            DrawBorder(g, rc, d)
            If d.ContainsKey("Frame.Width") Then
                Dim w As Integer = CInt(d("Frame.Width"))
                If w > 0 AndAlso CType(d("Frame.Style"), BorderStyleEnum) <> BorderStyleEnum.None Then
                    w = Math.Min(w, Math.Max(1, Math.Min(rc.Width, rc.Height) \ 4))
                    Using p As New Pen(CType(d("Frame.Color"), Color), w)
                        p.Alignment = Drawing2D.PenAlignment.Inset
                        g.DrawRectangle(p, rc.Left, rc.Top, rc.Width - 1, rc.Height - 1)
                    End Using
                End If
            End If
            If isCursor AndAlso Focused AndAlso _focusRect <> FocusRectEnum.None AndAlso row >= _rows.Fixed Then
                Dim fr As New Rectangle(rc.Left + 1, rc.Top + 1, rc.Width - 3, rc.Height - 3)
                If _focusRect = FocusRectEnum.Light Then
                    ControlPaint.DrawFocusRectangle(g, fr)
                Else
                    Using p As New Pen(SystemColors.WindowText, If(_focusRect = FocusRectEnum.Heavy, 2, 1))
                        g.DrawRectangle(p, fr)
                    End Using
                End If
            End If
        End Sub

        Private Shared Function MakeFormat(ByVal ta As TextAlignEnum, ByVal v As Object) As StringFormat
            Dim sf As New StringFormat(StringFormatFlags.NoWrap)
            sf.Trimming = StringTrimming.None
            Dim h As Integer = CInt(ta) \ 3, vpos As Integer = CInt(ta) Mod 3
            If h = 3 Then h = If(v IsNot Nothing AndAlso Not TypeOf v Is String AndAlso IsNumeric(v), 2, 0)
            sf.Alignment = CType(h, StringAlignment)
            sf.LineAlignment = CType(vpos, StringAlignment)
            Return sf
        End Function

        Private Shared Sub DrawBorder(ByVal g As Graphics, ByVal rc As Rectangle, ByVal d As Dictionary(Of String, Object))
            Dim st As BorderStyleEnum = CType(d("Border.Style"), BorderStyleEnum)
            Dim w As Integer = CInt(d("Border.Width"))
            If st = BorderStyleEnum.None OrElse w <= 0 Then Return
            Select Case st
                Case BorderStyleEnum.Groove
                    ControlPaint.DrawBorder3D(g, rc, Border3DStyle.Etched)
                Case BorderStyleEnum.Raised
                    ControlPaint.DrawBorder3D(g, rc, Border3DStyle.RaisedInner)
                Case BorderStyleEnum.Inset
                    ControlPaint.DrawBorder3D(g, rc, Border3DStyle.SunkenOuter)
                Case Else
                    Dim dir As BorderDirEnum = CType(d("Border.Direction"), BorderDirEnum)
                    Using p As New Pen(CType(d("Border.Color"), Color), w)
                        If st = BorderStyleEnum.Dotted Then p.DashStyle = Drawing2D.DashStyle.Dot
                        Dim o As Single = w / 2.0F
                        If dir <> BorderDirEnum.Horizontal Then g.DrawLine(p, rc.Right - o, rc.Top, rc.Right - o, rc.Bottom)
                        If dir <> BorderDirEnum.Vertical Then g.DrawLine(p, rc.Left, rc.Bottom - o, rc.Right, rc.Bottom - o)
                    End Using
            End Select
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

#Region "Mouse and keys"
        ''' <summary>In a fixed row, the column whose right edge is under the mouse when it may be resized, else -1.</summary>
        Private Function ResizeColAt(ByVal pt As Point) As Integer
            If AllowResizing <> AllowResizingEnum.Columns AndAlso AllowResizing <> AllowResizingEnum.Both Then Return -1
            If _mouseRow < 0 OrElse _mouseRow >= _rows.Fixed Then Return -1
            Dim x() As Integer = ColEdges()
            For c As Integer = 0 To _cols.Count - 1
                If x(c + 1) > x(c) AndAlso Math.Abs(pt.X - x(c + 1)) <= 3 AndAlso _cols(c).AllowResizing Then Return c
            Next
            Return -1
        End Function

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            HitTest(e.Location, _mouseRow, _mouseCol)
            If _resizeCol >= 0 Then
                _cols(_resizeCol).Width = Math.Max(4, e.X - ColEdges()(_resizeCol))
            Else
                Cursor = If(ResizeColAt(e.Location) >= 0, Cursors.VSplit, Cursors.Default)
            End If
            If _dragging AndAlso e.Button = MouseButtons.Left AndAlso _mouseRow >= _rows.Fixed AndAlso _mouseCol >= _cols.Fixed Then
                If _mouseRow <> _rowSel OrElse _mouseCol <> _colSel Then MoveTo(_row, _col, _mouseRow, _mouseCol)
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            _mouseRow = -1 : _mouseCol = -1
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            HitTest(e.Location, _mouseRow, _mouseCol)
            Dim be As New BeforeMouseDownEventArgs(e)
            RaiseEvent BeforeMouseDown(Me, be)
            If Not be.Cancel Then
                If _editor IsNot Nothing Then FinishEditing(True)
                If CanFocus AndAlso Not Focused Then Focus()
                If e.Button = MouseButtons.Left Then _resizeCol = ResizeColAt(e.Location)
                If e.Button = MouseButtons.Left AndAlso _resizeCol < 0 AndAlso _mouseRow >= 0 AndAlso _mouseCol >= 0 Then
                    Dim r As Integer = _mouseRow, c As Integer = _mouseCol
                    If r >= _rows.Fixed AndAlso c >= _cols.Fixed Then
                        Dim wasCursor As Boolean = r = _row AndAlso c = _col
                        If (ModifierKeys And Keys.Shift) <> 0 AndAlso _row >= 0 Then
                            MoveTo(_row, _col, r, c)
                        Else
                            MoveTo(r, c, r, c)
                        End If
                        _dragging = True
                        If _row = r AndAlso _col = c Then
                            If _cols(c).DataType Is GetType(Boolean) Then
                                ToggleCheck(r, c)
                            ElseIf wasCursor AndAlso Not String.IsNullOrEmpty(_cols(c).ComboList) AndAlso CanEdit(r, c) Then
                                StartEditing(r, c)
                            End If
                        End If
                    ElseIf r < _rows.Fixed AndAlso c >= _cols.Fixed AndAlso _rows.Count > _rows.Fixed _
                           AndAlso _selectionMode = SelectionModeEnum.Default AndAlso AllowSorting = AllowSortingEnum.None Then
                        ' Default mode without sorting: a click on a column header selects the whole column.
                        MoveTo(_rows.Fixed, c, _rows.Count - 1, c)
                    End If
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            _dragging = False : _resizeCol = -1
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            If _editor Is Nothing AndAlso _row >= _rows.Fixed AndAlso _col >= _cols.Fixed AndAlso _row = _mouseRow AndAlso _col = _mouseCol _
               AndAlso _cols(_col).DataType IsNot GetType(Boolean) AndAlso CanEdit(_row, _col) Then StartEditing(_row, _col)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If _vsb.Visible Then
                FinishEditing(True)
                _scrollY = Math.Max(0, _scrollY - (e.Delta \ 120) * 3 * DefaultRowHeight)
                LayoutChanged()
            End If
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown, Keys.Enter
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse _row < 0 OrElse _col < 0 Then Return
            Dim r As Integer = If(e.Shift, _rowSel, _row), c As Integer = If(e.Shift, _colSel, _col)
            Select Case e.KeyCode
                Case Keys.Up : r = NextVisibleRow(r, -1)
                Case Keys.Down : r = NextVisibleRow(r, 1)
                Case Keys.Left : c = NextVisibleCol(c, -1)
                Case Keys.Right : c = NextVisibleCol(c, 1)
                Case Keys.Home : c = NextVisibleCol(_cols.Fixed - 1, 1)
                Case Keys.End : c = NextVisibleCol(_cols.Count, -1)
                Case Keys.PageUp : r = NextVisibleRow(r, -Math.Max(1, DataHeight() \ DefaultRowHeight - 1))
                Case Keys.PageDown : r = NextVisibleRow(r, Math.Max(1, DataHeight() \ DefaultRowHeight - 1))
                ' In this stub, Enter opens the editor just as F2 does and leaves the cursor where
                ' it is. The ComponentOne grid's default Enter action moves the cursor down one
                ' row instead.
                Case Keys.F2, Keys.Enter
                    If _cols(_col).DataType IsNot GetType(Boolean) AndAlso CanEdit(_row, _col) Then StartEditing(_row, _col)
                    e.Handled = True : Return
                Case Keys.Space
                    If _cols(_col).DataType Is GetType(Boolean) Then ToggleCheck(_row, _col) : e.Handled = True
                    Return
                Case Else
                    Return
            End Select
            e.Handled = True
            If e.Shift Then MoveTo(_row, _col, r, c) Else MoveTo(r, c, r, c)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse _editor IsNot Nothing OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = " "c AndAlso _col >= 0 AndAlso _cols(_col).DataType Is GetType(Boolean) Then Return
            If CanEdit(_row, _col) AndAlso StartEditing(_row, _col) Then
                Dim tb As TextBox = TryCast(_editor, TextBox)
                If tb IsNot Nothing Then
                    tb.Text = e.KeyChar.ToString()
                    tb.SelectionStart = tb.Text.Length
                End If
                e.Handled = True
            End If
        End Sub

        Private Function NextVisibleRow(ByVal r As Integer, ByVal delta As Integer) As Integer
            Dim stepDir As Integer = Math.Sign(delta)
            Dim result As Integer = r
            Dim n As Integer = r
            For i As Integer = 1 To Math.Abs(delta)
                Do
                    n += stepDir
                Loop While n >= _rows.Fixed AndAlso n < _rows.Count AndAlso Not _rows(n).Visible
                If n < _rows.Fixed OrElse n >= _rows.Count Then Exit For
                result = n
            Next
            Return result
        End Function

        Private Function NextVisibleCol(ByVal c As Integer, ByVal delta As Integer) As Integer
            Dim n As Integer = c
            Do
                n += delta
            Loop While n >= _cols.Fixed AndAlso n < _cols.Count AndAlso Not _cols(n).Visible
            If n < _cols.Fixed OrElse n >= _cols.Count Then Return c
            Return n
        End Function
#End Region

#Region "Editing"
        Private Function CanEdit(ByVal row As Integer, ByVal col As Integer) As Boolean
            Return AllowEditing AndAlso row >= _rows.Fixed AndAlso col >= _cols.Fixed AndAlso row < _rows.Count AndAlso col < _cols.Count _
                   AndAlso _cols(col).AllowEditing AndAlso _rows(row).AllowEditing
        End Function

        Private Sub ToggleCheck(ByVal row As Integer, ByVal col As Integer)
            If Not CanEdit(row, col) Then Return
            Dim e As New RowColEventArgs(row, col)
            RaiseEvent BeforeEdit(Me, e)
            If e.Cancel Then Return
            Dim v As Object = GetData(row, col)
            Dim chk As Boolean = v IsNot Nothing AndAlso Not TypeOf v Is DBNull AndAlso Not (TypeOf v Is String AndAlso CStr(v) = "") AndAlso CBool(v)
            SetData(row, col, Not chk)
            RaiseEvent AfterEdit(Me, New RowColEventArgs(row, col))
        End Sub

        ''' <summary>Moves the cursor to the cell and opens its editor, also where AllowEditing is off (the user's own
        ''' keys and clicks ask CanEdit first); False when the cursor cannot reach the cell or the grid is not
        ''' shown (a hidden grid shows no editor).</summary>
        Public Function StartEditing(ByVal row As Integer, ByVal col As Integer) As Boolean
            FinishEditing(True)
            If row <> _row OrElse col <> _col Then [Select](row, col)
            If row <> _row OrElse col <> _col Then Return False
            If _cols(col).DataType Is GetType(Boolean) OrElse Not Visible Then Return False
            Dim e As New RowColEventArgs(row, col)
            RaiseEvent BeforeEdit(Me, e)
            If e.Cancel OrElse row <> _row OrElse col <> _col Then Return False
            ShowCell(row, col)
            Dim rc As Rectangle = CellBounds(row, col)
            Dim d As Dictionary(Of String, Object) = Compose(row, col, False, False)
            Dim list As String = _cols(col).ComboList
            If Not String.IsNullOrEmpty(list) Then
                Dim cb As New ComboBox()
                cb.DropDownStyle = If(list.StartsWith("|"), ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                cb.Items.AddRange(list.TrimStart("|"c).Split("|"c))
                cb.Text = GetDataDisplay(row, col)
                cb.SelectedIndex = cb.Items.IndexOf(GetDataDisplay(row, col))
                AddHandler cb.SelectionChangeCommitted, Sub(o As Object, a As EventArgs) DeferFinish(CType(o, Control), True)
                _editor = cb
            Else
                Dim tb As New TextBox()
                tb.BorderStyle = Windows.Forms.BorderStyle.None
                tb.Multiline = GetDataDisplay(row, col).Contains(ControlChars.Lf)
                tb.Text = GetDataDisplay(row, col)
                tb.SelectAll()
                _editor = tb
            End If
            _editRow = row : _editCol = col
            _editor.Font = CType(d("Font"), Font)
            _editor.BackColor = CType(d("BackColor"), Color)
            _editor.ForeColor = CType(d("ForeColor"), Color)
            _editor.Bounds = New Rectangle(rc.Left + 1, rc.Top + 1, Math.Max(10, rc.Width - 2), Math.Max(10, rc.Height - 2))
            AddHandler _editor.KeyDown, AddressOf EditorKeyDown
            AddHandler _editor.LostFocus, AddressOf EditorLostFocus
            Controls.Add(_editor)
            _editor.Focus()
            If TypeOf _editor Is ComboBox Then DirectCast(_editor, ComboBox).DroppedDown = True
            Return True
        End Function

        Private Sub EditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Escape
                    e.Handled = True : FinishEditing(False) : Focus()
                ' Enter commits the edit and keeps the cursor on the same cell. With its default
                ' settings, the ComponentOne grid also moves down a row after committing.
                Case Keys.Enter
                    If TypeOf sender Is TextBox AndAlso DirectCast(sender, TextBox).Multiline AndAlso e.Shift Then Return
                    e.Handled = True : e.SuppressKeyPress = True : FinishEditing(True) : Focus()
                Case Keys.Tab
                    e.Handled = True : FinishEditing(True) : Focus() : Col = NextVisibleCol(_col, If(e.Shift, -1, 1))
                Case Keys.Up, Keys.Down
                    If TypeOf sender Is ComboBox Then Return
                    e.Handled = True : FinishEditing(True) : Focus()
                    Row = NextVisibleRow(_row, If(e.KeyCode = Keys.Up, -1, 1))
            End Select
        End Sub

        Private Sub EditorLostFocus(ByVal sender As Object, ByVal e As EventArgs)
            DeferFinish(CType(sender, Control), False)
        End Sub

        ''' <summary>Focus gone or a choice made: the editor closes once its own event is over (an open list stays).</summary>
        Private Sub DeferFinish(ByVal ed As Control, ByVal force As Boolean)
            If ed IsNot _editor OrElse Not IsHandleCreated Then Return
            BeginInvoke(New MethodInvoker(Sub()
                                              Dim cb As ComboBox = TryCast(ed, ComboBox)
                                              If _editor Is ed AndAlso (force OrElse cb Is Nothing OrElse Not cb.DroppedDown) Then FinishEditing(True)
                                          End Sub))
        End Sub

        ''' <summary>Closes the editor; with commit the text goes into the cell as the column's type and AfterEdit follows.</summary>
        Private Sub FinishEditing(ByVal commit As Boolean)
            If _editor Is Nothing Then Return
            Dim ed As Control = _editor
            Dim r As Integer = _editRow, c As Integer = _editCol
            _editor = Nothing : _editRow = -1 : _editCol = -1
            RemoveHandler ed.KeyDown, AddressOf EditorKeyDown
            RemoveHandler ed.LostFocus, AddressOf EditorLostFocus
            Dim txt As String = ed.Text
            Dim hadFocus As Boolean = ed.ContainsFocus
            Controls.Remove(ed)
            ed.Dispose()
            If hadFocus AndAlso CanFocus Then Focus()
            If Not commit OrElse r >= _rows.Count OrElse c >= _cols.Count Then Invalidate() : Return
            If txt = GetDataDisplay(r, c) Then
                Invalidate()
            Else
                Dim ok As Boolean
                Dim v As Object = Coerce(txt, _cols(c).DataType, ok)
                If Not ok Then Beep() : Invalidate() : Return
                _rows(r).SetCell(c, If(TypeOf v Is String AndAlso CStr(v) = "" AndAlso _cols(c).DataType Is Nothing, Nothing, v))
                Invalidate()
            End If
            RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
        End Sub
#End Region

        ''' <summary>Prints (or previews, with the dialog the flags ask for) the grid's cells.</summary>
        Public Sub PrintGrid(ByVal docName As String, ByVal flags As PrintGridFlags, ByVal header As String, ByVal footer As String)
            FinishEditing(True)
            PrintParameters.Print(docName, flags, header, footer)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso _editor IsNot Nothing Then FinishEditing(False)
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
