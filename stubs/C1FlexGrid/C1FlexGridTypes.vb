' Stand-in for the ComponentOne grid C1.Win.C1FlexGrid: the enums, event arguments, cell ranges,
' cell styles and their collection (with the designer's "Name{Key:Value;...}" strings), rows,
' columns and the grid printer. Own code written from the program's callers; only what they use.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Global.C1.Win.C1FlexGrid

    Public Enum AllowMergingEnum
        None = 0
        Free = 1
        RestrictRows = 2
        RestrictCols = 3
        RestrictAll = 4
        FixedOnly = 5
        Spill = 6
    End Enum
    Public Enum AllowResizingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum
    Public Enum AllowSortingEnum
        None = 0
        SingleColumn = 1
        MoveDown = 2
        MoveUp = 3
    End Enum
    Public Enum AllowDraggingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum
    Public Enum HighLightEnum
        Never = 0
        Always = 1
        WithFocus = 2
    End Enum
    Public Enum FocusRectEnum
        None = 0
        Light = 1
        Heavy = 2
        Solid = 3
        Raised = 4
        Inset = 5
    End Enum
    Public Enum SelectionModeEnum
        [Default] = 0
        Cell = 1
        CellRange = 2
        Row = 3
        RowRange = 4
        Column = 5
        ColumnRange = 6
        ListBox = 7
    End Enum
    Public Enum TextAlignEnum
        LeftTop = 0
        LeftCenter = 1
        LeftBottom = 2
        CenterTop = 3
        CenterCenter = 4
        CenterBottom = 5
        RightTop = 6
        RightCenter = 7
        RightBottom = 8
        GeneralTop = 9
        GeneralCenter = 10
        GeneralBottom = 11
    End Enum
    Public Enum BorderStyleEnum
        None = 0
        Flat = 1
        [Double] = 2
        Raised = 3
        Inset = 4
        Groove = 5
        Fillet = 6
        Dotted = 7
    End Enum
    Friend Enum BorderDirEnum
        Both = 0
        Horizontal = 1
        Vertical = 2
    End Enum
    <Flags()> Public Enum SortFlags
        None = 0
        Ascending = 1
        Descending = 2
        IgnoreCase = 4
    End Enum
    <Flags()> Public Enum ClearFlags
        Content = 1
        Style = 2
        UserData = 4
        All = 7
    End Enum
    <Flags()> Public Enum PrintGridFlags
        None = 0
        FitToPageWidth = 1
        FitToPage = 2
        ShowPreviewDialog = 4
        ShowPageSetupDialog = 8
        ShowPrintDialog = 16
    End Enum

    Public Class RangeEventArgs
        Inherits EventArgs
        Public ReadOnly OldRange As CellRange
        Public ReadOnly NewRange As CellRange
        Public Cancel As Boolean
        Public Sub New(ByVal oldRange As CellRange, ByVal newRange As CellRange)
            Me.OldRange = oldRange
            Me.NewRange = newRange
        End Sub
    End Class

    Public Class RowColEventArgs
        Inherits EventArgs
        Public ReadOnly Row As Integer
        Public ReadOnly Col As Integer
        Public Cancel As Boolean
        Public Sub New(ByVal row As Integer, ByVal col As Integer)
            Me.Row = row
            Me.Col = col
        End Sub
    End Class

    Public Class BeforeMouseDownEventArgs
        Inherits EventArgs
        Public ReadOnly Button As MouseButtons
        Public ReadOnly Clicks As Integer
        Public ReadOnly X As Integer
        Public ReadOnly Y As Integer
        Public Cancel As Boolean
        Public Sub New(ByVal e As MouseEventArgs)
            Button = e.Button : Clicks = e.Clicks : X = e.X : Y = e.Y
        End Sub
    End Class

    Public Delegate Sub RangeEventHandler(ByVal sender As Object, ByVal e As RangeEventArgs)
    Public Delegate Sub RowColEventHandler(ByVal sender As Object, ByVal e As RowColEventArgs)
    Public Delegate Sub BeforeMouseDownEventHandler(ByVal sender As Object, ByVal e As BeforeMouseDownEventArgs)

    ''' <summary>A block of cells: r1/c1 is where it starts (the cursor), r2/c2 where it ends.</summary>
    Public Structure CellRange
        Public r1 As Integer
        Public c1 As Integer
        Public r2 As Integer
        Public c2 As Integer
        Friend Grid As C1FlexGrid

        Friend Sub New(ByVal grid As C1FlexGrid, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
            Me.Grid = grid : r1 = row1 : c1 = col1 : r2 = row2 : c2 = col2
        End Sub
        Public ReadOnly Property TopRow() As Integer
            Get
                Return Math.Min(r1, r2)
            End Get
        End Property
        Public ReadOnly Property BottomRow() As Integer
            Get
                Return Math.Max(r1, r2)
            End Get
        End Property
        Public ReadOnly Property LeftCol() As Integer
            Get
                Return Math.Min(c1, c2)
            End Get
        End Property
        Public ReadOnly Property RightCol() As Integer
            Get
                Return Math.Max(c1, c2)
            End Get
        End Property
        Public ReadOnly Property IsSingleCell() As Boolean
            Get
                Return r1 = r2 AndAlso c1 = c2
            End Get
        End Property
        Friend Function Contains(ByVal row As Integer, ByVal col As Integer) As Boolean
            Return row >= TopRow AndAlso row <= BottomRow AndAlso col >= LeftCol AndAlso col <= RightCol
        End Function
        ''' <summary>The style of the range's first cell; setting it gives every cell of the range that style.</summary>
        Public Property Style() As CellStyle
            Get
                Return Grid.GetCellStyle(TopRow, LeftCol)
            End Get
            Set(ByVal value As CellStyle)
                For r As Integer = TopRow To BottomRow
                    For c As Integer = LeftCol To RightCol
                        Grid.SetCellStyle(r, c, value)
                    Next
                Next
            End Set
        End Property
        ''' <summary>
        ''' A style whose settings go to every cell of the range; each cell keeps what its own
        ''' style already set and takes the new setting on top.
        ''' </summary>
        Public ReadOnly Property StyleNew() As CellStyle
            Get
                Dim s As New CellStyle(Nothing, Grid)
                s.Range = Me
                Return s
            End Get
        End Property
    End Structure

    ''' <summary>Border of a cell style; writes go into the owning style.</summary>
    Public Class CellBorder
        Private ReadOnly _owner As CellStyle
        Friend Sub New(ByVal owner As CellStyle)
            _owner = owner
        End Sub
        ''' <summary>
        ''' ComponentOne's CellBorder also has a Direction property. This stub has none, so a
        ''' Direction read by CellStyle.ParseDef into the "Border.Direction" key cannot be read or
        ''' changed through the border.
        ''' </summary>
        Public Property Style() As BorderStyleEnum
            Get
                Return CType(_owner.GetV("Border.Style", BorderStyleEnum.Flat), BorderStyleEnum)
            End Get
            Set(ByVal value As BorderStyleEnum)
                _owner.SetV("Border.Style", value)
            End Set
        End Property
        Public Property Width() As Integer
            Get
                Return CInt(_owner.GetV("Border.Width", 1))
            End Get
            Set(ByVal value As Integer)
                _owner.SetV("Border.Width", value)
            End Set
        End Property
        Public Property Color() As Color
            Get
                Return CType(_owner.GetV("Border.Color", SystemColors.ControlDark), Color)
            End Get
            Set(ByVal value As Color)
                _owner.SetV("Border.Color", value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A cell style. It keeps only what was set on it; what it does not set comes from the
    ''' grid's Normal style when read, and from the layers below when a cell is drawn.
    ''' </summary>
    Public Class CellStyle
        Friend ReadOnly Props As New Dictionary(Of String, Object)
        Friend Grid As C1FlexGrid
        Friend Range As Nullable(Of CellRange)
        Friend Parent As CellStyle
        Private _name As String
        Private _border As CellBorder

        Friend Sub New(ByVal name As String, ByVal grid As C1FlexGrid)
            _name = name
            Me.Grid = grid
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return _name
            End Get
        End Property

        Friend Function GetV(ByVal key As String, ByVal dflt As Object) As Object
            Dim v As Object = Nothing
            If Props.TryGetValue(key, v) Then Return v
            If Parent IsNot Nothing Then Return Parent.GetV(key, dflt)
            Return dflt
        End Function

        Friend Sub SetV(ByVal key As String, ByVal value As Object)
            Props(key) = value
            If Range.HasValue AndAlso Grid IsNot Nothing Then
                Grid.ApplyToRange(Range.Value, key, value)
            ElseIf Grid IsNot Nothing Then
                Grid.Invalidate()
            End If
        End Sub

        Friend Function Clone(ByVal grid As C1FlexGrid) As CellStyle
            Dim s As New CellStyle(Nothing, grid)
            s.Parent = Parent
            For Each kv As KeyValuePair(Of String, Object) In Props
                s.Props(kv.Key) = kv.Value
            Next
            Return s
        End Function

        Public Property BackColor() As Color
            Get
                Return CType(GetV("BackColor", If(Grid Is Nothing, SystemColors.Window, Grid.BackColor)), Color)
            End Get
            Set(ByVal value As Color)
                SetV("BackColor", value)
            End Set
        End Property
        Public Property ForeColor() As Color
            Get
                Return CType(GetV("ForeColor", If(Grid Is Nothing, SystemColors.WindowText, Grid.ForeColor)), Color)
            End Get
            Set(ByVal value As Color)
                SetV("ForeColor", value)
            End Set
        End Property
        Public Property Font() As Font
            Get
                Return CType(GetV("Font", If(Grid Is Nothing, Control.DefaultFont, Grid.Font)), Font)
            End Get
            Set(ByVal value As Font)
                SetV("Font", value)
            End Set
        End Property
        Public Property TextAlign() As TextAlignEnum
            Get
                Return CType(GetV("TextAlign", TextAlignEnum.GeneralCenter), TextAlignEnum)
            End Get
            Set(ByVal value As TextAlignEnum)
                SetV("TextAlign", value)
            End Set
        End Property
        Public ReadOnly Property Border() As CellBorder
            Get
                If _border Is Nothing Then _border = New CellBorder(Me)
                Return _border
            End Get
        End Property

        ''' <summary>Reads "Key:Value;Key:Value;" as the designer writes it.</summary>
        Friend Sub ParseDef(ByVal def As String)
            For Each part As String In def.Split(";"c)
                Dim i As Integer = part.IndexOf(":"c)
                If i <= 0 Then Continue For
                Dim key As String = part.Substring(0, i).Trim()
                Dim v As String = part.Substring(i + 1).Trim()
                Select Case key
                    Case "BackColor", "ForeColor" : Props(key) = ParseColor(v)
                    Case "Font" : Props(key) = ParseFont(v)
                    Case "TextAlign" : Props(key) = [Enum].Parse(GetType(TextAlignEnum), v)
                    Case "Border"
                        Dim p() As String = v.Split(","c)
                        If p.Length > 0 Then Props("Border.Style") = [Enum].Parse(GetType(BorderStyleEnum), p(0).Trim())
                        If p.Length > 1 Then Props("Border.Width") = Integer.Parse(p(1).Trim())
                        If p.Length > 2 Then Props("Border.Color") = ParseColor(p(2))
                        If p.Length > 3 Then Props("Border.Direction") = [Enum].Parse(GetType(BorderDirEnum), p(3).Trim())
                End Select
            Next
        End Sub

        Friend Shared Function ParseColor(ByVal v As String) As Color
            Return ColorTranslator.FromHtml(v.Trim())
        End Function

        Friend Shared Function ParseFont(ByVal v As String) As Font
            ' "Microsoft Sans Serif, 8.25pt[, style=Bold]"
            Dim p() As String = v.Split(","c)
            Dim size As Single = 8.25F
            Dim fs As FontStyle = FontStyle.Regular
            If p.Length > 1 Then size = Single.Parse(p(1).Trim().Replace("pt", ""), Globalization.CultureInfo.InvariantCulture)
            For i As Integer = 2 To p.Length - 1
                Dim s As String = p(i).Trim()
                If s.StartsWith("style=") Then fs = fs Or CType([Enum].Parse(GetType(FontStyle), s.Substring(6)), FontStyle)
            Next
            Return New Font(p(0).Trim(), size, fs)
        End Function
    End Class

    ''' <summary>The grid's styles by name: the built-in ones (Normal, Fixed, ...) and those added.</summary>
    Public Class CellStyleCollection
        Private ReadOnly _styles As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _builtIn As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private _grid As C1FlexGrid
        Private Shared ReadOnly BuiltInNames() As String = {"Normal", "Fixed", "Highlight", "Focus", "Search", "Frozen", "EmptyArea"}

        Public Sub New()
            Me.New(Nothing)
        End Sub

        ''' <summary>Builds the styles from the designer's text: "Name{Key:Value;...}" separated by tabs.</summary>
        Public Sub New(ByVal def As String)
            For Each n As String In BuiltInNames
                _styles(n) = New CellStyle(n, Nothing)
            Next
            Dim normal As CellStyle = _styles("Normal")
            For Each n As String In BuiltInNames
                If n <> "Normal" Then _styles(n).Parent = normal
            Next
            With _styles("Fixed")
                .Props("BackColor") = SystemColors.Control
                .Props("ForeColor") = SystemColors.ControlText
            End With
            With _styles("Highlight")
                .Props("BackColor") = SystemColors.Highlight
                .Props("ForeColor") = SystemColors.HighlightText
            End With
            _styles("EmptyArea").Props("BackColor") = SystemColors.AppWorkspace
            If def IsNot Nothing Then
                For Each item As String In def.Split(ControlChars.Tab)
                    Dim b As Integer = item.IndexOf("{"c)
                    If b <= 0 Then Continue For
                    Dim n As String = item.Substring(0, b).Trim()
                    Dim body As String = item.Substring(b + 1).TrimEnd("}"c, " "c)
                    Dim s As CellStyle = Nothing
                    If Not _styles.TryGetValue(n, s) Then
                        s = New CellStyle(n, Nothing)
                        s.Parent = normal
                        _styles(n) = s
                    End If
                    s.ParseDef(body)
                Next
            End If
            For Each kv As KeyValuePair(Of String, CellStyle) In _styles
                _builtIn(kv.Key) = kv.Key
            Next
        End Sub

        Friend Sub Attach(ByVal grid As C1FlexGrid)
            _grid = grid
            For Each s As CellStyle In _styles.Values
                s.Grid = grid
            Next
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As CellStyle
            Get
                Dim s As CellStyle = Nothing
                _styles.TryGetValue(name, s)
                Return s
            End Get
        End Property

        ''' <summary>Adds a new style under this name; a style of the same name is replaced.</summary>
        Public Function Add(ByVal name As String) As CellStyle
            Dim s As New CellStyle(name, _grid)
            s.Parent = Normal
            _styles(name) = s
            Return s
        End Function

        ''' <summary>Removes the added styles, also from the rows, columns and cells they are
        ''' assigned to; the built-in ones stay.</summary>
        Public Sub Clear()
            Dim added As New List(Of String)
            For Each n As String In _styles.Keys
                If Not _builtIn.ContainsKey(n) Then added.Add(n)
            Next
            For Each n As String In added
                _styles.Remove(n)
            Next
            If _grid Is Nothing Then Return
            Dim stay As New HashSet(Of CellStyle)(_styles.Values)
            For Each r As Row In _grid.Rows.Items
                If r.Style IsNot Nothing AndAlso Not stay.Contains(r.Style) Then r.Style = Nothing
                For c As Integer = 0 To r.CellStyles.Count - 1
                    If r.CellStyles(c) IsNot Nothing AndAlso Not stay.Contains(r.CellStyles(c)) Then r.CellStyles(c) = Nothing
                Next
            Next
            For Each c As Column In _grid.Cols.Items
                If c.Style IsNot Nothing AndAlso Not stay.Contains(c.Style) Then c.Style = Nothing
            Next
            _grid.Invalidate()
        End Sub

        Public ReadOnly Property Normal() As CellStyle
            Get
                Return _styles("Normal")
            End Get
        End Property
        Public ReadOnly Property Fixed() As CellStyle
            Get
                Return _styles("Fixed")
            End Get
        End Property
        Public ReadOnly Property Highlight() As CellStyle
            Get
                Return _styles("Highlight")
            End Get
        End Property
        Public ReadOnly Property Focus() As CellStyle
            Get
                Return _styles("Focus")
            End Get
        End Property
        Public ReadOnly Property Frozen() As CellStyle
            Get
                Return _styles("Frozen")
            End Get
        End Property
        Public ReadOnly Property EmptyArea() As CellStyle
            Get
                Return _styles("EmptyArea")
            End Get
        End Property
    End Class

    ''' <summary>What rows and columns share.</summary>
    Public Class RowCol
        Friend Grid As C1FlexGrid
        Friend Size As Integer = -1
        Private _visible As Boolean = True
        Private _style As CellStyle
        Private _comboList As String
        Public AllowEditing As Boolean = True
        Public AllowMerging As Boolean
        Public AllowResizing As Boolean = True
        Public AllowSorting As Boolean = True
        Public DataType As Type
        Public Format As String
        Friend TextAlign As Nullable(Of TextAlignEnum)
        Friend TextAlignFixed As Nullable(Of TextAlignEnum)

        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                If Grid IsNot Nothing Then Grid.LayoutChanged()
            End Set
        End Property
        Public Property Style() As CellStyle
            Get
                Return _style
            End Get
            Set(ByVal value As CellStyle)
                _style = value
                If Grid IsNot Nothing Then Grid.Invalidate()
            End Set
        End Property
        ''' <summary>Choices "a|b|c" that the cell editor offers as a drop-down list.</summary>
        Public Property ComboList() As String
            Get
                Return _comboList
            End Get
            Set(ByVal value As String)
                _comboList = value
            End Set
        End Property

        Friend Sub ParseDef(ByVal def As String)
            For Each part As String In def.Split(";"c)
                Dim i As Integer = part.IndexOf(":"c)
                If i <= 0 Then Continue For
                Dim key As String = part.Substring(0, i).Trim()
                Dim v As String = part.Substring(i + 1).Trim()
                Select Case key
                    Case "Width", "Height" : Size = Integer.Parse(v)
                    Case "Visible" : _visible = Boolean.Parse(v)
                    Case "AllowEditing" : AllowEditing = Boolean.Parse(v)
                    Case "AllowMerging" : AllowMerging = Boolean.Parse(v)
                    Case "AllowResizing" : AllowResizing = Boolean.Parse(v)
                    Case "AllowSorting" : AllowSorting = Boolean.Parse(v)
                    Case "DataType" : DataType = Type.GetType(v)
                    Case "Format" : Format = v.Trim(""""c)
                    Case "TextAlign" : TextAlign = CType([Enum].Parse(GetType(TextAlignEnum), v), TextAlignEnum)
                    Case "TextAlignFixed" : TextAlignFixed = CType([Enum].Parse(GetType(TextAlignEnum), v), TextAlignEnum)
                    Case "ComboList" : _comboList = v
                End Select
            Next
        End Sub
    End Class

    Public Class Row
        Inherits RowCol
        Friend Data As New List(Of Object)
        Friend CellStyles As New List(Of CellStyle)

        ''' <summary>The row's height; a row without its own height gives the grid's default.</summary>
        Public Property Height() As Integer
            Get
                If Size < 0 AndAlso Grid IsNot Nothing Then Return Grid.DefaultRowHeight
                Return Size
            End Get
            Set(ByVal value As Integer)
                Size = value
                If Grid IsNot Nothing Then Grid.LayoutChanged()
            End Set
        End Property

        Friend Function GetCell(ByVal col As Integer) As Object
            If col < Data.Count Then Return Data(col)
            Return Nothing
        End Function
        Friend Sub SetCell(ByVal col As Integer, ByVal value As Object)
            While Data.Count <= col : Data.Add(Nothing) : End While
            Data(col) = value
        End Sub
        Friend Function GetStyle(ByVal col As Integer) As CellStyle
            If col < CellStyles.Count Then Return CellStyles(col)
            Return Nothing
        End Function
        Friend Sub SetStyle(ByVal col As Integer, ByVal value As CellStyle)
            While CellStyles.Count <= col : CellStyles.Add(Nothing) : End While
            CellStyles(col) = value
        End Sub
    End Class

    Public Class Column
        Inherits RowCol
        ''' <summary>The column's width; a column without its own width gives the default width.</summary>
        Public Property Width() As Integer
            Get
                If Size < 0 AndAlso Grid IsNot Nothing Then Return Grid.DefaultColWidth
                Return Size
            End Get
            Set(ByVal value As Integer)
                Size = value
                If Grid IsNot Nothing Then Grid.LayoutChanged()
            End Set
        End Property
    End Class

    ''' <summary>Rows or columns: Count, Fixed, Frozen and the items.</summary>
    Public MustInherit Class RowColCollection(Of T As {RowCol, New})
        Friend ReadOnly Items As New List(Of T)
        Friend Grid As C1FlexGrid
        Private _fixed As Integer = 1
        Private _frozen As Integer
        Public MinSize As Integer
        Public MaxSize As Integer
        Friend DefaultSize As Integer = -1

        Public Property Count() As Integer
            Get
                Return Items.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then value = 0
                While Items.Count > value : Items.RemoveAt(Items.Count - 1) : End While
                While Items.Count < value
                    Dim it As New T()
                    it.Grid = Grid
                    Items.Add(it)
                End While
                If Grid IsNot Nothing Then Grid.CountChanged()
            End Set
        End Property
        Public Property Fixed() As Integer
            Get
                Return _fixed
            End Get
            Set(ByVal value As Integer)
                _fixed = Math.Max(0, value)
                If Grid IsNot Nothing Then Grid.CountChanged()
            End Set
        End Property
        Public Property Frozen() As Integer
            Get
                Return _frozen
            End Get
            Set(ByVal value As Integer)
                _frozen = Math.Max(0, value)
                If Grid IsNot Nothing Then Grid.LayoutChanged()
            End Set
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return Items(index)
            End Get
        End Property
        Friend Sub Attach(ByVal grid As C1FlexGrid)
            Me.Grid = grid
            For Each it As T In Items
                it.Grid = grid
            Next
        End Sub
    End Class

    Public Class RowCollection
        Inherits RowColCollection(Of Row)
    End Class

    Public Class ColumnCollection
        Inherits RowColCollection(Of Column)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' As the designer builds it: count, fixed, frozen, min and max width, default width, and
        ''' "index{Key:Value;...}" per column separated by tabs.
        ''' </summary>
        Public Sub New(ByVal count As Integer, ByVal fixed As Integer, ByVal frozen As Integer, ByVal minSize As Integer, ByVal maxSize As Integer, ByVal defaultSize As Integer, ByVal def As String)
            Me.Count = count
            Me.Fixed = fixed
            Me.Frozen = frozen
            Me.MinSize = minSize
            Me.MaxSize = maxSize
            Me.DefaultSize = defaultSize
            If def Is Nothing Then Return
            For Each item As String In def.Split(ControlChars.Tab)
                Dim b As Integer = item.IndexOf("{"c)
                If b <= 0 Then Continue For
                Dim i As Integer = Integer.Parse(item.Substring(0, b).Trim())
                If i < Items.Count Then Items(i).ParseDef(item.Substring(b + 1).TrimEnd("}"c, " "c))
            Next
        End Sub
    End Class

    ''' <summary>The tree settings the designer writes; the program shows no tree.</summary>
    Public Class GridTree
        Public LineColor As Color = Color.Gray
        Public NodeImageCollapsed As Image
        Public NodeImageExpanded As Image
    End Class

    ''' <summary>
    ''' Prints the grid's cells through System.Drawing.Printing: header above, footer below, the
    ''' fixed rows repeated on every page, the columns scaled down to the page width if wider.
    ''' </summary>
    Public Class GridPrinter
        Private ReadOnly _grid As C1FlexGrid
        Private _doc As PrintDocument
        Public HeaderFont As Font
        Public FooterFont As Font
        Public Header As String
        Public Footer As String
        Private _nextRow As Integer
        Private _page As Integer

        Friend Sub New(ByVal grid As C1FlexGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property PrintDocument() As PrintDocument
            Get
                If _doc Is Nothing Then
                    _doc = New PrintDocument()
                    AddHandler _doc.BeginPrint, AddressOf OnBeginPrint
                    AddHandler _doc.PrintPage, AddressOf OnPrintPage
                End If
                Return _doc
            End Get
        End Property

        Private Sub OnBeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
            _nextRow = _grid.Rows.Fixed
            _page = 0
        End Sub

        Private Sub OnPrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim g As Graphics = e.Graphics
            If Not PrintDocument.PrintController.IsPreview Then
                ' 1/100 inch as points: Mono's printer graphics misplaces text in its Display unit.
                g.PageUnit = GraphicsUnit.Point
                g.ScaleTransform(0.72F, 0.72F)
            End If
            ' the page from its settings: Mono's PageBounds and MarginBounds are wrong in landscape
            Dim ps As PageSettings = e.PageSettings
            Dim pw As Integer = If(ps.Landscape, ps.PaperSize.Height, ps.PaperSize.Width)
            Dim ph As Integer = If(ps.Landscape, ps.PaperSize.Width, ps.PaperSize.Height)
            Dim area As New Rectangle(ps.Margins.Left, ps.Margins.Top, pw - ps.Margins.Left - ps.Margins.Right, ph - ps.Margins.Top - ps.Margins.Bottom)
            Dim y As Single = area.Top
            _page += 1
            Dim sf As New StringFormat(StringFormatFlags.NoWrap)
            ' header and footer in the top and bottom margins, to the page's right edge; the grid
            ' fills the margin bounds
            Dim breite As Single = pw - area.Left
            ' The header, and the footer below, are drawn as one plain string, so tab characters
            ' and "{0}" or "{1}" stay in the text as written. In the ComponentOne grid, tabs split
            ' a header or footer into left, centre and right parts, and those placeholders become
            ' the page number and the page count.
            If Not String.IsNullOrEmpty(Header) Then
                g.DrawString(Header, If(HeaderFont, _grid.Font), Brushes.Black, New RectangleF(area.Left, 0, breite, area.Top), sf)
            End If
            Dim ff As Font = If(FooterFont, _grid.Font)
            Dim bottom As Single = area.Bottom

            ' columns: widths, scaled to fit the page width when wider
            Dim total As Integer = 0
            For c As Integer = 0 To _grid.Cols.Count - 1
                total += _grid.ColWidth(c)
            Next
            Dim scale As Single = 1
            ' This shrinking runs on every print, whatever flags Print was given.
            If total > area.Width AndAlso total > 0 Then scale = CSng(area.Width / total)
            Dim state As Drawing2D.GraphicsState = g.Save()
            g.TranslateTransform(area.Left, y)
            g.ScaleTransform(scale, scale)
            Dim avail As Single = (bottom - y) / scale
            Dim yy As Integer = 0
            For r As Integer = 0 To _grid.Rows.Fixed - 1
                yy += PrintRow(g, r, yy, 0)
            Next
            Dim firstRow As Integer = _nextRow
            While _nextRow < _grid.Rows.Count
                Dim h As Integer = _grid.RowHeight(_nextRow)
                If _nextRow > firstRow AndAlso yy + h > avail Then Exit While
                yy += PrintRow(g, _nextRow, yy, firstRow)
                _nextRow += 1
            End While
            g.Restore(state)
            If Not String.IsNullOrEmpty(Footer) Then
                g.DrawString(Footer, ff, Brushes.Black, New RectangleF(area.Left, bottom, breite, ps.Margins.Bottom), sf)
            End If
            e.HasMorePages = _nextRow < _grid.Rows.Count
        End Sub

        ''' <summary>Draws one row; a merged cell is drawn once, from its first row on this page, over all its rows.</summary>
        Private Function PrintRow(ByVal g As Graphics, ByVal r As Integer, ByVal y As Integer, ByVal firstRow As Integer) As Integer
            Dim h As Integer = _grid.RowHeight(r)
            If h <= 0 Then Return 0
            Dim x As Integer = 0
            For c As Integer = 0 To _grid.Cols.Count - 1
                Dim w As Integer = _grid.ColWidth(c)
                If w <= 0 Then Continue For
                Dim mr As CellRange = _grid.MergedRange(r, c)
                If mr.r1 >= firstRow AndAlso mr.r1 < r Then x += w : Continue For
                Dim mh As Integer = 0
                For rr As Integer = r To mr.r2
                    mh += _grid.RowHeight(rr)
                Next
                _grid.DrawCell(g, New Rectangle(x, y, w, mh), r, c, True)
                x += w
            Next
            Return h
        End Function

        ''' <summary>
        ''' Print reads only ShowPageSetupDialog, ShowPreviewDialog and ShowPrintDialog, and ignores
        ''' FitToPageWidth and FitToPage. In the ComponentOne grid, a grid wider than the page
        ''' prints at actual size over more pages unless one of those fit flags is set.
        ''' </summary>
        Friend Sub Print(ByVal docName As String, ByVal flags As PrintGridFlags, ByVal headerText As String, ByVal footerText As String)
            Dim doc As PrintDocument = PrintDocument
            doc.DocumentName = docName
            Header = headerText
            Footer = footerText
            If (flags And PrintGridFlags.ShowPageSetupDialog) <> 0 Then
                Using d As New PageSetupDialog()
                    d.Document = doc
                    If d.ShowDialog() <> DialogResult.OK Then Return
                End Using
            End If
            If (flags And PrintGridFlags.ShowPreviewDialog) <> 0 Then
                Using d As New PrintPreviewDialog()
                    d.Document = doc
                    d.ShowDialog()
                End Using
            ElseIf (flags And PrintGridFlags.ShowPrintDialog) <> 0 Then
                Using d As New PrintDialog()
                    d.Document = doc
                    d.UseEXDialog = True
                    If d.ShowDialog() = DialogResult.OK Then doc.Print()
                End Using
            Else
                doc.Print()
            End If
        End Sub
    End Class

End Namespace
