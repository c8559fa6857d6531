' Shows the entries of one account book for its current accounting period in a flex grid, with a
' running balance and totals for each day, the month and the year, and lets the user add, edit,
' delete, post and unpost entries. A timer tick fills the account list, and selecting an account
' calls initdata2. initdata2 works out the period from the account's close-off date and the
' Period2 setting, queries BookOfAccount and rebuilds every grid row. The period bounds and the
' account id are kept in fields, so the entry dialog, the per-row actions and the bulk post and
' unpost updates all work on the same account and range. Each successful update or delete reloads
' the grid through initdata2, and RowColChange then decides which toolbar buttons apply to the
' selected row.
Imports System.Data.OleDb

Public Class frmyhdzd


    '对账单明细

    Private datebegin As Date '当前期间始末日
    Private dateend As Date '当前期间始末日
    ''' <summary>
    ''' Holds the fid of the account book chosen in combolx, as read by initdata2.
    ''' </summary>
    Private intzh As Integer '帐户标识
    ''' <summary>
    ''' Starts True, so the posting buttons stay locked until Load replaces the value with
    ''' checkright(5). While it is True, RowColChange and combolx_SelectedIndexChanged keep posting
    ''' and unposting disabled.
    ''' </summary>
    Private flagqx As Boolean = True

    ''' <summary>
    ''' Only entry rows pass this guard, because the opening-balance and total rows hold "" in
    ''' column 14 and fail IsNumeric. Unposted rows (column 15 = 0) open the dialog with 0, and the
    ''' grid is then rebuilt with the selection put back at the same row index. Posted rows open it
    ''' with 1, and nothing is reloaded afterwards.
    ''' </summary>
    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        '双击修改
        If c1fgcust.Row >= 1 AndAlso IsNumeric(c1fgcust.Item(c1fgcust.Row, 14)) AndAlso Not c1fgcust.Item(c1fgcust.Row, 14) = 0 Then
            If c1fgcust.Item(c1fgcust.Row, 15) = 0 Then
                Dim f As New FRMADDYHdzd(c1fgcust.Item(c1fgcust.Row, 14), intzh, 0, Me.datebegin, Me.dateend)
                f.ShowDialog()
                Dim i As Integer = c1fgcust.Row
                initdata2()
                c1fgcust.Row = i
            Else
                Dim f As New FRMADDYHdzd(c1fgcust.Item(c1fgcust.Row, 14), intzh, 1, Me.datebegin, Me.dateend)
                f.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the per-row buttons, then enables them from column 16 (FCheckOffFlag) and column 15
    ''' (0 unposted, 1 posted). A checked-off unposted row can only be posted. An unchecked unposted
    ''' row can be edited, deleted or posted. Any posted row can only be unposted. Opening and total
    ''' rows enable none of them.
    ''' </summary>
    Private Sub c1fgcust_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.RowColChange
        ToolStripButton2.Enabled = False
        ToolStripButton3.Enabled = False
        ToolStripButton4.Enabled = False
        ToolStripButton7.Enabled = False
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust.Item(c1fgcust.Row, 14)) AndAlso (Not c1fgcust.Item(c1fgcust.Row, 14) = 0) Then
                If c1fgcust.Item(c1fgcust.Row, 16) Then
                    '已勾对
                    If c1fgcust.Item(c1fgcust.Row, 15) = 0 Then
                        ToolStripButton4.Enabled = True
                    Else
                        ToolStripButton7.Enabled = True
                    End If
                Else
                    '未勾对
                    If c1fgcust.Item(c1fgcust.Row, 15) = 0 Then
                        ToolStripButton2.Enabled = True
                        ToolStripButton3.Enabled = True
                        ToolStripButton4.Enabled = True
                    Else
                        ToolStripButton7.Enabled = True
                    End If
                End If

            End If
        End If
        ' Runs last, so it overrides both the per-row choice above and the bulk buttons enabled in
        ' combolx_SelectedIndexChanged.
        If flagqx Then
            ToolStripButton4.Enabled = False
            ToolStripButton5.Enabled = False
            ToolStripButton7.Enabled = False
            ToolStripButton8.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Fires when initdata sets index 0 and whenever the user picks another account. Cutting the
    ''' grid to its header row first means a failed or empty load shows no rows from the previous
    ''' account.
    ''' </summary>
    Private Sub combolx_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combolx.SelectedIndexChanged
        ToolStripButton1.Enabled = False
        ToolStripButton5.Enabled = False
        ToolStripButton8.Enabled = False

        c1fgcust.Rows.Count = 1
        If combolx.SelectedIndex >= 0 Then
            initdata2()
            ToolStripButton1.Enabled = True
            ToolStripButton5.Enabled = Not flagqx
            ToolStripButton8.Enabled = Not flagqx
        End If
    End Sub

    ''' <summary>
    ''' Doubles the header height and defines the named styles that initdata2 relies on. date is for
    ''' unposted rows, date2 (pink with blue text) for posted rows and date3 for total rows. d
    ''' colours a credit balance red, and d2 resets that cell to black.
    ''' </summary>
    Private Sub FrmYHZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        c1fgcust.Rows(0).HeightDisplay *= 2
        c1fgcust.Styles.Normal.Border.Color = Color.Black
        Dim cs As C1.Win.C1FlexGrid.CellStyle

        cs = c1fgcust.Styles.Add("date")
        cs.BackColor = Color.White
        cs.Border.Color = Color.Black

        cs = c1fgcust.Styles.Add("date2")
        cs.BackColor = Color.FromArgb(255, 230, 230)
        cs.ForeColor = Color.Blue
        cs.Border.Color = Color.Black

        c1fgcust.Styles.Add("date3")
        c1fgcust.Styles("date3").Border.Color = Color.Black

        c1fgcust.Styles.Add("d")
        c1fgcust.Styles("d").ForeColor = Color.Red

        ' Column layout: 0 row number, 1 FDate, 2 FVoucherID, 3 FSettleStyle, 4 FChequeID, 5
        ' FSummary, 6 FOppCo, 7 debit, 8 credit, 9 direction text, 10 balance, 11 FDept, 12
        ' FPayee, 13 FItem, 14 FID, 15 posted 0/1, 16 FCheckOffFlag, which is hidden.
        c1fgcust.Cols.Count = 17
        c1fgcust.Cols(16).Visible = False

        flagqx = checkright(5)

        c1fgcust.Styles.Add("d2")
        c1fgcust.Styles("d2").ForeColor = Color.Black

        ' 恢复格式

        Dim dap As New OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = 14 order by frow", strsysdata)
        Dim dat As New DataTable
        dap.Fill(dat)
        If dat.Rows.Count > 0 Then
            For i As Integer = 0 To c1fgcust.Cols.Count - 1
                c1fgcust.Cols(i).WidthDisplay = dat.Rows(i)("fwidth")
            Next
        End If
    End Sub
    ''' <summary>
    ''' Fills combolx with the names of account books where booktype = 1 and UsedFlag = -1, sorted
    ''' by name. Setting SelectedIndex to 0 afterwards raises combolx_SelectedIndexChanged, which
    ''' loads the first account's entries.
    ''' </summary>
    Private Sub initdata()
        Dim srccon As New OleDbConnection(strsysdata)
        Dim srccmd As New OleDbCommand
        srccmd.Connection = srccon
        Try
            srccon.Open()
            srccmd.CommandText = "select bookname from accountbookinfo where booktype =1 and UsedFlag = -1 order by bookname"
            Dim srcdr As OleDbDataReader = srccmd.ExecuteReader()
            While srcdr.Read()
                combolx.Items.Add(srcdr(0))
            End While
            srcdr.Close()
            srccon.Close()
        Catch ex As Exception
            Dim e As Exception = ex
            If srccon.State = ConnectionState.Open Then
                srccon.Close()
            End If
            MsgBox("程序运行出错。" & e.Message, MsgBoxStyle.Information, "银行对账单")
        Finally
            If srccon.State = ConnectionState.Open Then
                srccon.Close()
            End If
            srccon.Dispose()
        End Try
        If combolx.Items.Count > 0 Then
            combolx.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid for the account named in combolx. It writes an opening-balance row,
    ''' then the entries grouped by date with a day-total row after each date, then a month-total
    ''' row and a year-total row, each row carrying the running balance.
    ''' </summary>
    Private Sub initdata2()
        '初始化
        Dim srccon As New OleDbConnection(strsysdata)
        Dim srccmd As New OleDbCommand
        srccmd.Connection = srccon
        Dim dblMoney As Double = 0
        Dim CloseOffDate, datebook As Date
        Try
            srccon.Open()
            srccmd.CommandText = "select fid,bankprebalance,closeoffdate,CreateDate from accountbookinfo where  bookname =?"
            srccmd.Parameters.AddWithValue("@bookname", combolx.Text)

            Dim srcdr As OleDbDataReader = srccmd.ExecuteReader()
            ' If no account has that name, dblMoney stays 0, CloseOffDate and datebook keep their
            ' default values, and intzh keeps the previous account's id.
            If srcdr.Read Then
                intzh = srcdr(0)
                dblMoney = srcdr(1)
                CloseOffDate = srcdr(2)
                datebook = srcdr(3)
            End If

            srcdr.Close()
            ' The bookname parameter is removed so that the single parameter added later is the
            ' only value bound to the ? in each following query. OleDb binds parameters by
            ' position, not by name.
            srccmd.Parameters.Clear()
            '获取当前期间
            Dim Period2, Period2EndDay As Short
            Period2 = 0
            Period2EndDay = 0
            srccmd.CommandText = "select fvalue from sysparam where fname ='Period2'"
            srcdr = srccmd.ExecuteReader
            ' Without a Period2 row, both values stay 0, which selects calendar months below.
            If srcdr.Read Then
                Period2 = srcdr(0)
                Period2EndDay = Period2 + 1
            End If
            srcdr.Close()
            '获取本月始末日
            If Period2 = 0 Then
                Me.datebegin = CloseOffDate.Year & "-" & CloseOffDate.Month() & "-" & "01"
                ' December is handled separately because month + 1 would give month 13. Other
                ' months take the first day of the next month and step back one day, so month 2
                ' ends on day 28 or 29.
                If CloseOffDate.Month() = 12 Then
                    Me.dateend = CloseOffDate.Year & "-" & CloseOffDate.Month() & "-" & "31"
                Else
                    CloseOffDate = CloseOffDate.Year & "-" & CloseOffDate.Month() + 1 & "-" & "01"
                    Me.dateend = CloseOffDate.AddDays(-1)
                End If
            Else
                ' January looks back to day Period2 + 1 of December in the previous year, because
                ' subtracting one from the month would give month 0.
                If CloseOffDate.Month() = 1 Then
                    Me.datebegin = CloseOffDate.Year - 1 & "-12" & "-" & Period2EndDay
                Else
                    Me.datebegin = CDate(CloseOffDate.Year & "-" & CloseOffDate.Month() - 1 & "-" & "01").AddDays(Period2)
                End If
                Me.dateend = CloseOffDate.Year & "-" & CloseOffDate.Month & "-" & Period2
            End If


            '明细
            Dim dateswz As New System.Data.DataTable
            Dim dsmx As New OleDbDataAdapter
            ' FMoney is treated as signed: the balance adds it for both directions, while the
            ' credit column (8) shows its negation, so credit entries carry negative amounts.
            ' Example: opening 1000, a debit of 500 and a credit stored as -200 give balances 1500
            ' then 1300, with 200 in column 8. Every query below takes the start date as its one ?.
            srccmd.Parameters.AddWithValue("@datebook", datebook)
            ' Both lower bounds apply, so entries dated before either the account's CreateDate or
            ' the period start are left out. Ordering by fdate and then fid fixes the order of
            ' entries within a day.
            srccmd.CommandText = "SELECT BookOfAccount.FDate, BookOfAccount.FVoucherID, BookOfAccount.FSettleStyle, BookOfAccount.FChequeID, " & _
                  "BookOfAccount.FSummary, BookOfAccount.FOppCo, BookOfAccount.FMoney, BookOfAccount.FExchangeRate, " & _
                  "BookOfAccount.FMoneyDirect, BookOfAccount.FDept, BookOfAccount.FPayee, BookOfAccount.FItem, BookOfAccount.FID, " & _
                  "BookOfAccount.FAudited,FCheckOffFlag FROM BookOfAccount " & _
                  "where  fbooktype =2 and fdate >=? and fdate >=#" & Me.datebegin & "# and fdate <=#" & Me.dateend & "# and faccountbookid=" & Me.intzh & " order by fdate,fid"
            dsmx.SelectCommand = srccmd
            dsmx.Fill(dateswz)


            Dim rowscount As Short = 0
            ' Returns one row per distinct date in the same range; each of these dates later gets
            ' its own day-total row.
            srccmd.CommandText = "select distinct fdate from bookofaccount where fbooktype =2 and fdate >=? and   fdate >=#" & Me.datebegin & "# and fdate <=#" & Me.dateend & "#  and faccountbookid=" & Me.intzh & " order by fdate"
            Dim dateswz2 As New System.Data.DataTable

            dsmx.SelectCommand = srccmd
            dsmx.Fill(dateswz2)

            ' The header, the opening balance, the month total and the year total make up the 4,
            ' plus one row per entry and one day total per date. Example: 3 entries on 2 dates
            ' give 3 + 2 + 4 = 9 rows, indexed 0 to 8, with the year total on row 8. rowscount is
            ' a Short, so a count above 32767 raises an overflow that the Catch reports.
            rowscount = dateswz2.Rows.Count + dateswz.Rows.Count + 4

            Me.c1fgcust.Rows.Count = rowscount

            ' Opening balance is the bank's opening balance (bankprebalance) plus every entry from
            ' CreateDate up to the period start.
            srccmd.CommandText = "select sum(fmoney) from bookofaccount where fbooktype =2 and fdate >=?  and  faccountbookid=" & Me.intzh & " and fdate < #" & Me.datebegin & "#"
            srcdr = srccmd.ExecuteReader
            srcdr.Read()
            If Not IsDBNull(srcdr(0)) Then
                dblMoney = dblMoney + srcdr(0)
            End If

            srcdr.Close()


            Dim dbmonerycj As Double = 0
            Dim dbmoneydj As Double = 0

            ' Both year totals sum this account's entries from its start date (CreateDate), as the
            ' list and the period totals do. Negating the credit sum makes it positive like the
            ' debit total.
            srccmd.CommandText = "select 0 - sum(fmoney) from bookofaccount where FMoneyDirect =1 and fbooktype =2 and fdate >=? and  faccountbookid=" & Me.intzh
            srcdr = srccmd.ExecuteReader
            srcdr.Read()
            If Not IsDBNull(srcdr(0)) Then
                dbmoneydj = srcdr(0)
            End If
            srcdr.Close()
            srccmd.CommandText = "select sum(fmoney) from bookofaccount where FMoneyDirect =0 and fbooktype =2 and fdate >=? and  faccountbookid=" & Me.intzh
            srcdr = srccmd.ExecuteReader
            srcdr.Read()
            If Not IsDBNull(srcdr(0)) Then
                dbmonerycj = srcdr(0)
            End If
            srcdr.Close()

            ' The remaining work only writes to the grid, so the connection is closed before it.
            srccon.Close()

            '清除数据

            For i As Integer = Me.c1fgcust.Rows.Fixed To Me.c1fgcust.Rows.Count - 1
                c1fgcust.GetCellRange(i, 10, i, 10).Style = c1fgcust.Styles("d2")
            Next

            Dim intrb As Integer
            Dim dv As DataView
            '期初余额
            intrb = 1
            Me.c1fgcust.SetData(intrb, 1, "")
            Me.c1fgcust.SetData(intrb, 2, "")
            Me.c1fgcust.SetData(intrb, 3, "")
            Me.c1fgcust.SetData(intrb, 4, "")

            Me.c1fgcust.SetData(intrb, 6, "")
            Me.c1fgcust.SetData(intrb, 7, "")
            Me.c1fgcust.SetData(intrb, 11, "")
            Me.c1fgcust.SetData(intrb, 12, "")
            Me.c1fgcust.SetData(intrb, 13, "")
            Me.c1fgcust.SetData(intrb, 14, "")
            Me.c1fgcust.SetData(intrb, 15, "")
            Me.c1fgcust.SetData(intrb, 16, "")

            Me.c1fgcust.SetData(1, 5, "期初余额")

            ' The direction text follows the sign. A positive balance shows 借 with the amount,
            ' zero shows 平 with 0, and a negative balance shows 贷 with the absolute value in red;
            ' for example, -300 shows 贷 and 300. Every entry row and total row below repeats the
            ' same rule.
            If dblMoney > 0 Then '借
                Me.c1fgcust.SetData(1, 9, "借")
                Me.c1fgcust.SetData(1, 10, dblMoney)
            ElseIf dblMoney = 0 Then
                Me.c1fgcust.SetData(1, 9, "平")
                Me.c1fgcust.SetData(1, 10, 0)
            Else
                Me.c1fgcust.SetData(1, 9, "贷")
                Me.c1fgcust.SetData(1, 10, 0 - dblMoney)

                Dim amtrng As C1.Win.C1FlexGrid.CellRange = Me.c1fgcust.GetCellRange(intrb, 10, intrb, 10)
                amtrng.Style = Me.c1fgcust.Styles("d")
            End If

            dv = dateswz.DefaultView
            Dim rqdbmoneydj As Double = 0
            Dim rqdbmonerycj As Double = 0
            Dim Sumdbmoneydj As Double = 0
            Dim Sumdbmonerycj As Double = 0

            intrb = 2


            ' Each distinct date filters the entry view to that day. The day accumulators restart
            ' for each date, while dblMoney and the Sum totals keep running across days.
            For I1 As Integer = 0 To dateswz2.Rows.Count - 1

                dv.RowFilter = "fdate='" & dateswz2.Rows(I1)("fdate") & "'"
                rqdbmoneydj = 0
                rqdbmonerycj = 0
                For i2 As Integer = 0 To dv.Count - 1

                    ' The date is repeated on every entry row of the day and is taken from the
                    ' date list rather than from the entry.
                    Me.c1fgcust.SetData(intrb, 1, dateswz2.Rows(I1)("fdate"))
                    Me.c1fgcust.SetData(intrb, 2, dv(i2)("FVoucherID"))
                    Me.c1fgcust.SetData(intrb, 3, dv(i2)("FSettleStyle"))
                    Me.c1fgcust.SetData(intrb, 4, dv(i2)("FChequeID"))
                    Me.c1fgcust.SetData(intrb, 5, dv(i2)("FSummary"))
                    Me.c1fgcust.SetData(intrb, 6, dv(i2)("FOppCo"))
                    ' FMoneyDirect 0 puts the amount in the debit column. Any other value negates
                    ' it into the credit column and the credit totals, so both totals grow by the
                    ' amount shown. Example: a stored -200 adds 200 to the credit totals.
                    If dv(i2)("FMoneyDirect") = 0 Then
                        Me.c1fgcust.SetData(intrb, 7, dv(i2)("Fmoney"))
                        Me.c1fgcust.SetData(intrb, 8, 0)
                        rqdbmonerycj = rqdbmonerycj + dv(i2)("Fmoney")
                        Sumdbmonerycj = Sumdbmonerycj + dv(i2)("Fmoney")
                        dblMoney = dblMoney + dv(i2)("Fmoney")

                    Else
                        Me.c1fgcust.SetData(intrb, 8, 0 - dv(i2)("Fmoney"))
                        Me.c1fgcust.SetData(intrb, 7, 0)
                        rqdbmoneydj = rqdbmoneydj - dv(i2)("Fmoney")
                        Sumdbmoneydj = Sumdbmoneydj - dv(i2)("Fmoney")
                        dblMoney = dblMoney + dv(i2)("Fmoney")
                    End If

                    ' FAudited 0 counts as unposted. Any other value (posting writes -1) is shown
                    ' as posted, with the date2 colours and 1 in column 15, which RowColChange and
                    ' the double-click read.
                    If dv(i2)("FAudited") = 0 Then
                        '未勾对
                        c1fgcust.Rows(intrb).Style = c1fgcust.Styles("date")
                        Me.c1fgcust.SetData(intrb, 15, 0)
                    Else
                        '勾对
                        c1fgcust.Rows(intrb).Style = c1fgcust.Styles("date2")
                        Me.c1fgcust.SetData(intrb, 15, 1)
                    End If
                    If dblMoney > 0 Then
                        Me.c1fgcust.SetData(intrb, 9, "借")
                        Me.c1fgcust.SetData(intrb, 10, dblMoney)
                    ElseIf dblMoney = 0 Then
                        Me.c1fgcust.SetData(intrb, 9, "平")
                        Me.c1fgcust.SetData(intrb, 10, 0)
                    Else
                        Me.c1fgcust.SetData(intrb, 9, "贷")
                        Me.c1fgcust.SetData(intrb, 10, 0 - dblMoney)

                        Dim amtrng As C1.Win.C1FlexGrid.CellRange = Me.c1fgcust.GetCellRange(intrb, 10, intrb, 10)
                        amtrng.Style = Me.c1fgcust.Styles("d")
                    End If
                    Me.c1fgcust.SetData(intrb, 11, dv(i2)("FDept"))
                    Me.c1fgcust.SetData(intrb, 12, dv(i2)("FPayee"))
                    Me.c1fgcust.SetData(intrb, 13, dv(i2)("FItem"))
                    Me.c1fgcust.SetData(intrb, 14, dv(i2)("Fid"))
                    ' Column 16 feeds the check-off test in RowColChange. Because it is hidden,
                    ' the Excel export leaves it out.
                    Me.c1fgcust.SetData(intrb, 16, dv(i2)("FCheckOffFlag"))

                    intrb = intrb + 1
                Next
                ' The row after a day's entries becomes that day's total row, holding the day's
                ' debit and credit sums and the balance after its last entry.
                Me.c1fgcust.SetData(intrb, 1, "")
                Me.c1fgcust.SetData(intrb, 2, "")
                Me.c1fgcust.SetData(intrb, 3, "")
                Me.c1fgcust.SetData(intrb, 4, "")

                Me.c1fgcust.SetData(intrb, 6, "")
                Me.c1fgcust.SetData(intrb, 7, "")
                Me.c1fgcust.SetData(intrb, 11, "")
                Me.c1fgcust.SetData(intrb, 12, "")
                Me.c1fgcust.SetData(intrb, 13, "")
                Me.c1fgcust.SetData(intrb, 14, "")
                Me.c1fgcust.SetData(intrb, 15, "")
                Me.c1fgcust.SetData(intrb, 16, "")

                Me.c1fgcust.SetData(intrb, 5, "本日合计")
                Me.c1fgcust.Rows(intrb).Style = Me.c1fgcust.Styles("date3")

                Me.c1fgcust.SetData(intrb, 7, rqdbmonerycj)
                Me.c1fgcust.SetData(intrb, 8, rqdbmoneydj)


                If dblMoney > 0 Then
                    Me.c1fgcust.SetData(intrb, 9, "借")
                    Me.c1fgcust.SetData(intrb, 10, dblMoney)
                ElseIf dblMoney = 0 Then
                    Me.c1fgcust.SetData(intrb, 9, "平")
                    Me.c1fgcust.SetData(intrb, 10, 0)
                Else
                    Me.c1fgcust.SetData(intrb, 9, "贷")
                    Me.c1fgcust.SetData(intrb, 10, 0 - dblMoney)

                    Dim amtrng As C1.Win.C1FlexGrid.CellRange = Me.c1fgcust.GetCellRange(intrb, 10, intrb, 10)
                    amtrng.Style = Me.c1fgcust.Styles("d")
                End If
                intrb = intrb + 1
            Next

            ' The month total sums every entry listed for the period, and its balance equals the
            ' balance after the last day.
            Me.c1fgcust.SetData(intrb, 1, "")
            Me.c1fgcust.SetData(intrb, 2, "")
            Me.c1fgcust.SetData(intrb, 3, "")
            Me.c1fgcust.SetData(intrb, 4, "")

            Me.c1fgcust.SetData(intrb, 6, "")
            Me.c1fgcust.SetData(intrb, 7, "")
            Me.c1fgcust.SetData(intrb, 11, "")
            Me.c1fgcust.SetData(intrb, 12, "")
            Me.c1fgcust.SetData(intrb, 13, "")
            Me.c1fgcust.SetData(intrb, 14, "")
            Me.c1fgcust.SetData(intrb, 15, "")
            Me.c1fgcust.SetData(intrb, 16, "")

            Me.c1fgcust.SetData(intrb, 5, "本月合计")
            c1fgcust.Rows(intrb).Style = c1fgcust.Styles("date3")
            Me.c1fgcust.SetData(intrb, 7, Sumdbmonerycj)
            Me.c1fgcust.SetData(intrb, 8, Sumdbmoneydj)
            If dblMoney > 0 Then
                Me.c1fgcust.SetData(intrb, 9, "借")
                Me.c1fgcust.SetData(intrb, 10, dblMoney)
            ElseIf dblMoney = 0 Then
                Me.c1fgcust.SetData(intrb, 9, "平")
                Me.c1fgcust.SetData(intrb, 10, 0)
            Else
                Me.c1fgcust.SetData(intrb, 9, "贷")
                Me.c1fgcust.SetData(intrb, 10, 0 - dblMoney)

                Dim amtrng As C1.Win.C1FlexGrid.CellRange = Me.c1fgcust.GetCellRange(intrb, 10, intrb, 10)
                amtrng.Style = Me.c1fgcust.Styles("d")
            End If

            intrb = intrb + 1

            Me.c1fgcust.SetData(intrb, 1, "")
            Me.c1fgcust.SetData(intrb, 2, "")
            Me.c1fgcust.SetData(intrb, 3, "")
            Me.c1fgcust.SetData(intrb, 4, "")

            Me.c1fgcust.SetData(intrb, 6, "")
            Me.c1fgcust.SetData(intrb, 7, "")
            Me.c1fgcust.SetData(intrb, 11, "")
            Me.c1fgcust.SetData(intrb, 12, "")
            Me.c1fgcust.SetData(intrb, 13, "")
            Me.c1fgcust.SetData(intrb, 14, "")
            Me.c1fgcust.SetData(intrb, 15, "")
            Me.c1fgcust.SetData(intrb, 16, "")

            ' The year total shows the sums computed before the loop, but the same closing balance
            ' as the month total.
            Me.c1fgcust.SetData(intrb, 5, "本年合计")
            c1fgcust.Rows(intrb).Style = c1fgcust.Styles("date3")
            Me.c1fgcust.SetData(intrb, 7, dbmonerycj)
            Me.c1fgcust.SetData(intrb, 8, dbmoneydj)
            If dblMoney > 0 Then
                Me.c1fgcust.SetData(intrb, 9, "借")
                Me.c1fgcust.SetData(intrb, 10, dblMoney)
            ElseIf dblMoney = 0 Then
                Me.c1fgcust.SetData(intrb, 9, "平")
                Me.c1fgcust.SetData(intrb, 10, 0)
            Else
                Me.c1fgcust.SetData(intrb, 9, "贷")
                Me.c1fgcust.SetData(intrb, 10, 0 - dblMoney)

                Dim amtrng As C1.Win.C1FlexGrid.CellRange = Me.c1fgcust.GetCellRange(intrb, 10, intrb, 10)
                amtrng.Style = Me.c1fgcust.Styles("d")
            End If


            ' Column 0 numbers every row below the header from 1, total rows included.
            For i As Integer = 1 To Me.c1fgcust.Rows.Count - 1
                Me.c1fgcust.SetData(i, 0, i)
            Next

            ' Called directly so the toolbar reflects the row left selected after the rebuild; the
            ' handler does not use sender or e.
            c1fgcust_RowColChange(Nothing, Nothing)
        Catch ex As Exception
            Dim e As Exception = ex
            If srccon.State = ConnectionState.Open Then
                srccon.Close()
            End If
            MsgBox("程序运行出错。" & e.Message, MsgBoxStyle.Information, "银行对账单")
        Finally
            If srccon.State = ConnectionState.Open Then
                srccon.Close()
            End If
            srccon.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The timer disables itself first so the list loads only once, and initdata runs here after
    ''' Load has set up the columns. With no usable account, the user is sent to FRMzh, and this
    ''' form then closes whatever is done there.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Timer1.Enabled = False
        initdata()
        If combolx.Items.Count = 0 Then
            MsgBox("请先建立现金或银行帐户， 并启用。", MsgBoxStyle.OkOnly, strsyssoftname & "出纳通")
            Dim f As New FRMzh
            f.ShowDialog()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The id argument is 0 here, where edits pass the row's FID. Afterwards the grid is rebuilt
    ''' and the previous row index is selected again, which may now hold a different entry.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        '新增
        Dim f As New FRMADDYHdzd(0, intzh, 0, Me.datebegin, Me.dateend)
        f.ShowDialog()
        Dim i As Integer = c1fgcust.Row
        initdata2()
        c1fgcust.Row = i
    End Sub

    ''' <summary>
    ''' This button is enabled only for unposted, unchecked entry rows, so column 14 holds a numeric
    ''' FID here.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        '修改
        Dim f As New FRMADDYHdzd(c1fgcust.Item(c1fgcust.Row, 14), intzh, 0, Me.datebegin, Me.dateend)
        f.ShowDialog()

        Dim i As Integer = c1fgcust.Row
        initdata2()
        c1fgcust.Row = i
    End Sub

    ''' <summary>
    ''' Deletes the entry by FID. After the rebuild, the selection moves up one row to make up for
    ''' the removed row.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        '删除
        If c1fgcust.Row >= 1 Then
            If MsgBox("确定要删除凭证号为 " & c1fgcust.Item(c1fgcust.Row, 2) & " " & "的" & "银" & "行" & "对" & "账" & "单", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then

                Dim srccon As New OleDbConnection(strsysdata)
                Dim srccmd As New OleDbCommand

                srccmd.Connection = srccon
                Try
                    srccon.Open()

                    srccmd.CommandText = "delete from BookOfAccount where fid =" & c1fgcust.Item(c1fgcust.Row, 14)
                    srccmd.ExecuteNonQuery()

                    srccon.Close()
                    Dim i As Integer = c1fgcust.Row
                    initdata2()
                    i = i - 1
                    c1fgcust.Row = i
                Catch ex As Exception
                    Dim exc As Exception = ex
                    If srccon.State = ConnectionState.Open Then
                        srccon.Close()
                    End If
                    MsgBox("" & exc.Message)
                Finally
                    If srccon.State = ConnectionState.Open Then
                        srccon.Close()
                    End If
                    srccon.Dispose()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets FAudited to -1 and records curusername as auditor; appending "" turns a Nothing user
    ''' name into an empty string. Only the auditor is a parameter, and the FID is joined into the
    ''' command text.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        '过账
        If c1fgcust.Row >= 1 Then


            Dim srccon As New OleDbConnection(strsysdata)
            Dim srccmd As New OleDbCommand

            srccmd.Connection = srccon
            Try
                srccon.Open()

                srccmd.CommandText = "update  BookOfAccount set FAudited =-1,FAuditor=? where fid =" & c1fgcust.Item(c1fgcust.Row, 14)
                srccmd.Parameters.AddWithValue("@FAuditor", curusername & "")
                srccmd.ExecuteNonQuery()

                srccon.Close()
                Dim i As Integer = c1fgcust.Row
                initdata2()

                c1fgcust.Row = i
            Catch ex As Exception
                Dim exc As Exception = ex
                If srccon.State = ConnectionState.Open Then
                    srccon.Close()
                End If
                MsgBox("" & exc.Message)
            Finally
                If srccon.State = ConnectionState.Open Then
                    srccon.Close()
                End If
                srccon.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Posts every unposted type-2 entry of this account within the period bounds. Unlike the list
    ''' query, it has no CreateDate bound. The Row &gt;= 1 guard means nothing happens when no row
    ''' is selected.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        '全部过账
        If c1fgcust.Row >= 1 Then
            Dim srccon As New OleDbConnection(strsysdata)
            Dim srccmd As New OleDbCommand

            srccmd.Connection = srccon
            Try
                srccon.Open()

                srccmd.CommandText = "update  BookOfAccount set FAudited =-1,FAuditor=? where faudited =0 and fbooktype =2 and fdate >=#" & Me.datebegin & "# and fdate <=#" & Me.dateend & "# and faccountbookid=" & Me.intzh
                srccmd.Parameters.AddWithValue("@FAuditor", curusername & "")
                srccmd.ExecuteNonQuery()

                srccon.Close()

                initdata2()


            Catch ex As Exception
                Dim exc As Exception = ex
                If srccon.State = ConnectionState.Open Then
                    srccon.Close()
                End If
                MsgBox("" & exc.Message)
            Finally
                If srccon.State = ConnectionState.Open Then
                    srccon.Close()
                End If
                srccon.Dispose()
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Clears the posted flag and the auditor of the selected entry, then rebuilds the grid while
    ''' keeping the row index.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        '取消过账
        If c1fgcust.Row >= 1 Then
            Dim srccon As New OleDbConnection(strsysdata)
            Dim srccmd As New OleDbCommand

            srccmd.Connection = srccon
            Try
                srccon.Open()

                srccmd.CommandText = "update  BookOfAccount set FAudited =0,FAuditor='' where fid =" & c1fgcust.Item(c1fgcust.Row, 14)
                srccmd.ExecuteNonQuery()

                srccon.Close()
                Dim i As Integer = c1fgcust.Row
                initdata2()

                c1fgcust.Row = i
            Catch ex As Exception
                Dim exc As Exception = ex
                If srccon.State = ConnectionState.Open Then
                    srccon.Close()
                End If
                MsgBox("" & exc.Message)
            Finally
                If srccon.State = ConnectionState.Open Then
                    srccon.Close()
                End If
                srccon.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the bulk post: every posted entry of this account in the period goes back to
    ''' unposted with an empty auditor.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        '全部取消过账
        If c1fgcust.Row >= 1 Then
            Dim srccon As New OleDbConnection(strsysdata)
            Dim srccmd As New OleDbCommand

            srccmd.Connection = srccon
            Try
                srccon.Open()

                srccmd.CommandText = "update  BookOfAccount set FAudited =0,FAuditor='' where faudited =-1 and fbooktype =2 and fdate >=#" & Me.datebegin & "# and fdate <=#" & Me.dateend & "# and faccountbookid=" & Me.intzh
                srccmd.ExecuteNonQuery()

                srccon.Close()

                initdata2()

            Catch ex As Exception
                Dim exc As Exception = ex
                If srccon.State = ConnectionState.Open Then
                    srccon.Close()
                End If
                MsgBox("" & exc.Message)
            Finally
                If srccon.State = ConnectionState.Open Then
                    srccon.Close()
                End If
                srccon.Dispose()
            End Try
        End If

    End Sub

    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' OverwritePrompt has already confirmed the replacement, so an existing file is deleted before
    ''' writing, and DoEvents lets the form repaint once the dialog closes. Only fixed cells and
    ''' visible columns are saved, and the file and grid are then passed to PrintProcess2.
    ''' </summary>
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        Dim sfd As New SaveFileDialog
        sfd.OverwritePrompt = True
        sfd.Filter = "EXCEL文件(*.xls)|*.xls"
        If sfd.ShowDialog = DialogResult.OK Then
            Dim strFile As String = sfd.FileName
            If strFile = "" Then Exit Sub
            If System.IO.File.Exists(strFile) Then System.IO.File.Delete(strFile)
            Application.DoEvents()
            c1fgcust.SaveExcel(strFile, "sheet1", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells Or C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
            PrintProcess2(strFile, c1fgcust)
        End If
    End Sub
    ''' <summary>
    ''' The print and grid dialogs both receive layout id 14, the grid, the title and the account
    ''' id. They differ only in the Boolean argument.
    ''' </summary>
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Dim frm As New Frmmainbillprintp(14, c1fgcust, "银行对账单", intzh, False, "")
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        Dim frm As New FRMGRID(14, c1fgcust, "银行对账单", intzh, True, "")
        frm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Uses id 14, the same id under which Load reads the column widths from XIN_PRINTSYS2.
    ''' </summary>
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        '保存格式
        savemrdykd(14, Me.c1fgcust)

    End Sub
End Class
