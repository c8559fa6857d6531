' Builds an income-and-expense report in the c1fgcust grid, grouping ledger entries by account and
' by one chosen dimension: item, department or counterparty. The constructor stores a
' tab-separated selection string and a module id. Load uses the module id to pick the grouped
' column name, and initdata2 splices that name into every query, so Load must run before
' initdata2. initdata2 turns the selection into a date range and filters, then fills one row per
' account and dimension value plus a final total row; the toolbar reruns it after the selection
' changes. Double-clicking a data row builds a new selection string and opens a journal form for
' that account.
Option Strict Off
Option Explicit On
Public Class FrmXMBBmc
    ''' <summary>
    ''' Period bounds are set by initdata2 only when the period mode is 0 or 1. Mode 2 adds no date
    ''' filter, so these bounds go unused.
    ''' </summary>
    Dim datebegin As Date
    Dim dateend As Date

    Dim intzh As Integer
    ''' <summary>
    ''' Tab-separated selection: account id (0 for all), period mode, two period fields, department,
    ''' counterparty and item filters, and the amount mode at index 7. The choice dialog replaces
    ''' it.
    ''' </summary>
    Dim strsel As String = ""

    ''' <summary>
    ''' Module id: 19 groups by FDept, 20 groups by FOppCo, and any other value groups by FItem. It
    ''' is also the fid key for saved column widths and the id passed to printing.
    ''' </summary>
    Dim intmkid As Short = 18
    Dim strfieldname As String = ""
    ''' <summary>
    ''' Value for the grouped dimension. initdata2 writes it over that dimension's filter slot in
    ''' the selection, even when it is empty.
    ''' </summary>
    Dim stritemvalue As String = ""
    ''' <summary>
    ''' parmk defaults to 15. With that value Load groups by FItem, but initdata2 sends paritemvalue
    ''' to the counterparty filter slot.
    ''' </summary>
    Sub New(ByVal parstrsel As String, Optional ByVal parmk As Short = 15, Optional ByVal paritemvalue As String = "")
        MyBase.New()

        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

        strsel = parstrsel
        intmkid = parmk
        stritemvalue = paritemvalue

    End Sub
    Private Sub FrmYHZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rq As DataTable
        c1fgcust.Rows(0).HeightDisplay *= 2
        c1fgcust.Styles.Normal.Border.Color = Color.Black
        With c1fgcust.Styles.Add("date")
            .BackColor = Color.White
            .Border.Color = Color.Black
        End With
        With c1fgcust.Styles.Add("date2")
            .BackColor = Color.FromArgb(255, 230, 230)
            .ForeColor = Color.Blue
            .Border.Color = Color.Black
        End With

        c1fgcust.Styles.Add("date3")
        c1fgcust.Styles("date3").Border.Color = Color.Black

        c1fgcust.Styles.Add("d")
        c1fgcust.Styles("d").ForeColor = Color.Red


        ' The grid has 17 columns: 0 sequence number, 5 account name, 6 dimension value, 7 and 8
        ' the two sums, 9 direction mark, 10 balance. Column 16 stays hidden, so the Excel export,
        ' which writes visible columns only, leaves it out.
        c1fgcust.Cols.Count = 17
        c1fgcust.Cols(16).Visible = False


        c1fgcust.Styles.Add("d2")
        c1fgcust.Styles("d2").ForeColor = Color.Black
        strfieldname = "FItem" '项目

        Me.Text = "账户、项目资金收支报表"
        If intmkid = 19 Then '部门
            strfieldname = "FDept"
            c1fgcust(0, 6) = "部门"
            Me.Text = "账户、部门资金收支报表"
        ElseIf intmkid = 20 Then '往来单位
            strfieldname = "FOppCo"
            Me.Text = "账户、往来单位资金收支报表"
            c1fgcust(0, 6) = "往来单位"
        End If

        '如果设置过则固定列宽
        Dim tyxmbb As New OleDb.OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = " & intmkid & " order by frow", strsysdata)
        rq = New DataTable
        tyxmbb.Fill(rq)
        ' Widths are applied by row position in frow order, so the saved set needs at least one
        ' row per grid column (17). With fewer rows, the loop raises an exception here.
        If rq.Rows.Count > 0 Then
            Dim ii As Integer
            For ii = 0 To c1fgcust.Cols.Count - 1
                c1fgcust.Cols(ii).WidthDisplay = rq.Rows(ii).Item("fwidth")
            Next
        End If
    End Sub

    Private Sub initdata2()
        Dim ryb1 As Date = nowdate
        Dim astrsel As String() = strsel.Split(vbTab) '账户id（0为全部),0为发生额汇总表 1为收支明细 2 为余额表,0:月份;1自定义日,2开始时间,3截止时间

        Dim CN As New OleDb.OleDbConnection(strsysdata)
        Dim ocomm As OleDb.OleDbCommand = New OleDb.OleDbCommand
        ocomm.Connection = CN
        Dim xjhj As Double = 0.0

        Try
            CN.Open()
            '----------------'获取账户的
            ocomm.CommandText = "select fid,prebalance,closeoffdate from accountbookinfo where fid = ?"
            ' OleDb parameters are positional, so each AddWithValue must follow the order of its ?
            ' placeholder. The collection is cleared right after this lookup so the filter
            ' parameters below start fresh.
            ocomm.Parameters.AddWithValue("@fid", CInt(astrsel(0)))
            Dim mydatareader As OleDb.OleDbDataReader = ocomm.ExecuteReader()
            ' Only the year of closeoffdate is used below, as the year for month-based periods; with
            ' account 全部 (fid 0) no row is read and the business date gives the year.
            If mydatareader.Read() Then
                intzh = mydatareader.Item(0)
                xjhj = mydatareader.Item(1) '期初余额
                ryb1 = mydatareader.Item(2)
            End If
            mydatareader.Close()
            ocomm.Parameters.Clear()

            '-------00获取首页选择的时间
            If astrsel(1) = 0 Then
                ' The Period2 value is used as the day each accounting month closes on; 0 means
                ' calendar months.
                Dim intyearstart As Int16 = 0 '会计年度起始月
                Dim iqjrqnum As Int16 = 0 '前几天
                ocomm.CommandText = "select fvalue from sysparam where fname ='Period2'"
                mydatareader = ocomm.ExecuteReader()
                If mydatareader.Read() Then
                    intyearstart = mydatareader.Item(0) '会计年度起始月
                    iqjrqnum = intyearstart + 1
                End If
                mydatareader.Close()
                '按月份
                If intyearstart = 0 Then
                    ' Calendar months, e.g. months 2 to 4: begin is the 1st of month 2, and end is
                    ' the 1st of month 5 minus one day, i.e. the last day of month 4. Month 12 is
                    ' handled separately as day 31 because month 13 cannot be built.
                    datebegin = CDate(Year(ryb1) & "-" & astrsel(2) & "-01")
                    If astrsel(3) = 12 Then
                        dateend = CDate(Year(ryb1) & "-" & astrsel(3) & "-31")
                    Else
                        ryb1 = CDate(Year(ryb1) & "-" & astrsel(3) + 1 & "-01")
                        dateend = ryb1.AddDays(-1)
                    End If
                Else
                    ' Closing day N: each month runs from day N+1 of the previous month to day N.
                    ' With N = 25 and months 3 to 5, begin is the 1st of month 2 plus 25 days (the
                    ' 26th of month 2) and end is the 25th of month 5. Start month 1 reaches back
                    ' to December N+1 of the previous year.
                    If astrsel(2) = 1 Then
                        datebegin = CDate(Year(ryb1) - 1 & "-12-" & iqjrqnum)
                    Else
                        datebegin = CDate(Year(ryb1) & "-" & astrsel(2) - 1 & "-01").AddDays(intyearstart)
                    End If
                    dateend = CDate(Year(ryb1) & "-" & astrsel(3) & "-" & intyearstart)
                End If
            ElseIf astrsel(1) = 1 Then
                ' Custom mode: both bounds are parsed straight from the selection text.
                datebegin = CDate(astrsel(2))
                dateend = CDate(astrsel(3))
            End If
            ' Shared WHERE fragment, reused by every query below. It keeps only book types 0 and
            ' 1, and only rows where the grouped column is filled.
            Dim strfitem As String = " (FBookType =0 or FBookType =1) and not " & strfieldname & " is null and " & strfieldname & " <> '' " '项目凭证,收支明细数据来源
            If astrsel(0) <> 0 Then
                strfitem &= " and FAccountBookID = ?"
                ocomm.Parameters.AddWithValue("@FAccountBookID", CInt(astrsel(0)))
            End If

            ' Overwrites the selection's filter for the grouped dimension with stritemvalue.
            ' Module ids other than 18 and 19 land on the counterparty slot.
            If intmkid = 18 Then
                astrsel(6) = stritemvalue
            ElseIf intmkid = 19 Then
                astrsel(4) = stritemvalue
            Else
                astrsel(5) = stritemvalue
            End If

            ' Filters are partial LIKE matches. The placeholder order (account, department,
            ' counterparty, item, then the two dates) must match the order in which parameters are
            ' added.
            If astrsel(4) <> "" Then
                strfitem &= " and FDept like ?"
                ocomm.Parameters.AddWithValue("@FDept", "%" & astrsel(4) & "%")
            End If
            If astrsel(5) <> "" Then
                strfitem &= " and FOppCo like ?"
                ocomm.Parameters.AddWithValue("@FOppCo", "%" & astrsel(5) & "%")
            End If
            If astrsel(6) <> "" Then
                strfitem &= " and FItem like ?"
                ocomm.Parameters.AddWithValue("@FItem", "%" & astrsel(6) & "%")
            End If

            ' Mode 2 adds no date condition, so the report covers all dates.
            If astrsel(1) <> 2 Then
                strfitem &= " and fdate >= ? and fdate <= ?"
                ocomm.Parameters.Add("@datebegin", OleDb.OleDbType.Date).Value = datebegin
                ocomm.Parameters.Add("@dateend", OleDb.OleDbType.Date).Value = dateend
            End If
            Dim strsql As String = ""
            ' Mode 1 sums FMoneyDirect = 0 amounts into fdebit; mode 2 sums negated FMoneyDirect =
            ' 1 amounts into fcredit. Any other mode only lists distinct account and dimension
            ' pairs, and mode 3 fetches their amounts separately below. The having clause drops
            ' groups that net to zero.
            If astrsel(7) = 1 Then '支出
                strsql = "SELECT AccountBookInfo.Booktype,AccountBookInfo.BookName, BookOfAccount." & strfieldname & " as fitem, sum(FMoney) as fdebit,0 as fend,0 as fcredit from " & _
                "BookOfAccount inner join AccountBookInfo on BookOfAccount.FAccountBookID = AccountBookInfo.fid where " & _
                " FMoneyDirect =0 and  " & strfitem & " group by AccountBookInfo.Booktype, AccountBookInfo.BookName, " & strfieldname & " having sum(FMoney) <>0 order by  AccountBookInfo.Booktype,AccountBookInfo.BookName," & strfieldname
            ElseIf astrsel(7) = 2 Then  '收入
                strsql = "SELECT AccountBookInfo.Booktype, AccountBookInfo.BookName, BookOfAccount." & strfieldname & " as FItem,0 as fdebit, sum(0-FMoney) as fcredit,0 as fend from " & _
                 "BookOfAccount inner join AccountBookInfo on BookOfAccount.FAccountBookID = AccountBookInfo.fid  where FMoneyDirect =1 and  " & strfitem & " group by AccountBookInfo.Booktype, AccountBookInfo.BookName, " & strfieldname & " having sum(FMoney) <>0 order by AccountBookInfo.Booktype, AccountBookInfo.BookName," & strfieldname
            Else '全部
                strsql = "SELECT distinct AccountBookInfo.Booktype, AccountBookInfo.BookName, BookOfAccount." & strfieldname & " as FItem from " & _
                "BookOfAccount inner join AccountBookInfo on BookOfAccount.FAccountBookID = AccountBookInfo.fid   where     " & strfitem & "  order by AccountBookInfo.Booktype, AccountBookInfo.BookName, " & strfieldname
            End If

            Dim dtmx As DataTable = New DataTable
            Dim daf As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
            ocomm.CommandText = strsql
            daf.SelectCommand = ocomm
            daf.Fill(dtmx)
            Dim ii As Integer
            ' Sets column 10 of the current rows back to the black style before the grid is
            ' rebuilt. Negative balances get the red style d again below.
            For ii = c1fgcust.Rows.Fixed To c1fgcust.Rows.Count - 1
                Dim rgg As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(ii, 10, ii, 10)
                rgg.Style = c1fgcust.Styles("d2")
            Next

            Dim dv As DataView = dtmx.DefaultView
            Dim hjje As Double = 0.0
            Dim hjjk As Double = 0.0
            Dim m As Short = 0
            Dim xm_t As Integer = 0
            ii = 0
            ' Truncating to the header row first drops the old data. The new count is the header,
            ' one row per result, and the total row.
            c1fgcust.Rows.Count = 1
            c1fgcust.Rows.Count = dtmx.Rows.Count + 2
            ' Mode 3 pulls both sums into separate tables and matches each distinct pair with a
            ' RowFilter. The same strfitem and parameter collection serve both queries because
            ' each query uses the fragment exactly once.
            If astrsel(7) = 3 Then '不统计借贷内容
                Dim dtsr As New DataTable '收入的
                Dim dtzc As New DataTable '支出的
                '------收入
                strsql = "SELECT AccountBookInfo.BookName, BookOfAccount." & strfieldname & " as FItem, sum(FMoney) as fdebit from " & _
                 "BookOfAccount inner join AccountBookInfo on BookOfAccount.FAccountBookID = AccountBookInfo.fid  where " & _
                 "FMoneyDirect =0 and  " & strfitem & " group by " & strfieldname & ",AccountBookInfo.BookName having sum(FMoney) <> 0 order by " & strfieldname
                ocomm.CommandText = strsql
                daf.SelectCommand = ocomm
                daf.Fill(dtsr)

                '-----支出
                strsql = "SELECT AccountBookInfo.BookName,BookOfAccount." & strfieldname & " as fitem, sum(0 - FMoney) as fcredit from " & _
                 "BookOfAccount inner join AccountBookInfo on BookOfAccount.FAccountBookID = AccountBookInfo.fid where FMoneyDirect =1 and  " & strfitem & " group by AccountBookInfo.BookName," & strfieldname & " having sum(FMoney) <>0 order by " & strfieldname
                ocomm.CommandText = strsql
                daf.SelectCommand = ocomm
                daf.Fill(dtzc)

                dv = dtsr.DefaultView
                Dim dvzc As DataView = dtzc.DefaultView
                While ii <= dtmx.Rows.Count - 1
                    m += 1
                    Dim fsr As Double = 0.0
                    Dim fzc As Double = 0.0
                    c1fgcust.SetData(m, 6, dtmx.Rows(ii).Item("Fitem"))
                    c1fgcust.SetData(m, 5, dtmx.Rows(ii).Item("bookname"))
                    ' Single quotes are doubled so names containing them do not break the filter
                    ' expression. A pair missing from a table counts as 0.
                    dv.RowFilter = "fitem ='" & dtmx.Rows(ii).Item("fitem").ToString().Replace("'", "''") & "' and bookname ='" & dtmx.Rows(ii).Item("bookname").ToString().Replace("'", "''") & "'"
                    If dv.Count > 0 Then
                        fsr = dv(0).Item("fdebit")
                    End If
                    dvzc.RowFilter = "fitem ='" & dtmx.Rows(ii).Item("fitem").ToString().Replace("'", "''") & "' and bookname ='" & dtmx.Rows(ii).Item("bookname").ToString().Replace("'", "''") & "'"
                    If dvzc.Count > 0 Then
                        fzc = dvzc(0).Item("fcredit")
                    End If
                    If fsr <> 0 Then '1收入
                        c1fgcust.SetData(m, 7, fsr)
                    End If
                    If fzc <> 0 Then '2支出
                        c1fgcust.SetData(m, 8, fzc)
                    End If

                    ' Net for the row: e.g. 500 in and 800 out gives -300, which is marked 贷 and
                    ' shown as -300 in red.
                    xjhj = fsr - fzc  '3期末结余
                    hjje += fsr
                    hjjk += fzc
                    If xjhj > 0 Then
                        c1fgcust.SetData(m, 9, "借")
                        c1fgcust.SetData(m, 10, xjhj)
                    ElseIf xjhj = 0 Then
                        c1fgcust.SetData(m, 9, "平")
                        c1fgcust.SetData(m, 10, "")
                    Else
                        c1fgcust.SetData(m, 9, "贷")
                        c1fgcust.SetData(m, 10, xjhj)
                        Dim rg As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(m, 10, m, 10)
                        rg.Style = c1fgcust.Styles("d")
                    End If
                    ii += 1
                End While
            Else
                ' Modes 1 and 2: one of fdebit and fcredit is the constant 0, so each row shows
                ' only one sum and the balance sign follows it.
                While ii <= dtmx.Rows.Count - 1
                    '3期末结余=收入1-4-5+6-2支出
                    m += 1
                    c1fgcust.SetData(m, 6, dv(ii).Item("Fitem"))
                    c1fgcust.SetData(m, 5, dv(ii).Item("bookname"))

                    If dv(ii).Item("fdebit") <> 0 Then '1收入
                        c1fgcust.SetData(m, 7, dv(ii).Item("fdebit"))
                    End If
                    If dv(ii).Item("fcredit") <> 0 Then '2支出
                        c1fgcust.SetData(m, 8, dv(ii).Item("Fcredit"))
                    End If

                    ' The opening balance read earlier into xjhj is replaced here, so each balance
                    ' is the net for the period only.
                    xjhj = dv(ii).Item("fdebit") - dv(ii).Item("fcredit") '3期末结余
                    hjje += dv(ii).Item("fdebit")
                    hjjk += dv(ii).Item("fcredit")
                    If xjhj > 0 Then
                        c1fgcust.SetData(m, 9, "借")
                        c1fgcust.SetData(m, 10, xjhj)
                    ElseIf xjhj = 0 Then
                        c1fgcust.SetData(m, 9, "平")
                        c1fgcust.SetData(m, 10, "")
                    Else
                        c1fgcust.SetData(m, 9, "贷")
                        c1fgcust.SetData(m, 10, xjhj)
                        Dim rg As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(m, 10, m, 10)
                        rg.Style = c1fgcust.Styles("d")
                    End If
                    ii += 1
                End While
            End If

            ' The total row is the last row; with no results it is row 1.
            xm_t = c1fgcust.Rows.Count - 1
            m = xm_t

            c1fgcust.SetData(m, 1, "")
            c1fgcust.SetData(m, 2, "")
            c1fgcust.SetData(m, 3, "")
            c1fgcust.SetData(m, 4, "")
            c1fgcust.SetData(m, 6, "合计")
            c1fgcust.SetData(m, 7, "") '收入
            c1fgcust.SetData(m, 11, "")
            c1fgcust.SetData(m, 12, "")
            c1fgcust.SetData(m, 13, "")
            c1fgcust.SetData(m, 14, "")
            c1fgcust.SetData(m, 15, "")
            c1fgcust.SetData(m, 16, "")
            c1fgcust.SetData(m, 5, "合计")
            c1fgcust.Rows.Item(m).Style = c1fgcust.Styles("date3")
            c1fgcust.SetData(m, 7, hjje)
            c1fgcust.SetData(m, 8, hjjk)

            xjhj = hjje - hjjk  '3期末结余
            If xjhj > 0 Then
                c1fgcust.SetData(m, 9, "借")
                c1fgcust.SetData(m, 10, xjhj)
            ElseIf xjhj = 0 Then
                c1fgcust.SetData(m, 9, "平")
                c1fgcust.SetData(m, 10, "")
            Else
                c1fgcust.SetData(m, 9, "贷")
                ' Unlike data rows, the total shows the magnitude of a credit balance, e.g. -300
                ' is shown as 300 in red.
                c1fgcust.SetData(m, 10, -xjhj)
                Dim rg As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(m, 10, m, 10)
                rg.Style = c1fgcust.Styles("d")
            End If
            '序号处理
            For ii = 1 To xm_t
                ' Numbers every row from 1 through the total row, so the total row also gets a
                ' number.
                c1fgcust.SetData(ii, 0, ii)
            Next
        Catch ex As Exception
            ' Errors are reported in a message box, and the grid keeps whatever rows were filled
            ' before the failure.
            If CN.State = ConnectionState.Open Then
                CN.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Me.Text)
        Finally
            If CN.State = ConnectionState.Open Then
                CN.Close()
            End If
            CN.Dispose()
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disables itself first, so each enabling of the timer builds the report once. The build
        ' runs after Load has set the grouped column.
        Me.Timer1.Enabled = False
        initdata2()
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim strpar As String
        ' Buttons are dispatched by their Tag text.
        strpar = e.Button.Tag

        If strpar = "选择" Then
            ' The choice dialog starts from the current selection. Only OK replaces strsel and
            ' rebuilds the report.
            Dim frmchoice As FRMxmbbsel = New FRMxmbbsel(strsel)
            If frmchoice.ShowDialog() = Windows.Forms.DialogResult.OK Then '出现输入窗口且点击确定
                strsel = frmchoice.strreturn
                initdata2()
            End If
        ElseIf strpar = "刷新" Then
            initdata2()
        ElseIf strpar = "引出" Then
            Dim mysave As New SaveFileDialog
            mysave.OverwritePrompt = True
            mysave.Filter = "EXCEL文件(*.xls)|*.xls"
            If mysave.ShowDialog() = DialogResult.OK Then
                Dim filename As String
                filename = mysave.FileName
                If filename <> "" Then
                    ' An existing file is deleted before SaveExcel writes; OverwritePrompt has
                    ' already asked the user to confirm.
                    If System.IO.File.Exists(filename) Then
                        System.IO.File.Delete(filename)
                    End If
                    Application.DoEvents()
                    ' VisibleOnly leaves out hidden column 16, and IncludeFixedCells also writes
                    ' the grid's fixed cells.
                    Me.c1fgcust.SaveExcel(filename, "sheet1", C1.Win.C1FlexGrid.FileFlags.VisibleOnly + C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)   '保存为EXCEL

                    PrintProcess2(filename, c1fgcust)

                End If
            End If
        ElseIf strpar = "打印" Then
            ' Print and preview differ only in the fifth argument: False prints, True previews.
            Dim frm1 As Frmmainbillprintp = New Frmmainbillprintp(intmkid, c1fgcust, Me.Text, 0, False, "")
            frm1.ShowDialog()
        ElseIf strpar = "预览" Then
            Dim frm1 As Frmmainbillprintp = New Frmmainbillprintp(intmkid, c1fgcust, Me.Text, 0, True, "")
            frm1.ShowDialog()
        ElseIf strpar = "保存格式" Then
            savemrdykd(intmkid, c1fgcust)
        ElseIf strpar = "关闭" Then
            Me.Close()
        End If
    End Sub

    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        ' Fewer than 3 rows means there is only a header and a total, so there is nothing to open.
        ' The total row itself is also skipped below.
        If c1fgcust.Rows.Count < 3 Then
            Exit Sub
        End If
        If c1fgcust(c1fgcust.Row, 6) = "合计" Then
            Exit Sub
        End If
        Dim fitemid As String = c1fgcust(c1fgcust.Row, 6) '项目
        Dim xmnbbh As String = c1fgcust(c1fgcust.Row, 5) '账户
        Dim astrsel As String() = strsel.Split(vbTab)
        Dim CN As New OleDb.OleDbConnection(strsysdata)
        Dim ocomm As OleDb.OleDbCommand = New OleDb.OleDbCommand
        ocomm.Connection = CN
        Dim iaccountid As Integer = 0
        Dim zhtype As Int16 = 0
        Try
            CN.Open()
            ' The account is looked up by the name in column 5 and the first match is used. If
            ' none is found, id 0 and booktype 0 are kept.
            ocomm.CommandText = "select fid,booktype from accountbookinfo where bookname = ?"
            ocomm.Parameters.AddWithValue("@bookname", xmnbbh)
            Dim mydatareader As OleDb.OleDbDataReader = ocomm.ExecuteReader()
            If mydatareader.Read() Then
                iaccountid = mydatareader.Item(0)
                zhtype = mydatareader.Item(1)
            End If
            mydatareader.Close()
            CN.Close()
        Catch ex As Exception
            If CN.State = ConnectionState.Open Then
                CN.Close()
            End If
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
            Exit Sub
        Finally
            If CN.State = ConnectionState.Open Then
                CN.Close()
            End If
            CN.Dispose()
        End Try
        ' Builds a 16-field tab-separated selection for the journal form: 0 account id, 1 to 3
        ' this report's period fields, 4 to 7 empty, 8 and 9 "0", 10 department, 11 counterparty,
        ' 14 item, 15 "0". Only the field for this module's dimension gets the clicked value.
        xmnbbh = iaccountid & vbTab & astrsel(1) & vbTab & astrsel(2) & vbTab & astrsel(3) & vbTab & vbTab & vbTab & vbTab & vbTab & "0" & vbTab & "0" & vbTab
        If intmkid = 19 Then '部门
            xmnbbh &= fitemid & vbTab
        Else
            xmnbbh &= vbTab
        End If
        If intmkid = 20 Then '往来单位
            xmnbbh &= fitemid & vbTab
        Else
            xmnbbh &= vbTab
        End If
        xmnbbh &= vbTab & vbTab
        If intmkid = 18 Then
            xmnbbh &= fitemid & vbTab
        Else
            xmnbbh &= vbTab
        End If
        xmnbbh &= "0"
        ' Booktype 0 opens Frmxjrjz and any other value opens Frmyhrjz, each as a child of this
        ' form's MDI parent.
        If zhtype = 0 Then
            ''打开现金日记
            Dim frm As Frmxjrjz = New Frmxjrjz(xmnbbh)
            frm.MdiParent = Me.MdiParent
            frm.Show()
        Else
            ''打开银行日
            Dim frm As Frmyhrjz = New Frmyhrjz(xmnbbh)
            frm.MdiParent = Me.MdiParent
            frm.Show()
        End If
    End Sub

End Class
