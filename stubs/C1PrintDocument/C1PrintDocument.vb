' Stand-in for ComponentOne's print document, namespace C1.C1PrintDocument (C1PrintDocument, RenderTable,
' TableBody, C1DocStyle, LineDef, RenderObject, RenderText, RunningTitle, DocumentElementWithRO and the
' enums), written from its callers in Drucken.vb. The document keeps what the program renders: each block
' is laid out at once into bands (one per table row or text block) on pages, in 1/100 inch. The document is
' a System.Drawing.Printing.PrintDocument that draws those pages, with page header and footer on every
' page ([@@PageNo@@] and [@@PageCount@@] replaced), for a PrintPreviewControl and for the printer.
Namespace Global.C1.C1PrintDocument

    ''' <summary>
    ''' Lays out and prints a simple paged document. Styles are merged by PdStyle.Resolve, most
    ''' specific first, and RenderText and RenderTable turn themselves into lists of PdBand of fixed
    ''' height. C1PrintDocument.RenderBlock stacks those bands down the current page and opens a new
    ''' page when a band would pass the body height. StartDoc must come first: it clears the pages
    ''' and lays out the page header and footer once, so changes made to them afterwards are not
    ''' seen. OnPrintPage then draws each laid-out page in turn inside the margin bounds: the header
    ''' bands, the placed bands, then the footer bands.
    ''' </summary>
    Public Enum AlignHorzEnum
        Near
        Center
        Far
        Justify
    End Enum

    Public Enum AlignVertEnum
        Near
        Center
        Far
    End Enum

    ''' <summary>Document: 1/100 inch; Inch; Percent of the page width.</summary>
    Public Enum UnitTypeEnum
        Document
        Inch
        Percent
    End Enum

    Public Class Unit
        Private v As Double
        Friend IsSet As Boolean
        Public Property Type As UnitTypeEnum
        Friend Sub New(ByVal type As UnitTypeEnum)
            Me.Type = type
        End Sub
        Public Property Value As Double
            Get
                Return v
            End Get
            Set(ByVal value As Double)
                v = value
                IsSet = True
            End Set
        End Property
        Friend ReadOnly Property Doc As Single
            Get
                Return CSng(If(Type = UnitTypeEnum.Inch, v * 100, v))
            End Get
        End Property
    End Class

    Public Class LineDef
        Private e As Boolean = True
        Friend IsSet As Boolean
        Public Property Color As Color = Color.Black
        Public Property Width As Double = 1
        Public Sub New()
        End Sub
        Public Sub New(ByVal color As Color, ByVal width As Double)
            Me.Color = color
            Me.Width = width
            Empty = False
        End Sub
        Public Property Empty As Boolean
            Get
                Return e
            End Get
            Set(ByVal value As Boolean)
                e = value
                IsSet = True
            End Set
        End Property
    End Class

    Public Class Borders
        Public Property Left As New LineDef
        Public Property Top As New LineDef
        Public Property Right As New LineDef
        Public Property Bottom As New LineDef
        Public WriteOnly Property AllEmpty As Boolean
            Set(ByVal value As Boolean)
                Left.Empty = value
                Top.Empty = value
                Right.Empty = value
                Bottom.Empty = value
            End Set
        End Property
        Friend ReadOnly Property Sides As LineDef()
            Get
                Return New LineDef() {Left, Top, Right, Bottom}
            End Get
        End Property
    End Class

    ''' <summary>Spacing (outside) or padding (inside); Top, Left, ... and All are in document units.</summary>
    Public Class Spacing
        Public ReadOnly Property LeftUnit As Unit
        Public ReadOnly Property TopUnit As Unit
        Public ReadOnly Property RightUnit As Unit
        Public ReadOnly Property BottomUnit As Unit
        Friend Sub New(ByVal type As UnitTypeEnum)
            LeftUnit = New Unit(type)
            TopUnit = New Unit(type)
            RightUnit = New Unit(type)
            BottomUnit = New Unit(type)
        End Sub
        Friend ReadOnly Property Sides As Unit()
            Get
                Return New Unit() {LeftUnit, TopUnit, RightUnit, BottomUnit}
            End Get
        End Property
        Private Sub SetDoc(ByVal u As Unit, ByVal value As Double)
            u.Type = UnitTypeEnum.Document
            u.Value = value
        End Sub
        Public Property Left As Double
            Get
                Return LeftUnit.Doc
            End Get
            Set(ByVal value As Double)
                SetDoc(LeftUnit, value)
            End Set
        End Property
        Public Property Top As Double
            Get
                Return TopUnit.Doc
            End Get
            Set(ByVal value As Double)
                SetDoc(TopUnit, value)
            End Set
        End Property
        Public WriteOnly Property All As Double
            Set(ByVal value As Double)
                For Each u As Unit In Sides
                    SetDoc(u, value)
                Next
            End Set
        End Property
    End Class

    ''' <summary>A style sets only what is assigned; the rest comes from the less specific styles.</summary>
    Public Class C1DocStyle
        Friend F As Font
        Friend Fore, Back As Color?
        Friend AH As AlignHorzEnum?
        Friend AV As AlignVertEnum?
        Public ReadOnly Property Borders As New Borders
        Public ReadOnly Property BorderTableHorz As New LineDef
        Public ReadOnly Property BorderTableVert As New LineDef
        Public ReadOnly Property Spacing As New Spacing(UnitTypeEnum.Inch)
        Public ReadOnly Property Padding As New Spacing(UnitTypeEnum.Document)
        Public Property AlignChildrenVert As AlignVertEnum

        Public Sub New()
        End Sub
        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub

        Public Property Font As Font
            Get
                Return F
            End Get
            Set(ByVal value As Font)
                F = value
            End Set
        End Property
        Public Property TextColor As Color
            Get
                Return If(Fore, Color.Black)
            End Get
            Set(ByVal value As Color)
                Fore = value
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return If(Back, Color.Empty)
            End Get
            Set(ByVal value As Color)
                Back = value
            End Set
        End Property
        Public Property TextAlignHorz As AlignHorzEnum
            Get
                Return If(AH, AlignHorzEnum.Near)
            End Get
            Set(ByVal value As AlignHorzEnum)
                AH = value
            End Set
        End Property
        Public Property TextAlignVert As AlignVertEnum
            Get
                Return If(AV, AlignVertEnum.Near)
            End Get
            Set(ByVal value As AlignVertEnum)
                AV = value
            End Set
        End Property
    End Class

    ''' <summary>The effective style of one box, resolved from its styles, most specific first.</summary>
    Friend Class PdStyle
        Friend Font As Font = New Font("Arial", 10)
        Friend Fore As Color = Color.Black
        Friend Back As Color = Color.Empty
        Friend AH As AlignHorzEnum
        Friend AV As AlignVertEnum
        Friend B(3) As LineDef            ' left, top, right, bottom; Nothing: no line
        Friend P(3) As Single             ' padding, same order

        ''' <summary>The first nFrame styles also give borders and padding.</summary>
        Friend Shared Function Resolve(ByVal defPad As Single, ByVal nFrame As Integer, ByVal ParamArray styles() As C1DocStyle) As PdStyle
            Dim r As New PdStyle
            Dim f As Font = Nothing
            Dim fore, back As Color?
            Dim ah As AlignHorzEnum?
            Dim av As AlignVertEnum?
            Dim bSet(3), pSet(3) As Boolean
            For i As Integer = 0 To styles.Length - 1
                Dim s As C1DocStyle = styles(i)
                If s Is Nothing Then Continue For
                If f Is Nothing Then f = s.F
                If Not fore.HasValue Then fore = s.Fore
                If Not back.HasValue Then back = s.Back
                If Not ah.HasValue Then ah = s.AH
                If Not av.HasValue Then av = s.AV
                If i >= nFrame Then Continue For
                Dim sides() As LineDef = s.Borders.Sides
                Dim pads() As Unit = s.Padding.Sides
                For k As Integer = 0 To 3
                    If Not bSet(k) AndAlso sides(k).IsSet Then
                        bSet(k) = True
                        r.B(k) = If(sides(k).Empty, Nothing, sides(k))
                    End If
                    If Not pSet(k) AndAlso pads(k).IsSet Then
                        pSet(k) = True
                        r.P(k) = pads(k).Doc
                    End If
                Next
            Next
            If f IsNot Nothing Then r.Font = f
            r.Fore = If(fore, Color.Black)
            r.Back = If(back, Color.Empty)
            r.AH = If(ah, AlignHorzEnum.Near)
            r.AV = If(av, AlignVertEnum.Near)
            For k As Integer = 0 To 3
                If Not pSet(k) Then r.P(k) = defPad
            Next
            Return r
        End Function
    End Class

    ''' <summary>A laid-out piece of a page: its height and how it draws itself at (x, y).</summary>
    Friend Class PdBand
        Friend H As Single
        Friend Draw As Action(Of Graphics, Single, Single)
        Friend Text As String
        Friend Sub New(ByVal h As Single, ByVal text As String, ByVal draw As Action(Of Graphics, Single, Single))
            Me.H = h
            Me.Text = text
            Me.Draw = draw
        End Sub
    End Class

    Friend NotInheritable Class PdPaint
        Private Shared g0 As Graphics

        ''' <summary>Height of the text wrapped to width w, in 1/100 inch; empty text keeps one line.</summary>
        Friend Shared Function TextHeight(ByVal text As String, ByVal f As Font, ByVal w As Single) As Single
            If g0 Is Nothing Then
                g0 = Graphics.FromImage(New Bitmap(1, 1))
                g0.PageUnit = GraphicsUnit.Inch
                g0.PageScale = 0.01F
            End If
            If String.IsNullOrEmpty(text) Then text = " "
            Return g0.MeasureString(text, f, CInt(Math.Max(w, 1))).Height + 1
        End Function

        Friend Shared Sub Box(ByVal g As Graphics, ByVal doc As C1PrintDocument, ByVal text As String, ByVal s As PdStyle, ByVal r As RectangleF)
            If Not s.Back.IsEmpty Then
                Using br As New SolidBrush(s.Back)
                    g.FillRectangle(br, r)
                End Using
            End If
            If Not String.IsNullOrEmpty(text) Then
                ' AlignHorzEnum.Justify maps to StringAlignment.Near here, so justified text is
                ' drawn left-aligned, while ComponentOne's print document spreads justified lines
                ' to the full width.
                Dim al() As StringAlignment = {StringAlignment.Near, StringAlignment.Center, StringAlignment.Far, StringAlignment.Near}
                ' Mono's printer graphics has an empty clip: clipped text would not be printed.
                Using sf As New StringFormat(StringFormatFlags.NoClip), br As New SolidBrush(s.Fore)
                    sf.Alignment = al(s.AH)
                    sf.LineAlignment = al(s.AV)
                    Dim t As New RectangleF(r.X + s.P(0), r.Y + s.P(1), r.Width - s.P(0) - s.P(2), r.Height - s.P(1) - s.P(3))
                    g.DrawString(doc.Tags(text), s.Font, br, t, sf)
                End Using
            End If
            Frame(g, s.B, r, True, True)
        End Sub

        ''' <summary>Draws the non-empty sides of b around r (top and bottom only where asked).</summary>
        Friend Shared Sub Frame(ByVal g As Graphics, ByVal b() As LineDef, ByVal r As RectangleF, ByVal top As Boolean, ByVal bottom As Boolean)
            Line(g, b(0), r.Left, r.Top, r.Left, r.Bottom)
            If top Then Line(g, b(1), r.Left, r.Top, r.Right, r.Top)
            Line(g, b(2), r.Right, r.Top, r.Right, r.Bottom)
            If bottom Then Line(g, b(3), r.Left, r.Bottom, r.Right, r.Bottom)
        End Sub

        Friend Shared Sub Line(ByVal g As Graphics, ByVal l As LineDef, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
            If l Is Nothing OrElse l.Empty Then Return
            Using p As New Pen(l.Color, CSng(l.Width))
                g.DrawLine(p, x1, y1, x2, y2)
            End Using
        End Sub
    End Class

    Public MustInherit Class RenderObject
        Friend Doc As C1PrintDocument
        Public Property Style As New C1DocStyle
        Public Property WidthStr As String
        Public ReadOnly Property WidthUnit As New Unit(UnitTypeEnum.Document)
        ''' <summary>
        ''' CanSplit is stored but never read. RenderBlock may start a new page between any two
        ''' bands, so a table can break between rows even when this is False. The library keeps an
        ''' object that cannot split together on one page.
        ''' </summary>
        Public Property CanSplit As Boolean = True

        ''' <summary>Width on the page, in document units.</summary>
        Public MustOverride ReadOnly Property Width As Double

        ''' <summary>Sizes are measured when the object is rendered.</summary>
        Public Sub InvalidateAutoSize()
        End Sub

        Friend MustOverride Function Layout(ByVal w As Single) As System.Collections.Generic.List(Of PdBand)

        Friend Function Measure(ByVal w As Single) As Single
            Dim h As Single = 0
            For Each b As PdBand In Layout(w)
                h += b.H
            Next
            Return h
        End Function
    End Class

    Public Class RenderText
        Inherits RenderObject
        Public Property Text As String

        Friend Sub New(ByVal doc As C1PrintDocument)
            Me.Doc = doc
        End Sub

        Public Overrides ReadOnly Property Width As Double
            Get
                Return Doc.BodyWidth
            End Get
        End Property

        Friend Overrides Function Layout(ByVal w As Single) As System.Collections.Generic.List(Of PdBand)
            Dim s As PdStyle = PdStyle.Resolve(0, 1, Style)
            Dim t As String = Text
            Dim h As Single = PdPaint.TextHeight(t, s.Font, w - s.P(0) - s.P(2)) + s.P(1) + s.P(3)
            Return New System.Collections.Generic.List(Of PdBand) From {New PdBand(h, t, Sub(g, x, y) PdPaint.Box(g, Doc, t, s, New RectangleF(x, y, w, h)))}
        End Function
    End Class

    Public Class TableCell
        Private ReadOnly body As TableBody
        Private ReadOnly r, c As Integer
        Public ReadOnly Property RenderText As RenderText
        Public ReadOnly Property StyleTableCell As New C1DocStyle
        Public Property SpanColumns As Integer = 1
        Public Property RenderObject As RenderObject

        Friend Sub New(ByVal body As TableBody, ByVal r As Integer, ByVal c As Integer)
            Me.body = body
            Me.r = r
            Me.c = c
            RenderText = New RenderText(body.Table.Doc)
        End Sub

        Friend Function Eff() As PdStyle
            Return body.Table.CellStyle(Me, r, c)
        End Function

        ''' <summary>Padding and side lines, left and right.</summary>
        Public ReadOnly Property ActualFrameWidth As Double
            Get
                Dim s As PdStyle = Eff()
                Return s.P(0) + s.P(2) + If(s.B(0) Is Nothing, 0, s.B(0).Width) + If(s.B(2) Is Nothing, 0, s.B(2).Width)
            End Get
        End Property

        ''' <summary>Measured height of the cell's object or text.</summary>
        Public ReadOnly Property Height As Double
            Get
                Dim s As PdStyle = Eff()
                Dim w As Single = body.Table.ColWidths(body.Table.Avail)(c) - s.P(0) - s.P(2)
                If RenderObject IsNot Nothing Then Return RenderObject.Measure(w) + s.P(1) + s.P(3)
                Return PdPaint.TextHeight(RenderText.Text, s.Font, w) + s.P(1) + s.P(3)
            End Get
        End Property
    End Class

    Public Class TableColumn
        Private wd As Double
        Friend WSet As Boolean
        Public Property WidthStr As String
        Public ReadOnly Property WidthUnit As New Unit(UnitTypeEnum.Document)
        Public ReadOnly Property StyleTableCell As New C1DocStyle
        Public Property Width As Double
            Get
                Return wd
            End Get
            Set(ByVal value As Double)
                wd = value
                WSet = True
            End Set
        End Property
    End Class

    Public Class TableRow
        Private ReadOnly body As TableBody
        Private ht As Double
        Friend HSet As Boolean
        Public Property AutoHeight As Boolean = True
        Public Property CanSplit As Boolean = True
        Public ReadOnly Property Style As New C1DocStyle
        Public ReadOnly Property StyleTableCell As New C1DocStyle
        Friend Sub New(ByVal body As TableBody)
            Me.body = body
        End Sub
        ''' <summary>A set height is the least height (the exact one without AutoHeight); 0 hides the row.</summary>
        Public Property Height As Double
            Get
                Return ht
            End Get
            Set(ByVal value As Double)
                ht = value
                HSet = True
            End Set
        End Property
        Public Function Cell(ByVal col As Integer) As TableCell
            Return body.Cell(body.Rows.IndexOf(Me), col)
        End Function
    End Class

    Public Class TableColumnCollection
        Inherits System.Collections.Generic.List(Of TableColumn)
        Public Sub AddSome(ByVal n As Integer)
            For i As Integer = 1 To n
                Add(New TableColumn)
            Next
        End Sub
    End Class

    Public Class TableRowCollection
        Inherits System.Collections.Generic.List(Of TableRow)
        Private ReadOnly body As TableBody
        Friend Sub New(ByVal body As TableBody)
            Me.body = body
        End Sub
        Public Overloads Sub Add()
            Add(New TableRow(body))
        End Sub
        Public Sub AddSome(ByVal n As Integer)
            For i As Integer = 1 To n
                Add()
            Next
        End Sub
    End Class

    Public Class TableBody
        Friend ReadOnly Table As RenderTable
        Private ReadOnly cells As New System.Collections.Generic.Dictionary(Of Long, TableCell)
        Public ReadOnly Property Rows As TableRowCollection
        Friend Sub New(ByVal table As RenderTable)
            Me.Table = table
            Rows = New TableRowCollection(Me)
        End Sub
        Public Function Cell(ByVal row As Integer, ByVal col As Integer) As TableCell
            Dim c As TableCell = Find(row, col)
            If c Is Nothing Then
                c = New TableCell(Me, row, col)
                cells(row * 100000L + col) = c
            End If
            Return c
        End Function
        Friend Function Find(ByVal row As Integer, ByVal col As Integer) As TableCell
            Dim c As TableCell = Nothing
            cells.TryGetValue(row * 100000L + col, c)
            Return c
        End Function
        ''' <summary>
        ''' Empty here, as every Layout call measures afresh and nothing is cached to invalidate. In
        ''' the library this makes the table recompute its automatic sizes.
        ''' </summary>
        Public Sub InvalidateAutoSize()
        End Sub
    End Class

    Public Class RenderTable
        Inherits RenderObject
        Public ReadOnly Property Columns As New TableColumnCollection
        Public ReadOnly Property Body As TableBody
        Public ReadOnly Property StyleTableCell As New C1DocStyle

        Public Sub New(ByVal doc As C1PrintDocument)
            Me.Doc = doc
            Body = New TableBody(Me)
        End Sub

        Friend ReadOnly Property Avail As Single
            Get
                Return Doc.BodyWidth
            End Get
        End Property

        Public Overrides ReadOnly Property Width As Double
            Get
                Dim sum As Single = 0
                For Each w As Single In ColWidths(Avail)
                    sum += w
                Next
                Return sum
            End Get
        End Property

        Private Shared Function Pct(ByVal s As String) As Single
            If s Is Nothing OrElse Not s.Trim.EndsWith("%") Then Return -1
            Return CSng(Val(s))
        End Function

        ''' <summary>"n%" of the table (or of w), else the set width; columns without one share the rest.
        ''' A table wider than w is narrowed to w.</summary>
        Friend Function ColWidths(ByVal w As Single) As Single()
            Dim n As Integer = Columns.Count
            Dim cw(n - 1) As Single
            Dim tw As Single = If(Pct(WidthStr) >= 0, w * Pct(WidthStr) / 100, w)
            Dim used As Single = 0
            Dim free As Integer = 0
            For i As Integer = 0 To n - 1
                If Pct(Columns(i).WidthStr) >= 0 Then
                    cw(i) = tw * Pct(Columns(i).WidthStr) / 100
                ElseIf Columns(i).WSet Then
                    cw(i) = CSng(Math.Max(0, Columns(i).Width))
                Else
                    cw(i) = -1
                    free += 1
                End If
                If cw(i) >= 0 Then used += cw(i)
            Next
            Dim sum As Single = used
            For i As Integer = 0 To n - 1
                If cw(i) < 0 Then
                    cw(i) = Math.Max(0, tw - used) / free
                    sum += cw(i)
                End If
            Next
            If sum > w AndAlso sum > 0 Then
                For i As Integer = 0 To n - 1
                    cw(i) = cw(i) * w / sum
                Next
            End If
            Return cw
        End Function

        Friend Function CellStyle(ByVal cell As TableCell, ByVal r As Integer, ByVal c As Integer) As PdStyle
            Dim row As TableRow = If(r < Body.Rows.Count, Body.Rows(r), Nothing)
            Dim col As TableColumn = If(c < Columns.Count, Columns(c), Nothing)
            Return PdStyle.Resolve(2, 6, If(cell Is Nothing, Nothing, cell.RenderText.Style), If(cell Is Nothing, Nothing, cell.StyleTableCell),
                                   If(row Is Nothing, Nothing, row.StyleTableCell), If(row Is Nothing, Nothing, row.Style),
                                   If(col Is Nothing, Nothing, col.StyleTableCell), StyleTableCell, Style)
        End Function

        Private Class Item
            Friend X, W As Single
            Friend S As PdStyle
            Friend T As String
        End Class

        ''' <summary>One band per row; a row whose cell holds an object gives that object's bands.</summary>
        Friend Overrides Function Layout(ByVal w As Single) As System.Collections.Generic.List(Of PdBand)
            Dim cw() As Single = ColWidths(w)
            Dim n As Integer = cw.Length
            Dim xs(n) As Single
            For i As Integer = 0 To n - 1
                xs(i + 1) = xs(i) + cw(i)
            Next
            Dim tw As Single = xs(n)
            Dim outer As PdStyle = PdStyle.Resolve(0, 1, Style)
            Dim gridH As Boolean = Not StyleTableCell.BorderTableHorz.Empty OrElse Not Style.BorderTableHorz.Empty
            Dim gridV As Boolean = Not StyleTableCell.BorderTableVert.Empty OrElse Not Style.BorderTableVert.Empty
            Dim gh As LineDef = If(StyleTableCell.BorderTableHorz.Empty, Style.BorderTableHorz, StyleTableCell.BorderTableHorz)
            Dim gv As LineDef = If(StyleTableCell.BorderTableVert.Empty, Style.BorderTableVert, StyleTableCell.BorderTableVert)
            Dim shown As New System.Collections.Generic.List(Of Integer)
            For r As Integer = 0 To Body.Rows.Count - 1
                If Not (Body.Rows(r).HSet AndAlso Body.Rows(r).Height <= 0) Then shown.Add(r)
            Next
            Dim bands As New System.Collections.Generic.List(Of PdBand)
            For Each r As Integer In shown
                Dim row As TableRow = Body.Rows(r)
                Dim first As Boolean = (r = shown(0))
                Dim last As Boolean = (r = shown(shown.Count - 1))
                Dim nested As TableCell = Nothing
                Dim nc As Integer
                For c As Integer = 0 To n - 1
                    Dim cell As TableCell = Body.Find(r, c)
                    If cell IsNot Nothing AndAlso cell.RenderObject IsNot Nothing Then
                        nested = cell
                        nc = c
                        Exit For
                    End If
                Next
                If nested IsNot Nothing Then
                    Dim s As PdStyle = CellStyle(nested, r, nc)
                    Dim dx As Single = xs(nc) + s.P(0)
                    For Each b As PdBand In nested.RenderObject.Layout(cw(nc) - s.P(0) - s.P(2))
                        Dim inner As PdBand = b
                        bands.Add(New PdBand(b.H, b.Text, Sub(g, x, y) inner.Draw(g, x + dx, y)))
                    Next
                    Continue For
                End If

                Dim items As New System.Collections.Generic.List(Of Item)
                Dim h As Single = 0
                Dim col As Integer = 0
                While col < n
                    Dim cell As TableCell = Body.Find(r, col)
                    Dim span As Integer = If(cell Is Nothing, 1, Math.Max(1, Math.Min(cell.SpanColumns, n - col)))
                    Dim it As New Item With {.X = xs(col), .W = xs(col + span) - xs(col), .S = CellStyle(cell, r, col),
                                             .T = If(cell Is Nothing, Nothing, cell.RenderText.Text)}
                    h = Math.Max(h, PdPaint.TextHeight(it.T, it.S.Font, it.W - it.S.P(0) - it.S.P(2)) + it.S.P(1) + it.S.P(3))
                    items.Add(it)
                    col += span
                End While
                If row.HSet Then h = If(row.AutoHeight, Math.Max(h, CSng(row.Height)), CSng(row.Height))
                Dim rh As Single = h
                Dim texts As New System.Collections.Generic.List(Of String)
                For Each it As Item In items
                    texts.Add(it.T)
                Next
                bands.Add(New PdBand(rh, String.Join(vbTab, texts), Sub(g, x, y)
                                             For Each it As Item In items
                                                 PdPaint.Box(g, Doc, it.T, it.S, New RectangleF(x + it.X, y, it.W, rh))
                                                 If gridV AndAlso it.X + it.W < tw - 0.5 Then PdPaint.Line(g, gv, x + it.X + it.W, y, x + it.X + it.W, y + rh)
                                             Next
                                             If gridH AndAlso Not last Then PdPaint.Line(g, gh, x, y + rh, x + tw, y + rh)
                                             PdPaint.Frame(g, outer.B, New RectangleF(x, y, tw, rh), first, last)
                                         End Sub))
            Next
            Return bands
        End Function
    End Class

    Public Class DocumentElementWithRO
        Friend Doc As C1PrintDocument
        Public Property RenderObject As RenderObject
        Public ReadOnly Property Style As New C1DocStyle
        Public ReadOnly Property WidthUnit As New Unit(UnitTypeEnum.Document)
        Public ReadOnly Property HeightUnit As New Unit(UnitTypeEnum.Document)
        ''' <summary>The width between the page margins, in document units.</summary>
        Public ReadOnly Property Width As Double
            Get
                Return Doc.BodyWidth
            End Get
        End Property
    End Class

    ''' <summary>Page header or footer: its object is drawn on every page.</summary>
    Public Class RunningTitle
        Inherits DocumentElementWithRO
        Friend Sub New(ByVal doc As C1PrintDocument)
            Me.Doc = doc
        End Sub
    End Class

    Public Class C1PrintDocument
        Inherits System.Drawing.Printing.PrintDocument

        Private Class Placed
            Friend X, Y As Single
            Friend Band As PdBand
        End Class

        Private ReadOnly pages As New System.Collections.Generic.List(Of System.Collections.Generic.List(Of Placed))
        Private ReadOnly outline As New System.Collections.Generic.List(Of String)
        Private head, foot As New System.Collections.Generic.List(Of PdBand)
        Private headH, footH, y As Single
        Private area As RectangleF
        Private curPage, printPage As Integer

        ''' <summary>
        ''' Kept but never read. Pages are always laid out in a single column whatever this holds,
        ''' while the library divides the page body into that many columns.
        ''' </summary>
        Public Property ColumnCount As Integer = 1
        Public ReadOnly Property PageHeader As RunningTitle
        Public ReadOnly Property PageFooter As RunningTitle

        Public Sub New()
            PageHeader = New RunningTitle(Me)
            PageFooter = New RunningTitle(Me)
        End Sub

        ''' <summary>The pages laid out so far.</summary>
        Public ReadOnly Property PageCount As Integer
            Get
                Return pages.Count
            End Get
        End Property

        ''' <summary>The page's margin bounds in 1/100 inch (A4 with inch margins when no printer is set up).</summary>
        Private Function Bounds() As RectangleF
            If area.IsEmpty Then
                Try
                    Dim ps As System.Drawing.Printing.PageSettings = DefaultPageSettings
                    Dim w As Integer = If(ps.Landscape, ps.PaperSize.Height, ps.PaperSize.Width)
                    Dim h As Integer = If(ps.Landscape, ps.PaperSize.Width, ps.PaperSize.Height)
                    area = New RectangleF(ps.Margins.Left, ps.Margins.Top, w - ps.Margins.Left - ps.Margins.Right, h - ps.Margins.Top - ps.Margins.Bottom)
                Catch ex As Exception
                    area = New RectangleF(100, 100, 627, 969)
                End Try
            End If
            Return area
        End Function

        Friend ReadOnly Property BodyWidth As Single
            Get
                Return Bounds().Width
            End Get
        End Property

        Friend Function Tags(ByVal s As String) As String
            Return s.Replace("[@@PageNo@@]", CStr(curPage)).Replace("[@@PageCount@@]", CStr(pages.Count))
        End Function

        ''' <summary>The texts laid out on page i (0-based), a line per band, cells split by tabs.</summary>
        Public Function PageText(ByVal i As Integer) As String
            Dim l As New System.Collections.Generic.List(Of String)
            For Each p As Placed In pages(i)
                l.Add(p.Band.Text)
            Next
            Return String.Join(vbCrLf, l)
        End Function

        Private Function Bands(ByVal t As RunningTitle, ByRef h As Single) As System.Collections.Generic.List(Of PdBand)
            Dim l As New System.Collections.Generic.List(Of PdBand)
            h = 0
            If t.RenderObject IsNot Nothing Then l = t.RenderObject.Layout(BodyWidth)
            For Each b As PdBand In l
                h += b.H
            Next
            If h > 0 Then h += 10
            Return l
        End Function

        Public Sub StartDoc()
            area = RectangleF.Empty
            pages.Clear()
            outline.Clear()
            head = Bands(PageHeader, headH)
            foot = Bands(PageFooter, footH)
            NewPage()
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, because RenderBlock has already placed every band on its
        ''' page. In the library, EndDoc finishes generating the document before it is shown or
        ''' printed.
        ''' </summary>
        Public Sub EndDoc()
        End Sub

        Public Sub NewPage()
            pages.Add(New System.Collections.Generic.List(Of Placed))
            y = 0
        End Sub

        ''' <summary>Lays the object out below what was rendered before, on a new page where it does not fit.</summary>
        Public Sub RenderBlock(ByVal ro As RenderObject)
            If pages.Count = 0 Then NewPage()
            Dim sp As Spacing = ro.Style.Spacing
            Dim bodyH As Single = Bounds().Height - headH - footH
            y += sp.TopUnit.Doc
            For Each b As PdBand In ro.Layout(BodyWidth - sp.LeftUnit.Doc - sp.RightUnit.Doc)
                If y + b.H > bodyH AndAlso y > 0 Then NewPage()
                pages(pages.Count - 1).Add(New Placed With {.X = sp.LeftUnit.Doc, .Y = y, .Band = b})
                y += b.H
            Next
            y += sp.BottomUnit.Doc
        End Sub

        Public Sub RenderBlockText(ByVal text As String, ByVal style As C1DocStyle)
            Dim t As New RenderText(Me)
            t.Text = text
            t.Style = style
            RenderBlock(t)
        End Sub

        Public Sub RenderBlockText(ByVal text As String, ByVal align As AlignHorzEnum)
            Dim t As New RenderText(Me)
            t.Text = text
            t.Style.TextAlignHorz = align
            RenderBlock(t)
        End Sub

        ''' <summary>
        ''' Each entry is indented by two spaces per level above 1 and followed by the number of the
        ''' current page. The entries go into a list that nothing reads, so no outline appears in
        ''' preview or print, while the library builds a navigable document outline from them.
        ''' </summary>
        Public Sub AddOutlineEntry(ByVal level As Integer, ByVal text As String)
            outline.Add(New String(" "c, 2 * (level - 1)) & text & " (" & pages.Count & ")")
        End Sub

        Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
            MyBase.OnBeginPrint(e)
            printPage = 0
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim g As Graphics = e.Graphics
            If Not PrintController.IsPreview Then
                ' 1/100 inch as points: Mono's printer graphics misplaces text in its Display unit.
                g.PageUnit = GraphicsUnit.Point
                g.ScaleTransform(0.72F, 0.72F)
            End If
            Dim m As Rectangle = e.MarginBounds
            If printPage < pages.Count Then
                curPage = printPage + 1
                Dim yy As Single = m.Top
                For Each b As PdBand In head
                    b.Draw(g, m.Left, yy)
                    yy += b.H
                Next
                For Each p As Placed In pages(printPage)
                    p.Band.Draw(g, m.Left + p.X, m.Top + headH + p.Y)
                Next
                yy = m.Bottom - footH + 10
                For Each b As PdBand In foot
                    b.Draw(g, m.Left, yy)
                    yy += b.H
                Next
            End If
            printPage += 1
            e.HasMorePages = printPage < pages.Count
        End Sub
    End Class

End Namespace
