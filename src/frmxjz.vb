' Shows a cash journal for one account book in a flex grid and lets the user add, edit, delete,
' audit and unaudit its entries, then print or export the grid. Timer1 fills the book list through
' initdata. Selecting the first book runs initdata2, which works out the period from the book's
' close-off date and rebuilds every grid row with running balances and totals. The fields
' datebegin, dateend and intzh are set by initdata2 and then reused by every query and child form.
' Each editing action writes to BookOfAccount, reloads through initdata2 and restores the selected
' row, because the reload rebuilds all rows. Button availability is recomputed in
' c1fgcust_RowColChange from the hidden columns 14 to 16 and the two permission flags.
Imports System.Data.OleDb
Imports System.IO
Public Class frmxjz
    ''' <summary>
    ''' Inclusive bounds of the displayed period, derived in initdata2 from closeoffdate and the
    ''' Period2 parameter; embedded in the queries as # literals and passed to FRMADDxjz.
    ''' </summary>
    Dim datebegin As Date
    Dim dateend As Date
    ''' <summary>
    ''' Id of the selected account book, read from accountbookinfo.fid in initdata2; it stays at its
    ''' previous value if the book name matches no row.
    ''' </summary>
    Dim intzh As Integer
    ''' <summary>
    ''' Set from checkright(5) at load; when True, the single and bulk audit and unaudit buttons (4,
    ''' 5, 7, 8) stay disabled whatever row is selected.
    ''' </summary>
    Dim flagqx As Boolean = True
    ''' <summary>
    ''' Set from checkright(10) at load; when True, toolsh and toolshc are disabled on every row
    ''' change.
    ''' </summary>
    Dim flagqxsh As Boolean = True
    ''' <summary>
    ''' Opens the entry under the cursor in FRMADDxjz, passing the entry id from column 14, the book
    ''' id, a mode and the period bounds.
    ''' </summary>
    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        ' Row 0 is the fixed header row, so only data rows are handled.
        If c1fgcust.Row >= 1 Then
            ' Column 14 holds the entry id only on entry rows; opening and total rows hold "", so
            ' IsNumeric rejects them.
            If IsNumeric(c1fgcust(c1fgcust.Row, 14)) AndAlso Not c1fgcust(c1fgcust.Row, 14) = 0 Then
                ' Unposted entries without a check-off flag open with mode 0 and the grid reloads
                ' afterwards. Any other entry opens with mode 1 and no reload follows.
                If c1fgcust(c1fgcust.Row, 15) = 0 And Not CBool(c1fgcust(c1fgcust.Row, 16)) Then
                    Dim tmp As New FRMADDxjz(c1fgcust(c1fgcust.Row, 14), intzh, 0, datebegin, dateend)
                    tmp.ShowDialog()
                    ' initdata2 rebuilds every row, so the cursor position is saved first and
                    ' restored afterwards.
                    Dim j As Integer = c1fgcust.Row
                    initdata2()
                    c1fgcust.Row = j
                Else
                    Dim tmp As New FRMADDxjz(c1fgcust(c1fgcust.Row, 14), intzh, 1, datebegin, dateend)
                    tmp.ShowDialog()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes which row-level buttons apply: 2 edits, 3 deletes, 4 audits one entry, 7 unaudits
    ''' one entry. initdata2 also calls it with Nothing arguments after each reload.
    ''' </summary>
    Private Sub c1fgcust_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.RowColChange
        ' Everything starts disabled, so rows that are not entries, such as opening or total rows,
        ' leave all four buttons off.
        ToolStripButton2.Enabled = False
        ToolStripButton3.Enabled = False
        ToolStripButton4.Enabled = False
        ToolStripButton7.Enabled = False
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust(c1fgcust.Row, 14)) AndAlso Not c1fgcust(c1fgcust.Row, 14) = 0 Then
                ' Column 16 is the hidden check-off flag. Checked-off entries never get edit or
                ' delete; they only get audit when unaudited (column 15 = 0) or unaudit when
                ' audited.
                If c1fgcust(c1fgcust.Row, 16) Then
                    If c1fgcust(c1fgcust.Row, 15) = 0 Then
                        ToolStripButton4.Enabled = True
                    Else
                        ToolStripButton7.Enabled = True
                    End If
                Else
                    If c1fgcust(c1fgcust.Row, 15) = 0 Then
                        ToolStripButton2.Enabled = True
                        ToolStripButton3.Enabled = True
                        ToolStripButton4.Enabled = True
                    Else
                        ToolStripButton7.Enabled = True
                    End If
                End If
            End If
        End If
        ' The permission flags are applied last, so they override anything the row state enabled
        ' above.
        If flagqx Then
            ToolStripButton4.Enabled = False
            ToolStripButton5.Enabled = False
            ToolStripButton7.Enabled = False
            ToolStripButton8.Enabled = False
        End If
        If flagqxsh Then
            toolsh.Enabled = False
            toolshc.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs when a book is chosen, including when initdata sets index 0. The grid is cut back to
    ''' its header row first, so nothing from the previous book stays visible if there is no
    ''' selection.
    ''' </summary>
    Private Sub combolx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combolx.SelectedIndexChanged
        ToolStripButton1.Enabled = False
        ToolStripButton5.Enabled = False
        ToolStripButton8.Enabled = False
        c1fgcust.Rows.Count = 1
        If combolx.SelectedIndex >= 0 Then
            initdata2()
            ToolStripButton1.Enabled = True
            ' Bulk audit and bulk unaudit follow the same permission as the single-row audit
            ' buttons.
            ToolStripButton5.Enabled = Not flagqx
            ToolStripButton8.Enabled = Not flagqx
        End If
    End Sub

    ''' <summary>
    ''' Sets up the grid's look and layout, loads the permission flags and hides the check-off
    ''' buttons when SHTNEEDSH is 0.
    ''' </summary>
    Private Sub FrmYHZ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The header row is doubled in height; the named styles below are used by initdata2:
        ' "date" for unaudited rows, "date2" for audited rows, "date3" for total rows, "d" for a
        ' red credit balance and "d2" for a black balance.
        c1fgcust.Rows(0).HeightDisplay *= 2
        c1fgcust.Styles.Normal.Border.Color = Color.Black
        Dim s As C1.Win.C1FlexGrid.CellStyle = c1fgcust.Styles.Add("date")
        s.BackColor = Color.White
        s.Border.Color = Color.Black
        Dim s2 As C1.Win.C1FlexGrid.CellStyle = c1fgcust.Styles.Add("date2")
        s2.BackColor = Color.FromArgb(255, 230, 230)
        s2.ForeColor = Color.Blue
        s2.Border.Color = Color.Black
        Dim s3 As C1.Win.C1FlexGrid.CellStyle = c1fgcust.Styles.Add("date3")
        c1fgcust.Styles("date3").Border.Color = Color.Black
        Dim s4 As C1.Win.C1FlexGrid.CellStyle = c1fgcust.Styles.Add("d")
        c1fgcust.Styles("d").ForeColor = Color.Red
        ' 17 columns: 0 row number, 1 to 13 entry data, 9 and 10 the balance direction and amount,
        ' 14 entry id, 15 audited flag, 16 check-off flag, which is hidden.
        c1fgcust.Cols.Count = 17
        c1fgcust.Cols(16).Visible = False
        flagqx = checkright(5)
        flagqxsh = checkright(10)
        Dim s5 As C1.Win.C1FlexGrid.CellStyle = c1fgcust.Styles.Add("d2")
        c1fgcust.Styles("d2").ForeColor = Color.Black
        ' Column widths come from the saved layout with fid 12, in frow order. If any layout row
        ' exists, the loop reads one row per grid column, so at least 17 rows are expected.
        Dim sqlb As New OleDb.OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = 12 order by frow", strsysdata)
        Dim tb As New DataTable
        sqlb.Fill(tb)
        If tb.Rows.Count > 0 Then
            For i = 0 To c1fgcust.Cols.Count - 1
                c1fgcust.Cols(i).WidthDisplay = tb.Rows(i).Item("fwidth")
            Next
        End If
        If SHTNEEDSH = 0 Then
            toolshc.Visible = False
            toolsh.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the book selector with every used cash-type book (booktype 0, UsedFlag -1) in name
    ''' order, then selects the first one.
    ''' </summary>
    Private Sub initdata()
        Dim dr As OleDbDataReader
        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        cm.Connection = cn
        Try
            cn.Open()
            cm.CommandText = "select bookname from accountbookinfo where booktype =0 and UsedFlag = -1 order by bookname"
            dr = cm.ExecuteReader
            While dr.Read
                Me.combolx.Items.Add(dr(0))
            End While
            dr.Close()
            cn.Close()
        Catch ex As Exception
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "现金日记账")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
        ' Setting SelectedIndex raises combolx_SelectedIndexChanged, which loads that book's
        ' journal through initdata2.
        If Me.combolx.Items.Count > 0 Then Me.combolx.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid for the selected book. It reads the book's stored opening balance
    ''' and close-off date, derives the period, adds all earlier movements to the opening balance,
    ''' then writes one row per entry, a total row after each day, and month and year total rows,
    ''' keeping a running signed balance throughout.
    ''' </summary>
    Private Sub initdata2()
        Dim dr As OleDbDataReader
        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        cm.Connection = cn
        Dim prebalance As Double = 0
        Try
            cn.Open()
            cm.CommandText = "select fid,prebalance,closeoffdate from accountbookinfo where  bookname =?"
            ' OleDb parameters bind by position, so the "?" name is only a placeholder.
            cm.Parameters.AddWithValue("?", combolx.Text)
            dr = cm.ExecuteReader
            Dim d As Date
            ' If no row is found, intzh keeps its old value and d stays at the default Date.
            If dr.Read Then
                intzh = dr(0)
                prebalance = dr(1)
                d = dr(2)
            End If
            dr.Close()
            cm.Parameters.Clear()
            Dim period As Short = 0
            Dim period2 As Short = 0
            cm.CommandText = "select fvalue from sysparam where fname ='Period2'"
            dr = cm.ExecuteReader
            If dr.Read Then
                period = dr(0)
                period2 = period + 1
            End If
            dr.Close()
            ' Period 0 means calendar months: a close-off date in March gives the 1st of March to
            ' the day before the 1st of April. December is handled directly as the 31st, because
            ' adding 1 to the month would give 13.
            If period = 0 Then
                datebegin = d.Year & "-" & d.Month & "-01"
                If d.Month = 12 Then
                    dateend = CDate(d.Year & "-" & d.Month & "-31")
                Else
                    d = d.Year & "-" & (d.Month + 1) & "-01"
                    dateend = d.AddDays(-1)
                End If
            Else
                ' With a Period2 value p, the period runs from day p+1 of the previous month to
                ' day p of the close-off month. With p = 25 and a close-off in March, that is the
                ' 26th of February to the 25th of March. January reaches back to December of the
                ' previous year.
                If d.Month = 1 Then
                    datebegin = CStr(d.Year - 1) & "-12-" & CStr(period2)
                Else
                    datebegin = CDate(d.Year & "-" & (d.Month - 1) & "-01").AddDays(period)
                End If
                dateend = d.Year & "-" & d.Month & "-" & CStr(period)
            End If
            Dim tbrz As New DataTable
            Dim adp As New OleDbDataAdapter()
            ' All cash entries of this book inside the period, ordered by date and then id; the
            ' order sets the row order within each day.
            cm.CommandText = "SELECT BookOfAccount.FDate, BookOfAccount.FVoucherID, BookOfAccount.FSettleStyle, BookOfAccount.FChequeID, BookOfAccount.FSummary, BookOfAccount.FOppCo, BookOfAccount.FMoney, BookOfAccount.FExchangeRate, BookOfAccount.FMoneyDirect, BookOfAccount.FDept, BookOfAccount.FPayee, BookOfAccount.FItem, BookOfAccount.FID, BookOfAccount.FAudited,FCheckOffFlag FROM BookOfAccount where  fbooktype =0 and fdate >=#" & datebegin & "# and fdate <=#" & dateend & "# and faccountbookid=" & intzh & " order by fdate,fid"
            adp.SelectCommand = cm
            adp.Fill(tbrz)
            Dim rcount As Short = 0
            ' Distinct entry dates in the period; each one becomes a group followed by a daily
            ' total row.
            cm.CommandText = "select distinct fdate from bookofaccount where fbooktype =0 and   fdate >=#" & datebegin & "# and fdate <=#" & dateend & "#  and faccountbookid=" & intzh & " order by fdate"
            Dim tb As New DataTable
            adp.SelectCommand = cm
            adp.Fill(tb)
            ' One row per entry, one daily total per date, plus the header, the opening row, the
            ' month total and the year total, which gives the + 4.
            rcount = tb.Rows.Count + tbrz.Rows.Count + 4
            c1fgcust.Rows.Count = rcount
            ' Movements dated before the period are added to the book's stored opening balance, so
            ' row 1 shows the balance as it stands when the period begins.
            cm.CommandText = "select sum(fmoney) from bookofaccount where fbooktype =0  and  faccountbookid=" & intzh & " and fdate < #" & datebegin & "#"
            dr = cm.ExecuteReader
            dr.Read()
            If Not IsDBNull(dr(0)) Then
                prebalance += dr(0)
            End If
            dr.Close()
            Dim month As Double = 0
            Dim year As Double = 0
            ' Both sums cover every date in the book, with no date filter. Credits (FMoneyDirect
            ' 1) are negated so they show as a positive amount; they end up in the year total row.
            cm.CommandText = "select 0 - sum(fmoney) from bookofaccount where FMoneyDirect =1 and fbooktype =0  and  faccountbookid=" & intzh
            dr = cm.ExecuteReader
            dr.Read()
            If Not IsDBNull(dr(0)) Then
                year = dr(0)
            End If
            dr.Close()
            cm.CommandText = "select sum(fmoney) from bookofaccount where FMoneyDirect =0 and fbooktype =0  and  faccountbookid=" & intzh
            dr = cm.ExecuteReader
            dr.Read()
            If Not IsDBNull(dr(0)) Then
                month = dr(0)
            End If
            dr.Close()
            cn.Close()
            ' The grid is reused between loads, so the balance column is reset to the black "d2"
            ' style before red credit balances are marked again.
            For i As Integer = c1fgcust.Rows.Fixed To c1fgcust.Rows.Count - 1
                Dim rg As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(i, 10, i, 10)
                rg.Style = c1fgcust.Styles("d2")
            Next
            ' Row 1 is the opening-balance row; its id and flag columns are blanked so button
            ' logic and double-click treat it as a non-entry row.
            Dim startrow As Integer = 1
            c1fgcust.SetData(startrow, 1, "")
            c1fgcust.SetData(startrow, 2, "")
            c1fgcust.SetData(startrow, 3, "")
            c1fgcust.SetData(startrow, 4, "")
            c1fgcust.SetData(startrow, 6, "")
            c1fgcust.SetData(startrow, 7, "")
            c1fgcust.SetData(startrow, 11, "")
            c1fgcust.SetData(startrow, 12, "")
            c1fgcust.SetData(startrow, 13, "")
            c1fgcust.SetData(startrow, 14, "")
            c1fgcust.SetData(startrow, 15, "")
            c1fgcust.SetData(startrow, 16, "")
            c1fgcust.SetData(1, 5, "期初余额")
            ' Positive balances are shown as debit (借), zero as balanced (平), and negative
            ' balances as credit (贷) with the amount made positive and coloured red. The same rule
            ' is repeated for every row below.
            If prebalance > 0 Then
                c1fgcust.SetData(1, 9, "借")
                c1fgcust.SetData(1, 10, prebalance)
            ElseIf prebalance = 0 Then
                c1fgcust.SetData(1, 9, "平")
                c1fgcust.SetData(1, 10, 0)
            Else
                c1fgcust.SetData(1, 9, "贷")
                c1fgcust.SetData(1, 10, -prebalance)
                Dim rg As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(startrow, 10, startrow, 10)
                rg.Style = c1fgcust.Styles("d")
            End If
            Dim drv As DataView = tbrz.DefaultView
            Dim moneyjf As Double = 0
            Dim moneydf As Double = 0
            Dim monthjf2 As Double = 0
            Dim monthdf2 As Double = 0
            startrow = 2
            For i As Integer = 0 To tb.Rows.Count - 1
                ' Narrows the entry view to one date; the per-day sums are reset for each date.
                drv.RowFilter = "fdate='" & tb.Rows(i)("fdate") & "'"
                monthjf2 = 0
                monthdf2 = 0
                For j As Integer = 0 To drv.Count - 1
                    c1fgcust.SetData(startrow, 1, tb.Rows(i)("fdate"))
                    c1fgcust.SetData(startrow, 2, drv(j)("FVoucherID"))
                    c1fgcust.SetData(startrow, 3, drv(j)("FSettleStyle"))
                    c1fgcust.SetData(startrow, 4, drv(j)("FChequeID"))
                    c1fgcust.SetData(startrow, 5, drv(j)("FSummary"))
                    c1fgcust.SetData(startrow, 6, drv(j)("FOppCo"))
                    ' Direction 0 is a debit and shows its amount in column 7. For a credit, the
                    ' displayed amount in column 8 is the negated stored amount. Either way, the
                    ' stored amount is added to the running balance, so a debit of 100 followed by
                    ' a credit stored as -30 leaves a balance of 70.
                    If drv(j)("FMoneyDirect") = 0 Then
                        c1fgcust.SetData(startrow, 7, drv(j)("Fmoney"))
                        c1fgcust.SetData(startrow, 8, 0)
                        monthjf2 += drv(j)("Fmoney")
                        moneyjf += drv(j)("Fmoney")
                        prebalance += drv(j)("Fmoney")
                    Else
                        c1fgcust.SetData(startrow, 8, 0 - drv(j)("Fmoney"))
                        c1fgcust.SetData(startrow, 7, 0)
                        monthdf2 -= drv(j)("Fmoney")
                        moneydf -= drv(j)("Fmoney")
                        prebalance += drv(j)("Fmoney")
                    End If
                    ' Audited entries are coloured with "date2", and column 15 records 0 or 1 for
                    ' the button logic.
                    If drv(j)("FAudited") = 0 Then
                        c1fgcust.Rows(startrow).Style = c1fgcust.Styles("date")
                        c1fgcust.SetData(startrow, 15, 0)
                    Else
                        c1fgcust.Rows(startrow).Style = c1fgcust.Styles("date2")
                        c1fgcust.SetData(startrow, 15, 1)
                    End If
                    ' Each entry row shows the running balance after that entry.
                    If prebalance > 0 Then
                        c1fgcust.SetData(startrow, 9, "借")
                        c1fgcust.SetData(startrow, 10, prebalance)
                    ElseIf prebalance = 0 Then
                        c1fgcust.SetData(startrow, 9, "平")
                        c1fgcust.SetData(startrow, 10, 0)
                    Else
                        c1fgcust.SetData(startrow, 9, "贷")
                        c1fgcust.SetData(startrow, 10, -prebalance)
                        Dim rg As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(startrow, 10, startrow, 10)
                        rg.Style = c1fgcust.Styles("d")

                    End If
                    c1fgcust.SetData(startrow, 11, drv(j)("FDept"))
                    c1fgcust.SetData(startrow, 12, drv(j)("FPayee"))
                    c1fgcust.SetData(startrow, 13, drv(j)("FItem"))
                    c1fgcust.SetData(startrow, 14, drv(j)("Fid"))
                    c1fgcust.SetData(startrow, 16, drv(j)("FCheckOffFlag"))
                    startrow += 1
                Next
                ' Daily total row: the day's debit and credit sums and the balance at the end of
                ' the day. Its blanked id column keeps it from being edited.
                c1fgcust.SetData(startrow, 1, "")
                c1fgcust.SetData(startrow, 2, "")
                c1fgcust.SetData(startrow, 3, "")
                c1fgcust.SetData(startrow, 4, "")
                c1fgcust.SetData(startrow, 6, "")
                c1fgcust.SetData(startrow, 7, "")
                c1fgcust.SetData(startrow, 11, "")
                c1fgcust.SetData(startrow, 12, "")
                c1fgcust.SetData(startrow, 13, "")
                c1fgcust.SetData(startrow, 14, "")
                c1fgcust.SetData(startrow, 15, "")
                c1fgcust.SetData(startrow, 16, "")
                c1fgcust.SetData(startrow, 5, "本日合计")
                c1fgcust.Rows(startrow).Style = c1fgcust.Styles("date3")
                c1fgcust.SetData(startrow, 7, monthjf2)
                c1fgcust.SetData(startrow, 8, monthdf2)
                If prebalance > 0 Then
                    c1fgcust.SetData(startrow, 9, "借")
                    c1fgcust.SetData(startrow, 10, prebalance)
                ElseIf prebalance = 0 Then
                    c1fgcust.SetData(startrow, 9, "平")
                    c1fgcust.SetData(startrow, 10, 0)
                Else
                    c1fgcust.SetData(startrow, 9, "贷")
                    c1fgcust.SetData(startrow, 10, -prebalance)
                    Dim rg As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(startrow, 10, startrow, 10)
                    rg.Style = c1fgcust.Styles("d")
                End If
                startrow += 1
            Next
            ' Month total row: debit and credit sums over the whole period and the closing
            ' balance.
            c1fgcust.SetData(startrow, 1, "")
            c1fgcust.SetData(startrow, 2, "")
            c1fgcust.SetData(startrow, 3, "")
            c1fgcust.SetData(startrow, 4, "")
            c1fgcust.SetData(startrow, 6, "")
            c1fgcust.SetData(startrow, 7, "")
            c1fgcust.SetData(startrow, 11, "")
            c1fgcust.SetData(startrow, 12, "")
            c1fgcust.SetData(startrow, 13, "")
            c1fgcust.SetData(startrow, 14, "")
            c1fgcust.SetData(startrow, 15, "")
            c1fgcust.SetData(startrow, 16, "")
            c1fgcust.SetData(startrow, 5, "本月合计")
            c1fgcust.Rows(startrow).Style = c1fgcust.Styles("date3")
            c1fgcust.SetData(startrow, 7, moneyjf)
            c1fgcust.SetData(startrow, 8, moneydf)
            If prebalance > 0 Then
                c1fgcust.SetData(startrow, 9, "借")
                c1fgcust.SetData(startrow, 10, prebalance)
            ElseIf prebalance = 0 Then
                c1fgcust.SetData(startrow, 9, "平")
                c1fgcust.SetData(startrow, 10, 0)
            Else
                c1fgcust.SetData(startrow, 9, "贷")
                c1fgcust.SetData(startrow, 10, -prebalance)
                Dim rg As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(startrow, 10, startrow, 10)
                rg.Style = c1fgcust.Styles("d")
            End If
            startrow += 1
            ' Year total row: the all-dates debit and credit sums computed above, with the same
            ' closing balance.
            c1fgcust.SetData(startrow, 1, "")
            c1fgcust.SetData(startrow, 2, "")
            c1fgcust.SetData(startrow, 3, "")
            c1fgcust.SetData(startrow, 4, "")
            c1fgcust.SetData(startrow, 6, "")
            c1fgcust.SetData(startrow, 7, "")
            c1fgcust.SetData(startrow, 11, "")
            c1fgcust.SetData(startrow, 12, "")
            c1fgcust.SetData(startrow, 13, "")
            c1fgcust.SetData(startrow, 14, "")
            c1fgcust.SetData(startrow, 15, "")
            c1fgcust.SetData(startrow, 16, "")
            c1fgcust.SetData(startrow, 5, "本年合计")
            c1fgcust.Rows(startrow).Style = c1fgcust.Styles("date3")
            c1fgcust.SetData(startrow, 7, month)
            c1fgcust.SetData(startrow, 8, year)
            If prebalance > 0 Then
                c1fgcust.SetData(startrow, 9, "借")
                c1fgcust.SetData(startrow, 10, prebalance)
            ElseIf prebalance = 0 Then
                c1fgcust.SetData(startrow, 9, "平")
                c1fgcust.SetData(startrow, 10, 0)
            Else
                c1fgcust.SetData(startrow, 9, "贷")
                c1fgcust.SetData(startrow, 10, -prebalance)
                Dim rg As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(startrow, 10, startrow, 10)
                rg.Style = c1fgcust.Styles("d")
            End If
            ' Column 0 is filled with a running row number from 1 upward.
            For i As Integer = 1 To c1fgcust.Rows.Count - 1
                c1fgcust.SetData(i, 0, i)
            Next
            ' Reapplies button availability for whatever row is current after the rebuild.
            c1fgcust_RowColChange(Nothing, Nothing)
        Catch ex As Exception
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "现金日记账")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs once, since the timer disables itself, after the form is shown. If there is no usable
    ''' book, it asks the user to create and enable a cash or bank account, opens FRMzh and closes
    ''' this form.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        initdata()
        If Me.combolx.Items.Count = 0 Then
            MsgBox("请先建立现金或银行帐户， 并启用。", MsgBoxStyle.OkOnly, strsyssoftname & "出纳通")
            Dim tmp As New FRMzh
            tmp.ShowDialog()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Adds a new entry. When xinsysdata is False and the book already has 100 or more entries in
    ''' the period, AboutBox3 is shown and no entry form opens.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If xinsysdata = False Then
            Dim dr As OleDbDataReader
            Dim cn As New OleDbConnection(strsysdata)
            Dim cm As New OleDbCommand
            cm.Connection = cn
            Try
                cn.Open()
                ' This count stops before dateend and has no fbooktype filter, unlike the grid
                ' queries.
                cm.CommandText = "select count(fid) from BookOfAccount where fdate>=#" & datebegin & "# and fdate< #" & dateend & "# and FAccountBookID =" & intzh
                dr = cm.ExecuteReader
                Dim cis As Short = 0
                If dr.Read Then
                    cis = dr(0)
                End If
                dr.Close()
                cn.Close()
                If cis >= 100 Then
                    Dim frm As New AboutBox3
                    frm.ShowDialog()
                    Exit Sub
                End If
            Catch ex As Exception
                If cn.State = ConnectionState.Open Then cn.Close()
                MsgBox(ex.Message)
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
            End Try
        End If
        ' Entry id 0 with mode 0 opens FRMADDxjz for a new entry; the grid is reloaded afterwards
        ' and the row position restored.
        Dim tmp As New FRMADDxjz(0, intzh, 0, datebegin, dateend)
        tmp.ShowDialog()
        Dim j As Integer = c1fgcust.Row
        initdata2()
        c1fgcust.Row = j
    End Sub

    ''' <summary>
    ''' Edits the selected entry; it is enabled only for unaudited entries without the check-off
    ''' flag.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim tmp As New FRMADDxjz(c1fgcust(c1fgcust.Row, 14), intzh, 0, datebegin, dateend)
        tmp.ShowDialog()
        Dim j As Integer = c1fgcust.Row
        initdata2()
        c1fgcust.Row = j
    End Sub

    ''' <summary>
    ''' Deletes the selected entry by id after confirmation, which shows its voucher number from
    ''' column 2.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If c1fgcust.Row >= 1 Then
            If MsgBox("确定要删除凭证号为 " & c1fgcust(c1fgcust.Row, 2) & " " & "的现金日记账", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                Dim cn As New OleDbConnection(strsysdata)
                Dim cm As New OleDbCommand
                cm.Connection = cn
                Try
                    cn.Open()
                    cm.CommandText = "delete from BookOfAccount where fid =?"
                    cm.Parameters.AddWithValue("?", c1fgcust(c1fgcust.Row, 14))
                    cm.ExecuteNonQuery()
                    cn.Close()
                    Dim i As Integer = c1fgcust.Row
                    initdata2()
                    ' After the reload, the cursor moves up one row, because the deleted entry's
                    ' row no longer exists.
                    i -= 1
                    c1fgcust.Row = i
                Catch ex As Exception
                    If cn.State = ConnectionState.Open Then cn.Close()
                    MsgBox(ex.Message)
                Finally
                    If cn.State = ConnectionState.Open Then cn.Close()
                    cn.Dispose()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the selected entry as audited (-1) and records the current user as auditor.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If c1fgcust.Row >= 1 Then
            Dim cn As New OleDbConnection(strsysdata)
            Dim cm As New OleDbCommand
            cm.Connection = cn
            Try
                cn.Open()
                cm.CommandText = "update  BookOfAccount set FAudited =-1,FAuditor=? where fid =?"
                ' Parameters must be added in the order of the "?" marks: auditor first, then id.
                cm.Parameters.AddWithValue("?", curusername)
                cm.Parameters.AddWithValue("?", c1fgcust(c1fgcust.Row, 14))
                cm.ExecuteNonQuery()
                cn.Close()
                Dim i As Integer = c1fgcust.Row
                initdata2()
                c1fgcust.Row = i
            Catch ex As Exception
                If cn.State = ConnectionState.Open Then cn.Close()
                MsgBox(ex.Message)
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Audits every unaudited cash entry of this book in the period at once; the row check only
    ''' requires that some data row is selected.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If c1fgcust.Row >= 1 Then
            Dim cn As New OleDbConnection(strsysdata)
            Dim cm As New OleDbCommand
            cm.Connection = cn
            Try
                cn.Open()
                cm.CommandText = "update  BookOfAccount set FAudited =-1,FAuditor=? where faudited =0 and fbooktype =0 and fdate >=#" & datebegin & "# and fdate <=#" & dateend & "# and faccountbookid=" & intzh
                cm.Parameters.AddWithValue("?", curusername)
                cm.ExecuteNonQuery()
                cn.Close()
                initdata2()
            Catch ex As Exception
                If cn.State = ConnectionState.Open Then cn.Close()
                MsgBox(ex.Message)
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears the audit flag and the auditor name of the selected entry.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        If c1fgcust.Row >= 1 Then
            Dim cn As New OleDbConnection(strsysdata)
            Dim cm As New OleDbCommand
            cm.Connection = cn
            Try
                cn.Open()
                cm.CommandText = "update  BookOfAccount set FAudited =0,FAuditor='' where fid =?"
                cm.Parameters.AddWithValue("?", c1fgcust(c1fgcust.Row, 14))
                cm.ExecuteNonQuery()
                cn.Close()
                Dim i As Integer = c1fgcust.Row
                initdata2()
                c1fgcust.Row = i
            Catch ex As Exception
                If cn.State = ConnectionState.Open Then cn.Close()
                MsgBox(ex.Message)
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears the audit on every audited cash entry of this book in the period.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If c1fgcust.Row >= 1 Then
            Dim cn As New OleDbConnection(strsysdata)
            Dim cm As New OleDbCommand
            cm.Connection = cn
            Try
                cn.Open()
                cm.CommandText = "update  BookOfAccount set FAudited =0,FAuditor='' where faudited =-1 and fbooktype =0 and fdate >=#" & datebegin & "# and fdate <=#" & dateend & "# and faccountbookid=" & intzh
                cm.ExecuteNonQuery()
                cn.Close()
                initdata2()
            Catch ex As Exception
                If cn.State = ConnectionState.Open Then cn.Close()
                MsgBox(ex.Message)
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
            End Try
        End If
    End Sub

    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click
        Me.Close()
    End Sub

    Private Sub c1fgcust_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.Click
    End Sub

    ''' <summary>
    ''' Opens the print form for layout 12, the same layout id whose widths the load handler reads.
    ''' </summary>
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Dim printfrm As New Frmmainbillprintp(12, c1fgcust, "现金日记账", intzh, False, "")
        printfrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens FRMGRID on the same grid with layout 12.
    ''' </summary>
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        Dim grid As New FRMGRID(12, c1fgcust, "现金日记账", intzh, True, "")
        grid.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exports the grid to an .xls file chosen by the user.
    ''' </summary>
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        Dim dlg As New System.Windows.Forms.SaveFileDialog()
        dlg.OverwritePrompt = True
        dlg.Filter = "EXCEL文件(*.xls)|*.xls"
        If (dlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Dim filename As String = dlg.FileName
            If filename <> "" Then
                ' An existing file is deleted before saving, after the dialog's overwrite prompt
                ' has been accepted.
                If IO.File.Exists(filename) Then
                    IO.File.Delete(filename)
                End If
                ' Lets the closed dialog finish repainting before the export starts.
                System.Windows.Forms.Application.DoEvents()
                ' Fixed cells keep the header and row numbers; VisibleOnly leaves out the hidden
                ' check-off column.
                c1fgcust.SaveExcel(filename, "sheet1", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells + C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                PrintProcess2(filename, c1fgcust)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes layout id 12 and the grid to savemrdykd.
    ''' </summary>
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        savemrdykd(12, c1fgcust)
    End Sub

End Class
