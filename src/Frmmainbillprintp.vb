' Prints a financial report from a grid that the caller passes in. Load copies that grid into a
' private one and restyles it for paper. setprintpar then reads margins, page orientation, header
' and footer templates, and the account and currency names from the database. writedata2 picks a
' body layout by report number and renders it into C1PrintDocument1, which the preview shows. For
' reports 1–3 the header goes in the page header; NewPageStarted instead writes a title and header
' line into the body of every page for other report numbers. setprintpar must run before
' writedata2 because the body and page-event code read the names and the dttable it fills.
Option Explicit On
Option Strict Off
Imports C1.Win.C1PrintPreview
Imports C1.Win.C1FlexGrid
Imports System.Threading
Imports C1.C1PrintDocument

Public Class Frmmainbillprintp
    ''' <summary>
    ''' parmk picks both the body layout and the print-settings row (fid), parmc becomes the form
    ''' caption and the printed title, parzh is an account book id (0 skips that lookup), and
    ''' parstrsel must hold at least two comma-separated parts when parmk is 2 or 3.
    ''' </summary>
    Public Sub New(ByVal parmk As Int16, ByVal parc1fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal parmc As String, ByVal parzh As Int32, ByVal parprintfalg As Boolean, Optional ByVal parstrsel As String = "")

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        intmk = parmk
        ' Only a reference is kept here; Load copies the rows, columns and display text into c1fg,
        ' so later layout changes never touch the caller's grid.
        c1fg2 = parc1fg
        Me.Text = parmc
        intzh = parzh
        ' False means silent mode: the form hides itself, prints straight to the printer after
        ' building the document, and closes.
        Flagisprint = parprintfalg
        strsel = parstrsel
    End Sub
    ''' <summary>
    ''' When shrprintflag is 1, writebodydata2 reads the group and where columns from its layout
    ''' row; otherwise it uses fixed column 0 and row 1.
    ''' </summary>
    Private shrprintflag, shrcolbegin As Int16
    Private Intprintpage As Integer = -1
    Public Boolisprint As Boolean = False
    ''' <summary>
    ''' Copied from the Frowcount column in setprintpar; any nonzero value turns on AutoHeight for
    ''' the rows that writebodydata2 builds.
    ''' </summary>
    Dim Flagautoheight As Int16 = 0
    Dim tHreadprint As Thread
    Dim iNtfixedcol, iNtfrow, iNtcolg As Int16
    Dim c1fg2 As C1FlexGrid
    ''' <summary>
    ''' The private copy that every body method renders; hiding column 0 for some reports changes
    ''' only this copy.
    ''' </summary>
    Private c1fg As New C1FlexGrid
    Dim intmk As Int16
    ''' <summary>
    ''' Holds the XIN_PRINTSYS row whose fid equals intmk; writepagetitleheadfooter and
    ''' NewPageStarted filter it again to read the Fm and Fj template texts.
    ''' </summary>
    Dim dttable As New DataTable
    Dim intzh As Int32
    ''' <summary>
    ''' Filled only when intzh is nonzero; printed by writebodyxjdz and appended to the per-page
    ''' header line in NewPageStarted.
    ''' </summary>
    Dim strzh As String = "" '账套名称
    Dim strbz As String = "" '币种
    Dim Flagisprint As Boolean = True '0 为不执行打印设置，1为执行打印设置
    Dim strsel As String = "" '总帐月报根据币种不一样调用不同的打印设置
    ''' <summary>
    ''' Currency name for reports 2 and 3, looked up from the second comma-separated part of strsel.
    ''' </summary>
    Dim strbz2 As String = ""
    ''' <summary>
    ''' Filled with the fid, frow and fwidth rows of XIN_PRINTSYS2 for this report, in frow order.
    ''' </summary>
    Dim dtwidth As New DataTable
    Private Sub Frmmainbillprint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hiding happens before the document is built, so in silent mode the user never sees the
        ' preview, even though the whole document is still generated.
        If Flagisprint = False Then Me.Visible = False
        ' This switch is shared by every control in the process, not just this form.
        Control.CheckForIllegalCrossThreadCalls = False

        Control.CheckForIllegalCrossThreadCalls = False
        Dim iNti, iNtJ As Short
        '复制数据
        c1fg.Rows.Count = c1fg2.Rows.Count
        c1fg.Rows.Fixed = c1fg2.Rows.Fixed
        c1fg.Cols.Count = c1fg2.Cols.Count
        c1fg.Cols.Fixed = c1fg2.Cols.Fixed
        For iNti = 0 To c1fg2.Rows.Count - 1
            c1fg.Rows(iNti).HeightDisplay = c1fg2.Rows(iNti).HeightDisplay
        Next
        For iNti = 0 To c1fg2.Cols.Count - 1
            c1fg.Cols(iNti).WidthDisplay = c1fg2.Cols(iNti).WidthDisplay
            c1fg.Cols(iNti).TextAlignFixed = c1fg2.Cols(iNti).TextAlignFixed
            c1fg.Cols(iNti).TextAlign = c1fg2.Cols(iNti).TextAlign
            c1fg.Cols(iNti).Format = c1fg2.Cols(iNti).Format
            c1fg.Cols(iNti).Visible = c1fg2.Cols(iNti).Visible
        Next
        ' GetDataDisplay returns the formatted text, so the copy holds what the screen showed; for
        ' example, a value shown as 1,234.50 is stored as that text, not as the raw number.
        For iNti = 0 To c1fg2.Rows.Count - 1
            For iNtJ = 0 To c1fg2.Cols.Count - 1
                c1fg.SetData(iNti, iNtJ, c1fg2.GetDataDisplay(iNti, iNtJ))
            Next
        Next

        '设置颜色
        c1fg.Styles.Fixed.BackColor = Color.White
        c1fg.Styles.Fixed.ForeColor = Color.Black
        c1fg.Styles.Normal.BackColor = Color.White
        c1fg.Styles.Fixed.ForeColor = Color.Black
        c1fg.Styles.Fixed.Border.Width = c1fg2.Styles.Fixed.Border.Width
        c1fg.Styles.Fixed.Border.Color = Color.Black
        c1fg.Styles.Normal.Border.Width = c1fg2.Styles.Normal.Border.Width
        c1fg.Styles.Normal.Border.Color = Color.Black
        c1fg.Styles.EmptyArea.Border.Color = Color.Black

        ' Margins, orientation, header and footer must be in place before StartDoc, and the body
        ' methods need strzh, strbz and strbz2, so this call comes first.
        setprintpar()
        writedata2()

    End Sub
    ''' <summary>
    ''' StartDoc and EndDoc bracket the whole body. Any report number not listed below produces only
    ''' the page header and footer.
    ''' </summary>
    Private Sub writedata2()
        Try
            C1PrintDocument1.StartDoc()
            ' Cases 1–4 have their own layouts with titles and a preparer line. Cases 5–14 hand
            ' the grid to the library's printable renderer. Cases 15–20 build a table cell by
            ' cell.
            Select Case intmk
                Case 1 '现金对照表
                    writebodyxjdz()
                Case 2 '资金日报表
                    writebodyzjrb()
                Case 3 '资金月报表
                    writebodyzjyb()
                Case 4 '银行存款余额调节表
                    writebodyetj()
                Case 5
                    With C1PrintDocument1
                        .Style.Font = New Font("宋体", 14, FontStyle.Bold)
                        .Style.TextAlignHorz = AlignHorzEnum.Center
                        ' Column 0 is hidden in the private copy only, so the rendered block drops
                        ' it for reports 5, 6 and 12–14.
                        c1fg.Cols(0).Visible = False
                        ' The block gets the full body width and a height 30 units below the body
                        ' height, which leaves some room under it on each page.
                        C1PrintDocument1.RenderBlockC1Printable(c1fg, C1PrintDocument1.BodyAreaSize.Width, C1PrintDocument1.BodyAreaSize.Height - 30)
                    End With
                Case 6
                    With C1PrintDocument1
                        .Style.Font = New Font("宋体", 14, FontStyle.Bold)
                        .Style.TextAlignHorz = AlignHorzEnum.Center
                        c1fg.Cols(0).Visible = False
                        C1PrintDocument1.RenderBlockC1Printable(c1fg, C1PrintDocument1.BodyAreaSize.Width, C1PrintDocument1.BodyAreaSize.Height - 30)
                    End With
                Case 7
                    With C1PrintDocument1
                        .Style.Font = New Font("宋体", 14, FontStyle.Bold)
                        .Style.TextAlignHorz = AlignHorzEnum.Center
                        C1PrintDocument1.RenderBlockC1Printable(c1fg, C1PrintDocument1.BodyAreaSize.Width, C1PrintDocument1.BodyAreaSize.Height - 30)
                    End With
                Case 8
                    With C1PrintDocument1
                        .Style.Font = New Font("宋体", 14, FontStyle.Bold)
                        .Style.TextAlignHorz = AlignHorzEnum.Center
                        C1PrintDocument1.RenderBlockC1Printable(c1fg, C1PrintDocument1.BodyAreaSize.Width, C1PrintDocument1.BodyAreaSize.Height - 30)
                    End With
                Case 9
                    With C1PrintDocument1
                        .Style.Font = New Font("宋体", 14, FontStyle.Bold)
                        .Style.TextAlignHorz = AlignHorzEnum.Center
                        C1PrintDocument1.RenderBlockC1Printable(c1fg, C1PrintDocument1.BodyAreaSize.Width, C1PrintDocument1.BodyAreaSize.Height - 30)
                    End With
                Case 10, 11
                    With C1PrintDocument1
                        .Style.Font = New Font("宋体", 14, FontStyle.Bold)
                        .Style.TextAlignHorz = AlignHorzEnum.Center
                        C1PrintDocument1.RenderBlockC1Printable(c1fg, C1PrintDocument1.BodyAreaSize.Width, C1PrintDocument1.BodyAreaSize.Height - 30)
                    End With
                Case 15, 16, 17, 18, 19, 20
                    printc1fg()
                Case 12, 13, 14
                    With C1PrintDocument1
                        .Style.Font = New Font("宋体", 14, FontStyle.Bold)
                        .Style.TextAlignHorz = AlignHorzEnum.Center
                        c1fg.Cols(0).Visible = False
                        C1PrintDocument1.RenderBlockC1Printable(c1fg, C1PrintDocument1.BodyAreaSize.Width, C1PrintDocument1.BodyAreaSize.Height - 30)
                    End With
            End Select
            ' EndDoc must come before Print, or the printer would receive an unfinished document.
            C1PrintDocument1.EndDoc()
            ' In silent mode the form prints and closes itself; in preview mode it stays open
            ' showing the finished document.
            If Flagisprint = False Then
                C1PrintPreview1.Print()
                Me.Close()
            End If
        Catch ex As Exception
            ' Any failure while building or printing the document ends up here; in silent mode the
            ' hidden form is closed so it does not stay behind invisibly.
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "提示")
            If Flagisprint = False Then Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a RenderTable with exactly one cell per grid cell, so the grid's column widths, row
    ''' heights and column visibility carry over to paper.
    ''' </summary>
    Private Sub printc1fg()
        Dim iNti, ncols As Integer
        Dim nrows, iNtj As Int16
        Dim table As New C1.C1PrintDocument.RenderTable(C1PrintDocument1)
        table.Style.AlignInParentHorz = AlignInParentHorzEnum.Center
        ncols = c1fg.Cols.Count - 1
        table.Body.Rows.AddSome(c1fg.Rows.Count)
        table.Columns.AddSome(c1fg.Cols.Count)

        For iNti = 0 To ncols
            ' Column widths take the grid's display widths (pixels, 15 twips each) as twips. Row heights are
            ' converted from twips to inches below.
            table.Columns(iNti).WidthUnit.Type = UnitTypeEnum.Twip
            ' Example: a column 80 pixels wide becomes 80 × 15 = 1200 twips, which is 1200 / 1440
            ' ≈ 0.83 inch.
            table.Columns(iNti).WidthUnit.UnitValue = c1fg.Cols(iNti).WidthDisplay * 15
            table.Columns(iNti).Visible = c1fg.Cols(iNti).Visible

        Next
        nrows = c1fg.Rows.Count - 1
        For iNti = 0 To nrows
            ' Example: a row 20 pixels high gives 300 twips, which ConvertUnit turns into 300 /
            ' 1440 ≈ 0.208 inch; Option Strict Off lets that number be assigned to HeightStr.
            table.Body.Rows(iNti).HeightStr = C1.C1PrintDocument.C1PrintDocument.ConvertUnit(c1fg.Rows(iNti).HeightDisplay * 15, UnitTypeEnum.Twip, UnitTypeEnum.Inch)
        Next

        For iNti = 0 To nrows
            For iNtj = 0 To ncols
                table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignVert = AlignVertEnum.Center

                ' Alignment rule: row 0 is centred as the heading, column 0 is left aligned as
                ' labels, and every other cell is right aligned as amounts.
                If iNti = 0 Then
                    table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                Else
                    If iNtj = 0 Then
                        table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Near
                    Else
                        table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Far
                    End If
                End If
                ' Empty cells and database nulls stay blank instead of failing on the string
                ' assignment.
                If IsNothing(c1fg(iNti, iNtj)) = False AndAlso IsDBNull(c1fg(iNti, iNtj)) = False Then
                    table.Body.Cell(iNti, iNtj).RenderText.Text = c1fg(iNti, iNtj)
                End If

            Next
        Next
        ' Only the font's name and size are copied from the grid's Normal style, so bold or italic
        ' settings are dropped on paper.
        table.StyleTableCell.Font = New Font(c1fg.Styles.Normal.Font.Name, c1fg.Styles.Normal.Font.Size)
        C1PrintDocument1.RenderBlock(table)
        ' The table has already been added to the document by RenderBlock, so the local object is
        ' disposed right after.
        table.Dispose()

    End Sub
    ''' <summary>
    ''' Uses the same cell-by-cell table as printc1fg, but every column stays visible and fixed
    ''' column pairs are merged for the bank reconciliation layout.
    ''' </summary>
    Private Sub writebodyetj()
        Dim iNti, ncols As Integer
        Dim nrows, iNtj As Int16
        Dim table As New C1.C1PrintDocument.RenderTable(C1PrintDocument1)
        table.Style.AlignInParentHorz = AlignInParentHorzEnum.Center
        ncols = c1fg.Cols.Count - 1
        table.Body.Rows.AddSome(c1fg.Rows.Count)
        table.Columns.AddSome(c1fg.Cols.Count)

        For iNti = 0 To ncols
            table.Columns(iNti).WidthUnit.Type = UnitTypeEnum.Twip
            table.Columns(iNti).WidthUnit.UnitValue = c1fg.Cols(iNti).WidthDisplay * 15

        Next
        nrows = c1fg.Rows.Count - 1
        For iNti = 0 To nrows
            table.Body.Rows(iNti).HeightStr = C1.C1PrintDocument.C1PrintDocument.ConvertUnit(c1fg.Rows(iNti).HeightDisplay * 15, UnitTypeEnum.Twip, UnitTypeEnum.Inch)
        Next

        For iNti = 0 To nrows
            For iNtj = 0 To ncols
                table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignVert = AlignVertEnum.Center

                If iNti = 0 Then
                    table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                Else
                    If iNtj = 0 Then
                        table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Near
                    Else
                        table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Far
                    End If
                End If
                If IsNothing(c1fg(iNti, iNtj)) = False AndAlso IsDBNull(c1fg(iNti, iNtj)) = False Then
                    table.Body.Cell(iNti, iNtj).RenderText.Text = c1fg(iNti, iNtj)
                End If

            Next
        Next
        ' The bank reconciliation layout needs at least 6 rows and 8 columns. In rows 0–4, the
        ' column pairs 0–1, 2–3, 4–5 and 6–7 are merged. In row 5, columns 0–3 and 4–7 are merged.
        ' A smaller grid throws, and writedata2 reports the error.
        For iNti = 0 To 4
            For iNtj = 0 To 3
                ' Each merge starts at an even column, 0, 2, 4 or 6, and covers that column and
                ' the next one; the centring set here replaces the Near or Far alignment chosen
                ' above.
                table.Body.Cell(iNti, iNtj * 2).SpanColumns = 2
                table.Body.Cell(iNti, iNtj * 2).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
            Next
        Next
        For iNtj = 0 To 1
            table.Body.Cell(5, iNtj * 4).SpanColumns = 4
            table.Body.Cell(5, iNtj * 4).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        Next
        table.StyleTableCell.Font = New Font(c1fg.Styles.Normal.Font.Name, c1fg.Styles.Normal.Font.Size)
        C1PrintDocument1.RenderBlock(table)
        table.Dispose()
        ' A blank line separates the table from the right-aligned preparer line, which shows the
        ' current user name.
        With C1PrintDocument1
            .RenderBlockText(ControlChars.CrLf)
            .Style.Font = New Font("宋体", 10, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Far
            .RenderBlockText("制表人：" & main.curusername)

        End With
    End Sub
    ''' <summary>
    ''' Prints the caption, then the current date, then the currency from strbz2 as a left-aligned
    ''' line, and then the grid table and the preparer line.
    ''' </summary>
    Private Sub writebodyzjyb()
        With C1PrintDocument1
            .Style.Font = New Font("宋体", 14, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Center
            .RenderBlockText(Me.Text)

        End With
        With C1PrintDocument1
            .Style.Font = New Font("宋体", 10, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Center
            ' Only the date part of main.nowdate is printed, so the time of day is dropped.
            .RenderBlockText(main.nowdate.Date)

        End With

        With C1PrintDocument1
            .Style.Font = New Font("宋体", 10, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Near
            .RenderBlockText("币种：" & strbz2)

        End With
        Dim iNti, ncols As Integer
        Dim nrows, iNtj As Int16
        Dim table As New C1.C1PrintDocument.RenderTable(C1PrintDocument1)
        table.Style.AlignInParentHorz = AlignInParentHorzEnum.Center
        ncols = c1fg.Cols.Count - 1
        table.Body.Rows.AddSome(c1fg.Rows.Count)
        table.Columns.AddSome(c1fg.Cols.Count)

        For iNti = 0 To ncols
            table.Columns(iNti).WidthUnit.Type = UnitTypeEnum.Twip
            table.Columns(iNti).WidthUnit.UnitValue = c1fg.Cols(iNti).WidthDisplay * 15

        Next
        nrows = c1fg.Rows.Count - 1
        For iNti = 0 To nrows
            table.Body.Rows(iNti).HeightStr = C1.C1PrintDocument.C1PrintDocument.ConvertUnit(c1fg.Rows(iNti).HeightDisplay * 15, UnitTypeEnum.Twip, UnitTypeEnum.Inch)
        Next

        For iNti = 0 To nrows
            For iNtj = 0 To ncols
                table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignVert = AlignVertEnum.Center

                If iNti = 0 Then
                    table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                Else
                    If iNtj = 0 Then
                        table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Near
                    Else
                        table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Far
                    End If
                End If
                If IsNothing(c1fg(iNti, iNtj)) = False AndAlso IsDBNull(c1fg(iNti, iNtj)) = False Then
                    table.Body.Cell(iNti, iNtj).RenderText.Text = c1fg(iNti, iNtj)
                End If

            Next
        Next
        table.StyleTableCell.Font = New Font(c1fg.Styles.Normal.Font.Name, c1fg.Styles.Normal.Font.Size)
        C1PrintDocument1.RenderBlock(table)
        table.Dispose()
        With C1PrintDocument1
            .RenderBlockText(ControlChars.CrLf)
            .Style.Font = New Font("宋体", 10, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Far
            .RenderBlockText("制表人：" & main.curusername)

        End With
    End Sub
    ''' <summary>
    ''' Same layout as writebodyzjyb, except that rows whose first two cells hold the same text are
    ''' merged.
    ''' </summary>
    Private Sub writebodyzjrb()

        With C1PrintDocument1
            .Style.Font = New Font("宋体", 14, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Center
            .RenderBlockText(Me.Text)

        End With
        With C1PrintDocument1
            .Style.Font = New Font("宋体", 10, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Center
            .RenderBlockText(main.nowdate.Date)

        End With

        With C1PrintDocument1
            .Style.Font = New Font("宋体", 10, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Near
            .RenderBlockText("币种：" & strbz2)

        End With
        Dim iNti, ncols As Integer
        Dim nrows, iNtj As Int16
        Dim table As New C1.C1PrintDocument.RenderTable(C1PrintDocument1)
        table.Style.AlignInParentHorz = AlignInParentHorzEnum.Center
        ncols = c1fg.Cols.Count - 1
        table.Body.Rows.AddSome(c1fg.Rows.Count)
        table.Columns.AddSome(c1fg.Cols.Count)

        For iNti = 0 To ncols
            table.Columns(iNti).WidthUnit.Type = UnitTypeEnum.Twip
            table.Columns(iNti).WidthUnit.UnitValue = c1fg.Cols(iNti).WidthDisplay * 15

        Next
        nrows = c1fg.Rows.Count - 1
        For iNti = 0 To nrows
            table.Body.Rows(iNti).HeightStr = C1.C1PrintDocument.C1PrintDocument.ConvertUnit(c1fg.Rows(iNti).HeightDisplay * 15, UnitTypeEnum.Twip, UnitTypeEnum.Inch)
        Next

        For iNti = 0 To nrows
            For iNtj = 0 To ncols
                table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignVert = AlignVertEnum.Center

                If iNti = 0 Then
                    table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                Else
                    If iNtj = 0 Then
                        table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Near
                    Else
                        table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Far
                    End If
                End If
                If IsNothing(c1fg(iNti, iNtj)) = False AndAlso IsDBNull(c1fg(iNti, iNtj)) = False Then
                    table.Body.Cell(iNti, iNtj).RenderText.Text = c1fg(iNti, iNtj)
                End If
                ' The check runs when column 1 is reached, because both cells then have their
                ' text. A row whose first two cells read the same label is printed as one centred
                ' cell spanning both columns.
                If iNtj = 1 AndAlso table.Body.Cell(iNti, 0).RenderText.Text = table.Body.Cell(iNti, 1).RenderText.Text Then
                    table.Body.Cell(iNti, 0).SpanColumns = 2
                    table.Body.Cell(iNti, 0).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                End If

            Next
        Next
        table.StyleTableCell.Font = New Font(c1fg.Styles.Normal.Font.Name, c1fg.Styles.Normal.Font.Size)
        C1PrintDocument1.RenderBlock(table)
        table.Dispose()
        With C1PrintDocument1
            .RenderBlockText(ControlChars.CrLf)
            .Style.Font = New Font("宋体", 10, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Far
            .RenderBlockText("制表人：" & main.curusername)

        End With

    End Sub
    ''' <summary>
    ''' Prints the grid as a plain table with column 0 hidden and no per-cell alignment. The display
    ''' widths and heights are used as twips without multiplying by 15.
    ''' </summary>
    Private Sub printbody()
        Dim iNti, ncols As Integer
        Dim nrows, iNtj As Int16
        Dim table As New C1.C1PrintDocument.RenderTable(C1PrintDocument1)
        table.Style.AlignInParentHorz = AlignInParentHorzEnum.Center
        ncols = c1fg.Cols.Count - 1
        table.Body.Rows.AddSome(c1fg.Rows.Count)
        table.Columns.AddSome(c1fg.Cols.Count)

        For iNti = 0 To ncols
            table.Columns(iNti).WidthUnit.Type = UnitTypeEnum.Twip
            table.Columns(iNti).WidthUnit.UnitValue = c1fg.Cols(iNti).WidthDisplay

        Next
        nrows = c1fg.Rows.Count - 1
        For iNti = 0 To nrows
            table.Body.Rows(iNti).HeightStr = C1.C1PrintDocument.C1PrintDocument.ConvertUnit(c1fg.Rows(iNti).HeightDisplay, UnitTypeEnum.Twip, UnitTypeEnum.Inch)
        Next
        table.Columns(0).Visible = False
        For iNti = 0 To nrows
            For iNtj = 0 To ncols
                If IsNothing(c1fg(iNti, iNtj)) = False AndAlso IsDBNull(c1fg(iNti, iNtj)) = False Then
                    table.Body.Cell(iNti, iNtj).RenderText.Text = c1fg(iNti, iNtj)
                End If

            Next
        Next
        table.StyleTableCell.Font = New Font(c1fg.Styles.Normal.Font.Name, c1fg.Styles.Normal.Font.Size)
        C1PrintDocument1.RenderBlock(table)
        table.Dispose()
    End Sub
    ''' <summary>
    ''' Before the table, prints the caption, the date, and then the account name and currency name,
    ''' both looked up in setprintpar.
    ''' </summary>
    Private Sub writebodyxjdz()
        With C1PrintDocument1
            .Style.Font = New Font("宋体", 14, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Center
            .RenderBlockText(Me.Text)

        End With
        With C1PrintDocument1
            .Style.Font = New Font("宋体", 10, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Center
            .RenderBlockText(main.nowdate.Date)

        End With

        With C1PrintDocument1
            .Style.Font = New Font("宋体", 10, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Near
            ' strzh and strbz keep their initial values when intzh is 0 or a lookup finds no row.
            .RenderBlockText("账户：" & strzh)

        End With
        With C1PrintDocument1
            .Style.Font = New Font("宋体", 10, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Near
            .RenderBlockText("币种：" & strbz)
            .RenderBlockText(ControlChars.CrLf)
        End With
        Dim iNti, ncols As Integer
        Dim nrows, iNtj As Int16
        Dim table As New C1.C1PrintDocument.RenderTable(C1PrintDocument1)
        table.Style.AlignInParentHorz = AlignInParentHorzEnum.Center
        ncols = c1fg.Cols.Count - 1
        table.Body.Rows.AddSome(c1fg.Rows.Count)
        table.Columns.AddSome(c1fg.Cols.Count)

        For iNti = 0 To ncols
            table.Columns(iNti).WidthUnit.Type = UnitTypeEnum.Twip
            table.Columns(iNti).WidthUnit.UnitValue = c1fg.Cols(iNti).WidthDisplay * 15

        Next
        nrows = c1fg.Rows.Count - 1
        For iNti = 0 To nrows
            table.Body.Rows(iNti).HeightStr = C1.C1PrintDocument.C1PrintDocument.ConvertUnit(c1fg.Rows(iNti).HeightDisplay * 15, UnitTypeEnum.Twip, UnitTypeEnum.Inch)
        Next

        For iNti = 0 To nrows
            For iNtj = 0 To ncols
                table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignVert = AlignVertEnum.Center

                If iNti = 0 Then
                    table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                Else
                    If iNtj = 0 Then
                        table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Near
                    Else
                        table.Body.Cell(iNti, iNtj).StyleTableCell.TextAlignHorz = AlignHorzEnum.Far
                    End If
                End If
                If IsNothing(c1fg(iNti, iNtj)) = False AndAlso IsDBNull(c1fg(iNti, iNtj)) = False Then
                    table.Body.Cell(iNti, iNtj).RenderText.Text = c1fg(iNti, iNtj)
                End If

            Next
        Next
        table.StyleTableCell.Font = New Font(c1fg.Styles.Normal.Font.Name, c1fg.Styles.Normal.Font.Size)
        C1PrintDocument1.RenderBlock(table)
        table.Dispose()

        With C1PrintDocument1
            .RenderBlockText(ControlChars.CrLf)
            .Style.Font = New Font("宋体", 10, FontStyle.Regular)
            .Style.TextAlignHorz = AlignHorzEnum.Far
            .RenderBlockText("制表人：" & main.curusername)
        End With

    End Sub
    ''' <summary>
    ''' Opens its own connection and reads four things: the print-settings row and width rows for
    ''' this report, then the account book and currency names, and the currency for reports 2 and 3.
    ''' It then applies margins and orientation and builds the header and footer.
    ''' </summary>
    Private Sub setprintpar()
        Dim connatemp As New OleDb.OleDbConnection(main.strsysdata)
        Dim comdatemp As New OleDb.OleDbCommand

        comdatemp.Connection = connatemp
        Try
            connatemp.Open()
            comdatemp.CommandText = "SELECT XIN_PRINTSYS.Fid, XIN_PRINTSYS.Ftop, XIN_PRINTSYS.Fbottom, " & _
                                    "XIN_PRINTSYS.Fleft, XIN_PRINTSYS.Fright, XIN_PRINTSYS.Frowcount, " & _
                                    "XIN_PRINTSYS.Fm1, XIN_PRINTSYS.Fm2, XIN_PRINTSYS.Fm3, " & _
                                    "XIN_PRINTSYS.Fj1, XIN_PRINTSYS.Fj2, XIN_PRINTSYS.Fj3,XIN_PRINTSYS.F6 " & _
                                    "FROM XIN_PRINTSYS where fid = " & intmk

            Dim sdatemp As New OleDb.OleDbDataAdapter
            sdatemp.SelectCommand = comdatemp
            ' The connection is already open, so Fill uses it and leaves it open for the readers
            ' that follow.
            sdatemp.Fill(dttable)
            comdatemp.CommandText = "select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = " & intmk & " order by frow"
            sdatemp.SelectCommand = comdatemp
            sdatemp.Fill(dtwidth)
            If intzh <> 0 Then
                Dim intbz As Int32
                comdatemp.CommandText = "SELECT AccountBookInfo.BookName, AccountBookInfo.FCurrency " & _
                                        "FROM AccountBookInfo where fid =" & intzh
                Dim mycom As OleDb.OleDbDataReader
                mycom = comdatemp.ExecuteReader
                ' Reset to 0 so that, when the account book row is missing, the currency query
                ' below simply looks up fid 0.
                intbz = 0
                If mycom.Read Then
                    strzh = mycom.Item(0)
                    intbz = mycom.Item(1)
                End If
                ' Each reader is closed before the same command runs again, because the connection
                ' cannot serve a second open reader.
                mycom.Close()
                comdatemp.CommandText = "SELECT CurrencyType.CurrencyName " & _
                                        "FROM CurrencyType where fid =" & intbz
                mycom = comdatemp.ExecuteReader
                If mycom.Read Then
                    strbz = mycom.Item(0)
                End If
                mycom.Close()
            End If
            '体现总帐月报里 币种的名称
            If intmk = 2 Or intmk = 3 Then
                ' Example: strsel "5,2" splits into "5" and "2", and "2" is used as the currency
                ' fid. A strsel with no comma throws here, and the handler below catches it, so
                ' the margin and header setup after it is skipped.
                Dim mysel() As String = strsel.Split(",")
                comdatemp.CommandText = "SELECT CurrencyType.CurrencyName FROM CurrencyType where fid = ?"
                ' OleDb binds "?" placeholders by position, so the parameter name does not matter;
                ' the parameter is cleared afterwards so the command can be reused.
                comdatemp.Parameters.AddWithValue("@fid", mysel(1))
                Dim mycom As OleDb.OleDbDataReader
                mycom = comdatemp.ExecuteReader
                If mycom.Read Then
                    strbz2 = mycom.Item(0)
                End If
                mycom.Close()
                comdatemp.Parameters.Clear()
            End If
            connatemp.Close()
            Dim DATAtemp As DataView
            DATAtemp = dttable.DefaultView
            DATAtemp.RowFilter = "fid =" & intmk
            If DATAtemp.Count > 0 Then
                With C1PrintDocument1

                    ' The margins are stored in centimetres, converted to inches and multiplied by
                    ' 100, because printing margins are measured in hundredths of an inch.
                    ' Example: 2.54 cm becomes 1 inch, which gives 100.
                    .PageSettings.Margins.Top = C1.C1PrintDocument.C1PrintDocument.ConvertUnit(DATAtemp(0)("Ftop"), UnitTypeEnum.Cm, UnitTypeEnum.Inch) * 100
                    .PageSettings.Margins.Left = C1.C1PrintDocument.C1PrintDocument.ConvertUnit(DATAtemp(0)("Fleft"), UnitTypeEnum.Cm, UnitTypeEnum.Inch) * 100
                    .PageSettings.Margins.Right = C1.C1PrintDocument.C1PrintDocument.ConvertUnit(DATAtemp(0)("Fright"), UnitTypeEnum.Cm, UnitTypeEnum.Inch) * 100
                    .PageSettings.Margins.Bottom = C1.C1PrintDocument.C1PrintDocument.ConvertUnit(DATAtemp(0)("Fbottom"), UnitTypeEnum.Cm, UnitTypeEnum.Inch) * 100
                    ' F6 equal to 0 gives portrait; any other value gives landscape.
                    If DATAtemp(0)("F6") = 0 Then
                        .PageSettings.Landscape = False
                    Else
                        .PageSettings.Landscape = True
                    End If

                End With

                Flagautoheight = DATAtemp(0)("Frowcount")

                ' The preview takes the document's settings so that what is shown matches the
                ' margins and orientation just applied.
                C1PrintPreview1.PageSettings = Me.C1PrintDocument1.PageSettings
            End If

            writepagetitleheadfooter(dttable)

        Catch ex As Exception
            If connatemp.State = ConnectionState.Open Then
                connatemp.Close()
            End If
        Finally
            If connatemp.State = ConnectionState.Open Then
                connatemp.Close()
            End If
            connatemp.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Joins the three header templates Fm1–Fm3 and the three footer templates Fj1–Fj3, each set
    ''' separated by three tabs, and replaces the bracketed placeholders. [页号] and [总页数] become the
    ''' library's page number and page count tags, which are filled in on each page.
    ''' </summary>
    Private Sub writepagetitleheadfooter(ByVal parfa As DataTable)
        Dim htr, FTR As String
        Dim dt As DataView
        dt = parfa.DefaultView
        dt.RowFilter = "fid =" & Str(intmk)
        ' Both bands get 0.5 cm of height even when no settings row exists, in which case they
        ' stay empty.
        C1PrintDocument1.PageHeader.HeightStr = "0.5cm"
        C1PrintDocument1.PageFooter.HeightStr = "0.5cm"
        If dt.Count > 0 Then
            htr = dt(0)("Fm1") & vbTab & vbTab & vbTab & dt(0)("Fm2") & vbTab & vbTab & vbTab & dt(0)("Fm3")
            htr = htr.Replace("[单位名称]", main.strsysreguser)
            htr = htr.Replace("[日期]", main.nowdate.Date.Date)
            htr = htr.Replace("[时间]", main.nowdate.TimeOfDay.ToString)
            htr = htr.Replace("[页号]", "[@@PageNo@@]")
            htr = htr.Replace("[总页数]", "[@@PageCount@@]")
            htr = htr.Replace("[表名]", Me.Text)
            htr = htr.Replace("[账套名称]", main.strsyszdname)


            Dim r As RenderText = C1PrintDocument1.PageHeader.RenderText
            r.Style.TextAlignHorz = AlignHorzEnum.Near
            r.Style.Font = New Font("宋体", 8, FontStyle.Regular)
            If intmk <= 3 Then r.Text = htr ' the other reports print the header in the body, at the top of each page (NewPageStarted)

            ' The footer is set for every report number, centred, unlike the header, which only
            ' reports 1–3 get here.
            FTR = dt(0)("Fj1") & vbTab & vbTab & vbTab & dt(0)("Fj2") & vbTab & vbTab & vbTab & dt(0)("Fj3")
            FTR = FTR.Replace("[单位名称]", main.strsysreguser)
            FTR = FTR.Replace("[日期]", main.nowdate.Date.Date)
            FTR = FTR.Replace("[时间]", main.nowdate.TimeOfDay.ToString)
            FTR = FTR.Replace("[页号]", "[@@PageNo@@]")
            FTR = FTR.Replace("[总页数]", "[@@PageCount@@]")
            FTR = FTR.Replace("[表名]", Me.Text)
            FTR = FTR.Replace("[账套名称]", main.strsyszdname)

            Dim r1 As RenderText = C1PrintDocument1.PageFooter.RenderText
            r1.Style.TextAlignHorz = AlignHorzEnum.Center
            r1.Style.Font = New Font("宋体", 8, FontStyle.Regular)
            r1.Text = FTR

        End If

    End Sub

    ''' <summary>
    ''' Builds a borderless one-row table with three 33% columns aligned left, centre and right, and
    ''' assigns the expanded Fj1, Fj2 and Fj3 texts in turn to the same page-header RenderText.
    ''' </summary>
    Private Sub writepagefz2(ByVal parfa As DataTable)
        Dim htr, FTR As String
        Dim dt As DataView
        dt = parfa.DefaultView
        dt.RowFilter = "fid =" & Str(intmk)
        C1PrintDocument1.PageHeader.HeightStr = "0.1cm"
        C1PrintDocument1.PageFooter.WidthStr = "0.1cm"

        C1PrintDocument1.RenderBlockText(Me.Text, New Font("宋体", 12))
        Dim ss As String = ""
        Dim sab As String = ""
        Dim ncount As Integer
        ' The table's font comes from the S_zxfa_font and S_zxfa_fontsize columns of the row that
        ' matches intmk.
        Dim table As New C1.C1PrintDocument.RenderTable(C1PrintDocument1)
        table.Body.Rows.AddSome(1)
        table.Columns.AddSome(3)
        table.Style.Borders.AllEmpty = True
        table.StyleTableCell.BorderTableVert.Empty = True
        table.StyleTableCell.BorderTableHorz.Empty = True
        sab = dt(0)("S_zxfa_font")
        table.StyleTableCell.Font = New Font(sab, dt(0)("S_zxfa_fontsize"))
        table.WidthStr = "100%"
        table.Columns(0).WidthStr = "33%"
        table.Columns(1).WidthStr = "33%"
        table.Columns(2).WidthStr = "33%"
        table.Body.Cell(0, 0).StyleTableCell.TextAlignHorz = AlignHorzEnum.Near
        table.Body.Cell(0, 1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
        table.Body.Cell(0, 2).StyleTableCell.TextAlignHorz = AlignHorzEnum.Far
        '打印左头
        FTR = dt(0)("Fj1")
        FTR = FTR.Replace("[单位名称]", main.strsysreguser)
        FTR = FTR.Replace("[日期]", main.nowdate.Date.Date)
        FTR = FTR.Replace("[时间]", main.nowdate.TimeOfDay.ToString)
        FTR = FTR.Replace("[页号]", "[@@PageNo@@]")
        FTR = FTR.Replace("[总页数]", "[@@PageCount@@]")
        FTR = FTR.Replace("[表名]", Me.Text)
        FTR = FTR.Replace("[账套名称]", main.strsyszdname)


        Dim r As RenderText = C1PrintDocument1.PageHeader.RenderText
        r.Style.TextAlignHorz = AlignHorzEnum.Near
        r.Style.Font = New Font("宋体", 8, FontStyle.Regular)

        r.Text = FTR
        table.Body.Cell(0, 0).RenderText.Text = ss

        '打印中头
        FTR = dt(0)("Fj2")
        FTR = FTR.Replace("[单位名称]", main.strsysreguser)
        FTR = FTR.Replace("[日期]", main.nowdate.Date.Date)
        FTR = FTR.Replace("[时间]", main.nowdate.TimeOfDay.ToString)
        FTR = FTR.Replace("[页号]", "[@@PageNo@@]")
        FTR = FTR.Replace("[总页数]", "[@@PageCount@@]")
        FTR = FTR.Replace("[表名]", Me.Text)
        FTR = FTR.Replace("[账套名称]", main.strsyszdname)


        Dim r1 As RenderText = C1PrintDocument1.PageHeader.RenderText
        r1.Style.TextAlignHorz = AlignHorzEnum.Near
        r1.Style.Font = New Font("宋体", 8, FontStyle.Regular)

        r1.Text = FTR
        table.Body.Cell(0, 1).RenderText.Text = ss

        '打印右头
        FTR = dt(0)("Fj3")
        FTR = FTR.Replace("[单位名称]", main.strsysreguser)
        FTR = FTR.Replace("[日期]", main.nowdate.Date.Date)
        FTR = FTR.Replace("[时间]", main.nowdate.TimeOfDay.ToString)
        FTR = FTR.Replace("[页号]", "[@@PageNo@@]")
        FTR = FTR.Replace("[总页数]", "[@@PageCount@@]")
        FTR = FTR.Replace("[表名]", Me.Text)
        FTR = FTR.Replace("[账套名称]", main.strsyszdname)


        Dim r2 As RenderText = C1PrintDocument1.PageHeader.RenderText
        r2.Style.TextAlignHorz = AlignHorzEnum.Near
        r2.Style.Font = New Font("宋体", 8, FontStyle.Regular)

        r2.Text = FTR
        table.Body.Cell(0, 2).RenderText.Text = ss

        C1PrintDocument1.RenderBlock(table)
        table = Nothing
    End Sub

    ''' <summary>
    ''' Each GenerateDocument event runs the same body-building path as Load, including the
    ''' silent-mode print and close.
    ''' </summary>
    Private Sub C1PrintDocument1_GenerateDocument(ByVal sender As C1.C1PrintDocument.C1PrintDocument, ByVal e As C1.C1PrintDocument.GenerateEventArgs) Handles C1PrintDocument1.GenerateDocument
        writedata2()
    End Sub
    ''' <summary>
    ''' Builds a table from a layout stored in rows: parfa gives the row count, row height and font,
    ''' and parfacol gives one column per row, sorted by s_zxfa_colnum, with its width in twips and
    ''' its type label.
    ''' </summary>
    Private Sub writebodydata2(ByVal parfa As DataTable, ByVal parfacol As DataTable, ByVal pardtsum As DataTable)

        Dim db As DataView
        Dim dbcol As DataView
        Dim ssql As String

        '取数
        dbcol = parfacol.DefaultView
        db = parfa.DefaultView
        dbcol.RowFilter = "fid=" & intmk
        db.RowFilter = "fid=" & intmk

        Dim ss, sa, sab As String '字段数据源
        Dim nd, ngroup, nwhere As Integer
        Dim nop As String = ""
        sab = db(0)("S_zxfa_font")
        sa = ""
        Dim nwidth, nWidthus As Single '宽度 宽度累加
        Dim nrow As Integer, nrowheight, ncolwidth As Single
        Dim nrowno As Integer
        Dim shrherdrows As Integer
        nrow = db(0)("S_zxfa_rowcount") ' 行数
        nrowheight = db(0)("S_zxfa_rowheight") '行高
        ncolwidth = db(0)("S_zxfa_colwidth") '列宽
        shrherdrows = db(0)("s_zxfa_herdrows")

        '定位行列跟上组
        iNtfixedcol = 0
        iNtfrow = 1
        ' The group and where columns are used only when they hold numbers; otherwise the defaults
        ' of column 0 and row 1 stay.
        If shrprintflag = 1 Then
            If IsNumeric(db(0)("S_zxfa_group")) = True Then
                iNtfixedcol = db(0)("S_zxfa_group")
            End If
            If IsNumeric(db(0)("S_zxfa_where")) = True Then
                iNtfrow = db(0)("S_zxfa_where")

            End If
        End If
        dbcol.Sort = "s_zxfa_colnum"
        Dim nRCheight, nCWidth As Single
        ' When Fprintlandcape is set, the paper height serves as the printable width. In both
        ' cases the left and right margins are subtracted.
        If db(0)("Fprintlandcape") = True Then
            nRCheight = CSng(C1PrintDocument1.PageSettings.PaperSize.Height - (C1PrintDocument1.PageSettings.Margins.Left + C1PrintDocument1.PageSettings.Margins.Right))
        Else
            nRCheight = CSng(C1PrintDocument1.PageSettings.PaperSize.Width - (C1PrintDocument1.PageSettings.Margins.Left + C1PrintDocument1.PageSettings.Margins.Right))
        End If
        '计算列总宽度
        Dim iNti, iNtk As Integer
        Dim iNtj As Integer
        Dim sngallwidth As Single = 0
        For iNti = 0 To dbcol.Count - 1
            ' Each column width is converted from twips to hundredths of an inch. Example: 1440
            ' twips becomes 1 inch, which adds 100.
            sngallwidth = sngallwidth + (C1.C1PrintDocument.C1PrintDocument.ConvertUnit(dbcol(iNti)("S_zxfa_usercolwidth"), UnitTypeEnum.Twip, UnitTypeEnum.Inch) * 100)
        Next

        '相应宽度
        Dim wb(dbcol.Count - 1) As String
        For iNti = 0 To dbcol.Count - 1
            wb(iNti) = iNti
        Next
        iNtk = dbcol.Count
        Dim table As C1.C1PrintDocument.RenderTable
        table = New C1.C1PrintDocument.RenderTable(C1PrintDocument1)
        Dim nrowto As Integer
        nrowto = nrowno * nrow

        table.Body.Rows.AddSome(nrow)
        table.Columns.AddSome(iNtk)
        For iNti = 0 To iNtk - 1
            table.Columns(iNti).WidthUnit.Type = UnitTypeEnum.Twip
            table.Columns(iNti).WidthUnit.UnitValue = dbcol(iNti)("S_zxfa_usercolwidth")

        Next
        table.StyleTableCell.Font = New Font(sab, db(0)("S_zxfa_fontsize"))
        For iNtj = 0 To iNtk - 1
            nd = dbcol(iNtj)("S_zxfa_colnum")
            nop = dbcol(iNtj)("S_zxfa_fielssx2")
            ' Only columns whose type label is numeric get right alignment; logical, text and date
            ' columns keep the default alignment.
            Select Case nop
                Case "逻辑"
                    For iNti = 0 To nrow - 1
                    Next
                Case "文本", "日期"
                    For iNti = 0 To nrow - 1
                    Next
                Case "数值"
                    For iNti = 0 To nrow - 1
                        table.Body.Cell(iNti, iNtj).RenderText.Style.TextAlignHorz = AlignHorzEnum.Far
                    Next
            End Select

        Next
        ' Both branches set a fixed row height from the layout row; AutoHeight is added only when
        ' Frowcount was nonzero.
        If Flagautoheight <> 0 Then
            For iNti = 0 To nrow - 1
                table.Body.Rows(iNti).HeightUnit.Type = UnitTypeEnum.Default
                table.Body.Rows(iNti).HeightUnit.UnitValue = nrowheight
                table.Body.Rows(iNti).AutoHeight = True
            Next
        Else
            For iNti = 0 To nrow - 1
                table.Body.Rows(iNti).HeightUnit.Type = UnitTypeEnum.Default
                table.Body.Rows(iNti).HeightUnit.UnitValue = nrowheight
            Next
        End If
        C1PrintDocument1.RenderBlock(table)

        table.Dispose()

    End Sub

    ''' <summary>
    ''' Opens FRMdysz as a modal dialog, passing the report number.
    ''' </summary>
    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        Dim nga As New FRMdysz(intmk)
        nga.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reports 1–3 print their header in the page header instead, so nothing is added here for
    ''' them. For every other report, each new page starts in the body with the bold caption and the
    ''' expanded Fm1–Fm3 line followed by the account name.
    ''' </summary>
    Private Sub C1PrintDocument1_NewPageStarted(ByVal sender As C1.C1PrintDocument.C1PrintDocument, ByVal e As C1.C1PrintDocument.NewPageStartedEventArgs) Handles C1PrintDocument1.NewPageStarted
        Select Case intmk
            Case 1
            Case 2
            Case 3
            Case Else
                With C1PrintDocument1
                    .Style.Font = New Font("宋体", 14, FontStyle.Bold)
                    .Style.TextAlignHorz = AlignHorzEnum.Center
                    .RenderBlockText(Me.Text)
                    .RenderBlockText(ControlChars.CrLf)
                End With
                Dim DATAtemp As DataView
                DATAtemp = dttable.DefaultView
                ' The filter is set again because dttable's DefaultView is shared, and
                ' writepagetitleheadfooter and setprintpar also set its RowFilter.
                DATAtemp.RowFilter = "fid =" & Str(intmk)
                Dim strhead As String
                If DATAtemp.Count > 0 Then
                    ' strzh is appended after three tabs as a fourth part; for these reports the
                    ' [页号] and [总页数] tags in the text still resolve per page.
                    strhead = DATAtemp(0)("Fm1") & vbTab & vbTab & vbTab & DATAtemp(0)("Fm2") & vbTab & vbTab & vbTab & DATAtemp(0)("Fm3") & vbTab & vbTab & vbTab & strzh
                    strhead = strhead.Replace("[单位名称]", main.strsysreguser)
                    strhead = strhead.Replace("[日期]", main.nowdate.Date.Date)
                    strhead = strhead.Replace("[时间]", main.nowdate.TimeOfDay.ToString)
                    strhead = strhead.Replace("[页号]", "[@@PageNo@@]")
                    strhead = strhead.Replace("[总页数]", "[@@PageCount@@]")
                    strhead = strhead.Replace("[表名]", Me.Text)
                    strhead = strhead.Replace("[账套名称]", main.strsyszdname)
                    With C1PrintDocument1
                        .Style.Font = New Font("宋体", 8, FontStyle.Regular)
                        .Style.TextAlignHorz = AlignHorzEnum.Near
                        .RenderBlockText(strhead)
                        .RenderBlockText(ControlChars.CrLf)
                    End With
                End If

        End Select
    End Sub
End Class
