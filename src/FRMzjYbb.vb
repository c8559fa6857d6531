' A monthly funds report form, built on a C1FlexGrid, with one row per account book in the
' currency chosen in strsel. Load styles the grid and sets column widths. The timer tick and the
' toolbar call initdatagx, which rebuilds the grid. initdatagx works out the period's date range,
' fetches per-account sums, and writes opening balance, debit, credit and closing balance columns.
' It also writes group subtotals and a grand total row. The toolbar reopens the selection dialog,
' refreshes, previews, prints or exports the same grid, so every action works from the current
' strsel.
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms.Control
Public Class FRMzjYbb
    ''' <summary>
    ''' Comma-separated selection: element 0 is the report month and element 1 is the currency code
    ''' bound to the queries' "?" placeholder.
    ''' </summary>
    Private strsel As String = ""
    Private flagdatachanged As Boolean = False

    Public Sub New(ByVal parstrsel As String)
        MyBase.New()
        InitializeComponent()
        strsel = parstrsel
    End Sub


    Private Sub FRMZYDZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The header row is made 1.5 times taller, and every cell gets a black border through the
        ' Normal style.
        Me.c1fgysk.Rows(0).HeightDisplay *= 1.5
        c1fgysk.Styles.Normal.Border.Color = Color.Black

        ' "date" is applied to whole data rows and "date2" (blue text) to their numeric columns 1
        ' to 4 in initdatagx, so both styles must exist before it runs.
        Dim cs As CellStyle = Me.c1fgysk.Styles.Add("date")
        cs.BackColor = Color.White
        cs.Border.Color = Color.Black

        cs = Me.c1fgysk.Styles.Add("date2")
        cs.ForeColor = Color.Blue
        cs.Border.Color = Color.Black

        Dim da As New Data.OleDb.OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = 3 order by frow", main.strsysdata)
        Dim dtcolset As New DataTable
        Dim intc1i As Integer

        da.Fill(dtcolset)
        ' Widths are matched by position: grid column i takes the width in row i of the rows
        ' ordered by frow.
        If dtcolset.Rows.Count > 0 Then
            For intc1i = 0 To Me.c1fgysk.Cols.Count - 1
                Me.c1fgysk.Cols(intc1i).WidthDisplay = dtcolset.Rows(intc1i)("fwidth")
            Next
        End If

    End Sub

    Private Sub initdatagx()
        Dim dbconnection As New OleDb.OleDbConnection(main.strsysdata)
        Dim dbcom As New OleDb.OleDbCommand
        Dim ForDate As Date
        Dim fendDate As Date
        dbcom.Connection = dbconnection
        Dim dr As OleDb.OleDbDataReader
        Dim dt As New DataTable
        Dim da As New OleDb.OleDbDataAdapter
        Dim ctot1 As Date
        ' Dropping to the header row clears the previous report, so repeated refreshes do not
        ' stack rows.
        Me.c1fgysk.Rows.Count = 1
        Dim strarsel() As String = strsel.Split(",")
        Dim intdate As Double = 0
        Dim dtpre, dtdebit, dtloan As New DataTable
        Dim strxzsql As String = ""
        Try
            dbconnection.Open()
            dbcom.CommandText = "select closeoffdate from accountbookinfo where  UsedFlag =-1 "
            dr = dbcom.ExecuteReader() ' 获取用户伍开帐日期
            If dr.Read Then
                ForDate = dr(0)
            End If
            dr.Close()
            Dim intfend As Int16 = 0
            Dim intfstart As Int16 = 0
            ' Only the year of the book's close-off date is kept; month comes from the selection
            ' and the day is forced to 1.
            ForDate = ForDate.Year & "-" & strarsel(0) & "-01"

            dbcom.CommandText = "select fvalue from sysparam where fname ='Period2'"
            dr = dbcom.ExecuteReader()
            If dr.Read Then
                intfend = dr(0)
                intfstart = intfend + 1
            End If
            dr.Close()
            ' A Period2 value of 0 means calendar months. Otherwise the period ends on day Period2
            ' of the chosen month and starts the day after that day in the prior month. Example:
            ' Period2 = 25, month 3 gives Feb 1 + 25 days = Feb 26 through Mar 25. For month 1 it
            ' gives Dec 26 of the prior year through Jan 25.
            If intfend = 0 Then
                ctot1 = ForDate.Year & "-" & ForDate.Month & "-01"
                If ForDate.Month = 12 Then
                    fendDate = ForDate.Year & "-" & ForDate.Month & "-31"
                Else
                    fendDate = CDate(ForDate.Year & "-" & ForDate.Month + 1 & "-01").AddDays(-1)
                End If
            Else

                If ForDate.Month = 1 Then
                    ctot1 = CStr(ForDate.Year - 1) & "-12-" & intfstart
                Else
                    ctot1 = CDate(ForDate.Year & "-" & ForDate.Month - 1 & "-01").AddDays(intfend)
                End If
                fendDate = ForDate.Year & "-" & ForDate.Month & "-" & intfend
            End If

            ' Access-style #date# literals; the same range filter is spliced into both the debit
            ' and credit queries.
            strxzsql = "  fdate >=#" & ctot1.Date & "# and fdate<=#" & fendDate.Date & "#"

            da.SelectCommand = dbcom
            ' The parameter is added once to the shared command, so each of the four following
            ' queries, each with one "?", reuses the same currency value.
            dbcom.Parameters.AddWithValue("@FCurrency", strarsel(1))
            dbcom.CommandText = "select fid,prebalance,FCurrency,BookName,booktype from accountbookinfo where  accountbookinfo.FCurrency = ? and  UsedFlag =-1 order by booktype,bookname"
            da.Fill(dt)
            ' Four extra rows: header, two subtotal rows and the grand total. This holds whether
            ' the books are all cash (type 0), all non-cash, or both, because each branch below
            ' writes exactly two subtotal rows.
            Me.c1fgysk.Rows.Count = dt.Rows.Count + 4
            ' Sum of all movements dated before the period start, per book. It is added to
            ' prebalance to give the opening balance.
            dbcom.CommandText = "select  faccountbookid, sum(fmoney) as f from bookofaccount inner join AccountBookInfo on bookofaccount.faccountbookid = AccountBookInfo.fid   where  createdate <= fdate  and  accountbookinfo.FCurrency = ? and  fbooktype<> 2  and fdate < #" & ctot1.Date & "# group by faccountbookid"
            da.Fill(dtpre)
            dbcom.CommandText = "select  faccountbookid, sum(fmoney) as f from bookofaccount inner join AccountBookInfo on bookofaccount.faccountbookid = AccountBookInfo.fid   where createdate <= fdate and accountbookinfo.FCurrency = ? and  FMoneyDirect =0 and fbooktype <>2  and " & strxzsql & " group by faccountbookid"
            da.Fill(dtdebit)
            ' Credits are summed and negated in SQL. The loop then subtracts this column's value
            ' when computing the closing balance.
            dbcom.CommandText = "select faccountbookid, 0 - sum(fmoney)  as f from bookofaccount inner join AccountBookInfo on bookofaccount.faccountbookid = AccountBookInfo.fid   where createdate <= fdate  and accountbookinfo.FCurrency = ? and   FMoneyDirect =1 and fbooktype <> 2  and " & strxzsql & " group by faccountbookid"
            da.Fill(dtloan)
            dbconnection.Close()

            ' dindebtot, dindebtottmp, dindecretmp and dindecre accumulate over all books for the
            ' final total row and are never reset.
            Dim dindebtot As Double = 0
            Dim dindecre As Double = 0
            Dim dindebtottmp As Double = 0
            Dim dindecretmp As Double = 0

            ' These four hold the current group's opening, closing, debit and credit subtotals.
            ' They are cleared when booktype changes mid-list.
            Dim dindebbanktottmp As Double = 0
            Dim dindecrebanktottmp As Double = 0
            Dim dindebbank As Double = 0
            Dim dindecrebank As Double = 0

            Dim introwcou As Int16 = dt.Rows.Count - 1
            Dim dview1 As DataView = dtpre.DefaultView
            Dim dview2 As DataView = dtdebit.DefaultView
            Dim dview3 As DataView = dtloan.DefaultView

            Dim introw As Int16 = 0
            Dim r1 As Int16 = 1
            ' With no account books for the currency, Rows(0) raises and the catch shows the error
            ' message.
            Dim booktypetmp As Int16 = dt.Rows(0)("booktype")
            Dim dr3 As CellRange
            ' If the first book is not cash, a label-only cash total row is reserved at row 1,
            ' keeping the row count equal to dt + 4.
            If dt.Rows(introw)("booktype") <> 0 Then
                Me.c1fgysk.SetData(r1, 0, "现金合计")
                Me.c1fgysk.Rows(r1).AllowMerging = True
                r1 += 1
            End If
            For introw = 0 To introwcou

                Me.c1fgysk.SetData(r1, 0, dt.Rows(introw)("bookname"))
                intdate = dt.Rows(introw)("prebalance") '(期初余额)
                dindebtot += intdate
                dindebbanktottmp += intdate
                ' Each RowFilter picks the single summed row for this book id. With no match, the
                ' book had no movements and 0 is used.
                dview1.RowFilter = "faccountbookid =" & dt.Rows(introw)("fid")
                If dview1.Count > 0 Then
                    intdate += dview1(0)("f")
                    dindebtot += dview1(0)("f")
                    dindebbanktottmp += dview1(0)("f")
                End If
                Me.c1fgysk.SetData(r1, 1, Format(intdate, "###,##0.00"))
                dview2.RowFilter = "faccountbookid =" & dt.Rows(introw)("fid")
                If dview2.Count > 0 Then
                    intdate += dview2(0)("f")
                    dindebtottmp += dview2(0)("f")
                    dindebbank += dview2(0)("f")
                    Me.c1fgysk.SetData(r1, 2, dview2(0)("f"))
                Else
                    Me.c1fgysk.SetData(r1, 2, 0)
                End If

                dview3.RowFilter = "faccountbookid =" & dt.Rows(introw)("fid")
                If dview3.Count > 0 Then
                    intdate -= dview3(0)("f")
                    dindecretmp += dview3(0)("f")
                    dindecrebank += dview3(0)("f")
                    Me.c1fgysk.SetData(r1, 3, dview3(0)("f"))
                Else
                    Me.c1fgysk.SetData(r1, 3, 0)
                End If

                ' Closing balance = opening + debit − credit column, e.g. 100 + 30 − 10 = 120.
                dindecre += intdate
                dindecrebanktottmp += intdate

                Me.c1fgysk.SetData(r1, 4, Format(intdate, "###,##0.00"))
                Me.c1fgysk.Rows(r1).Style = Me.c1fgysk.Styles("date")
                dr3 = Me.c1fgysk.GetCellRange(r1, 1, r1, 4)
                dr3.Style = Me.c1fgysk.Styles("date2")

                ' On the last book, the final group's subtotal is written. If that group is cash,
                ' a zero bank total row follows so that two subtotal rows always exist.
                If introw = introwcou Then
                    If booktypetmp = 0 Then
                        r1 += 1
                        Me.c1fgysk.SetData(r1, 0, "现金合计")
                        Me.c1fgysk.SetData(r1, 1, Format(dindebbanktottmp, "###,##0.00"))
                        Me.c1fgysk.SetData(r1, 2, Format(dindebbank, "###,##0.00"))
                        Me.c1fgysk.SetData(r1, 3, Format(dindecrebank, "###,##0.00"))
                        Me.c1fgysk.SetData(r1, 4, Format(dindecrebanktottmp, "###,##0.00"))
                        dr3 = Me.c1fgysk.GetCellRange(r1, 1, r1, 4)
                        dr3.Style = Me.c1fgysk.Styles("date2")
                        Me.c1fgysk.Rows(r1).AllowMerging = True
                        r1 += 1
                        Me.c1fgysk.SetData(r1, 0, "银行合计")
                        Me.c1fgysk.SetData(r1, 1, Format(0, "###,##0.00"))
                        Me.c1fgysk.SetData(r1, 2, Format(0, "###,##0.00"))
                        Me.c1fgysk.SetData(r1, 3, Format(0, "###,##0.00"))
                        Me.c1fgysk.SetData(r1, 4, Format(0, "###,##0.00"))
                        dr3 = Me.c1fgysk.GetCellRange(r1, 1, r1, 4)
                        dr3.Style = Me.c1fgysk.Styles("date2")
                        Me.c1fgysk.Rows(r1).AllowMerging = True
                    Else

                        r1 += 1
                        Me.c1fgysk.SetData(r1, 0, "银行合计")
                        Me.c1fgysk.SetData(r1, 1, Format(dindebbanktottmp, "###,##0.00"))
                        Me.c1fgysk.SetData(r1, 2, Format(dindebbank, "###,##0.00"))
                        Me.c1fgysk.SetData(r1, 3, Format(dindecrebank, "###,##0.00"))
                        Me.c1fgysk.SetData(r1, 4, Format(dindecrebanktottmp, "###,##0.00"))
                        dr3 = Me.c1fgysk.GetCellRange(r1, 1, r1, 4)
                        dr3.Style = Me.c1fgysk.Styles("date2")
                        Me.c1fgysk.Rows(r1).AllowMerging = True
                    End If

                ElseIf dt.Rows(introw + 1)("booktype") <> booktypetmp Then
                    r1 += 1
                    Me.c1fgysk.SetData(r1, 0, "现金合计")
                    Me.c1fgysk.SetData(r1, 1, Format(dindebbanktottmp, "###,##0.00"))
                    Me.c1fgysk.SetData(r1, 2, Format(dindebbank, "###,##0.00"))
                    Me.c1fgysk.SetData(r1, 3, Format(dindecrebank, "###,##0.00"))
                    Me.c1fgysk.SetData(r1, 4, Format(dindecrebanktottmp, "###,##0.00"))
                    dr3 = Me.c1fgysk.GetCellRange(r1, 1, r1, 4)
                    dr3.Style = Me.c1fgysk.Styles("date2")
                    Me.c1fgysk.Rows(r1).AllowMerging = True
                    dindebbanktottmp = 0
                    dindecrebank = 0
                    dindebbank = 0
                    dindecrebanktottmp = 0
                    booktypetmp = dt.Rows(introw + 1)("booktype")
                End If
                r1 += 1

            Next

            ' The grand total goes on the grid's last row regardless of r1, relying on the dt + 4
            ' sizing.
            r1 = Me.c1fgysk.Rows.Count - 1
            Me.c1fgysk.SetData(r1, 0, "合计")
            Me.c1fgysk.SetData(r1, 1, Format(dindebtot, "###,##0.00"))
            Me.c1fgysk.SetData(r1, 2, Format(dindebtottmp, "###,##0.00"))
            Me.c1fgysk.SetData(r1, 3, Format(dindecretmp, "###,##0.00"))
            Me.c1fgysk.SetData(r1, 4, Format(dindecre, "###,##0.00"))
            dr3 = Me.c1fgysk.GetCellRange(r1, 1, r1, 4)
            dr3.Style = Me.c1fgysk.Styles("date2")

            Dim c1i1 As Int16
            ' Debit and credit cells hold raw numbers, so this column format controls how they
            ' display; the other cells already hold pre-formatted strings.
            For c1i1 = 0 To Me.c1fgysk.Cols.Count - 1
                Me.c1fgysk.Cols(c1i1).Format = "###,##0.00"
            Next

        Catch ex As Exception
            ' The connection is closed here and again in Finally; the State check makes the second
            ' close harmless.
            If dbconnection.State = ConnectionState.Open Then
                dbconnection.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "提示")
        Finally
            If dbconnection.State = ConnectionState.Open Then
                dbconnection.Close()
            End If
            dbconnection.Dispose()
        End Try
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling first makes the tick run initdatagx only once.
        Me.Timer1.Enabled = False
        initdatagx()
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim clickbutton As String
        clickbutton = Trim(e.Button.Tag)
        Select Case clickbutton
            Case "选择"
                ' The dialog is seeded with the current selection; only an OK result replaces
                ' strsel and rebuilds the grid.
                Dim frmmain As New FRMybsel(strsel)
                If frmmain.ShowDialog() = DialogResult.OK Then
                    strsel = frmmain.strreturn
                    initdatagx()
                End If
            Case "刷新"
                initdatagx()
            Case "预览"
                ' Preview and print differ only in the boolean argument. The 3 matches the fid
                ' used for the column-width query in Load.
                Dim printview As Frmmainbillprintp = New Frmmainbillprintp(3, Me.c1fgysk, "资金月报表", 0, True, strsel)
                printview.ShowDialog()
            Case "打印"
                Dim printview As Frmmainbillprintp = New Frmmainbillprintp(3, Me.c1fgysk, "资金月报表", 0, False, strsel)
                printview.ShowDialog()
            Case "引出"
                Dim svefc As New SaveFileDialog
                svefc.OverwritePrompt = True
                svefc.Filter = "EXCEL文件(*.xls)|*.xls"
                If svefc.ShowDialog = DialogResult.OK Then
                    Dim xlsFile As String = svefc.FileName
                    If xlsFile <> "" Then
                        ' An existing file is deleted before writing, after OverwritePrompt has
                        ' already confirmed the overwrite.
                        If System.IO.File.Exists(xlsFile) Then
                            System.IO.File.Delete(xlsFile)
                        End If
                        Windows.Forms.Application.DoEvents()
                        ' VisibleOnly with IncludeFixedCells writes the header row plus the
                        ' displayed cells, as the grid currently appears.
                        Me.c1fgysk.SaveExcel(xlsFile, "sheet1", FileFlags.IncludeFixedCells Or FileFlags.VisibleOnly) '只有显示在网格中的单元格会被保存
                        PrintProcess2(xlsFile, Me.c1fgysk)
                    End If
                End If
            Case "关闭"
                Me.Close()
        End Select
    End Sub
End Class
