' Stand-in for Excel driven through Microsoft.Office.Interop.Excel: the members Module1.PrintProcess and
' PrintProcess2 call. It opens, fills, formats (borders, autofit, font) and saves .xls files through NPOI.
Imports System.Text.RegularExpressions
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlBordersIndex
        xlDiagonalDown = 5
        xlDiagonalUp = 6
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideVertical = 11
        xlInsideHorizontal = 12
    End Enum
    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum
    Public Enum XlBorderWeight
        xlThin = 2
    End Enum
    Public Enum XlUnderlineStyle
        xlUnderlineStyleNone = -4142
    End Enum
    Public Enum Constants
        xlAutomatic = -4105
        xlNone = -4142
    End Enum

    Public Class ApplicationClass
        Public ReadOnly Property Workbooks As Workbooks
        ''' <summary>
        ''' Visible is only stored in this stub; Excel shows or hides its window when it is set.
        ''' </summary>
        Public Property Visible As Boolean
        Public Property Selection As Object
        Friend ActiveBook As Workbook
        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub
        Public ReadOnly Property ActiveSheet As Object
            Get
                Return ActiveBook.Worksheets(ActiveBook.Book.ActiveSheetIndex + 1)
            End Get
        End Property
        Public Function Range(address As String) As Range
            Return CType(ActiveSheet, Worksheet).Range(address)
        End Function
        ''' <summary>
        ''' Quit here only drops the active book and the selection; there is no Excel process to
        ''' end, and nothing is saved.
        ''' </summary>
        Public Sub Quit()
            ActiveBook = Nothing : Selection = Nothing
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly app As ApplicationClass
        Friend Sub New(app As ApplicationClass)
            Me.app = app
        End Sub
        Public Function Add() As Workbook
            Dim b As New HSSFWorkbook()
            b.CreateSheet("Sheet1")
            app.ActiveBook = New WorkbookClass(app, b, Nothing)
            Return app.ActiveBook
        End Function
        ''' <summary>
        ''' Open reads only the .xls (BIFF8) format through HSSFWorkbook, unlike Excel, which also
        ''' opens .xlsx and other formats.
        ''' </summary>
        Public Function Open(fileName As String) As Workbook
            Using fs As New IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read)
                app.ActiveBook = New WorkbookClass(app, New HSSFWorkbook(fs), fileName)
            End Using
            Return app.ActiveBook
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly App As ApplicationClass
        Friend ReadOnly Book As HSSFWorkbook
        Friend ReadOnly Styles As New Dictionary(Of String, ICellStyle)
        Friend ReadOnly Fonts As New Dictionary(Of String, IFont)
        Private path As String
        ''' <summary>
        ''' Saved becomes True on Save and is never set back to False in this stub, while Excel
        ''' clears it whenever the book changes.
        ''' </summary>
        Public Property Saved As Boolean
        Friend Sub New(app As ApplicationClass, book As HSSFWorkbook, path As String)
            Me.App = app : Me.Book = book : Me.path = path
        End Sub
        Public ReadOnly Property Worksheets(index As Integer) As Worksheet
            Get
                Return New Worksheet(Me, Book.GetSheetAt(index - 1))
            End Get
        End Property
        Public Sub SaveAs(fileName As String)
            path = fileName
            Save()
        End Sub
        Public Sub Save()
            Using fs As New IO.FileStream(path, IO.FileMode.Create)
                Book.Write(fs)
            End Using
            Saved = True
        End Sub
        ''' <summary>
        ''' Close here only forgets the book: it neither saves nor asks about unsaved changes, as
        ''' Excel can.
        ''' </summary>
        Public Sub Close()
            If App.ActiveBook Is Me Then App.ActiveBook = Nothing
        End Sub

        ' Gives the cell a style like its own with one change; equal changes share one style.
        Friend Sub Restyle(cell As ICell, key As String, change As Action(Of ICellStyle))
            Dim k = cell.CellStyle.Index & "|" & key, st As ICellStyle = Nothing
            If Not Styles.TryGetValue(k, st) Then
                st = Book.CreateCellStyle()
                st.CloneStyleFrom(cell.CellStyle)
                change(st)
                Styles(k) = st
            End If
            cell.CellStyle = st
        End Sub
        Friend Function FontLike(f As IFont, key As String, change As Action(Of IFont)) As IFont
            Dim k = f.Index & "|" & key, nf As IFont = Nothing
            If Not Fonts.TryGetValue(k, nf) Then
                nf = Book.CreateFont()
                nf.CloneStyleFrom(f)
                change(nf)
                Fonts(k) = nf
            End If
            Return nf
        End Function
    End Class

    Public Class WorkbookClass
        Inherits Workbook
        Friend Sub New(app As ApplicationClass, book As HSSFWorkbook, path As String)
            MyBase.New(app, book, path)
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly Book As Workbook
        Friend ReadOnly Sheet As ISheet
        Friend Sub New(book As Workbook, sheet As ISheet)
            Me.Book = book : Me.Sheet = sheet
        End Sub
        ' "A1" or "a1:P12".
        Public Function Range(address As String) As Range
            ' Only the first and last cell references in the address are used, so "$B$2" and
            ' "a1:P12" work. Names and whole rows or columns such as "A:A", which Excel accepts,
            ' give no match and fail.
            Dim m = Regex.Matches(address.ToUpperInvariant(), "([A-Z]+)(\d+)")
            Dim a = m(0), b = m(m.Count - 1)
            Return New Range(Me, CInt(a.Groups(2).Value) - 1, ColumnIndex(a.Groups(1).Value), CInt(b.Groups(2).Value) - 1, ColumnIndex(b.Groups(1).Value))
        End Function
        Private Shared Function ColumnIndex(letters As String) As Integer
            Dim n = 0
            For Each ch In letters : n = n * 26 + (AscW(ch) - 64) : Next
            Return n - 1
        End Function
        Public ReadOnly Property PageSetup As New PageSetup With {.Owner = Me}
    End Class

    Public Class PageSetup
        Friend Owner As Worksheet
        ' Whether row numbers and column letters are printed (the sheet's PrintHeaders record, sid 42).
        Public WriteOnly Property PrintHeadings As Boolean
            Set(value As Boolean)
                Dim rec As NPOI.HSSF.Record.PrintHeadersRecord = CType(Owner.Sheet, HSSFSheet).Sheet.FindFirstRecordBySid(42)
                rec.PrintHeaders = value
            End Set
        End Property
    End Class

    Public Class Range
        Friend ReadOnly Ws As Worksheet
        Friend ReadOnly R1, C1, R2, C2 As Integer
        Private ReadOnly part As Char
        Friend Sub New(ws As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, Optional part As Char = "A"c)
            Me.Ws = ws : Me.R1 = r1 : Me.C1 = c1 : Me.R2 = r2 : Me.C2 = c2 : Me.part = part
        End Sub
        Public Function Resize(rowCount As Integer, columnCount As Integer) As Range
            Return New Range(Ws, R1, C1, R1 + rowCount - 1, C1 + columnCount - 1)
        End Function
        Public Sub [Select]()
            Ws.Book.App.Selection = Me
        End Sub
        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Ws, R1, C1, R2, C2, "C"c)
            End Get
        End Property
        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Ws, R1, C1, R2, C2, "R"c)
            End Get
        End Property
        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders With {.Owner = Me}
            End Get
        End Property
        Public ReadOnly Property Font As Font
            Get
                Return New Font With {.Owner = Me}
            End Get
        End Property

        Friend Function Cell(r As Integer, c As Integer) As ICell
            Dim row = If(Ws.Sheet.GetRow(r), Ws.Sheet.CreateRow(r))
            Return If(row.GetCell(c), row.CreateCell(c))
        End Function

        ' Writes a 2-D array of the range's size (the grid's texts, as the program passes them) from the top-left cell.
        Public WriteOnly Property Value As Object
            Set(v As Object)
                ' Value is write-only here and needs a 2-D array of the range's size, with each
                ' item stored as text through CStr. Excel also takes one value for the whole range
                ' and keeps numbers and dates as such.
                Dim a As Array = v
                For i = 0 To R2 - R1
                    For j = 0 To C2 - C1
                        Dim x = a.GetValue(i, j), c = Cell(R1 + i, C1 + j)
                        If x Is Nothing Then c.SetCellType(CellType.Blank) Else c.SetCellValue(CStr(x))
                    Next
                Next
            End Set
        End Property

        ' Columns.AutoFit fits the widths to the cell texts; Rows.AutoFit fits each row's height to its largest font.
        Public Sub AutoFit()
            If part = "C"c Then
                ' Width in 1/256 of the default font's "0", as a spreadsheet measures it, from the cells of the range.
                Dim fmt As New HSSFDataFormatter(), wb = Ws.Book.Book
                Using gr = Graphics.FromImage(New Bitmap(1, 1)), f0 = ToFont(wb.GetFontAt(0))
                    Dim zero = gr.MeasureString("0", f0, PointF.Empty, StringFormat.GenericTypographic).Width
                    For c = C1 To C2
                        Dim w = 0.0F
                        For r = R1 To R2
                            Dim cell = Ws.Sheet.GetRow(r)?.GetCell(c), text = If(cell Is Nothing, "", fmt.FormatCellValue(cell))
                            If text = "" Then Continue For
                            Using f = ToFont(cell.CellStyle.GetFont(wb))
                                w = Math.Max(w, gr.MeasureString(text, f, PointF.Empty, StringFormat.GenericTypographic).Width)
                            End Using
                        Next
                        If w > 0 Then Ws.Sheet.SetColumnWidth(c, CInt(Math.Min(255, w / zero + 1.5) * 256))
                    Next
                End Using
            ElseIf part = "R"c Then
                For r = R1 To R2
                    Dim pts As Double = Ws.Sheet.DefaultRowHeightInPoints / 1.3
                    For c = C1 To C2
                        pts = Math.Max(pts, Cell(r, c).CellStyle.GetFont(Ws.Book.Book).FontHeightInPoints)
                    Next
                    Ws.Sheet.GetRow(r).HeightInPoints = CSng(Math.Ceiling(pts * 1.3 * 4) / 4)
                Next
            End If
        End Sub

        Private Shared Function ToFont(f As IFont) As System.Drawing.Font
            Return New System.Drawing.Font(f.FontName, CSng(f.FontHeightInPoints), If(f.IsBold, FontStyle.Bold, FontStyle.Regular))
        End Function

        Friend Sub ForEachCell(key As String, change As Action(Of ICellStyle), Optional only As Func(Of Integer, Integer, Boolean) = Nothing)
            For r = R1 To R2
                For c = C1 To C2
                    If only Is Nothing OrElse only(r, c) Then Ws.Book.Restyle(Cell(r, c), key, change)
                Next
            Next
        End Sub
    End Class

    Public Class Borders
        Friend Owner As Range
        Default Public ReadOnly Property Item(index As XlBordersIndex) As Border
            Get
                Return New Border With {.Owner = Owner, .Index = index}
            End Get
        End Property
    End Class

    ' One edge set of a range. LineStyle, Weight and ColorIndex take Excel's numbers (two enums feed LineStyle).
    Public Class Border
        Friend Owner As Range
        Friend Index As XlBordersIndex
        Private mLine As Object = XlLineStyle.xlContinuous, mWeight As Object = XlBorderWeight.xlThin, mColor As Object = Constants.xlAutomatic
        Public WriteOnly Property LineStyle As Object
            Set(value As Object)
                mLine = value : Apply()
            End Set
        End Property
        Public WriteOnly Property Weight As Object
            Set(value As Object)
                mWeight = value : Apply()
            End Set
        End Property
        Public WriteOnly Property ColorIndex As Object
            Set(value As Object)
                mColor = value : Apply()
            End Set
        End Property

        Private Sub Apply()
            Dim bs As BorderStyle = BorderStyle.None
            ' Any LineStyle other than xlContinuous clears the edge in this stub, while Excel
            ' draws its dashed, dotted and double styles.
            If CInt(mLine) = XlLineStyle.xlContinuous Then
                Select Case CInt(mWeight)
                    Case 1 : bs = BorderStyle.Hair
                    Case -4138 : bs = BorderStyle.Medium
                    Case 4 : bs = BorderStyle.Thick
                    Case Else : bs = BorderStyle.Thin
                End Select
            End If
            ' Excel's colour indexes 1-56 are BIFF palette entries 8-63; automatic is 64.
            Dim ci As Short = If(CInt(mColor) = Constants.xlAutomatic OrElse CInt(mColor) < 1, 64, CInt(mColor) + 7)
            Dim o = Owner, key = CInt(bs) & "|" & ci
            Dim edge = Sub(side As Char, only As Func(Of Integer, Integer, Boolean)) o.ForEachCell(side & key, Sub(s) SetSide(s, side, bs, ci), only)
            Select Case Index
                Case XlBordersIndex.xlEdgeLeft : edge("L"c, Function(r, c) c = o.C1)
                Case XlBordersIndex.xlEdgeRight : edge("R"c, Function(r, c) c = o.C2)
                Case XlBordersIndex.xlEdgeTop : edge("T"c, Function(r, c) r = o.R1)
                Case XlBordersIndex.xlEdgeBottom : edge("B"c, Function(r, c) r = o.R2)
                Case XlBordersIndex.xlInsideVertical
                    edge("R"c, Function(r, c) c < o.C2) : edge("L"c, Function(r, c) c > o.C1)
                Case XlBordersIndex.xlInsideHorizontal
                    edge("B"c, Function(r, c) r < o.R2) : edge("T"c, Function(r, c) r > o.R1)
                Case XlBordersIndex.xlDiagonalDown : edge("D"c, Nothing)
                Case XlBordersIndex.xlDiagonalUp : edge("U"c, Nothing)
            End Select
        End Sub

        Private Shared Sub SetSide(s As ICellStyle, side As Char, bs As BorderStyle, ci As Short)
            Select Case side
                Case "L"c : s.BorderLeft = bs : s.LeftBorderColor = ci
                Case "R"c : s.BorderRight = bs : s.RightBorderColor = ci
                Case "T"c : s.BorderTop = bs : s.TopBorderColor = ci
                Case "B"c : s.BorderBottom = bs : s.BottomBorderColor = ci
                Case Else ' a diagonal: D down (backward), U up (forward)
                    s.BorderDiagonal = If(bs = BorderStyle.None, BorderDiagonal.None, If(side = "D"c, BorderDiagonal.Backward, BorderDiagonal.Forward))
                    s.BorderDiagonalLineStyle = bs : s.BorderDiagonalColor = ci
            End Select
        End Sub
    End Class

    ' The font of a range: each property set gives every cell of the range that font attribute.
    Public Class Font
        Friend Owner As Range
        Private Sub SetAttr(name As String, value As Object, change As Action(Of IFont))
            Dim wb = Owner.Ws.Book, key = name & "=" & Convert.ToString(value)
            Owner.ForEachCell(key, Sub(s) s.SetFont(wb.FontLike(s.GetFont(wb.Book), key, change)))
        End Sub
        Public WriteOnly Property Name As String
            Set(v As String)
                SetAttr("name", v, Sub(f) f.FontName = v)
            End Set
        End Property
        Public WriteOnly Property Size As Double
            Set(v As Double)
                SetAttr("size", v, Sub(f) f.FontHeight = Math.Round(v * 20))
            End Set
        End Property
        Public WriteOnly Property Strikethrough As Boolean
            Set(v As Boolean)
                SetAttr("strike", v, Sub(f) f.IsStrikeout = v)
            End Set
        End Property
        Public WriteOnly Property Superscript As Boolean
            Set(v As Boolean)
                SetAttr("sup", v, Sub(f) If v Then f.TypeOffset = FontSuperScript.Super Else If f.TypeOffset = FontSuperScript.Super Then f.TypeOffset = FontSuperScript.None)
            End Set
        End Property
        Public WriteOnly Property Subscript As Boolean
            Set(v As Boolean)
                SetAttr("sub", v, Sub(f) If v Then f.TypeOffset = FontSuperScript.Sub Else If f.TypeOffset = FontSuperScript.Sub Then f.TypeOffset = FontSuperScript.None)
            End Set
        End Property
        ' Outline and shadow fonts have no place in an .xls cell font: accepted and kept.
        Public Property OutlineFont As Boolean
        Public Property Shadow As Boolean
        Public WriteOnly Property Underline As Integer
            Set(v As Integer)
                ' Anything but none or 2 (single) gives a double underline here, so Excel's
                ' accounting underlines come out as plain double ones.
                SetAttr("underline", v, Sub(f) f.Underline = If(v = XlUnderlineStyle.xlUnderlineStyleNone, FontUnderlineType.None, If(v = 2, FontUnderlineType.Single, FontUnderlineType.Double)))
            End Set
        End Property
        Public WriteOnly Property ColorIndex As Integer
            Set(v As Integer)
                SetAttr("color", v, Sub(f) f.Color = If(v = Constants.xlAutomatic OrElse v < 1, 32767, v + 7))
            End Set
        End Property
    End Class
End Namespace
