' Builds a daily funds report in a C1FlexGrid for one date and one currency. For each active
' account book it shows the opening balance, the day's inflows, the day's outflows and the closing
' balance, with group subtotals and a grand total. The selection string in strsel drives every
' query; it comes from the constructor and can be replaced through the selection dialog. Load
' styles the grid and restores column widths from a settings table. initdatagx then fills the
' rows, called from the timer tick and the refresh and select buttons, while other buttons
' preview, print, export to Excel or close.
Imports System.IO
Imports System.Data.oledb
Imports C1.Win.C1FlexGrid
Public Class FRMzjrbb
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Comma-separated selection: item 0 is the report date, parsed with the invariant culture, and
    ''' item 1 is the currency id as an integer. Both must be present and parse, or initdatagx shows
    ''' its error message.
    ''' </summary>
    Dim strsel As String = ""
    Public Sub New(ByVal parstrsel As String)
        MyBase.New()
        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        '在 InitializeComponent() 调用之后添加任何初始化
        strsel = parstrsel
    End Sub
    Dim flagdatachanged As Boolean = False
    ''' <summary>
    ''' The "date" and "date2" styles created here are looked up by name in initdatagx, so they must
    ''' exist before it runs.
    ''' </summary>
    Private Sub FRMZYDZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        c1fgysk.Rows(0).HeightDisplay = c1fgysk.Rows(0).HeightDisplay * 1.5
        c1fgysk.Styles.Normal.Border.Color = Color.Black
        Dim cs As CellStyle = c1fgysk.Styles.Add("date")
        cs.BackColor = color.White
        cs.Border.Color = Color.Black
        Dim cs2 As CellStyle = c1fgysk.Styles.Add("date2")
        cs2.ForeColor = Color.Blue
        cs2.Border.Color = Color.Black
        ' Widths come from settings rows with fid 2 ordered by frow, and the row at position i
        ' sets the width of grid column i, so the stored order must match the column order. If the
        ' query returns nothing, the designer widths stay.
        Dim mydatatadapter As OleDbDataAdapter = New OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = 2 order by frow", main.strsysdata)
        Dim mydatatable As DataTable = New DataTable
        mydatatadapter.Fill(mydatatable)
        If mydatatable.Rows.Count > 0 Then
            For dkk As Integer = 0 To c1fgysk.Cols.Count - 1
                c1fgysk.Cols(dkk).WidthDisplay = mydatatable.Rows(dkk).Item("fwidth")
            Next
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid. Three queries give per-book movement sums, then one pass over the
    ''' books writes a row for each book, inserts subtotal rows where the book type changes, and
    ''' ends with a grand total on the last row.
    ''' </summary>
    Private Sub initdatagx()
        Dim mycn As New OleDbConnection(main.strsysdata)
        Dim mycmd As New OleDbCommand
        mycmd.Connection = mycn
        Dim mydt As New DataTable
        Dim myda As New OleDbDataAdapter
        ' Dropping to one row clears earlier results and keeps only the header.
        c1fgysk.Rows.Count = 1
        Dim strsplit() As String = strsel.Split(",")
        Dim mysljze, jegx As Double
        Dim datapre As New DataTable
        Dim datapro As New DataTable()
        Dim datapro2 As New DataTable()
        Try
            Dim selcurrency As Integer = CInt(strsplit(1))
            Dim seldate As Date = Date.Parse(strsplit(0), System.Globalization.CultureInfo.InvariantCulture)
            mycn.Open()
            myda.SelectCommand = mycmd
            '获赎给定日期起始日期
            mycmd.CommandText = "select fid,prebalance,FCurrency,BookName,booktype from accountbookinfo where UsedFlag =-1 and accountbookinfo.FCurrency = ? order by booktype,bookname"
            mycmd.Parameters.Clear()
            mycmd.Parameters.Add("?", OleDbType.Integer).Value = selcurrency
            ' Books come ordered by booktype and then name, which lets the loop below find group
            ' boundaries by comparing neighbouring rows.
            myda.Fill(mydt)
            ' Room for the header, one row per book, two subtotal rows and the grand total; for
            ' example, 5 books give 9 rows, with the grand total on row 8.
            c1fgysk.Rows.Count = mydt.Rows.Count + 4
            '先求进的金额
            mycmd.CommandText = "select  faccountbookid, sum(fmoney) as f from bookofaccount inner join AccountBookInfo on bookofaccount.faccountbookid = AccountBookInfo.fid   " & _
                                    "where createdate <= fdate and accountbookinfo.FCurrency = ?  and fbooktype<> 2  and fdate < ? group by faccountbookid"
            mycmd.Parameters.Clear()
            mycmd.Parameters.Add("?", OleDbType.Integer).Value = selcurrency
            mycmd.Parameters.Add("?", OleDbType.Date).Value = seldate
            ' Per book, the sum of all entries dated before the report date, which is later added
            ' to prebalance to give the opening balance. All three queries keep only entries with
            ' createdate <= fdate and leave out fbooktype 2.
            myda.Fill(datapre)
            '再求 银行进账的
            mycmd.CommandText = "select  faccountbookid, sum(fmoney) as f from bookofaccount inner join AccountBookInfo on bookofaccount.faccountbookid = AccountBookInfo.fid   " & _
                                    "where createdate <= fdate  and FMoneyDirect =0 and fbooktype <>2 " & _
                                    " and accountbookinfo.FCurrency = ? and  fdate = ? group by faccountbookid"
            mycmd.Parameters.Clear()
            mycmd.Parameters.Add("?", OleDbType.Integer).Value = selcurrency
            mycmd.Parameters.Add("?", OleDbType.Date).Value = seldate
            ' The day's inflows: entries with FMoneyDirect 0 dated on the report date itself.
            myda.Fill(datapro)
            '再求 出的
            mycmd.CommandText = "select faccountbookid, 0 - sum(fmoney)  as f from bookofaccount inner join AccountBookInfo on bookofaccount.faccountbookid = AccountBookInfo.fid   " & _
                                    "where createdate <= fdate  and FMoneyDirect =1 and accountbookinfo.FCurrency = ? and fbooktype <> 2  and fdate = ? group by faccountbookid"
            mycmd.Parameters.Clear()
            mycmd.Parameters.Add("?", OleDbType.Integer).Value = selcurrency
            mycmd.Parameters.Add("?", OleDbType.Date).Value = seldate
            ' The day's outflows (FMoneyDirect 1), with the sum negated in SQL.
            myda.Fill(datapro2)
            mycn.Close()
            Dim barow As Int16
            Dim fromrow As Int16
            Dim datapre1 As DataView = datapre.DefaultView
            Dim datapro1 As DataView = datapro.DefaultView
            Dim datapro21 As DataView = datapro2.DefaultView
            Dim gxjexj As Double = 0
            Dim gxjeyh As Double = 0
            Dim gxjchukou As Double = 0
            Dim gxjexj1 As Double = 0
            Dim jegx1 As Double = 0
            Dim gxjeyh1 As Double = 0
            Dim gxjchukou1 As Double = 0
            Dim tl As Int16 = mydt.Rows.Count - 1
            barow = 0
            fromrow = 1
            ' lastbooktype tracks the current group, and type 0 is labelled cash while any other
            ' type is labelled bank. If the first book is not type 0, there is no cash group, so
            ' an empty labelled cash subtotal row comes first. With no books at all, reading row 0
            ' throws and the catch shows the message.
            Dim lastbooktype As Int16 = mydt.Rows(barow).Item("booktype")
            If mydt.Rows(barow).Item("booktype") <> 0 Then
                c1fgysk.SetData(fromrow, 0, "现金合计")
                c1fgysk.SetData(fromrow, 1, "现金合计")
                c1fgysk.Rows(fromrow).AllowMerging = True
                fromrow = fromrow + 1
            End If

            ' Per book: opening balance in column 4, inflow in column 5, outflow in column 6 and
            ' closing balance in column 7. Each amount feeds both a grand total and a per-group
            ' subtotal (the names ending in 1).
            Do While barow <= tl
                c1fgysk.SetData(fromrow, 0, mydt.Rows(barow).Item("bookname"))
                c1fgysk.SetData(fromrow, 1, "昨日余额")
                mysljze = mydt.Rows(barow).Item("prebalance")
                gxjexj = gxjexj + mysljze
                gxjexj1 = gxjexj1 + mysljze
                '进
                datapre1.RowFilter = "faccountbookid =" & mydt.Rows(barow).Item("fid")
                If datapre1.Count > 0 Then
                    mysljze = mysljze + datapre1(0).Item("f")
                    gxjexj = gxjexj + datapre1(0).Item("f")
                    gxjexj1 = gxjexj1 + datapre1(0).Item("f")
                End If
                ' Example: a prebalance of 1000 plus an earlier sum of 250 shows as "1,250.00".
                c1fgysk.SetData(fromrow, 4, Format(mysljze, "###,##0.00"))
                '再找银行的
                datapro1.RowFilter = "faccountbookid =" & mydt.Rows(barow).Item("fid")
                If datapro1.Count > 0 Then
                    mysljze = mysljze + datapro1(0).Item("f")
                    gxjeyh = gxjeyh + datapro1(0).Item("f")
                    gxjeyh1 = gxjeyh1 + datapro1(0).Item("f")
                    c1fgysk.SetData(fromrow, 5, Format(datapro1(0).Item("f"), "###,##0.00"))
                Else
                    c1fgysk.SetData(fromrow, 5, 0)
                End If
                '再找现金用出的
                datapro21.RowFilter = "faccountbookid =" & mydt.Rows(barow).Item("fid")
                If datapro21.Count > 0 Then
                    ' Subtracting the negated sum adds the raw stored sum back. A raw sum of -300
                    ' shows as 300 in column 6 and lowers the closing balance by 300.
                    mysljze = mysljze - datapro21(0).Item("f")
                    gxjchukou = gxjchukou + datapro21(0).Item("f")
                    gxjchukou1 = gxjchukou1 + datapro21(0).Item("f")
                    c1fgysk.SetData(fromrow, 6, Format(datapro21(0).Item("f"), "###,##0.00"))
                Else
                    c1fgysk.SetData(fromrow, 6, 0)
                End If
                jegx = jegx + mysljze
                jegx1 = jegx1 + mysljze
                c1fgysk.SetData(fromrow, 7, Format(mysljze, "###,##0.00"))
                ' The whole row is set to white, then columns 2 to 7 are set to blue text.
                c1fgysk.Rows(fromrow).Style = c1fgysk.Styles("date")
                Dim cellrngx As CellRange = c1fgysk.GetCellRange(fromrow, 2, fromrow, 7)
                cellrngx.Style = c1fgysk.Styles("date2")
                ' The last book closes its group. If that group is type 0, a cash subtotal with
                ' the group sums is written, followed by a bank subtotal of zeros. Otherwise the
                ' open group's sums go into the bank subtotal.
                If barow = tl Then
                    If lastbooktype = 0 Then
                        fromrow = fromrow + 1
                        c1fgysk.SetData(fromrow, 0, "现金合计")
                        c1fgysk.SetData(fromrow, 1, "现金合计")
                        ' Column 2 holds "1" on every subtotal and total row. Equal text in
                        ' columns 0 and 1, together with AllowMerging on the row, lets the grid
                        ' merge those two cells.
                        c1fgysk.SetData(fromrow, 2, "1")
                        c1fgysk.SetData(fromrow, 4, Format(gxjexj1, "###,##0.00"))
                        c1fgysk.SetData(fromrow, 5, Format(gxjeyh1, "###,##0.00"))
                        c1fgysk.SetData(fromrow, 6, Format(gxjchukou1, "###,##0.00"))
                        c1fgysk.SetData(fromrow, 7, Format(jegx1, "###,##0.00"))
                        Dim cellrngx1 As CellRange = c1fgysk.GetCellRange(fromrow, 2, fromrow, 7)
                        cellrngx1.Style = c1fgysk.Styles("date2")
                        c1fgysk.Rows(fromrow).AllowMerging = True

                        fromrow = fromrow + 1
                        c1fgysk.SetData(fromrow, 0, "银行合计")
                        c1fgysk.SetData(fromrow, 1, "银行合计")
                        c1fgysk.SetData(fromrow, 2, "1")
                        c1fgysk.SetData(fromrow, 4, Format(0, "###,##0.00"))
                        c1fgysk.SetData(fromrow, 5, Format(0, "###,##0.00"))
                        c1fgysk.SetData(fromrow, 6, Format(0, "###,##0.00"))
                        c1fgysk.SetData(fromrow, 7, Format(0, "###,##0.00"))
                        cellrngx1 = c1fgysk.GetCellRange(fromrow, 2, fromrow, 7)
                        cellrngx1.Style = c1fgysk.Styles("date2")
                        c1fgysk.Rows(fromrow).AllowMerging = True
                    Else
                        fromrow = fromrow + 1
                        c1fgysk.SetData(fromrow, 0, "银行合计")
                        c1fgysk.SetData(fromrow, 1, "银行合计")
                        c1fgysk.SetData(fromrow, 2, "1")
                        c1fgysk.SetData(fromrow, 4, Format(gxjexj1, "###,##0.00"))
                        c1fgysk.SetData(fromrow, 5, Format(gxjeyh1, "###,##0.00"))
                        c1fgysk.SetData(fromrow, 6, Format(gxjchukou1, "###,##0.00"))
                        c1fgysk.SetData(fromrow, 7, Format(jegx1, "###,##0.00"))
                        Dim cellrngx1 As CellRange = c1fgysk.GetCellRange(fromrow, 2, fromrow, 7)
                        cellrngx1.Style = c1fgysk.Styles("date2")
                        c1fgysk.Rows(fromrow).AllowMerging = True
                    End If

                ElseIf mydt.Rows(barow + 1).Item("booktype") <> lastbooktype Then
                    fromrow = fromrow + 1
                    c1fgysk.SetData(fromrow, 0, "现金合计")
                    c1fgysk.SetData(fromrow, 1, "现金合计")
                    c1fgysk.SetData(fromrow, 2, "1")
                    c1fgysk.SetData(fromrow, 4, Format(gxjexj1, "###,##0.00"))
                    c1fgysk.SetData(fromrow, 5, Format(gxjeyh1, "###,##0.00"))
                    c1fgysk.SetData(fromrow, 6, Format(gxjchukou1, "###,##0.00"))
                    c1fgysk.SetData(fromrow, 7, Format(jegx1, "###,##0.00"))
                    Dim cellrngx1 As CellRange = c1fgysk.GetCellRange(fromrow, 2, fromrow, 7)
                    cellrngx1.Style = c1fgysk.Styles("date2")
                    c1fgysk.Rows(fromrow).AllowMerging = True
                    gxjexj1 = 0
                    gxjchukou1 = 0
                    gxjeyh1 = 0
                    jegx1 = 0
                    lastbooktype = mydt.Rows(barow + 1).Item("booktype")
                End If
                ' Each book moves down one row; a subtotal written above has already moved fromrow
                ' once more.
                fromrow = fromrow + 1
                barow = barow + 1
            Loop
            ' The grand total goes on the last grid row, whatever value fromrow reached.
            fromrow = c1fgysk.Rows.Count - 1
            c1fgysk.SetData(fromrow, 0, "合计")
            c1fgysk.SetData(fromrow, 1, "合计")
            c1fgysk.SetData(fromrow, 2, "1")
            c1fgysk.SetData(fromrow, 4, Format(gxjexj, "###,##0.00"))
            c1fgysk.SetData(fromrow, 5, Format(gxjeyh, "###,##0.00"))
            c1fgysk.SetData(fromrow, 6, Format(gxjchukou, "###,##0.00"))
            c1fgysk.SetData(fromrow, 7, Format(jegx, "###,##0.00"))
            Dim cellrngxhj As CellRange = c1fgysk.GetCellRange(fromrow, 2, fromrow, 7)
            cellrngxhj.Style = c1fgysk.Styles("date2")
            c1fgysk.Rows(fromrow).AllowMerging = True
            Dim maxcol As Int16 = c1fgysk.Cols.Count - 1
            barow = 0
            Do While barow <= maxcol
                c1fgysk.Cols(barow).AllowMerging = 0
                c1fgysk.Cols(barow).Format = "###,##0.00"
                barow = barow + 1
            Loop
        Catch ex As Exception
            ' Exit Sub still runs the Finally block, which closes and disposes the connection.
            If mycn.State = ConnectionState.Open Then mycn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "现金盘点与对账")
            Exit Sub
        Finally
            If mycn.State = ConnectionState.Open Then mycn.Close()
            mycn.Dispose()
        End Try

    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes each enabling of it trigger only one load.
        Timer1.Enabled = False
        initdatagx()

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are told apart by their trimmed Tag text.
        Dim trgbt As String = Trim(e.Button.Tag)
        If trgbt = "选择" Then
            Dim dlg6 As New FRMrbsel(strsel)
            ' On OK, the dialog's strreturn replaces the selection and the report reloads; on
            ' cancel, nothing changes.
            If dlg6.ShowDialog = DialogResult.OK Then
                strsel = dlg6.strreturn
                Me.initdatagx()

            End If
        ElseIf trgbt = "刷新" Then
            initdatagx()
        ElseIf trgbt = "预览" Then
            ' Preview and print differ only in the fifth argument, which is True for preview. Both
            ' pass the grid, the report title and the current selection.
            Dim dlg As New Frmmainbillprintp(2, c1fgysk, "资金日报表", 0, True, strsel)
            dlg.ShowDialog()
        ElseIf trgbt = "打印" Then

            Dim dlg As New Frmmainbillprintp(2, c1fgysk, "资金日报表", 0, False, strsel)
            dlg.ShowDialog()
        ElseIf trgbt = "引出" Then
            Dim dlg As New System.Windows.Forms.SaveFileDialog
            dlg.OverwritePrompt = True
            dlg.Filter = "EXCEL文件(*.xls)|*.xls"
            If dlg.ShowDialog = DialogResult.OK Then
                Dim fname As String = dlg.FileName
                If fname <> "" Then
                    ' Any existing file is deleted before saving; the dialog has already asked
                    ' before overwriting.
                    If System.IO.File.Exists(fname) Then
                        System.IO.File.Delete(fname)
                    End If
                    ' Lets the form repaint after the dialog closes, before the save starts.
                    System.Windows.Forms.Application.DoEvents()
                    c1fgysk.SaveExcel(fname, "sheet1", 9)

                    ' The saved file and the grid are then handed to Module1.PrintProcess2.
                    Module1.PrintProcess2(fname, c1fgysk)
                End If
            End If

        ElseIf trgbt = "关闭" Then
            Me.Close()
        End If
    End Sub

End Class
