' Builds a journal grid for one account book. The grid opens with an opening balance row, lists
' each entry with a running balance and a subtotal row per date, and ends with a total row and a
' year row. initdata2 does the work: it parses the tab-separated strsel, reads the book's opening
' balance and dates, and works out the date range. It then queries matching BookOfAccount rows and
' their distinct dates with the same filter before filling c1fgcust. Load sets the styles and
' column widths first, Timer1 and the toolbar trigger loading, and the row double-click and print
' actions reuse the intzh, datebegin and dateend left by the last load.
Imports System.Data.OleDb
Imports System.IO

Public Class Frmyhrjz
    ''' <summary>
    ''' initdata2 sets datebegin and dateend only in modes 0 and 1, so mode 2 leaves their earlier
    ''' values. intzh is the fid read from accountbookinfo and keeps its earlier value when no book
    ''' row is found.
    ''' </summary>
    Private datebegin, dateend As Date, intzh As Integer
    ''' <summary>
    ''' Holds the current filter string; the selection dialog replaces it through strreturn.
    ''' </summary>
    Private strsel As String = ""

    ''' <summary>
    ''' parstrsel is a tab-separated list of at least 15 items. Item 0 is the account book id and
    ''' item 1 the mode: 0 for months, 1 for dates, 2 for no date range. Items 2 and 3 hold the
    ''' range, 4 and 5 the voucher range, and 6 to 14 the text and amount filters. Fewer items make
    ''' initdata2 end in its Catch.
    ''' </summary>
    Sub New(ByVal parstrsel As String)
        InitializeComponent()
        ' No data is read here; the grid fills only when initdata2 runs from the timer tick or a
        ' toolbar button.
        strsel = parstrsel
    End Sub
    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        ' Only entry rows carry a numeric Fid in column 14. Opening, subtotal and total rows hold
        ' "" there, so IsNumeric fails and a double-click on them does nothing; a Fid of 0 is also
        ' skipped.
        If c1fgcust.Row >= 1 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, 14)) AndAlso Not c1fgcust(c1fgcust.Row, 14) = 0 Then
            ' The grid is not reloaded after this dialog closes; the toolbar refresh does that.
            Dim newfrm As New FRMADDYHRJZ(CInt(c1fgcust(c1fgcust.Row, 14)), intzh, 1, datebegin, dateend)
            newfrm.ShowDialog()
        End If
    End Sub

    Private Sub FrmYHZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        c1fgcust.Rows(0).HeightDisplay *= 2
        c1fgcust.Styles.Normal.Border.Color = Color.Black
        ' "date" is for unaudited entry rows, "date2" for audited ones, "date3" for summary rows,
        ' and "d" marks credit balances in red. "d2" resets the balance column to black on each
        ' load.
        Dim csdate As C1.Win.C1FlexGrid.CellStyle = c1fgcust.Styles.Add("date")
        csdate.BackColor = System.Drawing.Color.White
        csdate.Border.Color = Color.Black
        Dim csdate2 As C1.Win.C1FlexGrid.CellStyle = c1fgcust.Styles.Add("date2")
        csdate2.BackColor = Color.FromArgb(255, 230, 230)
        csdate2.ForeColor = Color.Blue
        csdate2.Border.Color = Color.Black
        c1fgcust.Styles.Add("date3")
        c1fgcust.Styles("date3").Border.Color = Color.Black

        c1fgcust.Styles.Add("d")
        c1fgcust.Styles("d").ForeColor = Color.Red

        ' Column 0 holds the row number and columns 1 to 16 hold data; column 15 keeps the audit
        ' flag and hidden column 16 keeps FCheckOffFlag.
        c1fgcust.Cols.Count = 17
        c1fgcust.Cols(16).Visible = False
        c1fgcust.Styles.Add("d2")
        c1fgcust.Styles("d2").ForeColor = Color.Black

        '定制表中
        Dim ocmd9 As OleDbDataAdapter
        Dim ds3 As DataTable

        ' Row i, in frow order, gives the width of grid column i, so the loop expects one row for
        ' each of the 17 columns. With no rows, the designer widths stay.
        ocmd9 = New OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = 6 order by frow", strsysdata)
        ds3 = New DataTable
        ocmd9.Fill(ds3)
        If ds3.Rows.Count > 0 Then

            For i As Integer = 0 To c1fgcust.Cols.Count - 1
                c1fgcust.Cols(i).WidthDisplay = CInt(ds3.Rows(i)("fwidth"))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reloads the whole grid from strsel; any failure ends in a message box, possibly leaving a
    ''' partly filled grid.
    ''' </summary>
    Private Sub initdata2()
        Dim ary1() As String = strsel.Split(vbTab)
        Dim oconn As New OleDbConnection(strsysdata), ocmd As New OleDbCommand()
        ocmd.Connection = oconn
        Dim amonery As Double = 0
        Dim closeoffdate As Date, createdate As Date

        Try
            oconn.Open()
            '得到期初余额
            ocmd.CommandText = "select fid,prebalance,closeoffdate,CreateDate from accountbookinfo where fid = ?"
            ocmd.Parameters.AddWithValue("?", CInt(ary1(0)))
            Dim odr As OleDbDataReader = ocmd.ExecuteReader()

            If odr.Read Then

                intzh = CType(odr(0), Integer)
                amonery = CType(odr(1), Double)
                closeoffdate = CType(odr(2), Date)
                createdate = CType(odr(3), Date)

            End If
            odr.Close()
            ocmd.Parameters.Clear()
            '配符数据
            If CDbl(ary1(1)) = 0 Then
                Dim intbegin2, intend2 As Short
                intbegin2 = 0 : intend2 = 0
                ocmd.CommandText = "select fvalue from sysparam where fname ='Period2'"
                odr = ocmd.ExecuteReader()
                If odr.Read Then
                    intbegin2 = CType(odr(0), Short)
                    intend2 = intbegin2 + 1
                End If
                odr.Close()

                If intbegin2 = 0 Then
                    ' Example: with items 2 and 3 set to 3 and 5, the range runs from Y-3-01 to
                    ' Y-6-01 minus one day, which is Y-5-31, where Y is the close-off year. Month
                    ' 12 is written directly as day 31 because month + 1 would be 13.
                    datebegin = CStr(closeoffdate.Year) & "-" & ary1(2) & "-01"
                    If CDbl(ary1(3)) = 12 Then
                        dateend = CStr(closeoffdate.Year) & "-" & ary1(3) & "-31"
                    Else
                        closeoffdate = CStr(closeoffdate.Year) & "-" & CDbl(ary1(3)) + 1 & "-01"
                        dateend = closeoffdate.AddDays(-1)
                    End If
                Else
                    '开始日期
                    If CDbl(ary1(2)) = 1 Then
                        datebegin = CStr(closeoffdate.Year - 1) & "-12-" & CStr(intend2)
                    Else
                        datebegin = CDate(CStr(closeoffdate.Year) & "-" & CStr(CDbl(ary1(2)) - 1) & "-01").AddDays(intbegin2)
                    End If
                    dateend = CStr(closeoffdate.Year) & "-" & ary1(3) & "-" & CStr(intbegin2)
                End If
            ElseIf CDbl(ary1(1)) = 1 Then
                ' Date mode takes both bounds as typed; mode 2 sets no range at all.
                datebegin = CDate(ary1(2))
                dateend = CDate(ary1(3))
            End If


            ' The ? markers are positional in OleDb, so whereparams must be added in the same
            ' order the markers are appended. Both entry queries below reuse this pair.
            Dim whereparams As New List(Of Object)
            Dim wherestr As String = "FAccountBookID = ?"
            whereparams.Add(CInt(ary1(0)))
            ' The voucher bounds apply only when both are given, and they are added as text
            ' values.
            If ary1(4) <> "" AndAlso ary1(5) <> "" Then
                wherestr &= " and FVoucherID >= ? and FVoucherID < = ?"
                whereparams.Add(ary1(4))
                whereparams.Add(ary1(5))
            End If
            If ary1(6) <> "" Then
                wherestr &= " and FSettleStyle like ? "
                whereparams.Add("%" & ary1(6) & "%")
            End If
            If ary1(7) <> "" Then
                wherestr &= " and FChequeID like ? "
                whereparams.Add("%" & ary1(7) & "%")
            End If
            ' Credits are stored as negative FMoney. A credit amount of 150 in item 9 therefore
            ' matches FMoney = -150, and item 9 is used only when item 8 is 0.
            If CDbl(ary1(8)) <> 0 Then
                wherestr &= " and FMoneyDirect =0 and  FMoney = ?"
                whereparams.Add(CDbl(ary1(8)))
            ElseIf CDbl(ary1(9)) <> 0 Then
                wherestr &= " and FMoneyDirect =1 and  FMoney = ?"
                whereparams.Add(-CDbl(ary1(9)))
            End If
            If ary1(10) <> "" Then
                wherestr &= " and FDept  like ?"
                whereparams.Add("%" & ary1(10) & "%")
            End If
            If ary1(11) <> "" Then
                wherestr &= " and FOppCo like ?"
                whereparams.Add("%" & ary1(11) & "%")
            End If
            If ary1(12) <> "" Then
                wherestr &= " and FSummary like ?"
                whereparams.Add("%" & ary1(12) & "%")
            End If
            If ary1(13) <> "" Then
                wherestr &= " and FPayee like ?"
                whereparams.Add("%" & ary1(13) & "%")
            End If
            If ary1(14) <> "" Then
                wherestr &= " and FItem like ?"
                whereparams.Add("%" & ary1(14) & "%")
            End If

            Dim oTable As DataTable, OAdapter As OleDbDataAdapter, dv As DataView
            oTable = New DataTable()
            OAdapter = New OleDbDataAdapter()
            ' The date bounds are concatenated as # literals ahead of the filter, so only the ?
            ' markers in wherestr take parameters. Both lower bounds apply, which means the later
            ' of createdate and datebegin wins.
            If CDbl(ary1(1)) <> 2 Then
                ocmd.CommandText = "SELECT BookOfAccount.FDate, BookOfAccount.FVoucherID, BookOfAccount.FSettleStyle, " & _
                    "BookOfAccount.FChequeID, BookOfAccount.FSummary, BookOfAccount.FOppCo, BookOfAccount.FMoney, BookOfAccount.FExchangeRate, " & _
                    "BookOfAccount.FMoneyDirect, BookOfAccount.FDept, BookOfAccount.FPayee, BookOfAccount.FItem, BookOfAccount.FID, " & _
                    "BookOfAccount.FAudited,FCheckOffFlag FROM BookOfAccount where  fbooktype =1 and fdate >=#" & createdate & "# and fdate >=#" & datebegin & "# and " _
                    & "fdate <=#" & dateend & "# and " & wherestr & " order by fdate,fid"
            Else
                ocmd.CommandText = "SELECT BookOfAccount.FDate, BookOfAccount.FVoucherID, BookOfAccount.FSettleStyle, " & _
                   "BookOfAccount.FChequeID, BookOfAccount.FSummary, BookOfAccount.FOppCo, BookOfAccount.FMoney, BookOfAccount.FExchangeRate, " & _
                   "BookOfAccount.FMoneyDirect, BookOfAccount.FDept, BookOfAccount.FPayee, BookOfAccount.FItem, BookOfAccount.FID, " & _
                   "BookOfAccount.FAudited,FCheckOffFlag FROM BookOfAccount where  fbooktype =1 and fdate >=#" & createdate & "#  and " & wherestr & " order by fdate,fid"
            End If
            ' The parameters cleared after the book lookup are rebuilt here from whereparams.
            ocmd.Parameters.Clear()
            For Each pvalue As Object In whereparams
                ocmd.Parameters.AddWithValue("?", pvalue)
            Next
            OAdapter.SelectCommand = ocmd
            OAdapter.Fill(oTable)

            Dim irows As Short = 0
            ' The distinct dates under the same filter drive one subtotal row per date.
            If CDbl(ary1(1)) <> 2 Then
                ocmd.CommandText = "select distinct fdate from bookofaccount where fbooktype =1 and fdate >=#" & createdate & "# and  " _
                & " fdate >=#" & datebegin & "# and fdate <=#" & dateend & "#  and  " & wherestr & " order by fdate"
            Else
                ocmd.CommandText = "select distinct fdate from bookofaccount where fbooktype =1 and fdate >=#" & createdate & "# and     " _
                 & wherestr & " order by fdate"
            End If
            Dim odr2 As DataTable = New DataTable()
            OAdapter.SelectCommand = ocmd
            OAdapter.Fill(odr2)
            ocmd.Parameters.Clear()

            ' Extra rows are the header, the opening row, the total row and the year row. Example:
            ' 3 entries over 2 dates give 3 + 2 + 4 = 9 rows, so rows 2 to 6 hold entries and
            ' subtotals, row 7 the total and row 8 the year row.
            irows = CShort(odr2.Rows.Count + oTable.Rows.Count + 4)
            c1fgcust.Rows.Count = CInt(irows)
            '得到期初
            If CDbl(ary1(1)) <> 2 Then
                ocmd.CommandText = "select sum(fmoney) from bookofaccount where fbooktype =1  " _
                & " and fdate >=#" & createdate & "# and  faccountbookid=" & intzh & " and fdate < #" & datebegin & "#"
                odr = ocmd.ExecuteReader()
                odr.Read()
                If Not IsDBNull(odr(0)) Then
                    amonery += odr(0)
                End If
                odr.Close()
            End If

            ' The year figures sum all entries of the book since createdate, ignoring the range
            ' and the filters. The "0 -" turns the negative credit sum into a positive outflow.
            Dim dbinmoney As Double = 0, dboutmoney As Double = 0
            ocmd.CommandText = "select 0 - sum(fmoney) from bookofaccount where FMoneyDirect =1 and fbooktype =1  and fdate >=#" & createdate & "# and  faccountbookid=" & intzh
            odr = ocmd.ExecuteReader()
            odr.Read()
            If Not IsDBNull(odr(0)) Then
                dboutmoney = CType(odr(0), Double)
            End If
            odr.Close()
            ocmd.CommandText = "select sum(fmoney) from bookofaccount where FMoneyDirect =0 and fbooktype =1 and fdate >=#" & createdate & "# and  faccountbookid=" & intzh
            odr = ocmd.ExecuteReader()
            odr.Read()
            If Not IsDBNull(odr(0)) Then
                dbinmoney = CType(odr(0), Double)
            End If
            odr.Close()
            ' Everything after this point works on the in-memory tables only.
            oconn.Close()

            irows = 1
            Dim rng As C1.Win.C1FlexGrid.CellRange

            ' Rows can be reused from an earlier load, so the balance column is reset to black
            ' before credit cells are marked red again.
            For i As Integer = c1fgcust.Rows.Fixed To c1fgcust.Rows.Count - 1
                rng = c1fgcust.GetCellRange(i, 10, i, 10)
                rng.Style = c1fgcust.Styles("d2")

            Next
            ' Row 1 is the opening balance row; its text cells are blanked and column 5 gets the
            ' label.
            c1fgcust.SetData(irows, 1, "")
            c1fgcust.SetData(irows, 2, "")
            c1fgcust.SetData(irows, 3, "")
            c1fgcust.SetData(irows, 4, "")
            c1fgcust.SetData(irows, 6, "")
            c1fgcust.SetData(irows, 7, "")
            c1fgcust.SetData(irows, 11, "")
            c1fgcust.SetData(irows, 12, "")
            c1fgcust.SetData(irows, 13, "")
            c1fgcust.SetData(irows, 14, "")
            c1fgcust.SetData(irows, 15, "")
            c1fgcust.SetData(irows, 16, "")
            c1fgcust.SetData(1, 5, "期初余额")
            ' A positive balance shows 借 with the amount, zero shows 平, and a negative balance
            ' shows 贷 with its absolute value in red. The same rule is repeated for every entry,
            ' subtotal, total and year row.
            If amonery > 0 Then
                c1fgcust.SetData(1, 9, "借")
                c1fgcust.SetData(1, 10, amonery)
            ElseIf amonery = 0 Then
                c1fgcust.SetData(1, 9, "平")
                c1fgcust.SetData(1, 10, 0)
            Else
                c1fgcust.SetData(1, 9, "贷")
                c1fgcust.SetData(1, 10, -amonery)
                rng = c1fgcust.GetCellRange(1, 10, 1, 10)
                rng.Style = c1fgcust.Styles("d")
            End If
            dv = oTable.DefaultView
            Dim dbzrjf As Double = 0, dbzrdf As Double = 0
            Dim dbznrjf As Double = 0, dbznrdf As Double = 0
            irows = 2
            For j As Short = 0 To odr2.Rows.Count - 1
                ' Each distinct date selects its entries from oTable, which keeps them in fdate,
                ' fid order.
                dv.RowFilter = "fdate='" & odr2.Rows(j)("fdate") & "'"
                '得到合计
                dbznrjf = 0 : dbznrdf = 0
                For i As Integer = 0 To dv.Count - 1
                    c1fgcust.SetData(irows, 1, odr2.Rows(j)("fdate"))
                    c1fgcust.SetData(irows, 2, dv.Item(i)("FVoucherID"))
                    c1fgcust.SetData(irows, 3, dv.Item(i)("FSettleStyle"))
                    c1fgcust.SetData(irows, 4, dv.Item(i)("FChequeID"))
                    c1fgcust.SetData(irows, 5, dv.Item(i)("FSummary"))
                    c1fgcust.SetData(irows, 6, dv.Item(i)("FOppCo"))
                    ' A debit goes to column 7 and raises the balance. A credit is shown positive
                    ' in column 8 and added as its stored negative value. Example: 1000 plus a
                    ' debit of 200 gives 1200, then a credit with FMoney -300 gives 900 and adds
                    ' 300 to the day's credit total.
                    If dv.Item(i)("FMoneyDirect") = 0 Then
                        c1fgcust.SetData(irows, 7, dv.Item(i)("Fmoney"))
                        c1fgcust.SetData(irows, 8, "")
                        dbznrjf += dv.Item(i)("Fmoney")
                        dbzrjf += dv.Item(i)("Fmoney")
                        amonery += dv.Item(i)("Fmoney")
                    Else
                        c1fgcust.SetData(irows, 8, 0 - dv.Item(i)("Fmoney"))
                        c1fgcust.SetData(irows, 7, "")
                        dbznrdf -= dv.Item(i)("Fmoney")
                        dbzrdf -= dv.Item(i)("Fmoney")
                        amonery += dv.Item(i)("Fmoney")
                    End If
                    ' The audit flag colors the whole row and is copied as 0 or 1 into column 15.
                    If dv.Item(i)("FAudited") = 0 Then
                        c1fgcust.Rows(irows).Style = c1fgcust.Styles("date")

                        c1fgcust.SetData(irows, 15, 0)
                    Else
                        c1fgcust.Rows(irows).Style = c1fgcust.Styles("date2")
                        c1fgcust.SetData(irows, 15, 1)
                    End If
                    If amonery > 0 Then
                        c1fgcust.SetData(irows, 9, "借")
                        c1fgcust.SetData(irows, 10, amonery)
                    ElseIf amonery = 0 Then
                        c1fgcust.SetData(irows, 9, "平")
                        c1fgcust.SetData(irows, 10, 0)
                    Else
                        c1fgcust.SetData(irows, 9, "贷")
                        c1fgcust.SetData(irows, 10, -amonery)
                        rng = c1fgcust.GetCellRange(irows, 10, irows, 10)
                        rng.Style = c1fgcust.Styles("d")
                    End If
                    c1fgcust.SetData(irows, 11, dv.Item(i)("FDept"))
                    c1fgcust.SetData(irows, 12, dv.Item(i)("FPayee"))
                    c1fgcust.SetData(irows, 13, dv.Item(i)("FItem"))
                    ' Column 14 carries the Fid that the double-click handler reads.
                    c1fgcust.SetData(irows, 14, dv.Item(i)("Fid"))
                    c1fgcust.SetData(irows, 16, dv.Item(i)("FCheckOffFlag"))
                    irows += 1
                Next

                ' After each date's entries comes a subtotal row carrying the balance at the end
                ' of that day.
                c1fgcust.SetData(irows, 1, "")
                c1fgcust.SetData(irows, 2, "")
                c1fgcust.SetData(irows, 3, "")
                c1fgcust.SetData(irows, 4, "")
                c1fgcust.SetData(irows, 6, "")
                c1fgcust.SetData(irows, 7, "")
                c1fgcust.SetData(irows, 11, "")
                c1fgcust.SetData(irows, 12, "")
                c1fgcust.SetData(irows, 13, "")
                c1fgcust.SetData(irows, 14, "")
                c1fgcust.SetData(irows, 15, "")
                c1fgcust.SetData(irows, 16, "")

                c1fgcust.SetData(irows, 5, "本日合计")
                c1fgcust.Rows(irows).Style = c1fgcust.Styles("date3")
                c1fgcust.SetData(irows, 7, dbznrjf)
                c1fgcust.SetData(irows, 8, dbznrdf)
                If amonery > 0 Then
                    c1fgcust.SetData(irows, 9, "借")
                    c1fgcust.SetData(irows, 10, amonery)
                ElseIf amonery = 0 Then
                    c1fgcust.SetData(irows, 9, "平")
                    c1fgcust.SetData(irows, 10, 0)
                Else
                    c1fgcust.SetData(irows, 9, "贷")
                    c1fgcust.SetData(irows, 10, -amonery)
                    rng = c1fgcust.GetCellRange(irows, 10, irows, 10)
                    rng.Style = c1fgcust.Styles("d")
                End If
                irows += 1

            Next
            ' The total row covers only the filtered, displayed entries and shows the closing
            ' balance.
            c1fgcust.SetData(irows, 1, "")
            c1fgcust.SetData(irows, 2, "")
            c1fgcust.SetData(irows, 3, "")
            c1fgcust.SetData(irows, 4, "")
            c1fgcust.SetData(irows, 6, "")
            c1fgcust.SetData(irows, 7, "")
            c1fgcust.SetData(irows, 11, "")
            c1fgcust.SetData(irows, 12, "")
            c1fgcust.SetData(irows, 13, "")
            c1fgcust.SetData(irows, 14, "")
            c1fgcust.SetData(irows, 15, "")
            c1fgcust.SetData(irows, 16, "")
            c1fgcust.SetData(irows, 5, "合计")
            c1fgcust.Rows(irows).Style = c1fgcust.Styles("date3")
            c1fgcust.SetData(irows, 7, dbzrjf)
            c1fgcust.SetData(irows, 8, dbzrdf)
            If amonery > 0 Then
                c1fgcust.SetData(irows, 9, "借")
                c1fgcust.SetData(irows, 10, amonery)
            ElseIf amonery = 0 Then
                c1fgcust.SetData(irows, 9, "平")
                c1fgcust.SetData(irows, 10, 0)
            Else
                c1fgcust.SetData(irows, 9, "贷")
                c1fgcust.SetData(irows, 10, -amonery)
                rng = c1fgcust.GetCellRange(irows, 10, irows, 10)
                rng.Style = c1fgcust.Styles("d")
            End If
            ' The year row pairs the unfiltered year sums with the same closing balance as the
            ' total row above.
            irows += 1
            c1fgcust.SetData(irows, 1, "")
            c1fgcust.SetData(irows, 2, "")
            c1fgcust.SetData(irows, 3, "")
            c1fgcust.SetData(irows, 4, "")
            c1fgcust.SetData(irows, 6, "")
            c1fgcust.SetData(irows, 7, "")
            c1fgcust.SetData(irows, 11, "")
            c1fgcust.SetData(irows, 12, "")
            c1fgcust.SetData(irows, 13, "")
            c1fgcust.SetData(irows, 14, "")
            c1fgcust.SetData(irows, 15, "")
            c1fgcust.SetData(irows, 16, "")
            c1fgcust.SetData(irows, 5, "本年合计")
            c1fgcust.Rows(irows).Style = c1fgcust.Styles("date3")
            c1fgcust.SetData(irows, 7, dbinmoney)
            c1fgcust.SetData(irows, 8, dboutmoney)
            If amonery > 0 Then
                c1fgcust.SetData(irows, 9, "借")
                c1fgcust.SetData(irows, 10, amonery)
            ElseIf amonery = 0 Then
                c1fgcust.SetData(irows, 9, "平")
                c1fgcust.SetData(irows, 10, 0)
            Else
                c1fgcust.SetData(irows, 9, "贷")
                c1fgcust.SetData(irows, 10, -amonery)
                rng = c1fgcust.GetCellRange(irows, 10, irows, 10)
                rng.Style = c1fgcust.Styles("d")
            End If

            ' Column 0 numbers every row from 1, summary rows included.
            For i As Integer = 1 To c1fgcust.Rows.Count - 1
                c1fgcust.SetData(i, 0, i)
            Next
        Catch ex As Exception
            If oconn.State = ConnectionState.Open Then oconn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "现金日记账")
            ' Exit Sub still runs the Finally block, which disposes the connection.
            Exit Sub
        Finally
            If oconn.State = ConnectionState.Open Then oconn.Close()
            oconn.Dispose()
        End Try

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first, so the load runs only once per enable.
        Timer1.Enabled = False
        initdata2()
    End Sub
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are told apart by their Tag text.
        Dim tname As String = CStr(e.Button.Tag)
        Select Case tname
            Case "选择"
                ' The dialog starts from the current filter; only OK replaces strsel and reloads
                ' the grid.
                Dim newfrm As New FRMyhrjzsel(strsel)
                If newfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    strsel = newfrm.strreturn
                    initdata2()
                End If
            Case "刷新"
                initdata2()
            Case "引出"
                Dim sfilename As SaveFileDialog
                sfilename = New SaveFileDialog()
                sfilename.OverwritePrompt = True
                sfilename.Filter = "EXCEL文件(*.xls)|*.xls"
                If sfilename.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim strfilename As String = sfilename.FileName
                    If strfilename <> "" Then
                        ' Any existing file is removed before saving. IncludeFixedCells exports
                        ' the header row and the number column, and VisibleOnly leaves out hidden
                        ' column 16.
                        If File.Exists(strfilename) Then File.Delete(strfilename)
                        System.Windows.Forms.Application.DoEvents()
                        c1fgcust.SaveExcel(strfilename, "sheet1", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells Or C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                        PrintProcess2(strfilename, c1fgcust)
                    End If
                End If
            Case "打印"
                ' 6 is the same id whose XIN_PRINTSYS2 rows set the column widths on load; print
                ' and preview differ in the form used and the True/False argument.
                Dim newfrm As New Frmmainbillprintp(6, c1fgcust, "银行日记账", intzh, False, "")
                newfrm.ShowDialog()
            Case "预览"
                Dim newfrm As New FRMGRID(6, c1fgcust, "银行日记账", intzh, True, "")
                newfrm.ShowDialog()
            Case "保存格式"
                ' Passes the grid with the same id 6 that Load uses to read column widths.
                Call savemrdykd(6, c1fgcust)
                Exit Select
            Case "关闭"
                Me.Close()
        End Select
    End Sub


End Class
