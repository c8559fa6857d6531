' Stand-in for the Grid++Report engine (COM library gregn6Lib): a report loaded from a .grf template,
' its parameters, its detail recordset filled through the FetchRecord event, its pages and its printing.
' The .grf template here is a plain text file of this stand-in's own format, one "Key=value" a line:
'   Title=<text>            Header=<text> (any number)     Parameters=<name>,<name>,...
'   Landscape=0|1           Column=<field>;<caption>;<width in 1/100 inch>[;L|C|R] (any number)
' [name] in Title/Header is replaced by the parameter's value. Lines starting with ";" are comments.
Imports System.Drawing.Printing
Imports System.IO

Namespace gregn6Lib

    Public Class GridppReport
        Public Event FetchRecord()
        Friend FileName As String = ""
        Friend Title As String = ""
        Friend Comments As New List(Of String)
        Friend Headers As New List(Of String)
        Friend Parameters As New List(Of IGRParameter)
        Friend Landscape As Boolean
        Friend Columns As New List(Of GRColumn)
        Private fetched As Boolean

        Public Sub LoadFromFile(ByVal path As String)
            FileName = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
            Title = "" : Comments.Clear() : Headers.Clear() : Parameters.Clear() : Columns.Clear() : Landscape = False
            For Each ln As String In File.ReadAllLines(FileName)
                Dim k As Integer = ln.IndexOf("="c)
                If ln.StartsWith(";") Then Comments.Add(ln)
                If ln.StartsWith(";") OrElse k < 0 Then Continue For
                Dim v As String = ln.Substring(k + 1)
                Select Case ln.Substring(0, k).Trim.ToLower
                    Case "title" : Title = v
                    Case "header" : Headers.Add(v)
                    Case "landscape" : Landscape = (v.Trim = "1")
                    Case "parameters"
                        For Each p As String In v.Split(","c)
                            If p.Trim <> "" Then Parameters.Add(New IGRParameter With {.Name = p.Trim})
                        Next
                    Case "column"
                        Dim s() As String = (v & ";;;").Split(";"c)
                        Columns.Add(New GRColumn With {.Field = s(0).Trim, .Caption = s(1), .Width = Val(s(2)), .Align = s(3).Trim.ToUpper})
                End Select
            Next
            DetailGrid.Recordset.Fields.Clear()
            For Each c As GRColumn In Columns
                If c.Field <> "" AndAlso DetailGrid.Recordset.FieldByName(c.Field) Is Nothing Then
                    DetailGrid.Recordset.Fields.Add(New IGRField With {.Name = c.Field})
                End If
            Next
            DetailGrid.Recordset.Rows.Clear()
            fetched = False
        End Sub

        Friend Sub SaveToFile(ByVal path As String)
            Dim sb As New Text.StringBuilder
            For Each c As String In Comments
                sb.AppendLine(c)
            Next
            sb.AppendLine("Title=" & Title)
            For Each h As String In Headers
                sb.AppendLine("Header=" & h)
            Next
            sb.AppendLine("Parameters=" & String.Join(",", Parameters.Select(Function(p) p.Name)))
            sb.AppendLine("Landscape=" & IIf(Landscape, "1", "0"))
            For Each c As GRColumn In Columns
                sb.AppendLine("Column=" & c.Field & ";" & c.Caption & ";" & c.Width & ";" & c.Align)
            Next
            File.WriteAllText(path, sb.ToString)
        End Sub

        Public Function ParameterByName(ByVal name As String) As IGRParameter
            Return Parameters.FirstOrDefault(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public ReadOnly Property DetailGrid As New IGRDetailGrid

        ' The records are asked for once per loaded template, when first needed.
        Friend Sub Prepare()
            If fetched Then Return
            fetched = True
            RaiseEvent FetchRecord()
        End Sub

        Friend Function Expand(ByVal s As String) As String
            For Each p As IGRParameter In Parameters
                s = s.Replace("[" & p.Name & "]", p.AsString)
            Next
            Return s
        End Function

        Public Sub Print(ByVal showPrintDialog As Boolean)
            Prepare()
            Try
                If PrinterSettings.InstalledPrinters.Count = 0 Then
                    MsgBox("没有可用的打印机，无法打印。", MsgBoxStyle.Information, Expand(Title))
                    Return
                End If
                Dim pd As New PrintDocument
                pd.DocumentName = Expand(Title)
                pd.DefaultPageSettings.Landscape = Landscape
                If showPrintDialog Then
                    Dim dlg As New PrintDialog With {.Document = pd, .UseEXDialog = True}
                    If dlg.ShowDialog <> DialogResult.OK Then Return
                End If
                Dim pages As List(Of GRPage) = Nothing
                Dim n As Integer
                AddHandler pd.BeginPrint, Sub(s, e)
                                              pages = Paginate(PageSize)
                                              n = 0
                                          End Sub
                AddHandler pd.PrintPage, Sub(s, e)
                                             ' Mono misplaces text drawn straight on a printer's graphics: each page goes as a 200 dpi picture.
                                             Using bmp As New Bitmap(pages(n).Size.Width * 2, pages(n).Size.Height * 2), g As Graphics = Graphics.FromImage(bmp)
                                                 g.ScaleTransform(2, 2)
                                                 DrawPage(g, pages(n), Point.Empty)
                                                 e.Graphics.DrawImage(bmp, 0, 0, pages(n).Size.Width, pages(n).Size.Height)
                                             End Using
                                             n += 1
                                             e.HasMorePages = n < pages.Count
                                         End Sub
                pd.Print()
            Catch ex As Exception
                MsgBox("打印失败：" & ex.Message, MsgBoxStyle.Information, Expand(Title))
            End Try
        End Sub

        ' ---- layout: units are 1/100 inch, the unit of System.Drawing.Printing ----
        Friend ReadOnly Property PageSize As Size
            Get
                ' The page is always A4 (8.27 by 11.69 inches) in this stub, portrait or
                ' landscape, so paper chosen in the print dialog does not change the layout.
                Return If(Landscape, New Size(1169, 827), New Size(827, 1169))
            End Get
        End Property

        Private Const Margin As Integer = 50, RowH As Integer = 22
        Friend Shared ReadOnly TitleFont As New Font(Control.DefaultFont.FontFamily, 16, FontStyle.Bold)
        Friend Shared ReadOnly BodyFont As New Font(Control.DefaultFont.FontFamily, 9)

        Friend Function Paginate(ByVal size As Size) As List(Of GRPage)
            Prepare()
            Dim pages As New List(Of GRPage)
            Dim rows As List(Of String()) = DetailGrid.Recordset.Rows
            Dim fixedH As Integer = 40 + Headers.Count * RowH + RowH     ' title, header lines, column captions
            Dim per As Integer = Math.Max(1, (size.Height - 2 * Margin - fixedH - RowH) \ RowH)
            Dim i As Integer = 0
            Do
                pages.Add(New GRPage With {.Size = size, .First = i, .Count = Math.Min(per, rows.Count - i)})
                i += per
            Loop While i < rows.Count
            For Each p As GRPage In pages
                p.Total = pages.Count
                p.Number = pages.IndexOf(p) + 1
            Next
            Return pages
        End Function

        Friend Sub DrawPage(ByVal g As Graphics, ByVal p As GRPage, ByVal origin As Point)
            Dim rs As IGRRecordset = DetailGrid.Recordset
            Dim x0 As Integer = origin.X + Margin, y As Integer = origin.Y + Margin
            Dim w As Integer = p.Size.Width - 2 * Margin
            Dim center As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            g.DrawString(Expand(Title), TitleFont, Brushes.Black, New RectangleF(x0, y, w, 40), center)
            y += 40
            For Each h As String In Headers
                g.DrawString(Expand(h), BodyFont, Brushes.Black, New RectangleF(x0, y, w, RowH), New StringFormat With {.LineAlignment = StringAlignment.Center})
                y += RowH
            Next
            ' columns keep their widths unless the page is too narrow; then they shrink in proportion
            Dim total As Double = Math.Max(1, Columns.Sum(Function(c) c.Width))
            Dim k As Double = Math.Min(1, w / total)
            Dim idx As Integer() = Columns.Select(Function(c) rs.Fields.FindIndex(Function(f) String.Equals(f.Name, c.Field, StringComparison.OrdinalIgnoreCase))).ToArray
            For r As Integer = -1 To p.Count - 1
                Dim x As Double = x0
                For c As Integer = 0 To Columns.Count - 1
                    Dim cw As Double = Columns(c).Width * k
                    Dim rc As New RectangleF(CSng(x), y, CSng(cw), RowH)
                    Dim t As String
                    Dim sf As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
                    If r < 0 Then
                        t = Columns(c).Caption
                        sf.Alignment = StringAlignment.Center
                        g.FillRectangle(Brushes.Gainsboro, rc)
                    Else
                        t = If(idx(c) < 0, "", rs.Rows(p.First + r)(idx(c)))
                        sf.Alignment = If(Columns(c).Align = "R", StringAlignment.Far, If(Columns(c).Align = "C", StringAlignment.Center, StringAlignment.Near))
                    End If
                    g.DrawRectangle(Pens.Black, rc.X, rc.Y, rc.Width, rc.Height)
                    rc.Inflate(-3, 0)
                    g.DrawString(t, BodyFont, Brushes.Black, rc, sf)
                    x += cw
                Next
                y += RowH
            Next
            g.DrawString("第 " & p.Number & " 页，共 " & p.Total & " 页", BodyFont, Brushes.Black,
                         New RectangleF(x0, origin.Y + p.Size.Height - Margin - RowH, w, RowH), center)
        End Sub
    End Class

    Public Class GridppReportClass
        Inherits GridppReport
    End Class

    Public Class IGRParameter
        Public Property Name As String
        ''' <summary>
        ''' A parameter keeps only a text value in this stub; Grid++Report parameters also take
        ''' numbers, dates and booleans.
        ''' </summary>
        Public Property AsString As String = ""
    End Class

    Public Class IGRDetailGrid
        Public ReadOnly Property Recordset As New IGRRecordset
    End Class

    Public Class IGRField
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class IGRRecordset
        Public ReadOnly Property Fields As New List(Of IGRField)
        Friend Rows As New List(Of String())

        Friend Function FieldByName(ByVal name As String) As IGRField
            Return Fields.FirstOrDefault(Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Sub Append()
            For Each f As IGRField In Fields
                f.Value = Nothing
            Next
        End Sub

        Public Sub Post()
            ' Post stores each field as text, with Nothing and DBNull as empty. Values therefore
            ' print exactly as CStr renders them, with no field format applied as Grid++Report
            ' would.
            Rows.Add(Fields.Select(Function(f) If(f.Value Is Nothing OrElse IsDBNull(f.Value), "", CStr(f.Value))).ToArray)
        End Sub
    End Class

    Friend Class GRColumn
        Public Field As String, Caption As String, Width As Double, Align As String
    End Class

    Friend Class GRPage
        Public Size As Size, First As Integer, Count As Integer, Number As Integer, Total As Integer
    End Class

End Namespace
