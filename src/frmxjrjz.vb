' Shows a cash-journal style ledger for one account book in a grid. The selection string, given at
' construction or returned by the selection dialog, is parsed by initdata2. initdata2 works out
' the date range, builds a parameterized filter and queries BookOfAccount. It then writes an
' opening row, one row per entry, a subtotal after each date and two closing total rows, all with
' a running balance. The load handler only sets styles and column widths; data arrives through
' initdata2, which the timer tick, the refresh button and a confirmed selection dialog all call.
' The account id and date range kept from the last load feed the double-click detail form and the
' print and preview forms.
Imports System.Data.OleDb
Imports System.IO
Public Class Frmxjrjz
    ''' <summary>
    ''' Date range of the last load, passed to the detail form on double-click; mode 2 (all dates)
    ''' sets neither, so they keep whatever an earlier load left.
    ''' </summary>
    Dim datebegin, dateend As Date
    ''' <summary>
    ''' Account book id read back from accountbookinfo in initdata2; concatenated into the balance
    ''' queries and passed to the detail, print and preview forms.
    ''' </summary>
    Dim intzh As Integer
    ''' <summary>
    ''' Current selection string; the selection dialog's result replaces it before that button
    ''' reloads the grid.
    ''' </summary>
    Dim strsel As String = ""
    ''' <summary>
    ''' parstrsel is tab-separated. Field 0 is the account, 1 the mode (0 months, 1 explicit
    ''' dates, 2 all), 2 and 3 the range, 4 and 5 the voucher range, then the filters. initdata2
    ''' reads up to field 14, so a shorter string ends in its error message.
    ''' </summary>
    Public Sub New(ByVal parstrsel As String)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        strsel = parstrsel
    End Sub

    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        '双击
        If c1fgcust.Row >= 1 AndAlso IsNumeric(c1fgcust.Item(c1fgcust.Row, 14)) AndAlso Not c1fgcust.Item(c1fgcust.Row, 14) = 0 Then
            Dim frm As New FRMADDxjz(c1fgcust.Item(c1fgcust.Row, 14), intzh, 1, datebegin, dateend)
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Prepares the styles initdata2 uses: date for unaudited entry rows, date2 (pink, blue text)
    ''' for audited ones, date3 for subtotal and total rows, d for red credit balances and d2 to
    ''' reset the balance column to black.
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
        ' Column layout: 0 row number, 1 to 6 date and text fields, 7 debit, 8 credit, 9 balance
        ' direction, 10 balance amount, 11 to 13 text fields, 14 FID, 15 audited flag, and hidden
        ' 16 check-off flag.
        c1fgcust.Cols.Count = 17
        c1fgcust.Cols(16).Visible = False

        c1fgcust.Styles.Add("d2")
        c1fgcust.Styles("d2").ForeColor = Color.Black

        ' Layout id 5 matches the id passed to the print, preview and save-format actions. Rows
        ' are taken in frow order and matched to columns by position, so once the table has any
        ' rows for this id it needs one for each of the 17 columns.
        Dim objaptreg As New OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid =5 order by frow", strsysdata)
        Dim dtgs As New DataTable
        objaptreg.Fill(dtgs)
        If dtgs.Rows.Count > 0 Then
            For ii As Integer = 0 To c1fgcust.Cols.Count - 1
                c1fgcust.Cols(ii).WidthDisplay = dtgs.Rows(ii).Item("fwidth")
            Next
        End If
    End Sub

    Private Sub initdata2()
        ' Fields are positional; comparisons such as ch(1) = 0 or ch(8) = 0 rely on implicit
        ' string-to-number conversion.
        Dim ch() As String = strsel.Split(vbTab)
        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        cm.Connection = cn
        Dim op As Double = 0.0
        Dim opperiod As Date
        Try
            cn.Open()
            ' If no account row is found, intzh keeps its earlier value, op stays 0 and opperiod
            ' stays at the default date, whose year is then used below.
            cm.CommandText = "select fid,prebalance,closeoffdate from accountbookinfo where fid =?"
            cm.Parameters.AddWithValue("?", CInt(ch(0)))
            Dim dr1 As OleDbDataReader
            Dim i As Integer
            dr1 = cm.ExecuteReader
            If dr1.Read Then
                intzh = dr1.Item(0)
                op = dr1.Item(1)
                opperiod = dr1.Item(2)
            End If
            dr1.Close()
            cm.Parameters.Clear()
            ' Mode 0 turns the month numbers in ch(2) and ch(3) into dates in the year of the
            ' account's close-off date.
            If ch(1) = 0 Then
                '自然月
                Dim day0 As Short = 0
                Dim dayb As Short = 0
                ' Period2 gives the day each period ends on; 0 or a missing row means plain
                ' calendar months.
                cm.CommandText = "select fvalue from sysparam where fname ='Period2'"
                dr1 = cm.ExecuteReader
                If dr1.Read Then
                    day0 = CType(dr1.Item(0), Short)
                    dayb = day0 + 1
                End If
                dr1.Close()
                If day0 = 0 Then
                    datebegin = opperiod.Year & "-" & ch(2) & "-01"
                    ' December ends on the 31st directly because month 13 cannot be built; other
                    ' months take the first of the next month minus one day, e.g. ch(3)=2 gives
                    ' the last day of month 2, 28 or 29.
                    If ch(3) = 12 Then
                        dateend = opperiod.Year & "-" & ch(3) & "-31"
                    Else
                        opperiod = opperiod.Year & "-" & ch(3) + 1 & "-01"
                        dateend = opperiod.AddDays(-1)
                    End If
                Else
                    ' Month 1's period starts the day after the closing day in December of the
                    ' previous year, e.g. day0=25 starts on December 26.
                    If ch(2) = 1 Then
                        datebegin = opperiod.Year - 1 & "-12-" & dayb
                    Else
                        ' Other months start day0 days after the first of the previous month,
                        ' capped at that month's length: day0=25 and ch(2)=3 give month 2 day 1
                        ' plus 25, so month 2 day 26; day0=30 with a 28-day month 2 adds only 28
                        ' and lands on month 3 day 1.
                        datebegin = New Date(opperiod.Year, CInt(ch(2)) - 1, 1).AddDays(Math.Min(day0, Date.DaysInMonth(opperiod.Year, CInt(ch(2)) - 1)))
                    End If
                    ' The period ends on day day0 of the last month, built as text and converted
                    ' to a date.
                    dateend = opperiod.Year & "-" & ch(3) & "-" & day0
                End If
            ElseIf ch(1) = 1 Then
                ' Mode 1 takes both dates as given; mode 2 sets neither and the queries below drop
                ' the date condition.
                datebegin = ch(2)
                dateend = ch(3)
            End If
            Dim stx As String
            Dim stxpars As New List(Of Object)
            Dim dt1 As DataTable
            Dim jj As Short
            Dim objapt13 As OleDbDataAdapter
            Dim sumx, ip As Double
            ' Each ? appended to stx gets its value added to stxpars in the same step; OleDb binds
            ' parameters by position, so the order of text and values must stay in step.
            stx = "FAccountBookID =?"
            stxpars.Add(CInt(ch(0)))
            If Not ch(4) = "" AndAlso Not ch(5) = "" Then
                stx = stx & " and FVoucherID >=? and FVoucherID < = ?"
                stxpars.Add(ch(4))
                stxpars.Add(ch(5))
            End If
            If Not ch(6) = "" Then
                stx = stx & " and FSettleStyle like ? "
                stxpars.Add("%" & ch(6) & "%")
            End If
            If Not ch(7) = "" Then
                stx = stx & " and FChequeID like ? "
                stxpars.Add("%" & ch(7) & "%")
            End If
            ' Debits are stored as positive FMoney with FMoneyDirect 0 and credits as negative
            ' with FMoneyDirect 1, hence the negated credit amount from ch(9); a non-zero debit
            ' amount takes precedence over the credit one.
            If Not ch(8) = 0 Then
                stx = stx & " and FMoneyDirect =0 and  FMoney =?"
                stxpars.Add(CDbl(ch(8)))
            ElseIf Not ch(9) = 0 Then
                stx = stx & " and FMoneyDirect =1 and  FMoney =?"
                stxpars.Add(-CDbl(ch(9)))
            End If
            If Not ch(10) = "" Then
                stx = stx & " and FDept like ?"
                stxpars.Add("%" & ch(10) & "%")
            End If
            If Not ch(11) = "" Then
                stx = stx & " and FOppCo like ?"
                stxpars.Add("%" & ch(11) & "%")
            End If
            If Not ch(12) = "" Then
                stx = stx & " and FSummary like ?"
                stxpars.Add("%" & ch(12) & "%")
            End If
            If Not ch(13) = "" Then
                stx = stx & " and FPayee like ?"
                stxpars.Add("%" & ch(13) & "%")
            End If
            If Not ch(14) = "" Then
                stx = stx & " and FItem like ?"
                stxpars.Add("%" & ch(14) & "%")
            End If
            ' Bound once and used by both the entry query and the distinct-date query: both append
            ' the same stx and put their dates inline between # marks, so the placeholders line
            ' up.
            For Each par As Object In stxpars
                cm.Parameters.AddWithValue("?", par)
            Next

            dt1 = New DataTable
            objapt13 = New OleDbDataAdapter

            If Not ch(1) = 2 Then
                cm.CommandText = "SELECT BookOfAccount.FDate, BookOfAccount.FVoucherID, BookOfAccount.FSettleStyle, BookOfAccount.FChequeID, BookOfAccount.FSummary, BookOfAccount.FOppCo, BookOfAccount.FMoney, BookOfAccount.FExchangeRate, BookOfAccount.FMoneyDirect, BookOfAccount.FDept, BookOfAccount.FPayee, BookOfAccount.FItem, BookOfAccount.FID, BookOfAccount.FAudited,FCheckOffFlag FROM BookOfAccount where  fbooktype =0 and fdate >=#" & datebegin & "# and fdate <=#" & dateend & "# and " & stx & " order by fdate,fid"
            Else
                cm.CommandText = "SELECT BookOfAccount.FDate, BookOfAccount.FVoucherID, BookOfAccount.FSettleStyle, BookOfAccount.FChequeID, BookOfAccount.FSummary, BookOfAccount.FOppCo, BookOfAccount.FMoney, BookOfAccount.FExchangeRate, BookOfAccount.FMoneyDirect, BookOfAccount.FDept, BookOfAccount.FPayee, BookOfAccount.FItem, BookOfAccount.FID, BookOfAccount.FAudited,FCheckOffFlag FROM BookOfAccount where  fbooktype =0  and " & stx & " order by fdate,fid"
            End If
            objapt13.SelectCommand = cm
            objapt13.Fill(dt1)
            jj = 0
            ' The distinct dates drive the grouping: each date gets its entry rows and then one
            ' subtotal row.
            If Not ch(1) = 2 Then
                cm.CommandText = "select distinct fdate from bookofaccount where fbooktype =0 and   fdate >=#" & datebegin & "# and fdate <=#" & dateend & "#  and  " & stx & " order by fdate"
            Else
                cm.CommandText = "select distinct fdate from bookofaccount where fbooktype =0   and  " & stx & " order by fdate"
            End If
            Dim dtd As New DataTable
            objapt13.SelectCommand = cm
            objapt13.Fill(dtd)
            ' The balance queries below have no placeholders, so the filter values are removed
            ' first.
            cm.Parameters.Clear()
            ' One row per entry and per date, plus the header, opening balance, overall total and
            ' whole-book total rows; e.g. 3 entries on 2 dates give 2 + 3 + 4 = 9 rows.
            jj = dtd.Rows.Count + dt1.Rows.Count + 4

            c1fgcust.Rows.Count = jj

            If Not ch(1) = 2 Then
                ' The opening balance is the account's prebalance plus the signed sum of every
                ' earlier entry in the book, ignoring the text and amount filters; mode 2 keeps
                ' the prebalance alone because no date bounds the listing.
                cm.CommandText = "select sum(fmoney) from bookofaccount where fbooktype =0  and  faccountbookid=" & intzh & " and fdate < #" & datebegin & "#" '期初
                dr1 = cm.ExecuteReader
                dr1.Read()
                If Not IsDBNull(dr1.Item(0)) Then
                    op += dr1.Item(0)
                End If
                dr1.Close()
            End If

            sumx = 0.0
            ip = 0.0

            ' Credits are negative in FMoney, so 0 - sum gives their total as a positive number;
            ' this and the debit sum below cover the whole book for the account, with no date or
            ' filter limit, and feed the last row.
            cm.CommandText = "select 0 - sum(fmoney) from bookofaccount where FMoneyDirect =1 and fbooktype =0  and  faccountbookid=" & intzh
            dr1 = cm.ExecuteReader
            dr1.Read()
            If Not IsDBNull(dr1.Item(0)) Then
                ip = dr1.Item(0)
            End If
            dr1.Close()

            cm.CommandText = "select sum(fmoney) from bookofaccount where FMoneyDirect =0 and fbooktype =0  and  faccountbookid=" & intzh
            dr1 = cm.ExecuteReader
            dr1.Read()
            If Not IsDBNull(dr1.Item(0)) Then
                sumx = dr1.Item(0)
            End If
            dr1.Close()
            ' The connection is closed before the grid is written; everything after works from the
            ' filled tables.
            cn.Close()
            ' Grid rows are reused between loads, so column 10 goes back to black before red is
            ' applied again to credit balances.
            For i = c1fgcust.Rows.Fixed To c1fgcust.Rows.Count - 1
                Dim cr As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(i, 10, i, 10)
                cr.Style = c1fgcust.Styles("d2")
            Next
            Dim r As Integer
            r = 1
            ' Cells are blanked so values from a previous load cannot remain in reused rows.
            c1fgcust.SetData(r, 1, "")
            c1fgcust.SetData(r, 2, "")
            c1fgcust.SetData(r, 3, "")
            c1fgcust.SetData(r, 4, "")
            c1fgcust.SetData(r, 6, "")
            c1fgcust.SetData(r, 7, "")
            c1fgcust.SetData(r, 11, "")
            c1fgcust.SetData(r, 12, "")
            c1fgcust.SetData(r, 13, "")
            c1fgcust.SetData(r, 14, "")
            c1fgcust.SetData(r, 15, "")
            c1fgcust.SetData(r, 16, "")


            c1fgcust.SetData(1, 5, "期初余额")
            ' A positive balance shows as debit (借), zero as balanced (平), and a negative one as
            ' its absolute value with 贷 in red; each balance row below repeats this three-way
            ' display.
            If op > 0 Then
                c1fgcust.SetData(1, 9, "借")
                c1fgcust.SetData(1, 10, op)
            ElseIf op = 0.0 Then
                c1fgcust.SetData(1, 9, "平")
                c1fgcust.SetData(1, 10, 0)
            Else
                c1fgcust.SetData(1, 9, "贷")
                c1fgcust.SetData(1, 10, -op)
                Dim cr As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(1, 10, 1, 10)
                cr.Style = c1fgcust.Styles("d")
            End If
            ' The view is refiltered once per date so that entries come out grouped under their
            ' date.
            Dim dtl As DataView = dt1.DefaultView
            Dim zc As Double = 0.0
            Dim zs As Double = 0.0
            Dim dc As Double = 0.0
            Dim ds As Double = 0.0
            r = 2


            ' op is the running balance carried across all dates; dc and ds restart for each date,
            ' while zc and zs accumulate over the whole listing.
            For i = 0 To dtd.Rows.Count - 1
                dtl.RowFilter = "fdate='" & dtd.Rows(i).Item("fdate") & "'"
                dc = 0.0
                ds = 0.0
                For j As Integer = 0 To dtl.Count - 1
                    c1fgcust.SetData(r, 1, dtd.Rows(i).Item("fdate"))
                    c1fgcust.SetData(r, 2, dtl.Item(j).Item("FVoucherID"))
                    c1fgcust.SetData(r, 3, dtl.Item(j).Item("FSettleStyle"))
                    c1fgcust.SetData(r, 4, dtl.Item(j).Item("FChequeID"))
                    c1fgcust.SetData(r, 5, dtl.Item(j).Item("FSummary"))
                    c1fgcust.SetData(r, 6, dtl.Item(j).Item("FOppCo"))
                    ' Debits show as they are in column 7; credits show negated in column 8, and
                    ' ds and zs subtract the negative amount to build positive totals, while op
                    ' adds the signed amount either way. E.g. op 100 and a credit with FMoney -30
                    ' show 30 and leave op at 70.
                    If dtl.Item(j).Item("FMoneyDirect") = 0 Then
                        c1fgcust.SetData(r, 7, dtl.Item(j).Item("Fmoney"))
                        c1fgcust.SetData(r, 8, "")
                        dc += dtl.Item(j).Item("Fmoney")
                        zc += dtl.Item(j).Item("Fmoney")
                        op += dtl.Item(j).Item("Fmoney")
                    Else
                        c1fgcust.SetData(r, 8, -dtl.Item(j).Item("Fmoney"))
                        c1fgcust.SetData(r, 7, "")
                        ds -= dtl.Item(j).Item("Fmoney")
                        zs -= dtl.Item(j).Item("Fmoney")
                        op += dtl.Item(j).Item("Fmoney")
                    End If
                    ' Column 15 keeps the audited flag as 0 or 1 next to the row colour.
                    If dtl.Item(j).Item("FAudited") = 0 Then
                        c1fgcust.Rows(r).Style = c1fgcust.Styles("date")
                        c1fgcust.SetData(r, 15, 0)
                    Else
                        c1fgcust.Rows(r).Style = c1fgcust.Styles("date2")
                        c1fgcust.SetData(r, 15, 1)
                    End If

                    If op > 0 Then
                        c1fgcust.SetData(r, 9, "借")
                        c1fgcust.SetData(r, 10, op)
                    ElseIf op = 0.0 Then
                        c1fgcust.SetData(r, 9, "平")
                        c1fgcust.SetData(r, 10, 0)
                    Else
                        c1fgcust.SetData(r, 9, "贷")
                        c1fgcust.SetData(r, 10, -op)
                        Dim cr As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(r, 10, r, 10)
                        cr.Style = c1fgcust.Styles("d")
                    End If
                    c1fgcust.SetData(r, 11, dtl.Item(j).Item("FDept"))
                    c1fgcust.SetData(r, 12, dtl.Item(j).Item("FPayee"))
                    c1fgcust.SetData(r, 13, dtl.Item(j).Item("FItem"))
                    c1fgcust.SetData(r, 14, dtl.Item(j).Item("Fid"))
                    c1fgcust.SetData(r, 16, dtl.Item(j).Item("FCheckOffFlag"))
                    r += 1
                Next

                ' The subtotal row after each date holds that day's debit and credit totals and
                ' the balance after its last entry.
                c1fgcust.SetData(r, 1, "")
                c1fgcust.SetData(r, 2, "")
                c1fgcust.SetData(r, 3, "")
                c1fgcust.SetData(r, 4, "")
                c1fgcust.SetData(r, 6, "")
                c1fgcust.SetData(r, 7, "")
                c1fgcust.SetData(r, 11, "")
                c1fgcust.SetData(r, 12, "")
                c1fgcust.SetData(r, 13, "")
                c1fgcust.SetData(r, 14, "")
                c1fgcust.SetData(r, 15, "")
                c1fgcust.SetData(r, 16, "")
                c1fgcust.SetData(r, 5, "本日合计")
                c1fgcust.Rows(r).Style = c1fgcust.Styles("date3")
                c1fgcust.SetData(r, 7, dc)
                c1fgcust.SetData(r, 8, ds)
                If op > 0 Then
                    c1fgcust.SetData(r, 9, "借")
                    c1fgcust.SetData(r, 10, op)
                ElseIf op = 0.0 Then
                    c1fgcust.SetData(r, 9, "平")
                    c1fgcust.SetData(r, 10, 0)
                Else
                    c1fgcust.SetData(r, 9, "贷")
                    c1fgcust.SetData(r, 10, -op)
                    Dim cr As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(r, 10, r, 10)
                    cr.Style = c1fgcust.Styles("d")
                End If
                r += 1
            Next
            ' The overall total covers only the listed entries; its balance equals the last
            ' subtotal's.
            c1fgcust.SetData(r, 1, "")
            c1fgcust.SetData(r, 2, "")
            c1fgcust.SetData(r, 3, "")
            c1fgcust.SetData(r, 4, "")
            c1fgcust.SetData(r, 6, "")
            c1fgcust.SetData(r, 7, "")
            c1fgcust.SetData(r, 11, "")
            c1fgcust.SetData(r, 12, "")
            c1fgcust.SetData(r, 13, "")
            c1fgcust.SetData(r, 14, "")
            c1fgcust.SetData(r, 15, "")
            c1fgcust.SetData(r, 16, "")
            c1fgcust.SetData(r, 5, "合计")
            c1fgcust.Rows(r).Style = c1fgcust.Styles("date3")
            c1fgcust.SetData(r, 7, zc)
            c1fgcust.SetData(r, 8, zs)
            If op > 0 Then
                c1fgcust.SetData(r, 9, "借")
                c1fgcust.SetData(r, 10, op)
            ElseIf op = 0.0 Then
                c1fgcust.SetData(r, 9, "平")
                c1fgcust.SetData(r, 10, 0)
            Else
                c1fgcust.SetData(r, 9, "贷")
                c1fgcust.SetData(r, 10, -op)
                Dim cr As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(r, 10, r, 10)
                cr.Style = c1fgcust.Styles("d")
            End If
            r += 1
            ' The last row shows the two whole-book totals rather than the listed entries,
            ' alongside the same closing balance.
            c1fgcust.SetData(r, 1, "")
            c1fgcust.SetData(r, 2, "")
            c1fgcust.SetData(r, 3, "")
            c1fgcust.SetData(r, 4, "")
            c1fgcust.SetData(r, 6, "")
            c1fgcust.SetData(r, 7, "")
            c1fgcust.SetData(r, 11, "")
            c1fgcust.SetData(r, 12, "")
            c1fgcust.SetData(r, 13, "")
            c1fgcust.SetData(r, 14, "")
            c1fgcust.SetData(r, 15, "")
            c1fgcust.SetData(r, 16, "")
            c1fgcust.SetData(r, 5, "本年合计")
            c1fgcust.Rows(r).Style = c1fgcust.Styles("date3")
            c1fgcust.SetData(r, 7, sumx)
            c1fgcust.SetData(r, 8, ip)
            If op > 0 Then
                c1fgcust.SetData(r, 9, "借")
                c1fgcust.SetData(r, 10, op)
            ElseIf op = 0.0 Then
                c1fgcust.SetData(r, 9, "平")
                c1fgcust.SetData(r, 10, 0)
            Else
                c1fgcust.SetData(r, 9, "贷")
                c1fgcust.SetData(r, 10, -op)
                Dim cr As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(r, 10, r, 10)
                cr.Style = c1fgcust.Styles("d")
            End If
            ' Column 0 numbers every row below the header from 1, subtotal and total rows
            ' included.
            For i = 1 To c1fgcust.Rows.Count - 1
                c1fgcust.SetData(i, 0, i)
            Next
            ' Exit Sub still runs the Finally block, which closes and disposes the connection.
            Exit Sub

        Catch ex As Exception
            ' A short selection string, a failed query and a failed conversion all end here; the
            ' grid keeps whatever was written before the error.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "现金日记账")
            Exit Sub
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Actions are chosen by the button's Tag text.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim opt As String
        opt = e.Button.Tag
        If opt = "选择" Then
            ' The dialog starts from the current selection; on OK its result replaces strsel and
            ' the grid reloads, on cancel nothing changes.
            Dim frm As New FRMxjrjzsel(strsel)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                strsel = frm.strreturn
                initdata2()
            End If
        ElseIf opt = "刷新" Then
            initdata2()
        ElseIf opt = "引出" Then
            Dim sfile As New SaveFileDialog()
            sfile.OverwritePrompt = True
            sfile.Filter = "EXCEL文件(*.xls)|*.xls"
            If sfile.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim stemp As String
                stemp = sfile.FileName
                If stemp = "" Then Exit Sub
                ' Any existing file is deleted after the dialog's overwrite prompt, so the export
                ' writes a new file.
                If IO.File.Exists(stemp) Then
                    IO.File.Delete(stemp)
                End If
                ' Lets the form repaint after the dialog closes, before the export holds the UI
                ' thread.
                Application.DoEvents()
                ' Only visible columns are written, so hidden column 16 stays out, while fixed
                ' cells are included.
                c1fgcust.SaveExcel(stemp, "sheet1", C1.Win.C1FlexGrid.FileFlags.VisibleOnly Or C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
                PrintProcess2(stemp, c1fgcust)
            End If
        ElseIf opt = "打印" Then
            ' Print and preview both receive the grid itself and layout id 5; only the boolean
            ' argument differs between them.
            Dim Frm As New Frmmainbillprintp(5, c1fgcust, "现金日记账", intzh, False, "")
            Frm.ShowDialog()
        ElseIf opt = "预览" Then
            Dim Frm As New FRMGRID(5, c1fgcust, "现金日记账", intzh, True, "")
            Frm.ShowDialog()
        ElseIf opt = "保存格式" Then
            savemrdykd(5, c1fgcust)
        ElseIf opt = "打印" Then
        ElseIf opt = "预览" Then
        ElseIf opt = "关闭" Then
            Me.Close()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer switches itself off first, so each enabling triggers one load rather than one
        ' per tick.
        Timer1.Enabled = False
        initdata2()
    End Sub
End Class
