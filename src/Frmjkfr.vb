' Shows a ledger grid for one account book and one party, driven by a comma-separated selection
' string with five fields: book id, mode flag, start, end and party. The string comes from the
' constructor or from the FRMjkfrsel dialog. Load styles the grid and reads its column widths.
' initdata2 works out the date range and queries the entries, the opening balance and the totals.
' It then writes detail rows with a running balance, a subtotal row per date, a period total row
' and a year total row. Timer1 runs the first load once, and toolbar buttons reselect, refresh,
' export, print, preview or close.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.text.RegularExpressions
Imports C1.Win.C1FlexGrid
Imports System.IO


Public Class Frmjkfr

    ''' <summary>
    ''' Only stores the selection string; the grid stays empty until Timer1 fires and calls
    ''' initdata2.
    ''' </summary>
    Public Sub New(ByVal parstrsel As String)
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

        strsel = parstrsel


    End Sub

    ''' <summary>
    ''' Report range set by initdata2 and inlined as #...# date literals in its queries.
    ''' </summary>
    Dim datebegin, dateend As Date

    ''' <summary>
    ''' Account book id parsed from the first selection field; also passed to the print and preview
    ''' forms.
    ''' </summary>
    Dim intzh As Integer

    ''' <summary>
    ''' Comma-separated selection: book id, mode flag (0 means fields 3 and 4 are month numbers,
    ''' otherwise they are dates), start, end, party.
    ''' </summary>
    Dim strsel As String = ""

    Private Sub FrmYHZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '关键，为行设置一个合适的高度：    
        Dim fr As Row = c1fgcust.Rows(0)
        ' Header row 0 is made twice as tall as its default.
        fr.HeightDisplay = fr.HeightDisplay * 2

        '这个缺省是不显示Grid的线条的，所以加上，显示体面些    
        c1fgcust.Styles.Normal.Border.Color = Color.Black

        ' Row styles used by initdata2: "date" for unaudited entries, "date2" for audited ones,
        ' "date3" for total rows, "d" for red credit balances and "d2" to reset a balance cell to
        ' black.
        Dim cs As CellStyle = c1fgcust.Styles.Add("date")
        cs.BackColor = Color.White
        cs.Border.Color = Color.Black

        Dim cs2 As CellStyle = c1fgcust.Styles.Add("date2")
        cs2.BackColor = Color.FromArgb(CInt(CType(255, Byte)), CInt(CType(230, Byte)), CInt(CType(230, Byte)))
        cs2.ForeColor = Color.Blue
        cs2.Border.Color = Color.Black
        c1fgcust.Styles.Add("date3")
        c1fgcust.Styles("date3").Border.Color = Color.Black
        c1fgcust.Styles.Add("d")
        c1fgcust.Styles("d").ForeColor = Color.Red

        ' Column 16 stores FCheckOffFlag for each entry row and is hidden.
        c1fgcust.Cols.Count = 17
        c1fgcust.Cols(16).Visible = False
        c1fgcust.Styles.Add("d2")
        c1fgcust.Styles("d2").ForeColor = Color.Black
        ' Widths come from print layout 11, the same id used by printing, preview and saving
        ' widths.
        Dim cmd3 As OleDbDataAdapter = New OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = 11 order by frow", strsysdata)
        Dim dtr As DataTable = New DataTable

        cmd3.Fill(dtr)
        If dtr.Rows.Count > 0 Then
            ' Width rows are matched to columns by position in frow order, so the table needs at
            ' least 17 rows once any row exists.
            For i As Integer = 0 To c1fgcust.Cols.Count - 1
                c1fgcust.Cols(i).WidthDisplay = dtr.Rows(i)("fwidth")
            Next

        End If
    End Sub


    Private Sub initdata2()
        Dim strs As String()
        strs = Me.strsel.Split(",")
        Dim cnn As OleDbConnection = New OleDbConnection(strsysdata)
        Dim cmd As OleDbCommand = New OleDbCommand()
        cmd.Connection = cnn
        Dim syeamount As Double = 0

        Dim fregisterdate As Date
        Dim dr As OleDbDataReader
        Dim i, iR, iC As Integer
        Try
            ' The id is kept in a field because the print forms need it after this method returns.
            intzh = strs(0)
            cnn.Open()
            ' Only the year of closeoffdate is used below, as the year of the month-based range.
            cmd.CommandText = "select fid,prebalance,closeoffdate from accountbookinfo where fid =" & intzh
            dr = cmd.ExecuteReader
            If dr.Read Then
                fregisterdate = dr(2)
            End If
            dr.Close()
            ' Mode 0 turns the two month numbers into dates, optionally shifted by the period-end
            ' day in sysparam Period2.
            If strs(1) = 0 Then
                Dim speryear As Short = 0
                cmd.CommandText = "select fvalue from sysparam where fname ='Period2'"
                dr = cmd.ExecuteReader
                If dr.Read Then
                    speryear = dr(0)
                End If
                dr.Close()
                ' Calendar months: start 3, end 5 gives the first of month 3 through the day
                ' before the first of month 6.
                If speryear = 0 Then
                    datebegin = CDate(fregisterdate.Year & "-" & strs(2) & "-01")
                    ' December is special-cased because month 13 can't be built.
                    If strs(3) = 12 Then
                        dateend = CDate(fregisterdate.Year & "-" & strs(3) & "-31")
                    Else
                        fregisterdate = fregisterdate.Year & "-" & strs(3) + 1 & "-01"
                        dateend = fregisterdate.AddDays(-1)
                    End If
                Else

                    ' With Period2 = 25, months 3 to 5 give the 26th of month 2 through the 25th
                    ' of month 5; Math.Min clips a large Period2 to the month's length.
                    If strs(2) = 1 Then
                        ' A period starting in month 1 begins the day after day Period2 of the
                        ' previous December.
                        datebegin = New Date(fregisterdate.Year - 1, 12, Math.Min(speryear, 31)).AddDays(1)
                    Else
                        datebegin = New Date(fregisterdate.Year, strs(2) - 1, Math.Min(speryear, Date.DaysInMonth(fregisterdate.Year, strs(2) - 1))).AddDays(1)
                    End If
                    dateend = New Date(fregisterdate.Year, strs(3), Math.Min(speryear, Date.DaysInMonth(fregisterdate.Year, strs(3))))
                End If


            Else
                ' Non-zero mode: the third and fourth fields are converted to dates as they stand.
                datebegin = strs(2)
                dateend = strs(3)

            End If
            Dim dats As DataTable
            Dim dateq As Date
            Dim cmd4 As OleDbDataAdapter

            Dim ds As DataTable
            Dim strsql2 As String
            Dim ss As Short
            Dim maxtotal, total As Double
            Dim crange As CellRange
            ' OleDb parameters are positional, and this one party parameter stays on cmd for every
            ' later query, so each query text must keep exactly one ? and it must stand for the
            ' party.
            strsql2 = "FAccountBookID =" & intzh & " and fjkr = ?"
            cmd.Parameters.AddWithValue("?", strs(4))
            ' The last day of the year before datebegin's year; used as the date of the opening
            ' row.
            dateq = CDate(datebegin.Year & "-01-01").AddDays(-1)
            dats = New DataTable
            cmd4 = New OleDbDataAdapter
            ' Ledger entries in range for this book and party, ordered by date and then id, so
            ' detail rows appear in that order within each date.
            cmd.CommandText = "SELECT BookOfAccount.FDate, BookOfAccount.FVoucherID, " & _
                              "BookOfAccount.FSettleStyle, BookOfAccount.FChequeID, " & _
                              "BookOfAccount.FSummary,BookOfAccount.fjkr as FOppCo, BookOfAccount.FMoney, " & _
                              "BookOfAccount.FExchangeRate, BookOfAccount.FMoneyDirect, " & _
                              "BookOfAccount.FDept, BookOfAccount.FPayee, BookOfAccount.FItem, " & _
                              "BookOfAccount.FID, BookOfAccount.FAudited,FCheckOffFlag " & _
                              "FROM BookOfAccount where " & _
                              " fbooktype =0 and FJK =1 and fdate >=#" & Me.datebegin & _
                              "# and fdate <=#" & Me.dateend & "# and " & _
                              strsql2 & " order by fdate,fid"
            cmd4.SelectCommand = cmd
            cmd4.Fill(dats)


            ' Appends to dats a synthetic opening row from xin_user when the party's fstatus is
            ' set and non-zero; FMoneyDirect 0 makes the loop treat it as a debit.
            cmd.CommandText = "SELECT '" & dateq & "' as  FDate, '' as FVoucherID, " & _
                              "''  as FSettleStyle, '' as FChequeID, " & _
                              "'期初数' as  FSummary,fmc as FOppCo, fstatus as FMoney, " & _
                              " 0 as FExchangeRate,0 as FMoneyDirect, " & _
                              "'' as FDept, '' as FPayee, '' as FItem, " & _
                              "0 as FID, 0 as FAudited,0 as FCheckOffFlag " & _
                              "FROM xin_user where (not fstatus is null) and " & _
                              " fstatus <> 0  and fmc = ?"

            cmd4.SelectCommand = cmd
            cmd4.Fill(dats)

            ' ds collects the dates that get a group: the opening date if an opening row exists,
            ' then each distinct entry date.
            cmd.CommandText = "select distinct '" & dateq & "' as  fdate " & _
                               "FROM xin_user where (not fstatus is null) and " & _
                               " fstatus <> 0  and fmc = ?"
            ds = New DataTable
            cmd4.SelectCommand = cmd
            cmd4.Fill(ds)
            ss = 0
            cmd.CommandText = "select distinct fdate from bookofaccount where fbooktype =0 and FJK =1 and  " & _
                                  " fdate >=#" & Me.datebegin & _
                                  "# and fdate <=#" & Me.dateend & _
                                  "#  and  " & strsql2 & " order by fdate"
            cmd4.SelectCommand = cmd
            cmd4.Fill(ds)
            ' One header row, one opening row, one row per entry, one subtotal per date, plus the
            ' period and year totals; 2 dates and 5 entries give 11 rows.
            ss = ds.Rows.Count + dats.Rows.Count + 4
            Me.c1fgcust.Rows.Count = ss

            ' Starting balance is the sum of every matching entry before datebegin, with no lower
            ' date bound.
            cmd.CommandText = "select sum(fmoney) from bookofaccount where " & _
                               "fbooktype =0 and FJK =1 and  faccountbookid=" & Me.intzh & _
                               " and fdate < #" & datebegin & "# "
            With cmd
                .CommandText = .CommandText & " and fjkr = ?"
                dr = cmd.ExecuteReader
                dr.Read()
                If Not IsDBNull(dr(0)) Then syeamount += dr(0)
                dr.Close()
            End With

            maxtotal = 0
            total = 0

            ' Credit total (FMoneyDirect 1) is negated to a positive figure and has no date
            ' condition, so it covers every date in the book for this party.
            cmd.CommandText = "select 0 - sum(fmoney) from bookofaccount where " & _
                               "FMoneyDirect =1 and fbooktype =0 and FJK =1  and  faccountbookid=" & Me.intzh & " and fjkr = ?"
            dr = cmd.ExecuteReader
            dr.Read()
            If Not IsDBNull(dr(0)) Then total = dr(0)
            dr.Close()

            ' Debit total (FMoneyDirect 0) likewise has no date condition.
            cmd.CommandText = "select sum(fmoney) from bookofaccount where " & _
                               "FMoneyDirect =0 and fbooktype =0 and FJK =1 and  faccountbookid=" & Me.intzh & " and fjkr = ?"
            dr = cmd.ExecuteReader
            dr.Read()
            If Not IsDBNull(dr(0)) Then maxtotal = dr(0)
            dr.Close()
            cnn.Close()
            '设置格式

            i = 1
            ' Row 1 is the opening balance row; its text cells are cleared because rows from an
            ' earlier load stay in the grid.
            crange = Me.c1fgcust.GetCellRange(i, 10, i, 10)
            crange.Style = Me.c1fgcust.Styles("d2")
            Me.c1fgcust.SetData(i, 1, "")
            Me.c1fgcust.SetData(i, 2, "")
            Me.c1fgcust.SetData(i, 3, "")
            Me.c1fgcust.SetData(i, 4, "")

            Me.c1fgcust.SetData(i, 6, "")
            Me.c1fgcust.SetData(i, 7, "")
            Me.c1fgcust.SetData(i, 11, "")
            Me.c1fgcust.SetData(i, 12, "")
            Me.c1fgcust.SetData(i, 13, "")
            Me.c1fgcust.SetData(i, 14, "")
            Me.c1fgcust.SetData(i, 15, "")
            Me.c1fgcust.SetData(i, 16, "")
            Me.c1fgcust.SetData(1, 5, "期初余额")
            ' Balance sign picks the direction: positive shows 借, zero shows 平, negative shows 贷
            ' with the absolute value in red. Each balance cell below uses the same rule.
            If syeamount > 0 Then
                Me.c1fgcust.SetData(1, 9, "借")
                Me.c1fgcust.SetData(1, 10, syeamount)
            ElseIf syeamount = 0 Then
                Me.c1fgcust.SetData(1, 9, "平")
                Me.c1fgcust.SetData(1, 10, 0)
            Else
                Me.c1fgcust.SetData(1, 9, "贷")
                Me.c1fgcust.SetData(1, 10, syeamount * -1)
                crange = Me.c1fgcust.GetCellRange(1, 10, 1, 10)
                crange.Style = Me.c1fgcust.Styles("d")

            End If
            Dim dv As DataView = dats.DefaultView
            Dim totaldday, totalcday, total1, total2 As Double

            totaldday = 0
            totalcday = 0
            total1 = 0
            total2 = 0
            i = 2
            For iR = 0 To ds.Rows.Count - 1
                ' Narrows dats to the rows whose fdate equals this group's date, compared through
                ' the date's string form.
                dv.RowFilter = "fdate='" & ds.Rows(iR)("fdate") & "'"
                total1 = 0
                total2 = 0
                For iC = 0 To dv.Count - 1

                    Me.c1fgcust.SetData(i, 1, ds.Rows(iR)("fdate"))
                    Me.c1fgcust.SetData(i, 2, dv.Item(iC)("FVoucherID"))
                    Me.c1fgcust.SetData(i, 3, dv.Item(iC)("FSettleStyle"))
                    Me.c1fgcust.SetData(i, 4, dv.Item(iC)("FChequeID"))
                    Me.c1fgcust.SetData(i, 5, dv.Item(iC)("FSummary"))
                    Me.c1fgcust.SetData(i, 6, dv.Item(iC)("FOppCo"))
                    ' The code treats credit FMoney as negative: a credit shows its negation in
                    ' column 8 yet is added unchanged to the running balance.
                    If dv.Item(iC)("FMoneyDirect") = 0 Then
                        Me.c1fgcust.SetData(i, 7, dv.Item(iC)("Fmoney"))
                        Me.c1fgcust.SetData(i, 8, "")
                        total1 += dv.Item(iC)("Fmoney")

                        totaldday += dv.Item(iC)("Fmoney")
                        syeamount += dv.Item(iC)("Fmoney")
                    Else
                        Me.c1fgcust.SetData(i, 8, 0 - dv.Item(iC)("Fmoney"))
                        Me.c1fgcust.SetData(i, 7, "")
                        total2 -= dv.Item(iC)("Fmoney")
                        totalcday -= dv.Item(iC)("Fmoney")
                        syeamount += dv.Item(iC)("Fmoney")
                    End If

                    ' Column 15 keeps the audit flag as 0 or 1 next to the row colouring.
                    If dv.Item(iC)("FAudited") = 0 Then
                        Me.c1fgcust.Rows(i).Style = Me.c1fgcust.Styles("date")
                        Me.c1fgcust.SetData(i, 15, 0)
                    Else
                        Me.c1fgcust.Rows(i).Style = Me.c1fgcust.Styles("date2")
                        Me.c1fgcust.SetData(i, 15, 1)
                    End If
                    ' The balance cell is reset to black first, because a reused row may still
                    ' carry red from an earlier load.
                    crange = Me.c1fgcust.GetCellRange(i, 10, i, 10)
                    crange.Style = Me.c1fgcust.Styles("d2")
                    If syeamount > 0 Then
                        Me.c1fgcust.SetData(i, 9, "借")
                        Me.c1fgcust.SetData(i, 10, syeamount)
                    ElseIf syeamount = 0 Then
                        Me.c1fgcust.SetData(i, 9, "平")
                        Me.c1fgcust.SetData(i, 10, 0)
                    Else
                        Me.c1fgcust.SetData(i, 9, "贷")
                        Me.c1fgcust.SetData(i, 10, syeamount * -1)
                        crange = Me.c1fgcust.GetCellRange(i, 10, i, 10)
                        crange.Style = Me.c1fgcust.Styles("d")

                    End If

                    Me.c1fgcust.SetData(i, 11, dv.Item(iC)("FDept"))
                    Me.c1fgcust.SetData(i, 12, dv.Item(iC)("FPayee"))
                    Me.c1fgcust.SetData(i, 13, dv.Item(iC)("FItem"))

                    Me.c1fgcust.SetData(i, 14, dv.Item(iC)("Fid"))
                    Me.c1fgcust.SetData(i, 16, dv.Item(iC)("FCheckOffFlag"))
                    i += 1
                Next
                ' Subtotal row for the date just written; total1 and total2 were reset at the
                ' start of the group.
                Me.c1fgcust.SetData(i, 1, "")
                Me.c1fgcust.SetData(i, 2, "")
                Me.c1fgcust.SetData(i, 3, "")
                Me.c1fgcust.SetData(i, 4, "")

                Me.c1fgcust.SetData(i, 6, "")
                Me.c1fgcust.SetData(i, 7, "")
                Me.c1fgcust.SetData(i, 11, "")
                Me.c1fgcust.SetData(i, 12, "")
                Me.c1fgcust.SetData(i, 13, "")
                Me.c1fgcust.SetData(i, 14, "")
                Me.c1fgcust.SetData(i, 15, "")
                Me.c1fgcust.SetData(i, 16, "")
                Me.c1fgcust.SetData(i, 5, "本日合计")
                Me.c1fgcust.Rows(i).Style = Me.c1fgcust.Styles("date3")
                Me.c1fgcust.SetData(i, 7, total1)
                Me.c1fgcust.SetData(i, 8, total2)
                crange = Me.c1fgcust.GetCellRange(i, 10, i, 10)
                crange.Style = Me.c1fgcust.Styles("d2")
                If syeamount > 0 Then
                    Me.c1fgcust.SetData(i, 9, "借")
                    Me.c1fgcust.SetData(i, 10, syeamount)
                ElseIf syeamount = 0 Then
                    Me.c1fgcust.SetData(i, 9, "平")
                    Me.c1fgcust.SetData(i, 10, 0)
                Else
                    Me.c1fgcust.SetData(i, 9, "贷")
                    Me.c1fgcust.SetData(i, 10, syeamount * -1)
                    crange = Me.c1fgcust.GetCellRange(i, 10, i, 10)
                    crange.Style = Me.c1fgcust.Styles("d")

                End If

                i += 1
            Next

            ' Period total row; its balance equals the balance after the last entry.
            Me.c1fgcust.SetData(i, 1, "")
            Me.c1fgcust.SetData(i, 2, "")
            Me.c1fgcust.SetData(i, 3, "")
            Me.c1fgcust.SetData(i, 4, "")

            Me.c1fgcust.SetData(i, 6, "")
            Me.c1fgcust.SetData(i, 7, "")
            Me.c1fgcust.SetData(i, 11, "")
            Me.c1fgcust.SetData(i, 12, "")
            Me.c1fgcust.SetData(i, 13, "")
            Me.c1fgcust.SetData(i, 14, "")
            Me.c1fgcust.SetData(i, 15, "")
            Me.c1fgcust.SetData(i, 16, "")
            Me.c1fgcust.SetData(i, 5, "合计")
            Me.c1fgcust.Rows(i).Style = Me.c1fgcust.Styles("date3")
            Me.c1fgcust.SetData(i, 7, totaldday)
            Me.c1fgcust.SetData(i, 8, totalcday)
            crange = Me.c1fgcust.GetCellRange(i, 10, i, 10)
            crange.Style = Me.c1fgcust.Styles("d2")
            If syeamount > 0 Then
                Me.c1fgcust.SetData(i, 9, "借")
                Me.c1fgcust.SetData(i, 10, syeamount)
            ElseIf syeamount = 0 Then
                Me.c1fgcust.SetData(i, 9, "平")
                Me.c1fgcust.SetData(i, 10, 0)
            Else
                Me.c1fgcust.SetData(i, 9, "贷")
                Me.c1fgcust.SetData(i, 10, syeamount * -1)
                crange = Me.c1fgcust.GetCellRange(i, 10, i, 10)
                crange.Style = Me.c1fgcust.Styles("d")

            End If
            i += 1

            ' Year total row shows maxtotal and total from the undated sum queries.
            Me.c1fgcust.SetData(i, 1, "")
            Me.c1fgcust.SetData(i, 2, "")
            Me.c1fgcust.SetData(i, 3, "")
            Me.c1fgcust.SetData(i, 4, "")

            Me.c1fgcust.SetData(i, 6, "")
            Me.c1fgcust.SetData(i, 7, "")
            Me.c1fgcust.SetData(i, 11, "")
            Me.c1fgcust.SetData(i, 12, "")
            Me.c1fgcust.SetData(i, 13, "")
            Me.c1fgcust.SetData(i, 14, "")
            Me.c1fgcust.SetData(i, 15, "")
            Me.c1fgcust.SetData(i, 16, "")
            Me.c1fgcust.SetData(i, 5, "本年合计")
            Me.c1fgcust.Rows(i).Style = Me.c1fgcust.Styles("date3")
            Me.c1fgcust.SetData(i, 7, maxtotal)
            Me.c1fgcust.SetData(i, 8, total)
            crange = Me.c1fgcust.GetCellRange(i, 10, i, 10)
            crange.Style = Me.c1fgcust.Styles("d2")
            If syeamount > 0 Then
                Me.c1fgcust.SetData(i, 9, "借")
                Me.c1fgcust.SetData(i, 10, syeamount)
            ElseIf syeamount = 0 Then
                Me.c1fgcust.SetData(i, 9, "平")
                Me.c1fgcust.SetData(i, 10, 0)
            Else
                Me.c1fgcust.SetData(i, 9, "贷")
                Me.c1fgcust.SetData(i, 10, syeamount * -1)
                crange = Me.c1fgcust.GetCellRange(i, 10, i, 10)
                crange.Style = Me.c1fgcust.Styles("d")

            End If
            ' Column 0 gets row numbers 1 up to the last row.
            For iR = 1 To Me.c1fgcust.Rows.Count - 1
                Me.c1fgcust.SetData(iR, 0, iR)
            Next

        Catch ex As Exception
            ' On any failure the user gets a message and the grid keeps whatever rows were already
            ' written.
            If cnn.State = ConnectionState.Open Then cnn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "现金日记账")
            Exit Sub
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
            cnn.Dispose()
        End Try
    End Sub
    

    ''' <summary>
    ''' One-shot timer: it disables itself before loading so the load runs once, after the form has
    ''' appeared.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Timer1.Enabled = False
        Me.initdata2()
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are told apart by their Tag text, not by their position.
        Dim strtemp As String = e.Button.Tag
        Select Case strtemp
            Case "选择"
                ' The dialog opens with the current selection; only OK replaces strsel and
                ' reloads.
                Dim ffrmsel As New FRMjkfrsel(Me.strsel)
                If ffrmsel.ShowDialog() = DialogResult.OK Then
                    Me.strsel = ffrmsel.strreturn

                    Me.initdata2()

                End If
            Case "刷新"
                Me.initdata2()
            Case "引出"
                Dim sfile As SaveFileDialog = New SaveFileDialog()

                sfile.OverwritePrompt = True

                sfile.Filter = "EXCEL文件(*.xls)|*.xls"

                If sfile.ShowDialog() = DialogResult.OK Then


                    Dim filename As String = sfile.FileName

                    If filename <> "" Then

                        ' Any existing file is deleted before SaveExcel writes the new one.
                        If System.IO.File.Exists(filename) Then

                            System.IO.File.Delete(filename)

                        End If

                        ' Lets the closed dialog repaint before the export starts.
                        Application.DoEvents()

                        ' Exports the fixed header and row-number cells with the data and leaves
                        ' out hidden column 16.
                        Me.c1fgcust.SaveExcel(filename, "sheet1", FileFlags.IncludeFixedCells + FileFlags.VisibleOnly)
                        PrintProcess2(filename, Me.c1fgcust)
                    End If

                End If
            Case "打印"
                ' Printing and preview both use layout 11; the False and True arguments are the
                ' only difference in what is passed.
                Dim ffpt As New Frmmainbillprintp(11, Me.c1fgcust, "借款统计", Me.intzh, False, "")
                ffpt.ShowDialog()

            Case "预览"
                Dim ffpt As New FRMGRID(11, Me.c1fgcust, "借款统计", Me.intzh, True, "")
                ffpt.ShowDialog()
            Case "保存默认打印列宽"
                ' Saves the current widths under layout 11, the id that Load reads widths from.
                savemrdykd(11, Me.c1fgcust)

            Case "关闭"
                Me.Close()


        End Select
    End Sub
End Class
