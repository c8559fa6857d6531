' Stand-in for ComponentOne's print document (namespace C1.C1PrintDocument), the members Frmmainbillprintp calls: a
' plain renderer. StartDoc .. EndDoc lays text blocks, tables and a C1FlexGrid out on pages at once (lengths kept in
' 1/100 inch), NewPageStarted fires at the top of every page; DrawPage draws a page for the preview and the printer.
' It keeps its own page settings: Mono's PageSettings throws without a printer.
Imports System.Drawing.Printing

Namespace Global.C1.C1PrintDocument

    Public Enum UnitTypeEnum
        [Default]
        Twip
        Inch
        Cm
    End Enum

    Public Enum AlignHorzEnum
        Near
        Center
        Far
    End Enum

    Public Enum AlignVertEnum
        Top
        Center
    End Enum

    Public Enum AlignInParentHorzEnum
        Near
        Center
    End Enum

    Public Class Border
        Public Empty, AllEmpty As Boolean
    End Class

    Public Class Style
        Public Font As Font
        Public TextAlignHorz As AlignHorzEnum
        Public TextAlignVert As AlignVertEnum
        Public AlignInParentHorz As AlignInParentHorzEnum
        Public Borders As New Border, BorderTableVert As New Border, BorderTableHorz As New Border
    End Class

    Public Class RenderText
        Public Text As String = ""
        Public Style As New Style
    End Class

    ''' <summary>A length: UnitValue is a number in [Type] (Default = the document's DefaultUnit).</summary>
    Public Class Unit
        Public [Type] As UnitTypeEnum
        Public UnitValue As Object
        Public DefaultType As Boolean
    End Class

    ''' <summary>PageHeader / PageFooter: a band of HeightStr holding one RenderText.</summary>
    Public Class PageArea
        Public HeightStr As String = "0", WidthStr As String
        Public RenderText As New RenderText
    End Class

    ''' <summary>Page size and margins in 1/100 inch, as System.Drawing.Printing has them.</summary>
    Public Class DocPageSettings
        Public Margins As New Margins(100, 100, 100, 100)
        Public Landscape As Boolean
        Public PaperSize As New PaperSize("A4", 827, 1169)
    End Class

    Public Class TableColumn
        Public WidthUnit As New Unit, WidthStr As String, Visible As Boolean = True
    End Class

    Public Class TableRow
        Public HeightStr As String, HeightUnit As New Unit, AutoHeight As Boolean
    End Class

    Public Class TableCell
        Public StyleTableCell As New Style, RenderText As New RenderText, SpanColumns As Integer = 1
    End Class

    Public Class ItemList(Of T As New)
        Inherits List(Of T)
        Public Sub AddSome(ByVal n As Integer)
            For i = 1 To n
                Add(New T)
            Next
        End Sub
    End Class

    Public Class TableBody
        Public Rows As New ItemList(Of TableRow)
        Private ReadOnly cells As New Dictionary(Of Long, TableCell)
        Public Function Cell(ByVal r As Integer, ByVal c As Integer) As TableCell
            Dim k As Long = CLng(r) * 100000 + c, x As TableCell = Nothing
            If Not cells.TryGetValue(k, x) Then
                x = New TableCell
                cells(k) = x
            End If
            Return x
        End Function
    End Class

    Public Class RenderTable
        Public Style As New Style, StyleTableCell As New Style, WidthStr As String
        Public Columns As New ItemList(Of TableColumn), Body As New TableBody
        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub
        Public Sub Dispose()
        End Sub
    End Class

    Public Class GenerateEventArgs
        Inherits EventArgs
    End Class

    Public Class NewPageStartedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>What a page holds: a text in a box (Box draws its border), in body coordinates.</summary>
    Friend Class Item
        Public R As RectangleF, Text As String, Font As Font, H As AlignHorzEnum, V As AlignVertEnum, Box As Boolean, Pad As Single
    End Class

    Public Class C1PrintDocument
        Inherits System.ComponentModel.Component
        Public ColumnSpacingStr As String
        Public ColumnSpacingUnit As New Unit
        Public DefaultUnit As UnitTypeEnum = UnitTypeEnum.Inch
        Public DocumentName As String = ""
        Public Style As New Style With {.Font = New Font("宋体", 10)}
        Public PageSettings As New DocPageSettings
        Public PageHeader As New PageArea, PageFooter As New PageArea
        Public Event GenerateDocument(ByVal sender As C1PrintDocument, ByVal e As GenerateEventArgs)
        Public Event NewPageStarted(ByVal sender As C1PrintDocument, ByVal e As NewPageStartedEventArgs)
        Friend Event Changed()
        Friend Pages As New List(Of List(Of Item))
        Private y As Single, inNewPage As Boolean, pgs As String
        Private Const CellPad As Single = 3
        Private Shared ReadOnly mg As Graphics = MeasureGraphics(), unitFonts As New Dictionary(Of Font, Font)
        Private Shared ReadOnly shrunkFonts As New Dictionary(Of Tuple(Of Font, Single), Font)

        ''' <summary>"color:..;landscape:False;margins:l,r,t,b;papersize:w,h,.." as the designer writes it.</summary>
        Public Property C1DPageSettings As String
            Get
                Return pgs
            End Get
            Set(ByVal value As String)
                pgs = value
                For Each kv In value.Split(";"c)
                    Dim p = kv.Split(":"c), n = p.Last.Split(","c)
                    Select Case p(0)
                        Case "landscape" : PageSettings.Landscape = CBool(p(1))
                        Case "margins" : PageSettings.Margins = New Margins(CInt(n(0)), CInt(n(1)), CInt(n(2)), CInt(n(3)))
                        Case "papersize" : PageSettings.PaperSize = New PaperSize("", CInt(n(0)), CInt(n(1)))
                    End Select
                Next
            End Set
        End Property

        Public Shared Function ConvertUnit(ByVal value As Double, ByVal fromUnit As UnitTypeEnum, ByVal toUnit As UnitTypeEnum) As Double
            Return value / PerInch(fromUnit) * PerInch(toUnit)
        End Function

        Private Shared Function PerInch(ByVal u As UnitTypeEnum) As Double
            Select Case u
                Case UnitTypeEnum.Twip : Return 1440
                Case UnitTypeEnum.Cm : Return 2.54
                Case Else : Return 1
            End Select
        End Function

        ''' <summary>A length string ("0.5cm", "33%" of whole, a bare number in inches) in 1/100 inch.</summary>
        Private Shared Function ParseLen(ByVal s As String, ByVal whole As Single) As Single
            s = LCase(Trim(s))
            Dim v = CSng(Val(s))
            If s.EndsWith("%") Then Return whole * v / 100
            If s.EndsWith("cm") Then Return v * 100 / 2.54F
            Return v * 100
        End Function

        Private Function UnitLen(ByVal u As Unit) As Single
            Return CSng(ConvertUnit(CDbl(u.UnitValue), If(u.Type = UnitTypeEnum.Default, DefaultUnit, u.Type), UnitTypeEnum.Inch) * 100)
        End Function

        Friend Function PageSize() As SizeF
            Dim p = PageSettings.PaperSize
            Return If(PageSettings.Landscape, New SizeF(p.Height, p.Width), New SizeF(p.Width, p.Height))
        End Function

        Private Function BodyRect() As RectangleF
            Dim m = PageSettings.Margins, s = PageSize(), hh = ParseLen(PageHeader.HeightStr, 0)
            Return New RectangleF(m.Left, m.Top + hh, s.Width - m.Left - m.Right, s.Height - m.Top - m.Bottom - hh - ParseLen(PageFooter.HeightStr, 0))
        End Function

        ''' <summary>The body area of a page in 1/100 inch.</summary>
        Public ReadOnly Property BodyAreaSize As SizeF
            Get
                Return BodyRect().Size
            End Get
        End Property

        Public Sub StartDoc()
            Pages.Clear()
            NewPage()
        End Sub

        Public Sub EndDoc()
            RaiseEvent Changed()
        End Sub

        ''' <summary>Rebuilds the document through GenerateDocument (the preview's Reflow).</summary>
        Friend Sub Reflow()
            RaiseEvent GenerateDocument(Me, New GenerateEventArgs)
        End Sub

        Private Sub NewPage()
            Pages.Add(New List(Of Item))
            y = 0
            If inNewPage Then Return
            inNewPage = True
            Try
                RaiseEvent NewPageStarted(Me, New NewPageStartedEventArgs)
            Finally
                inNewPage = False
            End Try
        End Sub

        Public Sub RenderBlockText(ByVal text As String, Optional ByVal font As Font = Nothing)
            Dim it As New Item With {.Text = text, .Font = If(font, Style.Font), .H = Style.TextAlignHorz}
            it.R.Width = BodyAreaSize.Width
            PutRow(New List(Of Item) From {it}, 0)
        End Sub

        ''' <summary>Lays the table out row by row (a table wider than the body is shrunk, text included).</summary>
        Public Sub RenderBlock(ByVal t As RenderTable)
            Dim bw = BodyAreaSize.Width, n = t.Columns.Count, cw(n - 1) As Single
            Dim tw = If(String.IsNullOrEmpty(t.WidthStr), bw, ParseLen(t.WidthStr, bw))
            For i = 0 To n - 1
                Dim c = t.Columns(i)
                If Not c.Visible Then Continue For
                If Not String.IsNullOrEmpty(c.WidthStr) Then
                    cw(i) = ParseLen(c.WidthStr, tw)
                Else
                    cw(i) = If(c.WidthUnit.UnitValue Is Nothing, tw / n, UnitLen(c.WidthUnit))
                End If
            Next
            Dim k = Math.Min(1, bw / Math.Max(1, cw.Sum)), x0 = If(t.Style.AlignInParentHorz = AlignInParentHorzEnum.Center, (bw - cw.Sum * k) / 2, 0)
            For r = 0 To t.Body.Rows.Count - 1
                Dim cells As New List(Of Item), x = x0, c = 0, row = t.Body.Rows(r), mh As Single = 0
                Do While c < n
                    Dim cell = t.Body.Cell(r, c), w As Single = 0
                    For j = c To Math.Min(n, c + Math.Max(1, cell.SpanColumns)) - 1
                        w += cw(j) * k
                    Next
                    If w > 0 Then cells.Add(New Item With {.R = New RectangleF(x, 0, w, 0), .Text = cell.RenderText.Text, .Font = Shrunk(If(cell.StyleTableCell.Font, If(t.StyleTableCell.Font, Style.Font)), k),
                        .H = cell.StyleTableCell.TextAlignHorz, .V = cell.StyleTableCell.TextAlignVert, .Box = Not t.StyleTableCell.BorderTableHorz.Empty, .Pad = CellPad})
                    x += w
                    c += Math.Max(1, cell.SpanColumns)
                Loop
                If Not String.IsNullOrEmpty(row.HeightStr) Then
                    mh = ParseLen(row.HeightStr, 0)
                ElseIf row.HeightUnit.UnitValue IsNot Nothing Then
                    mh = UnitLen(row.HeightUnit)
                End If
                PutRow(cells, mh * k)
            Next
        End Sub

        ''' <summary>Renders the grid as it shows: visible columns at their widths, the text each cell displays, the fixed
        ''' rows again at the top of every further page. A grid wider than width (1/100 inch) is shrunk, text included.</summary>
        Public Sub RenderBlockC1Printable(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal width As Single, ByVal height As Single)
            Dim cols As New List(Of Integer), cw As New List(Of Single)
            For c = 0 To grid.Cols.Count - 1
                If grid.Cols(c).Visible AndAlso grid.Cols(c).WidthDisplay > 0 Then
                    cols.Add(c)
                    cw.Add(grid.Cols(c).WidthDisplay * 100 / 96.0F)
                End If
            Next
            Dim k = Math.Min(1, width / Math.Max(1, cw.Sum)), x0 = If(Style.TextAlignHorz = AlignHorzEnum.Center, (BodyAreaSize.Width - cw.Sum * k) / 2, 0)
            Dim gridRow = Function(r As Integer) As List(Of Item)
                              Dim cells As New List(Of Item), x = x0
                              For i = 0 To cols.Count - 1
                                  Dim t = grid.GetDataDisplay(r, cols(i)), fixd = r < grid.Rows.Fixed
                                  Dim a = If(fixd, grid.Cols(cols(i)).TextAlignFixed, grid.Cols(cols(i)).TextAlign).ToString()
                                  Dim h = If(a.StartsWith("Left"), AlignHorzEnum.Near, If(a.StartsWith("Center") OrElse fixd, AlignHorzEnum.Center,
                                          If(a.StartsWith("Right") OrElse IsNumeric(t), AlignHorzEnum.Far, AlignHorzEnum.Near)))
                                  cells.Add(New Item With {.R = New RectangleF(x, 0, cw(i) * k, 0), .Text = t, .Font = Shrunk(grid.Styles.Normal.Font, k), .H = h, .V = AlignVertEnum.Center, .Box = True, .Pad = CellPad})
                                  x += cw(i) * k
                              Next
                              Return cells
                          End Function
            Dim rh = Function(r As Integer) grid.Rows(r).HeightDisplay * k * 100 / 96.0F
            For r = 0 To grid.Rows.Count - 1
                If r < grid.Rows.Fixed Then
                    PutRow(gridRow(r), rh(r))
                ElseIf PutRow(gridRow(r), rh(r), True) Then
                    ' a new page was started: the fixed rows again, then this row
                    For f = 0 To grid.Rows.Fixed - 1
                        PutRow(gridRow(f), rh(f))
                    Next
                    PutRow(gridRow(r), rh(r))
                End If
            Next
        End Sub

        ''' <summary>Places a row of cells at the cursor, as tall as its text needs (at least minH); starts a new page first
        ''' when it doesn't fit. With onlyBreak, a row that doesn't fit is not placed: True tells a page was started.</summary>
        Private Function PutRow(ByVal cells As List(Of Item), ByVal minH As Single, Optional ByVal onlyBreak As Boolean = False) As Boolean
            Dim h = minH
            For Each c In cells
                h = Math.Max(h, DoText(Nothing, c.Text, c.Font, New RectangleF(0, 0, c.R.Width - 2 * c.Pad, 0), c.H, c.V) + 2 * c.Pad)
            Next
            Dim broke = y + h > BodyAreaSize.Height AndAlso y > 0
            If broke Then NewPage()
            If broke AndAlso onlyBreak Then Return True
            For Each c In cells
                c.R = New RectangleF(c.R.X, y, c.R.Width, h)
                Pages.Last.Add(c)
            Next
            y += h
            Return False
        End Function

        Private Shared Function MeasureGraphics() As Graphics
            Dim g = Graphics.FromImage(New Bitmap(1, 1))
            g.PageUnit = GraphicsUnit.Pixel
            Return g
        End Function

        Private Shared Function Shrunk(ByVal f As Font, ByVal k As Single) As Font
            If k >= 1 Then Return f
            Dim key = Tuple.Create(f, k), u As Font = Nothing
            If Not shrunkFonts.TryGetValue(key, u) Then
                u = New Font(f.FontFamily, f.SizeInPoints * k, f.Style)
                shrunkFonts(key) = u
            End If
            Return u
        End Function

        ''' <summary>The font sized in drawing units (1/100 inch): the graphics draw in pixels scaled to 1/100 inch, which
        ''' Mono draws right (its PageUnit Inch with a PageScale does not).</summary>
        Private Shared Function UnitFont(ByVal f As Font) As Font
            Dim u As Font = Nothing
            If Not unitFonts.TryGetValue(f, u) Then
                u = New Font(f.FontFamily, f.SizeInPoints * 100 / 72, f.Style, GraphicsUnit.Pixel)
                unitFonts(f) = u
            End If
            Return u
        End Function

        ''' <summary>Draws a text in r (or, with g Nothing, gives the height it needs). Parts split by three tabs share the
        ''' width: first left, last right, others centred.</summary>
        Private Shared Function DoText(ByVal g As Graphics, ByVal t As String, ByVal f As Font, ByVal r As RectangleF, ByVal h As AlignHorzEnum, ByVal v As AlignVertEnum) As Single
            Dim p = If(t, "").Split({vbTab & vbTab & vbTab}, StringSplitOptions.None), w = r.Width / p.Length, hmax As Single = 0
            f = UnitFont(f)
            For i = 0 To p.Length - 1
                Dim sf As New StringFormat With {.LineAlignment = If(v = AlignVertEnum.Center, StringAlignment.Center, StringAlignment.Near)}
                sf.Alignment = If(p.Length = 1, CType(h, StringAlignment), If(i = 0, StringAlignment.Near, If(i = p.Length - 1, StringAlignment.Far, StringAlignment.Center)))
                If g Is Nothing Then
                    hmax = Math.Max(hmax, mg.MeasureString(If(p(i) = "", " ", p(i)), f, New SizeF(Math.Max(w, 1), 100000), sf).Height)
                Else
                    g.DrawString(p(i), f, Brushes.Black, New RectangleF(r.X + i * w, r.Y, w, r.Height), sf)
                End If
            Next
            Return hmax
        End Function

        ''' <summary>Draws page i on g with its header and footer: g's units are 1/100 inch (a printer's Display unit, or pixels
        ''' scaled), origin at the page's corner.</summary>
        Friend Sub DrawPage(ByVal g As Graphics, ByVal i As Integer)
            Dim s = PageSize(), b = BodyRect(), m = PageSettings.Margins
            Dim tags = Function(t As String) If(t, "").Replace("[@@PageNo@@]", CStr(i + 1)).Replace("[@@PageCount@@]", CStr(Pages.Count))
            g.FillRectangle(Brushes.White, 0, 0, s.Width, s.Height)
            For Each a In {PageHeader, PageFooter}
                Dim hr = New RectangleF(b.X, If(a Is PageHeader, m.Top, b.Bottom), b.Width, ParseLen(a.HeightStr, 0))
                Dim st = a.RenderText.Style
                DoText(g, tags(a.RenderText.Text), If(st.Font, Style.Font), hr, st.TextAlignHorz, AlignVertEnum.Center)
            Next
            For Each it In Pages(i)
                Dim r = it.R
                r.Offset(b.X, b.Y)
                If it.Box Then g.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
                r.Inflate(-it.Pad, -it.Pad)
                DoText(g, tags(it.Text), it.Font, r, it.H, it.V)
            Next
        End Sub
    End Class
End Namespace
