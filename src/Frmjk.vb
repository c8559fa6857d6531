' Shows a loan ledger for one account book in a C1FlexGrid, with an opening balance, entries
' grouped by date with daily subtotals, and period and whole-book totals. The selection string
' passed to the constructor (book id, range mode, range start, range end) drives initdata2.
' initdata2 queries the database, sets datebegin and dateend, and rebuilds the grid rows. The load
' handler only styles the grid and sets column widths. Timer1 fires the first data load once, and
' the toolbar can replace the selection, reload, export to Excel, print, preview, save column
' widths or close the form.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports excel = Microsoft.Office.Interop.Excel
Imports System.IO
Public Class Frmjk
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' First day of the reporting range, set by initdata2 from the selection string and used in
    ''' every date filter of the queries.
    ''' </summary>
    Dim datebegin As DateTime
    ''' <summary>
    ''' Last day of the reporting range; entries dated on this day are included, because the queries
    ''' use &lt;=.
    ''' </summary>
    Dim dateend As DateTime
    ''' <summary>
    ''' Account book id, taken from the first field of strsel on each reload.
    ''' </summary>
    Dim intzh As Integer
    ''' <summary>
    ''' Comma-separated selection: book id, range mode (0 means month numbers, anything else means
    ''' literal dates), range start, range end. FRMjksel can replace it.
    ''' </summary>
    Dim strsel As String = ""
#Region " Windows 窗体设计器生成的代码 "

    ''' <summary>
    ''' Only stores the selection; no data is read here, because Timer1 triggers the first load
    ''' after the form is up.
    ''' </summary>
    Public Sub New(ByVal parstrsel As String)
        MyBase.New()

        'Windows 窗体设计器所必需的
        InitializeComponent()

        strsel = parstrsel
        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

#End Region


    ''' <summary>
    ''' Prepares the styles that initdata2 looks up by name. If a style were not created here, the
    ''' Styles lookups in initdata2 would fail.
    ''' </summary>
    Private Sub FrmYHZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Doubles the header row height so that column captions can take two lines.
        c1fgcust.Rows(0).HeightDisplay = c1fgcust.Rows(0).HeightDisplay * 2
        c1fgcust.Styles.Normal.Border.Color = Color.Black

        ' "date" marks unaudited entry rows, "date2" audited ones (pink background, blue text),
        ' "date3" total rows, "d" shows a credit balance in red and "d2" resets the balance cell
        ' to black.
        Dim csDateNoDeal As CellStyle = c1fgcust.Styles.Add("date")
        csDateNoDeal.BackColor = Color.White
        csDateNoDeal.Border.Color = Color.Black

        Dim csDateEndDeal As CellStyle = c1fgcust.Styles.Add("date2")
        csDateEndDeal.BackColor = Color.FromArgb(255, 230, 230)
        csDateEndDeal.ForeColor = Color.Blue
        csDateEndDeal.Border.Color = Color.Black

        c1fgcust.Styles.Add("date3")
        c1fgcust.Styles("date3").Border.Color = Color.Black

        c1fgcust.Styles.Add("d")
        c1fgcust.Styles("d").ForeColor = Color.Red

        c1fgcust.Styles.Add("d2")
        c1fgcust.Styles("d2").ForeColor = Color.Black

        ' Columns 0 to 16: column 0 holds the row number, 1 to 14 the ledger fields, 15 the
        ' audited flag and 16 the check-off flag.
        c1fgcust.Cols.Count = 17

        ' Column 16 holds the check-off flag for internal use only; export saves visible columns
        ' only, so this column stays out of the Excel file.
        c1fgcust.Cols(16).Visible = False

        Dim dt As New DataTable
        ' Print layout 10 stores one width per column, ordered by frow, and row i is applied to
        ' grid column i.
        Dim da As New OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = 10 order by frow", main.strsysdata)
        da.Fill(dt)
        ' If no widths are saved, the designer widths stay. If rows exist, the loop reads one row
        ' for each of the 17 columns.
        If dt.Rows.Count > 0 Then
            For i As Integer = 0 To c1fgcust.Cols.Count - 1
                c1fgcust.Cols(i).WidthDisplay = dt.Rows(i)("fwidth")

            Next
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid from strsel: it works out the date range, loads entries and opening
    ''' rows, computes the opening and overall balances, then writes rows 1 to the end in a fixed
    ''' order. The row count is set before any row is written.
    ''' </summary>
    Private Sub initdata2()
        Dim values() As String
        values = Me.strsel.Split(",")

        Dim conn As New OleDbConnection(main.strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = conn
        Dim total As Double = 0
        Dim currentdateorg As Date
        Dim i As Integer
        '分析数据--------取期初值当前年的1月1日以前所有数据
        '根据当前会计期间取数据，结算日恰好是期末日
        '取会计期间值，用会计期间值和当前系判断
        Try
            ' A non-numeric or missing field raises an exception here, and the Catch block turns
            ' it into a message box.
            intzh = values(0)
            conn.Open()

            '取核算账本数据
            cmd.CommandText = "select fid,prebalance,closeoffdate from accountbookinfo where fid =" & CStr(intzh)
            ' The close-off date of the book only supplies the year that month numbers are placed
            ' in.
            Dim rdr As OleDbDataReader = cmd.ExecuteReader
            If rdr.Read Then
                currentdateorg = rdr.Item(2)
            End If
            rdr.Close()
            '取数据结束
            If values(1) = 0 Then
                '取会计期数据
                Dim period As Short = 0
                ' Period2 is a monthly closing day; 0 means calendar months.
                cmd.CommandText = "select fvalue from sysparam where fname ='Period2'"
                rdr = cmd.ExecuteReader
                If rdr.Read Then
                    period = rdr.Item(0)
                End If
                rdr.Close()
                If period = 0 Then
                    ' With calendar months, the range starts on the 1st of the start month.
                    datebegin = CStr(currentdateorg.Year) & "-" & values(2) & "-01" '新月月初
                    ' December has no next month in the same year, so its end is set to the 31st
                    ' directly.
                    If values(3) = 12 Then
                        dateend = CStr(currentdateorg.Year) & "-" & values(3) & "-31"  '月末
                    Else
                        ' For other months, the end is the first day of the following month minus
                        ' one day. For month 2 this gives 28 or 29, depending on the year.
                        currentdateorg = CStr(currentdateorg.Year) & "-" & CStr(values(3) + 1) & "-01"
                        dateend = currentdateorg.AddDays(-1)  '月末
                    End If
                Else
                    ' With a closing day, a period runs from the day after the previous month's
                    ' closing day. For month 1, the previous month is December of the year before.
                    If values(2) = 1 Then
                        datebegin = New Date(currentdateorg.Year - 1, 12, Math.Min(period, 31)).AddDays(1) '新月月初

                    Else
                        ' The closing day is clamped to the month's length. With Period2 = 31 and
                        ' start month 3, the previous month is February, so the start becomes day
                        ' 28 (or 29) of February plus one day, which is day 1 of March.
                        datebegin = New Date(currentdateorg.Year, values(2) - 1, Math.Min(period, Date.DaysInMonth(currentdateorg.Year, values(2) - 1))).AddDays(1) '新月月初
                    End If

                    ' The end is the closing day of the end month, clamped the same way. With
                    ' Period2 = 25 and months 3 to 3, the range runs from day 26 of month 2 to day
                    ' 25 of month 3.
                    dateend = New Date(currentdateorg.Year, values(3), Math.Min(period, Date.DaysInMonth(currentdateorg.Year, values(3))))  '月末
                End If
                '取期初数--------当前日------
            Else
                ' In date mode, fields 2 and 3 are converted from text to Date implicitly, so they
                ' must be parseable in the current culture.
                datebegin = values(2)
                dateend = values(3)

            End If
            '取期初数--------当前日------
            Dim strtemp As String
            ' The account-book filter is shared by the entry query and the distinct-date query, so
            ' that both see the same rows.
            strtemp = "FAccountBookID =" & CStr(intzh)
            '计算期初数
            Dim dtbill As New DataTable
            Dim da As New OleDbDataAdapter
            Dim datebegincur As Date
            ' The opening rows get the last day of the year before the range's year. For a range
            ' starting in any month of year Y, that is 31 December of Y-1.
            datebegincur = CStr(datebegin.Year) & "-01-01"
            datebegincur = datebegincur.AddDays(-1)
            ' Reads loan entries (FJK = 1, book type 0) of this book within the range. The order
            ' by date then id sets the display order inside each date group.
            cmd.CommandText = "SELECT BookOfAccount.FDate, BookOfAccount.FVoucherID, BookOfAccount.FSettleStyle, BookOfAccount.FChequeID, BookOfAccount.FSummary,BookOfAccount.fjkr as FOppCo, BookOfAccount.FMoney, BookOfAccount.FExchangeRate, BookOfAccount.FMoneyDirect," & _
            " BookOfAccount.FDept, BookOfAccount.FPayee, BookOfAccount.FItem, BookOfAccount.FID, BookOfAccount.FAudited,FCheckOffFlag" & _
            " FROM BookOfAccount where  fbooktype =0 and FJK =1 and fdate >=#" & CStr(datebegin) & "# and fdate <=#" & CStr(dateend) & "# and " & strtemp & _
            " order by fdate,fid"
            da.SelectCommand = cmd
            da.Fill(dtbill)

            '插入期初数的内容---------

            cmd.CommandText = "SELECT '" & CStr(datebegincur) & "' as  FDate, '' as FVoucherID, ''  as FSettleStyle, '' as FChequeID, '期初数'  as  FSummary,fmc as FOppCo, fstatus as FMoney, " & _
            " 0 as FExchangeRate,0 as FMoneyDirect, '' as FDept, '' as FPayee, '' as FItem, 0 as FID, 0 as FAudited,0 as FCheckOffFlag" & _
             " FROM xin_user where (not fstatus is null) and  fstatus <> 0  "
            ' The second Fill appends opening rows from xin_user (every row with a non-zero
            ' fstatus) to the same table. Each is shaped like an entry with direction 0, dated on
            ' the year-end date from above.
            da.SelectCommand = cmd
            da.Fill(dtbill)
            '----------------
            Dim rowscount As Int16 = 0
            ' Builds the list of date groups. Its first row is the year-end date of the opening
            ' rows, and it is added only when at least one such row exists.
            cmd.CommandText = "select distinct  '" & CStr(datebegincur) & "' as  fdate  FROM xin_user where (not fstatus is null) and  fstatus <> 0  "
            Dim dtdate As New DataTable
            da.SelectCommand = cmd
            da.Fill(dtdate)
            ' Then each distinct entry date in the range is added in ascending order. Each date
            ' gets one subtotal row later.
            cmd.CommandText = "select distinct fdate from bookofaccount where fbooktype =0 and FJK =1 and   fdate >=#" & CStr(datebegin) & "# and fdate <=#" & CStr(dateend) & "#  and  " & strtemp & " order by fdate"
            da.SelectCommand = cmd
            da.Fill(dtdate)
            ' Grid rows: header, opening balance, one per entry, one subtotal per date, the period
            ' total and the year total. For example, 2 dates and 5 entries give 2 + 5 + 4 = 11
            ' rows.
            rowscount = dtdate.Rows.Count + dtbill.Rows.Count + 4

            c1fgcust.Rows.Count = rowscount

            '-------------------------
            '计算期初数

            cmd.CommandText = "select sum(fmoney) from bookofaccount where fbooktype =0 and FJK =1 and  faccountbookid=" & CStr(intzh) & " and fdate < #" & CStr(datebegin) & "#"
            ' The opening balance is the signed sum of all earlier entries of the book. A null sum
            ' (no earlier rows) leaves it at 0.
            Dim rdr2 As OleDbDataReader = cmd.ExecuteReader

            rdr2.Read()
            If Not IsDBNull(rdr2.Item(0)) Then
                total = total + rdr2.Item(0)
            End If
            rdr2.Close()
            '-------------
            Dim curtotaltemp As Double = 0
            Dim curtotaltemp2 As Double = 0
            ' Credit-side amount for the year-total row: the negated sum of all direction-1
            ' entries of the book, with no date limit.
            cmd.CommandText = "select 0 - sum(fmoney) from bookofaccount where FMoneyDirect =1 and fbooktype =0 and FJK =1  and  faccountbookid=" & CStr(intzh)
            rdr2 = cmd.ExecuteReader
            rdr2.Read()
            If Not IsDBNull(rdr2.Item(0)) Then
                curtotaltemp2 = rdr2.Item(0)
            End If
            rdr2.Close()

            ' Debit-side amount for the year-total row: the sum of all direction-0 entries of the
            ' book, with no date limit.
            cmd.CommandText = "select sum(fmoney) from bookofaccount where FMoneyDirect =0 and fbooktype =0 and FJK =1 and  faccountbookid=" & CStr(intzh)

            rdr2 = cmd.ExecuteReader
            rdr2.Read()
            If Not IsDBNull(rdr2.Item(0)) Then
                curtotaltemp = rdr2.Item(0)
            End If
            rdr2.Close()

            ' All queries are done, so the connection is closed before the grid is filled; the
            ' rest works on the in-memory tables.
            conn.Close()
            ' Row 1 is the opening-balance row. Cells are cleared so that values from a previous
            ' reload do not stay.
            Dim rowind As Integer = 1
            Dim crng As CellRange = c1fgcust.GetCellRange(rowind, 10, rowind, 10)
            crng.Style = c1fgcust.Styles("d2")
            c1fgcust.SetData(rowind, 1, "")
            c1fgcust.SetData(rowind, 2, "")
            c1fgcust.SetData(rowind, 3, "")
            c1fgcust.SetData(rowind, 4, "")
            c1fgcust.SetData(rowind, 6, "")
            c1fgcust.SetData(rowind, 7, "")

            c1fgcust.SetData(rowind, 11, "")
            c1fgcust.SetData(rowind, 12, "")
            c1fgcust.SetData(rowind, 13, "")
            c1fgcust.SetData(rowind, 14, "")
            c1fgcust.SetData(rowind, 15, "")
            c1fgcust.SetData(rowind, 16, "")
            c1fgcust.SetData(1, 5, "期初余额")
            ' The sign of the balance picks the label: positive gives 借 with the value, zero gives
            ' 平 with 0, and negative gives 贷 with the absolute value in red. The same rule is used
            ' for every balance cell below.
            If total > 0 Then
                c1fgcust.SetData(1, 9, "借")
                c1fgcust.SetData(1, 10, total)
            ElseIf (total = 0) Then
                c1fgcust.SetData(1, 9, "平")
                c1fgcust.SetData(1, 10, 0)
            Else
                c1fgcust.SetData(1, 9, "贷")
                c1fgcust.SetData(1, 10, 0 - total)
                crng = c1fgcust.GetCellRange(1, 10, 1, 10)
                crng.Style = c1fgcust.Styles("d")
            End If
            '插入期初数的内容---------


            Dim dv As DataView = dtbill.DefaultView

            '填入数的内容---------
            Dim curtotal1 As Double = 0
            Dim curtotal2 As Double = 0
            Dim curtotaldirect1 As Double = 0
            Dim curtotaldirect2 As Double = 0

            rowind = 2
            For f As Integer = 0 To dtdate.Rows.Count - 1

                ' Filters the entries to one date group. Opening rows match the year-end group,
                ' because their FDate holds that same text.
                dv.RowFilter = "fdate='" & dtdate.Rows(f)("fdate") & "'"
                curtotaldirect1 = 0
                curtotaldirect2 = 0
                For ff As Integer = 0 To dv.Count - 1
                    c1fgcust.SetData(rowind, 1, dtdate.Rows(f)("fdate"))
                    c1fgcust.SetData(rowind, 2, dv(ff)("FVoucherID"))
                    c1fgcust.SetData(rowind, 3, dv(ff)("FSettleStyle"))
                    c1fgcust.SetData(rowind, 4, dv(ff)("FChequeID"))
                    c1fgcust.SetData(rowind, 5, dv(ff)("FSummary"))
                    c1fgcust.SetData(rowind, 6, dv(ff)("FOppCo"))
                    ' Direction 0 goes to the debit column (7). Any other direction goes to column
                    ' 8 as the negated stored amount, and the credit totals also subtract it.
                    If dv(ff)("FMoneyDirect") = 0 Then
                        c1fgcust.SetData(rowind, 7, dv(ff)("Fmoney"))
                        c1fgcust.SetData(rowind, 8, "")
                        curtotaldirect1 = curtotaldirect1 + dv(ff)("Fmoney")
                        curtotal1 = curtotal1 + dv(ff)("Fmoney")
                        total = total + dv(ff)("Fmoney")
                    Else
                        c1fgcust.SetData(rowind, 8, 0 - dv(ff)("Fmoney"))
                        c1fgcust.SetData(rowind, 7, "")
                        curtotaldirect2 = curtotaldirect2 - dv(ff)("Fmoney")
                        curtotal2 = curtotal2 - dv(ff)("Fmoney")
                        ' In both branches, the running balance adds the stored amount unchanged.
                        total = total + dv(ff)("Fmoney")
                    End If
                    crng = c1fgcust.GetCellRange(rowind, 10, rowind, 10)
                    crng.Style = c1fgcust.Styles("d2")
                    ' Column 15 repeats the audited flag as 0 or 1, so it can be read without the
                    ' row style.
                    If dv(ff)("FAudited") = 0 Then
                        c1fgcust.Rows(rowind).Style = c1fgcust.Styles("date")
                        c1fgcust.SetData(rowind, 15, 0)
                    Else
                        c1fgcust.Rows(rowind).Style = c1fgcust.Styles("date2")
                        c1fgcust.SetData(rowind, 15, 1)
                    End If
                    ' Each entry row shows the balance after that entry.
                    If total > 0 Then
                        c1fgcust.SetData(rowind, 9, "借")
                        c1fgcust.SetData(rowind, 10, total)
                    ElseIf (total = 0) Then
                        c1fgcust.SetData(rowind, 9, "平")
                        c1fgcust.SetData(rowind, 10, 0)
                    Else
                        c1fgcust.SetData(rowind, 9, "贷")
                        c1fgcust.SetData(rowind, 10, 0 - total)
                        crng = c1fgcust.GetCellRange(rowind, 10, rowind, 10)
                        crng.Style = c1fgcust.Styles("d")
                    End If
                    c1fgcust.SetData(rowind, 11, dv(ff)("FDept"))

                    c1fgcust.SetData(rowind, 12, dv(ff)("FPayee"))

                    c1fgcust.SetData(rowind, 13, dv(ff)("FItem"))
                    c1fgcust.SetData(rowind, 14, dv(ff)("Fid"))
                    c1fgcust.SetData(rowind, 16, dv(ff)("FCheckOffFlag"))

                    rowind = rowind + 1
                Next
                ' After a date's entries comes its subtotal row. Its debit and credit sums were
                ' reset when the group started, and its balance equals that of the group's last
                ' entry.
                c1fgcust.SetData(rowind, 1, "")
                c1fgcust.SetData(rowind, 2, "")
                c1fgcust.SetData(rowind, 3, "")
                c1fgcust.SetData(rowind, 4, "")
                c1fgcust.SetData(rowind, 6, "")
                c1fgcust.SetData(rowind, 7, "")
                c1fgcust.SetData(rowind, 11, "")
                c1fgcust.SetData(rowind, 12, "")
                c1fgcust.SetData(rowind, 13, "")
                c1fgcust.SetData(rowind, 14, "")
                c1fgcust.SetData(rowind, 15, "")
                c1fgcust.SetData(rowind, 16, "")
                c1fgcust.SetData(rowind, 5, "本日合计")
                c1fgcust.Rows(rowind).Style = c1fgcust.Styles("date3")
                c1fgcust.SetData(rowind, 7, curtotaldirect1)
                c1fgcust.SetData(rowind, 8, curtotaldirect2)
                crng = c1fgcust.GetCellRange(rowind, 10, rowind, 10)
                crng.Style = c1fgcust.Styles("d2")
                If total > 0 Then
                    c1fgcust.SetData(rowind, 9, "借")
                    c1fgcust.SetData(rowind, 10, total)
                ElseIf (total = 0) Then
                    c1fgcust.SetData(rowind, 9, "平")
                    c1fgcust.SetData(rowind, 10, 0)
                Else
                    c1fgcust.SetData(rowind, 9, "贷")
                    c1fgcust.SetData(rowind, 10, 0 - total)
                    crng = c1fgcust.GetCellRange(rowind, 10, rowind, 10)
                    crng.Style = c1fgcust.Styles("d")
                End If
                rowind = rowind + 1
            Next

            ' The period total row uses the debit and credit sums over all groups, including the
            ' opening rows, and the final running balance.
            c1fgcust.SetData(rowind, 1, "")
            c1fgcust.SetData(rowind, 2, "")
            c1fgcust.SetData(rowind, 3, "")
            c1fgcust.SetData(rowind, 4, "")
            c1fgcust.SetData(rowind, 6, "")
            c1fgcust.SetData(rowind, 7, "")
            c1fgcust.SetData(rowind, 11, "")
            c1fgcust.SetData(rowind, 12, "")
            c1fgcust.SetData(rowind, 13, "")
            c1fgcust.SetData(rowind, 14, "")
            c1fgcust.SetData(rowind, 15, "")
            c1fgcust.SetData(rowind, 16, "")
            c1fgcust.SetData(rowind, 5, "合计")
            c1fgcust.Rows(rowind).Style = c1fgcust.Styles("date3")
            c1fgcust.SetData(rowind, 7, curtotal1)
            c1fgcust.SetData(rowind, 8, curtotal2)
            crng = c1fgcust.GetCellRange(rowind, 10, rowind, 10)
            crng.Style = c1fgcust.Styles("d2")
            If total > 0 Then
                c1fgcust.SetData(rowind, 9, "借")
                c1fgcust.SetData(rowind, 10, total)
            ElseIf (total = 0) Then
                c1fgcust.SetData(rowind, 9, "平")
                c1fgcust.SetData(rowind, 10, 0)
            Else
                c1fgcust.SetData(rowind, 9, "贷")
                c1fgcust.SetData(rowind, 10, 0 - total)
                crng = c1fgcust.GetCellRange(rowind, 10, rowind, 10)
                crng.Style = c1fgcust.Styles("d")
            End If

            ' The year-total row is the last row of the grid. It shows the whole-book debit and
            ' credit sums read earlier next to the same final balance.
            rowind = rowind + 1
            crng = c1fgcust.GetCellRange(rowind, 10, rowind, 10)
            crng.Style = c1fgcust.Styles("d2")
            c1fgcust.SetData(rowind, 1, "")
            c1fgcust.SetData(rowind, 2, "")
            c1fgcust.SetData(rowind, 3, "")
            c1fgcust.SetData(rowind, 4, "")
            c1fgcust.SetData(rowind, 6, "")
            c1fgcust.SetData(rowind, 7, "")
            c1fgcust.SetData(rowind, 11, "")
            c1fgcust.SetData(rowind, 12, "")
            c1fgcust.SetData(rowind, 13, "")
            c1fgcust.SetData(rowind, 14, "")
            c1fgcust.SetData(rowind, 15, "")
            c1fgcust.SetData(rowind, 16, "")
            c1fgcust.SetData(rowind, 5, "本年合计")

            c1fgcust.Rows(rowind).Style = c1fgcust.Styles("date3")
            c1fgcust.SetData(rowind, 7, curtotaltemp)
            c1fgcust.SetData(rowind, 8, curtotaltemp2)
            If total > 0 Then
                c1fgcust.SetData(rowind, 9, "借")
                c1fgcust.SetData(rowind, 10, total)
            ElseIf (total = 0) Then
                c1fgcust.SetData(rowind, 9, "平")
                c1fgcust.SetData(rowind, 10, 0)
            Else
                c1fgcust.SetData(rowind, 9, "贷")
                c1fgcust.SetData(rowind, 10, 0 - total)
                crng = c1fgcust.GetCellRange(rowind, 10, rowind, 10)
                crng.Style = c1fgcust.Styles("d")
            End If


            ' Numbers column 0 from 1 upward over every data row, including the total rows.
            For i = 1 To c1fgcust.Rows.Count - 1

                c1fgcust.SetData(i, 0, i)
            Next

        Catch ex As Exception
            ' On any error the grid keeps whatever was written before the error; the message is
            ' shown and the method ends, with Finally still disposing the connection.
            If conn.State = ConnectionState.Open Then conn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "现金日记账")
            Exit Sub
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Turns itself off before loading, so the load runs once per enable rather than on every tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        initdata2()
    End Sub


    ''' <summary>
    ''' Buttons are told apart by their Tag text, so a tag must match one of these strings exactly
    ''' to have an effect.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim msg As String
        msg = e.Button.Tag
        If msg = "选择" Then
            ' The selection dialog starts from the current selection. Only OK replaces strsel and
            ' reloads; cancelling keeps the grid as it is.
            Dim frm As New FRMjksel(strsel)
            If frm.ShowDialog() = DialogResult.OK Then
                strsel = frm.strreturn
                initdata2()
            End If
        ElseIf (msg = "刷新") Then
            initdata2()
        ElseIf (msg = "引出") Then


            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.Filter = "EXCEL文件(*.xls)|*.xls"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim strurl As String
                strurl = SaveFileDialog1.FileName
                If strurl <> "" Then
                    ' The existing file is deleted first, so SaveExcel writes a new workbook
                    ' instead of working on an older file.
                    If File.Exists(strurl) = True Then
                        File.Delete(strurl)
                    End If
                    Application.DoEvents()
                    ' Only visible columns and the fixed header and row-number cells are written,
                    ' which leaves out the hidden check-off column.
                    c1fgcust.SaveExcel(strurl, "sheet1", C1.Win.C1FlexGrid.FileFlags.VisibleOnly Or C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
                    PrintProcess2(strurl, c1fgcust)
                End If
            End If

        ElseIf (msg = "打印") Then
            ' Print, preview and saving column widths all use layout 10, the same id the load
            ' handler reads widths from.
            Dim frmrp As New Frmmainbillprintp(10, c1fgcust, "借款统计", 0, False, "")
            frmrp.ShowDialog()
        ElseIf (msg = "预览") Then
            Dim frmrp As New FRMGRID(10, c1fgcust, "借款统计", 0, True, "")
            frmrp.ShowDialog()

        ElseIf (msg = "保存默认打印列宽") Then

            savemrdykd(10, c1fgcust)

        ElseIf (msg = "关闭") Then
            Me.Close()

        End If
    End Sub
End Class
