' Lists the entries of one booktype-1 account book for one period in a C1FlexGrid, with a running
' balance and day, period and cumulative totals. A one-shot timer fills the account combo box.
' Selecting an account runs initdata2, which reads the book, works out the period into datebegin
' and dateend, rebuilds every grid row and refreshes the toolbar through c1fgcust_RowColChange.
' The toolbar and double-click handlers add, edit, delete, audit or unaudit entries, either
' directly in BookOfAccount or through FRMADDYHRJZ, then call initdata2 again. Grid columns 14, 15
' and 16 (16 hidden) hold each entry's FID, audit flag and FCheckOffFlag, and the handlers read
' them to decide what is allowed.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Public Class FRMYHZ
    ''' <summary>
    ''' datebegin and dateend are the period bounds computed by initdata2 and passed to FRMADDYHRJZ
    ''' and the bulk audit queries; intzh is the fid of the selected account book.
    ''' </summary>
    Dim datebegin As Date, dateend As Date, intzh As Integer
    ''' <summary>
    ''' Set from checkright(5) at load; while True, c1fgcust_RowColChange and
    ''' combolx_SelectedIndexChanged keep toolbar buttons 4, 5, 7 and 8 disabled.
    ''' </summary>
    Dim flagqx As Boolean = True
    ''' <summary>
    ''' Only entry rows respond, because they are the only rows with a nonzero numeric FID in column
    ''' 14; opening, subtotal and total rows have "" there.
    ''' </summary>
    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        If c1fgcust.Row >= 1 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, 14)) AndAlso (Not c1fgcust(c1fgcust.Row, 14) = 0) Then
            ' An unaudited entry (column 15 = 0) that is not checked off opens in mode 0 and the
            ' grid is rebuilt afterwards; any other entry opens in mode 1 with no reload.
            If c1fgcust(c1fgcust.Row, 15) = 0 And Not CBool(c1fgcust(c1fgcust.Row, 16)) Then
                Dim frm As New FRMADDYHRJZ(c1fgcust(c1fgcust.Row, 14), intzh, 0, datebegin, dateend)
                frm.ShowDialog()
                ' initdata2 rebuilds all rows, so the selected row index is saved and restored to
                ' keep the cursor in place.
                Dim i As Integer = c1fgcust.Row
                initdata2()
                c1fgcust.Row = i
            Else
                Dim frm As New FRMADDYHRJZ(c1fgcust(c1fgcust.Row, 14), intzh, 1, datebegin, dateend)
                frm.ShowDialog()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs on every selection change and at the end of initdata2. It first disables the per-row
    ''' buttons, then re-enables them from the current row's flags.
    ''' </summary>
    Private Sub c1fgcust_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.RowColChange
        ToolStripButton2.Enabled = False
        ToolStripButton3.Enabled = False
        ToolStripButton4.Enabled = False
        ToolStripButton7.Enabled = False
        ' Same entry-row test as the double-click handler: row 1 or below with a nonzero numeric
        ' FID.
        If c1fgcust.Row >= 1 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, 14)) AndAlso (Not c1fgcust(c1fgcust.Row, 14) = 0) Then
            ' Checked-off entries (column 16 True) allow only button 4 when unaudited, or button 7
            ' when audited. Others allow buttons 2, 3 and 4 when unaudited, or button 7 when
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
        ' Applied last so it overrides the enabling above, whatever the row's flags.
        If flagqx Then
            ToolStripButton4.Enabled = False
            ToolStripButton5.Enabled = False
            ToolStripButton7.Enabled = False
            ToolStripButton8.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the grid down to its header row before reloading, so nothing from the previous
    ''' account remains.
    ''' </summary>
    Private Sub combolx_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combolx.SelectedIndexChanged
        ToolStripButton1.Enabled = False
        ToolStripButton5.Enabled = False
        ToolStripButton8.Enabled = False
        c1fgcust.Rows.Count = 1
        ' SelectedIndex is -1 when nothing is selected; then the grid stays empty and buttons 1, 5
        ' and 8 stay disabled.
        If combolx.SelectedIndex >= 0 Then
            initdata2()
            ToolStripButton1.Enabled = True
            ToolStripButton5.Enabled = Not flagqx
            ToolStripButton8.Enabled = Not flagqx
        End If

    End Sub

    Private Sub FrmYHZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Doubles the height of the header row.
        c1fgcust.Rows(0).HeightDisplay *= 2
        c1fgcust.Styles.Normal.Border.Color = Drawing.Color.Black
        ' Row styles used by initdata2: "date" for unaudited entries, "date2" for audited ones,
        ' and "date3" for subtotal and total rows.
        Dim xcs As CellStyle = c1fgcust.Styles.Add("date")
        xcs.BackColor = Drawing.Color.White
        xcs.Border.Color = Drawing.Color.Black
        Dim xc2s As CellStyle = c1fgcust.Styles.Add("date2")
        xc2s.BackColor = Drawing.Color.FromArgb(255, 230, 230)
        xc2s.ForeColor = Drawing.Color.Blue
        xc2s.Border.Color = Drawing.Color.Black
        c1fgcust.Styles.Add("date3")
        c1fgcust.Styles("date3").Border.Color = Drawing.Color.Black

        ' "d" paints a credit balance red in column 10; "d2" resets column 10 to black before each
        ' rebuild.
        c1fgcust.Styles.Add("d")
        c1fgcust.Styles("d").ForeColor = Drawing.Color.Red

        ' Seventeen columns: column 0 is the row number, 1 to 13 are display data, and 14 to 16
        ' carry FID, audit flag and FCheckOffFlag.
        c1fgcust.Cols.Count = 17
        c1fgcust.Cols(16).Visible = False
        flagqx = checkright(5)

        c1fgcust.Styles.Add("d2")
        c1fgcust.Styles("d2").ForeColor = Drawing.Color.Black

        ' Column widths come from XIN_PRINTSYS2 rows with fid 13, ordered by frow; the i-th row
        ' gives the width of grid column i.
        Dim da As New OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = 13 order by frow", strsysdata)
        Dim dt As New DataTable
        da.Fill(dt)
        If dt.Rows.Count > 0 Then
            ' Reads one row per column, 0 to 16, so the table is expected to hold at least 17 such
            ' rows whenever it holds any.
            For i As Integer = 0 To c1fgcust.Cols.Count - 1
                c1fgcust.Cols(i).WidthDisplay = dt.Rows(i)("fwidth")
            Next
        End If

    End Sub
    ''' <summary>
    ''' Fills the combo box with booktype-1 book names where UsedFlag is -1, in name order.
    ''' </summary>
    Private Sub initdata()
        Dim cn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = cn
        Try
            cn.Open()
            cmd.CommandText = "select bookname from accountbookinfo where booktype =1 and UsedFlag = -1 order by bookname"
            Dim dr As OleDbDataReader = cmd.ExecuteReader()
            Do While dr.Read()
                Me.combolx.Items.Add(dr(0))
            Loop
            dr.Close()
            cn.Close()
        Catch ex As Exception
            ' Closing in both Catch and Finally is harmless, because the state check skips a
            ' connection that is already closed.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            MsgBox("程序运行出错。" + ex.Message, MsgBoxStyle.Information, "银行日记账")

        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cn.Dispose()
        End Try
        ' Selecting index 0 raises combolx_SelectedIndexChanged, which loads the first account
        ' into the grid.
        If combolx.Items.Count > 0 Then
            combolx.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid for the account named in combolx. It reads the book header, derives
    ''' the period, loads the period's entries and distinct dates, computes the opening balance,
    ''' then writes the rows in order: opening balance, entries with day subtotals, the period total
    ''' and the cumulative total.
    ''' </summary>
    Private Sub initdata2()
        Dim cn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = cn
        ' prebalance starts as the book's stored opening balance and becomes the running balance
        ' written to columns 9 and 10.
        Dim prebalance As Double = 0.0
        Dim datefrom, datebook As Date
        Try
            cn.Open()
            ' intzh, prebalance, datefrom (closeoffdate) and datebook (CreateDate) keep their
            ' defaults if no book matches the name.
            cmd.CommandText = "select fid,prebalance,closeoffdate,CreateDate from accountbookinfo where  bookname =?"
            cmd.Parameters.AddWithValue("?", Me.combolx.Text)
            Dim dr As OleDbDataReader = cmd.ExecuteReader()
            If dr.Read() Then

                intzh = dr(0)
                prebalance = dr(1)
                datefrom = dr(2)
                datebook = dr(3)
            End If
            dr.Close()
            cmd.Parameters.Clear()

            ' period1 is the day after period2; both stay 0 when the sysparam row is missing.
            Dim period2 As Short = 0, period1 As Short = 0
            cmd.CommandText = "select fvalue from sysparam where fname ='Period2'"
            dr = cmd.ExecuteReader()
            If dr.Read() Then
                period2 = dr(0)
                period1 = period2 + 1
            End If
            dr.Close()
            ' With period2 = 0 the period is the calendar month of closeoffdate. A month-4
            ' closeoffdate gives the 1st of month 4 up to the day before the 1st of month 5.
            If period2 = 0 Then
                datebegin = CDate(datefrom.Year & "-" & datefrom.Month & "-" & "01")
                ' December cannot be advanced to month 13, so its end is set to day 31 directly.
                If datefrom.Month = 12 Then
                    dateend = CDate(datefrom.Year & "-" & datefrom.Month & "-" & "31")
                Else
                    datefrom = CDate(datefrom.Year & "-" & datefrom.Month + 1 & "-" & "01")
                    dateend = datefrom.AddDays(-1)
                End If
            Else
                ' With period2 = 25 and closeoffdate in month 5, the period runs from day 26 of
                ' month 4 to day 25 of month 5. January rolls back to December 26 of the previous
                ' year.
                If datefrom.Month = 1 Then
                    datebegin = CDate((datefrom.Year - 1) & "-" & "12" & "-" & period1)
                Else
                    ' The 1st of the previous month plus period2 days lands on day period2 + 1,
                    ' the same day the January branch builds from period1.
                    datebegin = CDate(datefrom.Year & "-" & datefrom.Month - 1 & "-" & "01").AddDays(period2)
                End If
                dateend = CDate(datefrom.Year & "-" & datefrom.Month & "-" & period2)
            End If
            Dim dt As New DataTable
            Dim da As New OleDbDataAdapter
            ' Both lower bounds apply, so entries before the later of CreateDate and datebegin are
            ' left out. Dates are embedded as #...# literals using the default Date-to-String
            ' conversion.
            cmd.CommandText = "SELECT BookOfAccount.FDate, BookOfAccount.FVoucherID, BookOfAccount.FSettleStyle, BookOfAccount.FChequeID, BookOfAccount.FSummary, BookOfAccount.FOppCo, BookOfAccount.FMoney, BookOfAccount.FExchangeRate, BookOfAccount.FMoneyDirect, BookOfAccount.FDept, BookOfAccount.FPayee, BookOfAccount.FItem, BookOfAccount.FID, BookOfAccount.FAudited,FCheckOffFlag FROM BookOfAccount where  fbooktype =1 and fdate >=#" & datebook & "# and fdate >=#" & datebegin & "# and fdate <=#" & dateend & "# and faccountbookid=" & intzh & " order by fdate,fid"
            da.SelectCommand = cmd
            da.Fill(dt)
            Dim rowsbegin As Short = 0
            ' One row per distinct entry date in the same range; each one drives a day-subtotal
            ' row below.
            cmd.CommandText = "select distinct fdate from bookofaccount where fbooktype=1 and fdate >=#" & datebook & "# and   fdate >=#" & datebegin & "# and fdate <=#" & dateend & "#  and faccountbookid=" & intzh & " order by fdate"
            Dim dtbr As New DataTable
            da.SelectCommand = cmd
            da.Fill(dtbr)
            ' Row count = header + opening row + N entries + D day subtotals + period total +
            ' cumulative total. For 3 entries on 2 dates this gives 2 + 3 + 4 = 9 rows.
            rowsbegin = dtbr.Rows.Count + dt.Rows.Count + 4
            c1fgcust.Rows.Count = rowsbegin
            ' Moves the opening balance forward by every entry from CreateDate up to the day
            ' before datebegin, giving the balance at the start of the period.
            cmd.CommandText = "select sum(fmoney) from bookofaccount where fbooktype=1 and fdate >=#" & datebook & "#  and  faccountbookid=" & intzh & " and fdate < #" & datebegin & "#"
            dr = cmd.ExecuteReader
            dr.Read()
            If Not IsDBNull(dr(0)) Then
                prebalance += dr(0)
            End If
            dr.Close()
            Dim monthtotal As Double = 0, yeartotal As Double = 0
            ' yeartotal is the negated sum of FMoneyDirect = 1 entries and monthtotal the sum of
            ' FMoneyDirect = 0 entries. Both cover every entry from CreateDate on, with no dateend
            ' bound, and feed the last row.
            cmd.CommandText = "select 0 - sum(fmoney) from bookofaccount where FMoneyDirect =1 and fdate >=#" & datebook & "# and fbooktype=1  and  faccountbookid=" & intzh
            dr = cmd.ExecuteReader
            dr.Read()
            If Not IsDBNull(dr(0)) Then
                yeartotal = dr(0)
            End If
            dr.Close()
            cmd.CommandText = "select sum(fmoney) from bookofaccount where FMoneyDirect =0 and fbooktype=1 and fdate >=#" & datebook & "#  and  faccountbookid=" & intzh
            dr = cmd.ExecuteReader
            dr.Read()
            If Not IsDBNull(dr(0)) Then
                monthtotal = dr(0)
            End If
            dr.Close()
            cn.Close()

            ' Resets column 10 to black on every row. Rows kept from an earlier build would
            ' otherwise stay red from a previous credit balance.
            For i As Integer = c1fgcust.Rows.Fixed To c1fgcust.Rows.Count - 1
                Dim rg As CellRange = c1fgcust.GetCellRange(i, 10, i, 10)
                rg.Style = c1fgcust.Styles("d2")
            Next

            ' Row 1 is the opening-balance row. Its cells are blanked because rows are reused
            ' between builds, and an empty column 14 keeps it from being treated as an entry.
            c1fgcust.SetData(1, 1, "")
            c1fgcust.SetData(1, 2, "")
            c1fgcust.SetData(1, 3, "")
            c1fgcust.SetData(1, 4, "")
            c1fgcust.SetData(1, 6, "")
            c1fgcust.SetData(1, 7, "")
            c1fgcust.SetData(1, 11, "")
            c1fgcust.SetData(1, 12, "")
            c1fgcust.SetData(1, 13, "")
            c1fgcust.SetData(1, 14, "")
            c1fgcust.SetData(1, 15, "")
            c1fgcust.SetData(1, 16, "")
            c1fgcust.SetData(1, 5, "期初余额")
            ' The sign picks the marker: positive shows 借 and the amount, zero shows 平 and 0, and
            ' negative shows 贷 with the absolute value in red.
            If prebalance > 0 Then
                c1fgcust.SetData(1, 9, "借")
                c1fgcust.SetData(1, 10, prebalance)
            ElseIf prebalance = 0 Then
                c1fgcust.SetData(1, 9, "平")
                c1fgcust.SetData(1, 10, 0)
            Else
                c1fgcust.SetData(1, 9, "贷")
                c1fgcust.SetData(1, 10, 0 - prebalance)
                Dim rg As CellRange = c1fgcust.GetCellRange(1, 10, 1, 10)
                rg.Style = c1fgcust.Styles("d")
            End If
            ' The DataView is re-filtered for each distinct date, so entries come out grouped by
            ' date and in fid order inside each date.
            Dim r As DataView = dt.DefaultView
            Dim monthmoney1 As Double = 0, monthmoney2 As Double = 0
            Dim daymoney1 As Double = 0, daymoney2 As Double = 0
            ' k is the next grid row to write; it starts below the header and the opening-balance
            ' row.
            Dim k As Integer = 2
            For i As Integer = 0 To dtbr.Rows.Count - 1
                ' The filter compares fdate with the date's string form, so entries match their
                ' distinct date only when both convert to the same text.
                r.RowFilter = "fdate='" & dtbr.Rows(i)("fdate") & "'"
                daymoney1 = 0
                daymoney2 = 0


                For j As Integer = 0 To r.Count - 1
                    c1fgcust.SetData(k, 1, dtbr.Rows(i)("fdate"))

                    c1fgcust.SetData(k, 2, r(j)("FVoucherID"))
                    c1fgcust.SetData(k, 3, r(j)("FSettleStyle"))
                    c1fgcust.SetData(k, 4, r(j)("FChequeID"))
                    c1fgcust.SetData(k, 5, r(j)("FSummary"))
                    c1fgcust.SetData(k, 6, r(j)("FOppCo"))
                    ' FMoneyDirect 0 puts the amount in column 7. Any other value shows the
                    ' negated amount in column 8 and adds it to the day and period totals in
                    ' column 8 with its sign flipped.
                    If r(j)("FMoneyDirect") = 0 Then
                        c1fgcust.SetData(k, 7, r(j)("Fmoney"))
                        c1fgcust.SetData(k, 8, 0)
                        daymoney1 += r(j)("Fmoney")
                        monthmoney1 += r(j)("Fmoney")
                        prebalance += r(j)("Fmoney")
                    Else
                        ' Both branches add the raw FMoney to the balance. A stored -100 with
                        ' FMoneyDirect 1 shows 100 in column 8 and lowers the balance by 100.
                        c1fgcust.SetData(k, 8, 0 - r(j)("Fmoney"))
                        c1fgcust.SetData(k, 7, 0)
                        daymoney2 -= r(j)("Fmoney")
                        monthmoney2 -= r(j)("Fmoney")
                        prebalance += r(j)("Fmoney")
                    End If
                    ' Column 15 stores 0 for unaudited and 1 for any other FAudited value.
                    ' RowColChange, the double-click handler and the row style all rely on this.
                    If r(j)("FAudited") = 0 Then
                        c1fgcust.Rows(k).Style = c1fgcust.Styles("date")
                        c1fgcust.SetData(k, 15, 0)
                    Else
                        c1fgcust.Rows(k).Style = c1fgcust.Styles("date2")
                        c1fgcust.SetData(k, 15, 1)
                    End If
                    If prebalance > 0 Then
                        c1fgcust.SetData(k, 9, "借")
                        c1fgcust.SetData(k, 10, prebalance)

                    ElseIf prebalance = 0 Then
                        c1fgcust.SetData(k, 9, "平")
                        c1fgcust.SetData(k, 10, 0)

                    Else
                        c1fgcust.SetData(k, 9, "贷")
                        c1fgcust.SetData(k, 10, 0 - prebalance)
                        Dim rg As CellRange = c1fgcust.GetCellRange(k, 10, k, 10)
                        rg.Style = c1fgcust.Styles("d")
                    End If
                    c1fgcust.SetData(k, 11, r(j)("FDept"))
                    c1fgcust.SetData(k, 12, r(j)("FPayee"))
                    c1fgcust.SetData(k, 13, r(j)("FItem"))
                    c1fgcust.SetData(k, 14, r(j)("Fid"))
                    ' Column 16 is hidden and holds FCheckOffFlag, which c1fgcust_RowColChange
                    ' reads as a Boolean.
                    c1fgcust.SetData(k, 16, r(j)("FCheckOffFlag"))
                    k += 1
                Next
                ' The day-subtotal row follows that date's entries. Stale cells are blanked first
                ' so leftovers from a longer earlier build do not show.
                c1fgcust.SetData(k, 1, "")
                c1fgcust.SetData(k, 2, "")
                c1fgcust.SetData(k, 3, "")
                c1fgcust.SetData(k, 4, "")
                c1fgcust.SetData(k, 6, "")
                c1fgcust.SetData(k, 7, "")
                c1fgcust.SetData(k, 11, "")
                c1fgcust.SetData(k, 12, "")
                c1fgcust.SetData(k, 13, "")
                c1fgcust.SetData(k, 14, "")
                c1fgcust.SetData(k, 15, "")
                c1fgcust.SetData(k, 16, "")
                c1fgcust.SetData(k, 5, "本日合计")
                c1fgcust.Rows(k).Style = c1fgcust.Styles("date3")
                ' Day totals reset for each date, while the balance carries over, so this row
                ' shows the balance at the end of the day.
                c1fgcust.SetData(k, 7, daymoney1)
                c1fgcust.SetData(k, 8, daymoney2)
                If prebalance > 0 Then
                    c1fgcust.SetData(k, 9, "借")
                    c1fgcust.SetData(k, 10, prebalance)
                ElseIf prebalance = 0 Then
                    c1fgcust.SetData(k, 9, "平")
                    c1fgcust.SetData(k, 10, 0)
                Else
                    c1fgcust.SetData(k, 9, "贷")
                    c1fgcust.SetData(k, 10, 0 - prebalance)
                    Dim rg As CellRange = c1fgcust.GetCellRange(k, 10, k, 10)
                    rg.Style = c1fgcust.Styles("d")
                End If
                k += 1

            Next
            ' The period-total row follows the last day; monthmoney1 and monthmoney2 add up every
            ' entry written in the loop.
            c1fgcust.SetData(k, 1, "")
            c1fgcust.SetData(k, 2, "")
            c1fgcust.SetData(k, 3, "")
            c1fgcust.SetData(k, 4, "")
            c1fgcust.SetData(k, 6, "")
            c1fgcust.SetData(k, 7, "")
            c1fgcust.SetData(k, 11, "")
            c1fgcust.SetData(k, 12, "")
            c1fgcust.SetData(k, 13, "")
            c1fgcust.SetData(k, 14, "")
            c1fgcust.SetData(k, 15, "")
            c1fgcust.SetData(k, 16, "")
            ' The balance shown here equals the last day's closing balance, since nothing changes
            ' after the loop.
            c1fgcust.SetData(k, 5, "本月合计")
            c1fgcust.Rows(k).Style = c1fgcust.Styles("date3")
            c1fgcust.SetData(k, 7, monthmoney1)
            c1fgcust.SetData(k, 8, monthmoney2)
            If prebalance > 0 Then
                c1fgcust.SetData(k, 9, "借")
                c1fgcust.SetData(k, 10, prebalance)
            ElseIf prebalance = 0 Then
                c1fgcust.SetData(k, 9, "平")
                c1fgcust.SetData(k, 10, 0)
            Else
                c1fgcust.SetData(k, 9, "贷")
                c1fgcust.SetData(k, 10, 0 - prebalance)
                Dim rg As CellRange = c1fgcust.GetCellRange(k, 10, k, 10)
                rg.Style = c1fgcust.Styles("d")
            End If


            ' The final row shows the two CreateDate-onward sums and repeats the same closing
            ' balance.
            k += 1
            c1fgcust.SetData(k, 1, "")
            c1fgcust.SetData(k, 2, "")
            c1fgcust.SetData(k, 3, "")
            c1fgcust.SetData(k, 4, "")
            c1fgcust.SetData(k, 6, "")
            c1fgcust.SetData(k, 7, "")
            c1fgcust.SetData(k, 11, "")
            c1fgcust.SetData(k, 12, "")
            c1fgcust.SetData(k, 13, "")
            c1fgcust.SetData(k, 14, "")
            c1fgcust.SetData(k, 15, "")
            c1fgcust.SetData(k, 16, "")
            c1fgcust.SetData(k, 5, "本年合计")
            c1fgcust.Rows(k).Style = c1fgcust.Styles("date3")
            c1fgcust.SetData(k, 7, monthtotal)
            c1fgcust.SetData(k, 8, yeartotal)
            If prebalance > 0 Then
                c1fgcust.SetData(k, 9, "借")
                c1fgcust.SetData(k, 10, prebalance)
            ElseIf prebalance = 0 Then
                c1fgcust.SetData(k, 9, "平")
                c1fgcust.SetData(k, 10, 0)
            Else
                c1fgcust.SetData(k, 9, "贷")
                c1fgcust.SetData(k, 10, 0 - prebalance)
                Dim rg As CellRange = c1fgcust.GetCellRange(k, 10, k, 10)
                rg.Style = c1fgcust.Styles("d")
            End If

            ' Numbers every row after the header in column 0, totals included.
            For i As Integer = 1 To c1fgcust.Rows.Count - 1
                c1fgcust.SetData(i, 0, i)
            Next

            ' Refreshes the toolbar for whatever row is selected after the rebuild, since the cell
            ' data under it has changed.
            c1fgcust_RowColChange(Nothing, Nothing)

        Catch ex As Exception
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            MsgBox("程序运行出错。" + ex.Message, MsgBoxStyle.Information, "银行日记账")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Disabling the timer first makes this run once; loading from Tick lets the form appear before
    ''' the query runs.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        initdata()
        ' With no usable book the user is sent to FRMzh and this form closes after that dialog
        ' returns.
        If combolx.Items.Count = 0 Then
            MsgBox("请先建立现金或银行帐户， 并启用。", , strsyssoftname & "出纳通")
            Dim frm As New FRMzh
            frm.ShowDialog()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens FRMADDYHRJZ with id 0 and mode 0, then rebuilds the grid and restores the selected
    ''' row.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Only when xinsysdata is False: entries of this account dated from datebegin up to the
        ' day before dateend are counted, and at 50 or more AboutBox2 is shown instead of the add
        ' dialog.
        If Not xinsysdata Then
            Dim cn As New OleDbConnection(strsysdata)
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            Try
                cn.Open()
                cmd.CommandText = "select count(fid) from BookOfAccount where fdate>=#" & datebegin & "# and fdate< #" & dateend & "# and FAccountBookID =" & intzh
                Dim dr As OleDbDataReader = cmd.ExecuteReader()
                Dim counts As Short = 0
                If dr.Read() Then
                    counts = dr(0)
                End If
                dr.Close()
                cn.Close()
                If counts >= 50 Then
                    Dim frm As New AboutBox2
                    frm.ShowDialog()
                    ' Return inside Try still runs Finally, so the connection is disposed before
                    ' leaving.
                    Return
                End If
            Catch ex As Exception
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                MsgBox(ex.Message)
            Finally
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                cn.Dispose()
            End Try

        End If
        Dim frm1 As New FRMADDYHRJZ(0, intzh, 0, datebegin, dateend)
        frm1.ShowDialog()
        Dim i As Integer = c1fgcust.Row
        initdata2()
        c1fgcust.Row = i
    End Sub


    ''' <summary>
    ''' Edits the selected entry in mode 0 and is enabled only for unaudited entries. The FID comes
    ''' from column 14.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim frm As New FRMADDYHRJZ(c1fgcust(c1fgcust.Row, 14), intzh, 0, datebegin, dateend)
        frm.ShowDialog()
        Dim i As Integer = c1fgcust.Row
        initdata2()
        c1fgcust.Row = i
    End Sub

    ''' <summary>
    ''' Deletes the selected entry by FID after a Yes answer; column 2 supplies the identifier shown
    ''' in the prompt.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If c1fgcust.Row >= 1 Then
            If MsgBox("确定要删除凭证号为 " & c1fgcust(c1fgcust.Row, 2) & " " & "的日记账", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> vbYes Then
                Return
            End If
            Dim cn As New OleDbConnection(strsysdata)
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            Try
                cn.Open()
                cmd.CommandText = "delete from BookOfAccount where fid =?"
                cmd.Parameters.AddWithValue("?", c1fgcust(c1fgcust.Row, 14))
                cmd.ExecuteNonQuery()
                cn.Close()
                ' After the rebuild the selection moves up one row, because the deleted entry's
                ' row is gone and the rows below have shifted up.
                Dim i As Integer = c1fgcust.Row
                initdata2()
                i -= 1
                c1fgcust.Row = i
            Catch ex As Exception
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                MsgBox(ex.Message)
            Finally
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                cn.Dispose()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Audits only the selected entry: FAudited becomes -1 and FAuditor becomes curusername, with
    ''' parameters bound in order.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If c1fgcust.Row >= 1 Then
            Dim cn As New OleDbConnection(strsysdata)
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            Try
                cn.Open()
                cmd.CommandText = "update  BookOfAccount set FAudited =-1,FAuditor=? where fid =?"
                cmd.Parameters.AddWithValue("?", curusername)
                cmd.Parameters.AddWithValue("?", c1fgcust(c1fgcust.Row, 14))
                cmd.ExecuteNonQuery()
                cn.Close()
                Dim i As Integer = c1fgcust.Row
                initdata2()
                c1fgcust.Row = i
            Catch ex As Exception
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                MsgBox(ex.Message)
            Finally
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                cn.Dispose()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Audits every unaudited booktype-1 entry of this account within datebegin to dateend,
    ''' whichever row is selected; it still needs a row at 1 or below.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If c1fgcust.Row >= 1 Then
            Dim cn As New OleDbConnection(strsysdata)
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            Try
                cn.Open()
                ' Only curusername is a parameter; the dates and intzh are embedded in the SQL
                ' text.
                cmd.CommandText = "update  BookOfAccount set FAudited =-1,FAuditor=? where faudited =0 and fbooktype =1 and fdate >=#" & datebegin & "# and fdate <=#" & dateend & "# and faccountbookid=" & intzh
                cmd.Parameters.AddWithValue("?", curusername)
                cmd.ExecuteNonQuery()
                cn.Close()
                initdata2()

            Catch ex As Exception
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                MsgBox(ex.Message)
            Finally
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                cn.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Unaudits the selected entry by setting FAudited to 0 and FAuditor to an empty string.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        If c1fgcust.Row >= 1 Then
            Dim cn As New OleDbConnection(strsysdata)
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            Try
                cn.Open()
                cmd.CommandText = "update  BookOfAccount set FAudited =0,FAuditor='' where fid =?"
                cmd.Parameters.AddWithValue("?", c1fgcust(c1fgcust.Row, 14))
                cmd.ExecuteNonQuery()
                cn.Close()
                Dim i As Integer = c1fgcust.Row
                initdata2()
                c1fgcust.Row = i
            Catch ex As Exception
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                MsgBox(ex.Message)
            Finally
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                cn.Dispose()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Unaudits every audited booktype-1 entry of this account within the period, mirroring
    ''' ToolStripButton5.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If c1fgcust.Row >= 1 Then
            Dim cn As New OleDbConnection(strsysdata)
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            Try
                cn.Open()
                cmd.CommandText = "update  BookOfAccount set FAudited =0,FAuditor='' where faudited =-1 and fbooktype =1 and fdate >=#" & datebegin & "# and fdate <=#" & dateend & "# and faccountbookid=" & intzh
                cmd.ExecuteNonQuery()
                cn.Close()
                initdata2()
            Catch ex As Exception
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                MsgBox(ex.Message)
            Finally
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                cn.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the grid to an .xls file, then hands the path and grid to PrintProcess2.
    ''' </summary>
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        Dim filedia As New SaveFileDialog
        filedia.OverwritePrompt = True
        filedia.Filter = "EXCEL文件(*.xls)|*.xls"
        If filedia.ShowDialog() = DialogResult.OK AndAlso Not filedia.FileName = "" Then
            Dim strw As String
            strw = filedia.FileName
            ' The existing file is deleted before the new one is written.
            If System.IO.File.Exists(strw) Then
                System.IO.File.Delete(strw)
            End If
            ' Lets pending window messages run so the closed save dialog is repainted before the
            ' export starts.
            Application.DoEvents()
            ' VisibleOnly leaves hidden column 16 out of the file, and IncludeFixedCells keeps the
            ' header row and the row-number column.
            c1fgcust.SaveExcel(strw, "sheet1", FileFlags.IncludeFixedCells Or FileFlags.VisibleOnly)
            PrintProcess2(strw, c1fgcust)
        End If
    End Sub

    ''' <summary>
    ''' Opens FRMGRID for layout 13 with this grid, the account and False; ToolStripButton10 differs
    ''' only in passing True.
    ''' </summary>
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Dim frm As New FRMGRID(13, Me.c1fgcust, "银行日记账", intzh, False, "")
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        Dim frm As New FRMGRID(13, Me.c1fgcust, "银行日记账", intzh, True, "")
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Passes layout 13 and this grid to savemrdykd.
    ''' </summary>
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        savemrdykd(13, Me.c1fgcust)
    End Sub
End Class
