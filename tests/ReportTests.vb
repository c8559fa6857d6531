Imports C1.Win.C1FlexGrid

''' <summary>
''' The report jobs: daily and monthly fund reports, project / department / counterparty reports with their
''' drill-down, and month-end close and reopen. The set holds Cash (cash, 人民币, from November),
''' ICBC (bank, 人民币) and BOA, Citi (bank, USD), with entries in November and December 2026; the business date is
''' 2026-12-14.
''' </summary>
Public Class ReportTests
    Private Shared Sub Seed()
        NewSet()
        ' The business date the reports and selections start from.
        FENRELOR.main.nowdate = #12/14/2026#
        ' USD is currency 2 at rate 7. The reports below still sum the USD books' amounts as
        ' entered.
        Query("insert into CurrencyType(FID,CurrencyName,CurrencySymbol,ExchangeRate) values(2,'USD','$',7)")
        ' Each entry gives name, type (0 cash, 1 bank), currency, opening and opening date.
        ' Inserted in this order, the books take fids 1 to 4, which the entries name. The opening
        ' fills both book and bank balances, and CloseOffDate equals CreateDate.
        For Each a In {"Cash,0,1,1000,2026-11-01", "ICBC,1,1,5000,2026-12-01", "BOA,1,2,2000,2026-12-01", "Citi,1,2,3000,2026-12-01"}
            Dim p = a.Split(","c)
            Query(String.Format("insert into AccountBookInfo(BookName,BookType,FCurrency,PreBalance,BankPreBalance,CreateDate,CloseOffDate,UsedFlag)" &
                                " values('{0}',{1},{2},{3},{3},'{4} 00:00:00','{4} 00:00:00',-1)", p))
        Next
        ' book, date, amount (payments negative), department, counterparty, item
        For Each e In {"1,2026-11-10,500,Sales,ACME,P1", "1,2026-11-20,-200,Admin,Globex,P2", "1,2026-12-14,300,Sales,ACME,P1",
                       "1,2026-12-14,-50,Admin,Globex,P2", "3,2026-12-14,100,Sales,ACME,P1", "4,2026-12-14,-30,Admin,Globex,P2",
                       "2,2026-12-05,1000,Sales,ACME,P1", "2,2026-12-14,-400,Admin,Globex,P2", "2,2026-12-14,250,Sales,Globex,P1"}
            Dim p = e.Split(","c)
            ' Direction is 1 for payments and 0 for receipts. Book 1 (Cash) gets FBookType 0 and
            ' the others 1, and every entry starts unaudited.
            Query(String.Format("insert into BookOfAccount(FAccountBookID,FDate,FMoneyDirect,FMoney,FBookType,FDept,FOppCo,FItem,FAudited)" &
                                " values({0},'{1} 00:00:00',{2},{3},{4},'{5}','{6}','{7}',0)", p(0), p(1), If(CDbl(p(2)) < 0, 1, 0), p(2), If(p(0) = "1", 0, 1), p(3), p(4), p(5)))
        Next
    End Sub

    ''' <summary>The form as built, its load timer stopped: the test runs the load itself, and no timer ticks later
    ''' against another test's set.</summary>
    Private Shared Function Quiet(Of T As Form)(ByVal f As T) As T
        ' Controls declared WithEvents appear as properties in VB, so Timer1 is found as a
        ' property. A form without one is returned unchanged.
        Dim p = f.GetType().GetProperty("Timer1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        If p IsNot Nothing Then CType(p.GetValue(f), Timer).Enabled = False
        Return f
    End Function

    ''' <summary>Runs the load a shown form's Timer1 would run, unless it already ran.</summary>
    Private Shared Sub Tick(ByVal f As Form)
        ' Only forms whose Timer1 is still enabled, those not passed through Quiet, run the load
        ' here.
        If Ctl(Of Timer)(f, "Timer1").Enabled Then Invoke(f, "Timer1_Tick", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>Grid rows 1.. as "col|col|…" of the displayed texts.</summary>
    Private Shared Function Lines(ByVal f As Form, ByVal grid As String, ParamArray cols() As Integer) As String()
        Dim g = Ctl(Of C1FlexGrid)(f, grid)
        ' Row 0 is the fixed header and is skipped. Cells are the grid's displayed texts.
        Return Enumerable.Range(1, g.Rows.Count - 1).Select(Function(r) String.Join("|", cols.Select(Function(c) g.GetDataDisplay(r, c)))).ToArray()
    End Function

    <Fact>
    Public Sub DailyReportGivesEachAccountsBalancesWithCashAndBankSubtotalsAndReselects()
        Seed()
        Dim sel As New FRMrbsel("")
        Dialogs(Sub() Click(sel, "FRMrbsel_Load"))
        Ctl(Of ComboBox)(sel, "combolx").SelectedItem = "人民币"
        Click(sel, "Button1_Click")
        ' strreturn carries the dialog's choice into the report form.
        Dim f = Quiet(New FRMzjrbb(sel.strreturn))
        Click(f, "FRMZYDZ_Load")
        ' initdatagx builds the report, and it shows no message.
        Assert.Empty(Dialogs(Sub() Invoke(f, "initdatagx")))
        ' Cash is 1000 + 500 − 200 = 1,300 before the day, then +300 −50 gives 1,550. ICBC is 5000
        ' + 1000 = 6,000, then +250 −400 gives 5,850. BOA and Citi are USD and left out.
        Assert.Equal({"Cash|1,300.00|300.00|50.00|1,550.00", "现金合计|1,300.00|300.00|50.00|1,550.00", "ICBC|6,000.00|250.00|400.00|5,850.00",
                      "银行合计|6,000.00|250.00|400.00|5,850.00", "合计|7,300.00|550.00|450.00|7,400.00"}, Lines(f, "c1fgysk", 0, 4, 5, 6, 7))
        ' 选择 shows the current date and currency; another date rebuilds the report.
        Dim shown = ""
        Modal(Sub() PressTag(f, "选择"), Fill(Of FRMrbsel)(Sub(d)
                                                     shown = Ctl(Of ComboBox)(d, "combolx").Text & " " & Format(Ctl(Of DateTimePicker)(d, "daterq").Value, "yyyy-MM-dd")
                                                     ' On 5 December ICBC opens at 5,000 and takes that
                                                     ' day's 1,000 receipt, giving 6,000.
                                                     Ctl(Of DateTimePicker)(d, "daterq").Value = #12/5/2026#
                                                     Click(d, "Button1_Click")
                                                 End Sub))
        Assert.Equal("人民币 2026-12-14", shown)
        Assert.Equal("ICBC|5,000.00|1,000.00|0.00|6,000.00", Lines(f, "c1fgysk", 0, 4, 5, 6, 7)(2))
    End Sub

    <Fact>
    Public Sub MonthlyReportSumsThePeriodFromItsFirstToItsLastDayAndReselects()
        Seed()
        ' Cash +7 on 30 Nov, ICBC +10 on 31 Dec and +99 on 1 Jan 2027. The last day of each month
        ' counts; the next month's first day does not.
        Query("insert into BookOfAccount(FAccountBookID,FDate,FMoneyDirect,FMoney,FBookType,FItem) values(1,'2026-11-30 00:00:00',0,7,0,''), (2,'2026-12-31 00:00:00',0,10,1,''), (2,'2027-01-01 00:00:00',0,99,1,'')")
        Dim sel As New FRMybsel("")
        Dialogs(Sub() Click(sel, "FRMADDDEPT_Load"))
        ' Index 11 is December.
        Ctl(Of ComboBox)(sel, "comboperiod").SelectedIndex = 11
        Ctl(Of ComboBox)(sel, "combolx").SelectedItem = "人民币"
        Click(sel, "Button1_Click")
        Dim f = Quiet(New FRMzjYbb(sel.strreturn))
        Click(f, "FRMZYDZ_Load")
        Assert.Empty(Dialogs(Sub() Invoke(f, "initdatagx")))
        ' Cash opens December at 1000 + 500 − 200 + 7 = 1,307 and closes at 1,557. ICBC opens 1
        ' Dec at 5,000 with receipts 1000 + 250 + 10 = 1,260, and January's 99 is excluded.
        Assert.Equal({"Cash|1,307.00|300.00|50.00|1,557.00", "现金合计|1,307.00|300.00|50.00|1,557.00", "ICBC|5,000.00|1,260.00|400.00|5,860.00",
                      "银行合计|5,000.00|1,260.00|400.00|5,860.00", "合计|6,307.00|1,560.00|450.00|7,417.00"}, Lines(f, "c1fgysk", 0, 1, 2, 3, 4))
        Modal(Sub() PressTag(f, "选择"), Fill(Of FRMybsel)(Sub(d)
                                                     ' November: Cash opens at 1,000, receives 500 + 7 =
                                                     ' 507, pays 200 and ends at 1,307.
                                                     Ctl(Of ComboBox)(d, "comboperiod").SelectedIndex = 10
                                                     Click(d, "Button1_Click")
                                                 End Sub))
        Assert.Equal("Cash|1,000.00|507.00|200.00|1,307.00", Lines(f, "c1fgysk", 0, 1, 2, 3, 4)(0))
    End Sub

    <Fact>
    Public Sub DailyAndMonthlyReportsSubtotalACurrencyWithOnlyBankAccountsAsBank()
        Seed()
        ' There is no USD cash account, so the cash subtotal is blank and the bank subtotal equals
        ' the total: BOA 2,000 + 100 and Citi 3,000 − 30.
        Dim expected = {"现金合计||||", "BOA|2,000.00|100.00|0.00|2,100.00", "Citi|3,000.00|0.00|30.00|2,970.00",
                        "银行合计|5,000.00|100.00|30.00|5,070.00", "合计|5,000.00|100.00|30.00|5,070.00"}
        ' Date and currency 2 are passed directly. Every USD entry falls on the 14th, so the day
        ' and the month give the same figures.
        Dim d = Quiet(New FRMzjrbb("2026-12-14,2"))
        Click(d, "FRMZYDZ_Load")
        Assert.Empty(Dialogs(Sub() Invoke(d, "initdatagx")))
        Assert.Equal(expected, Lines(d, "c1fgysk", 0, 4, 5, 6, 7))
        Dim m = Quiet(New FRMzjYbb("12,2"))
        Click(m, "FRMZYDZ_Load")
        Assert.Empty(Dialogs(Sub() Invoke(m, "initdatagx")))
        Assert.Equal(expected, Lines(m, "c1fgysk", 0, 1, 2, 3, 4))
    End Sub

    <Fact>
    Public Sub ItemDepartmentAndCounterpartyReportsForAllAccountsDrillDownToTheJournal()
        Seed()
        Dim sel = Quiet(New FRMxmbbsel(""))
        Click(sel, "FRMADDDEPT_Load")
        Dialogs(Sub() Invoke(sel, "initdata"))
        Ctl(Of ComboBox)(sel, "comboperiod").SelectedIndex = 10
        Ctl(Of ComboBox)(sel, "comboperiod2").SelectedIndex = 11
        Click(sel, "Button1_Click")
        ' The selection is tab-separated, and periods 11 to 12 come from indexes 10 and 11.
        Assert.Equal("0,0,11,12,,,,3".Replace(",", vbTab), sel.strreturn)
        ' A department with a comma comes back in its own field when the selection is reopened.
        Dim again As FRMxmbbsel = Nothing
        Dialogs(Sub() again = Open(New FRMxmbbsel("")))
        Ctl(Of ComboBox)(again, "combobm").Text = "A,B"
        Click(again, "Button1_Click")
        ' Fields are tab-delimited, so A,B comes back whole and the counterparty field stays
        ' empty.
        Assert.Empty(Dialogs(Sub() again = Open(New FRMxmbbsel(again.strreturn))))
        Assert.Equal({"A,B", ""}, {Ctl(Of ComboBox)(again, "combobm").Text, Ctl(Of ComboBox)(again, "combodw").Text})
        again.Close()
        ' Settlement day 31: November (30 days) closes on its last day, so months 11..12 still run 1 Nov to 31 Dec.
        Query("update sysparam set fvalue='31' where fname='Period2'")
        ' Report codes 15, 16 and 17 come from the first two characters. Over Nov–Dec, P1 takes
        ' 500+300+100+1000+250 = 2,150 and P2 pays 200+50+30+400 = 680. ACME takes 1,900, and
        ' Globex takes 250 against 680 for a net −430.
        For Each want In {"15|P1|2,150.00||借|2,150.00|P2||680.00|贷|-680.00", "16|Admin||680.00|贷|-680.00|Sales|2,150.00||借|2,150.00",
                          "17|ACME|1,900.00||借|1,900.00|Globex|250.00|680.00|贷|-430.00"}
            Dim r = Quiet(New FrmXMBB(sel.strreturn, CShort(want.Substring(0, 2))))
            Click(r, "FrmXMBB_Load")
            Assert.Empty(Dialogs(Sub() Invoke(r, "initdata2")))
            Dim rows = Lines(r, "c1fgcust", 1, 2, 3, 4, 5)
            Assert.Equal(want, want.Substring(0, 2) & "|" & rows(0) & "|" & rows(1))
            ' Every report totals 2,150 debit and 680 credit, 1,470 net.
            Assert.Equal("合计|2,150.00|680.00|借|1,470.00", rows(2))
        Next
        ' Sets the closing day back to 0 for the rest of the test.
        Query("update sysparam set fvalue='0' where fname='Period2'")
        ' The item report: 选择 brings back 全部; a double-click opens the accounts of P1, whose double-click opens the journal.
        Dim x = Quiet(New FrmXMBB(sel.strreturn, 15))
        Click(x, "FrmXMBB_Load")
        Dim account = ""
        Modal(Sub() PressTag(x, "选择"), Fill(Of FRMxmbbsel)(Sub(d)
                                                       ' This dialog was opened by the report, not through
                                                       ' Quiet, so its load is run here.
                                                       Tick(d)
                                                       account = Ctl(Of ComboBox)(d, "combolx").Text
                                                       Click(d, "Button1_Click")
                                                   End Sub))
        ' The reopened selection shows 全部 for the account.
        Assert.Equal("全部", account)
        Ctl(Of C1FlexGrid)(x, "c1fgcust").Row = 1
        Dim detail As String() = Nothing, journal As Form = Nothing
        Modal(Sub() Invoke(x, "c1fgcust_DoubleClick", Nothing, EventArgs.Empty),
                             Fill(Of FrmXMBBmc)(Sub(mc)
                                 Tick(mc)
                                 detail = Lines(mc, "c1fgcust", 5, 6, 7, 8, 9, 10)
                                 Ctl(Of C1FlexGrid)(mc, "c1fgcust").Row = 1
                                 Invoke(mc, "c1fgcust_DoubleClick", Nothing, EventArgs.Empty)
                                 ' The journal opened by the drill-down is found among the open
                                 ' forms and closed inside the modal callback.
                                 journal = Application.OpenForms.Cast(Of Form)().First(Function(o) TypeOf o Is Frmxjrjz)
                                 journal.Close()
                             End Sub))
        ' P1 per account: Cash 500 + 300 = 800, BOA 100 and ICBC 1000 + 250 = 1,250. The total row
        ' shows 合计 in both name columns.
        Assert.Equal({"Cash|P1|800.00||借|800.00", "BOA|P1|100.00||借|100.00", "ICBC|P1|1,250.00||借|1,250.00", "合计|合计|2,150.00|0.00|借|2,150.00"}, detail)
        ' The journal's selection carries the periods and the item P1 from the drill-down.
        Assert.Equal("1,0,11,12,,,,,0,0,,,,,P1,0".Replace(",", vbTab), Ctl(Of String)(journal, "strsel"))
    End Sub

    <Fact>
    Public Sub MonthEndRefusesUnpostedEntriesThenClosesAndReopensEachBookInItsOwnYear()
        NewSet()
        ' Cash closes off at 1 Nov 2025 (period 11) and ICBC at 1 Jun 2026 (period 6).
        Query("insert into AccountBookInfo(BookName,BookType,FCurrency,CreateDate,CloseOffDate,UsedFlag) values" &
              "('Cash',0,1,'2025-10-01 00:00:00','2025-11-01 00:00:00',-1), ('ICBC',1,1,'2026-01-01 00:00:00','2026-06-01 00:00:00',-1)")
        ' One unaudited Cash entry in its open month.
        Query("insert into BookOfAccount(FAccountBookID,FDate,FMoneyDirect,FMoney,FBookType,FAudited) values(1,'2025-11-10 00:00:00',0,100,0,0)")
        Dim closeOff = Function() CDate(Query("select CloseOffDate from AccountBookInfo where fid = 1").Rows(0)(0))
        Dim f As New Frmyj
        Click(f, "Frmyj_Load")
        Dim g = Ctl(Of C1FlexGrid)(f, "c1fgcust")
        Assert.Equal({"Cash|第11期", "ICBC|第6期"}, Lines(f, "c1fgcust", 1, 2))
        g.Row = 1
        Assert.Contains("请在全部过账后再结账。", Dialogs(Sub() PressTag(f, "结账")))
        ' The refusal leaves the close-off date unchanged.
        Assert.Equal(#11/1/2025#, closeOff())

        ' FAudited -1 posts every entry.
        Query("update BookOfAccount set FAudited = -1")
        Assert.Contains("结账完成。", Dialogs(Sub() PressTag(f, "结账")))
        ' Close-off moves one month, to 1 Dec 2025, which shows as period 12.
        Assert.Equal(#12/1/2025#, closeOff())
        Assert.Equal("第12期", g(1, 2))
        Dim j = Quiet(New frmxjz)
        Click(j, "FrmYHZ_Load")
        Dialogs(Sub() Invoke(j, "initdata"))
        ' The journal opens the Cash book at its new close-off date.
        Assert.Equal(#12/1/2025#, Ctl(Of Date)(j, "datebegin"))
        ' December is not closed by month-end; the message points to the year-end carry-over
        ' instead.
        Assert.Contains("请使用年度结转。", Dialogs(Sub() PressTag(f, "结账")))

        Assert.Contains("反结账完成。", Dialogs(Sub() PressTag(f, "反结账")))
        ' Reopening moves Cash back one month.
        Assert.Equal(#11/1/2025#, closeOff())
        ' With a closing day of 28, March of a year without 29 February closes too.
        Query("update sysparam set fvalue='28' where fname='Period2'")
        ' ICBC now stands at March 2026, and 2026 has no 29 February.
        Query("update AccountBookInfo set CloseOffDate='2026-03-01 00:00:00' where fid = 2")
        Click(f, "Frmyj_Load")
        g.Row = 2
        Assert.Contains("结账完成。", Dialogs(Sub() PressTag(f, "结账")))
    End Sub
End Class
