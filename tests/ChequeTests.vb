Imports C1.Win.C1FlexGrid

''' <summary>
''' Cheques, acceptance bills and staff loans through the program's own windows, and the rules they rest
''' on: cheque number ranges and statuses, write-off limits, bill statuses and their dates, the reminder window, the
''' trial span, loan balances per borrower and periods that end past a month's last day.
''' </summary>
Public Class ChequeTests

    ''' <summary>Bank books ICBC (1) and BOC (3), cash book Cash (2), all in use and closed off to March 2024.</summary>
    Private Shared Sub Books()
        NewSet()
        ' Three books are created: ICBC with FID 1, Cash with FID 2 and BOC with FID 3. The Cash
        ' book is type 0 and the other two are type 1. Cheque rows point at a book through fzh and
        ' journal rows through FAccountBookID. Tests that set combolx.SelectedIndex = 1 on the
        ' cheque list rely on that entry showing ICBC's cheques.
        Query("insert into AccountBookInfo(FID,BookName,BookType,CreateDate,CloseOffDate,UsedFlag,FCurrency,PreBalance) values " &
              "(1,'ICBC',1,'2024-01-01 00:00:00','2024-03-01 00:00:00',-1,1,0),(2,'Cash',0,'2024-01-01 00:00:00','2024-03-01 00:00:00',-1,1,0)," &
              "(3,'BOC',1,'2024-01-01 00:00:00','2024-03-01 00:00:00',-1,1,0)")
    End Sub

    ''' <summary>Answers each modal window once, after the tick that found it, so its own message boxes get answered.</summary>
    Private Shared Function Answer(ByVal act As Action(Of Form)) As Func(Of Form, Boolean)
        ' The returned function is called again for the same modal form. The set lets act be
        ' queued once per form instance, and True is returned on every call either way.
        Dim seen As New HashSet(Of Form)
        Return Function(f As Form)
                   ' BeginInvoke puts act on the form's message queue instead of running it inside
                   ' the handler. Message boxes that act raises therefore open after the handler
                   ' has returned.
                   If seen.Add(f) Then f.BeginInvoke(act, f)
                   Return True
               End Function
    End Function

    ''' <summary>Column c of a list window's grid, data and total rows as text.</summary>
    Private Shared Function Col(ByVal f As Form, ByVal c As Integer) As List(Of String)
        Dim g = Ctl(Of C1FlexGrid)(f, "c1fgcust")
        ' Row 0 is the header, so the range starts at 1 and takes Count - 1 rows. With two cheques
        ' plus the total row, that is rows 1 to 3, and the last entry is the total. Empty cells
        ' become "".
        Return Enumerable.Range(1, g.Rows.Count - 1).Select(Function(r) CStr(If(g(r, c), ""))).ToList()
    End Function

    Private Shared Function Cheque(ByVal num As String) As DataRow
        ' The number is pasted into the SQL as it stands. SingleOrDefault gives Nothing when no
        ' row matches, which the delete test relies on, and it throws if fnum appears twice.
        Return Query("select * from Cheque where fnum='" & num & "'").Rows.Cast(Of DataRow)().SingleOrDefault()
    End Function

    <Fact>
    Public Sub ListSearchesByBookVoidsUnvoidsAndDeletesNamingTheChequeNumber()
        Books()
        ' Two unused cheques go in ICBC (fzh 1) and one in BOC (fzh 3). The list opens on BOC, so
        ' the first check sees only B1 and the total row.
        Query("insert into Cheque(fzh,fnum,fzt,fzf) values(1,'A1','未用',0),(1,'A2','未用',0),(3,'B1','未用',0)")
        Dim list = Open(New Frmzpgl2)
        Dim grid = Ctl(Of C1FlexGrid)(list, "c1fgcust")
        Dim bookList = Ctl(Of ToolStripComboBox)(list, "combolx")
        Assert.Equal("BOC", bookList.Text)
        Assert.Equal({"B1", "合计"}, Col(list, 1))
        bookList.SelectedIndex = bookList.FindStringExact("ICBC")
        Assert.Equal({"A1", "A2", "合计"}, Col(list, 1))

        ' Row 1 holds A1 and row 2 holds A2. The void and unvoid buttons act on A2, which the
        ' checks read back as index 1 of column 8.
        grid.Row = 2
        Click(list, "ToolStripButton7_Click")
        Assert.Equal("1", Col(list, 8)(1))
        Assert.Same(grid.Styles("date4"), grid.Rows(2).Style)
        ' A cheque marked void in column 8 cannot be issued, and the message names no cheque.
        Assert.Equal({"此票据已经作废，请选择未作废的票据。"}, Dialogs(Sub() Click(list, "ToolStripButton4_Click")))
        ' Unvoiding brings the flag back to "0" and the row style back from date4 to date1.
        Click(list, "ToolStripButton8_Click")
        Assert.Equal("0", Col(list, 8)(1))
        Assert.Same(grid.Styles("date1"), grid.Rows(2).Style)

        grid.Row = 1
        ' The delete prompt names the selected cheque. After it, the grid row is gone and so is
        ' the database row.
        Assert.Equal({"确定要删除号码为 A1 的支票吗？"}, Dialogs(Sub() Click(list, "ToolStripButton3_Click")))
        Assert.Equal({"A2", "合计"}, Col(list, 1))
        Assert.Null(Cheque("A1"))
        list.Close()
    End Sub

    <Fact>
    Public Sub BuyingABookListsItsNumberRangeUnusedAndRefusesAnEmptyPrefix()
        Books()
        Dim list = Open(New Frmzpgl2)
        Ctl(Of ToolStripComboBox)(list, "combolx").SelectedIndex = 1
        Dim said = Dialogs(Sub() Click(list, "ToolStripButton1_Click"),
                           Answer(Sub(f)
                                      ' The first click comes before a prefix is typed and yields
                                      ' the only expected message. The dialog stays open, so the
                                      ' second click below saves with the values filled in.
                                      Click(f, "Button1_Click")
                                      Ctl(Of ComboBox)(f, "combozh").SelectedIndex = 1
                                      Ctl(Of TextBox)(f, "txtcode").Text = "ZP"
                                      ' A start of 98 and a count of 3 give ZP98, ZP99 and ZP100.
                                      ' The number is appended without padding, so the width grows
                                      ' from two digits to three.
                                      Ctl(Of NumericUpDown)(f, "numqsh").Value = 98
                                      Ctl(Of NumericUpDown)(f, "numzs").Value = 3
                                      Click(f, "Button1_Click")
                                  End Sub))
        Assert.Equal({"请输入支票号码前缀。"}, said)
        Assert.Equal({"ZP98", "ZP99", "ZP100", "合计"}, Col(list, 1))
        Assert.Equal({"未用", "未用", "未用", ""}, Col(list, 7))
        Assert.Equal(0, CInt(Cheque("ZP100")("fzf")))
        list.Close()
    End Sub

    <Fact>
    Public Sub IssuingFromTheListSetsPayeeAndReminderAndOnlyUnusedChequesIssue()
        Books()
        Query("insert into Cheque(fzh,fnum,fzt,fzf) values(1,'A1','未用',0),(1,'A2','领用',0)")
        Dim bare As New FRMzply()
        bare.Show()
        ' A bare issue form with no cheque chosen refuses before saving anything.
        Assert.Equal({"请选择要领用的支票。"}, Dialogs(Sub() Click(bare, "Button1_Click")))
        bare.Close()

        Dim list = Open(New Frmzpgl2)
        Ctl(Of ToolStripComboBox)(list, "combolx").SelectedIndex = 1
        Dim grid = Ctl(Of C1FlexGrid)(list, "c1fgcust")
        ' A2 is already 领用, and only cheques in 未用 status can be issued from the list.
        grid.Row = 2
        Assert.Equal({"请选择未用状态的票据。"}, Dialogs(Sub() Click(list, "ToolStripButton4_Click")))
        grid.Row = 1
        Dim said = Dialogs(Sub() Click(list, "ToolStripButton4_Click"),
                           Answer(Sub(f)
                                      ' The dialog comes preloaded with the cheque chosen in the
                                      ' grid.
                                      Assert.Equal("A1", Ctl(Of ComboBox)(f, "combozphm").Text)
                                      Ctl(Of DateTimePicker)(f, "daterq").Value = #3/4/2024#
                                      Ctl(Of ComboBox)(f, "combodw").Text = "Acme"
                                      Ctl(Of ComboBox)(f, "comboyt").Text = "rent"
                                      ' comboxe index 4 is stored as fxe "万". combotx index 8,
                                      ' with a use date of 3/4, gives a reminder on 3/18, fourteen
                                      ' days later.
                                      Ctl(Of ComboBox)(f, "comboxe").SelectedIndex = 4
                                      Ctl(Of ComboBox)(f, "combotx").SelectedIndex = 8
                                      Click(f, "Button1_Click")
                                  End Sub))
        Assert.Equal({"领用成功。"}, said)
        ' Both cheques now read 领用, and the payee typed in the dialog shows in column 2 of A1's
        ' row.
        Assert.Equal({"领用", "领用", ""}, Col(list, 7))
        Assert.Equal("Acme", Col(list, 2)(0))
        Dim row = Cheque("A1")
        Assert.Equal("万", row("fxe"))
        Assert.Equal(#3/18/2024#, CDate(row("FRemindDate")))
        list.Close()
    End Sub

    <Fact>
    Public Sub WriteOffKeepsTheLimitAndPostsTheBankJournalEntry()
        Books()
        ' The cheque is issued with the limit 千万. Only cheques issued this way are written off in
        ' this test.
        Query("insert into Cheque(fzh,fnum,fzt,fzf,fxe,f1) values(1,'A1','领用',0,'千万','Acme')")
        Dim list = Open(New Frmzpgl2)
        Ctl(Of ToolStripComboBox)(list, "combolx").SelectedIndex = 1
        Ctl(Of C1FlexGrid)(list, "c1fgcust").Row = 1
        Dim said = Dialogs(Sub() Click(list, "ToolStripButton5_Click"),
                           Answer(Sub(f)
                                      If TypeOf f Is FRMzphx Then
                                          Ctl(Of DateTimePicker)(f, "daterq").Value = #3/6/2024#
                                          ' 20,000,000 is over the 千万 limit. The first save is
                                          ' refused with the limit named, and 1500 then goes
                                          ' through.
                                          Ctl(Of NumericUpDown)(f, "numje").Value = 20000000
                                          Click(f, "Button1_Click")
                                          Ctl(Of NumericUpDown)(f, "numje").Value = 1500
                                          Click(f, "Button1_Click")
                                      Else
                                          ' The second modal is the journal entry dialog. It
                                          ' arrives with the cheque number already in txtjsh, and
                                          ' V1 is typed as the voucher.
                                          Assert.Equal("A1", Ctl(Of TextBox)(f, "txtjsh").Text)
                                          Ctl(Of TextBox)(f, "txtpzh").Text = "V1"
                                          Click(f, "btnok_Click")
                                      End If
                                  End Sub))
        Assert.Equal({"超出限额（千万）。", "核销成功。"}, said)
        Assert.Equal({"核销", ""}, Col(list, 7))
        Assert.Equal("1500", Col(list, 3)(0))
        ' Exactly one journal row is written, to book 1 (type 1), direction 1. The amount is
        ' stored as -1500 and dated with the write-off day.
        Dim entry = Query("select * from BookOfAccount").Rows.Cast(Of DataRow)().Single()
        Assert.Equal({"1", "1", "V1", "A1", "1", "-1500", "2024-03-06"},
                     {entry("FAccountBookID"), entry("FBookType"), entry("FVoucherID"), entry("FChequeID"), entry("FMoneyDirect"),
                      entry("FMoney"), CDate(entry("FDate")).ToString("yyyy-MM-dd")}.Select(Function(v) CStr(v)))
        list.Close()
    End Sub

    <Fact>
    Public Sub ModifyRewritesTheChequeAndTheListRowReloads()
        Books()
        ' The cheque is already written off, with limit 千, amount 900 and use date 3/4.
        Query("insert into Cheque(fzh,fnum,fzt,fzf,fxe,f1,fje,fusedate,fhxdate) values(1,'A1','核销',0,'千','Acme',900,'2024-03-04 00:00:00','2024-03-06 00:00:00')")
        Dim list = Open(New Frmzpgl2)
        Ctl(Of ToolStripComboBox)(list, "combolx").SelectedIndex = 1
        Ctl(Of C1FlexGrid)(list, "c1fgcust").Row = 1
        Dim said = Dialogs(Sub() Click(list, "ToolStripButton2_Click"),
                           Answer(Sub(f)
                                      Assert.Equal("Acme", Ctl(Of ComboBox)(f, "combodw").Text)
                                      ' 1200 is over the 千 limit and is refused. 800 then saves
                                      ' together with the new payee and note.
                                      Ctl(Of NumericUpDown)(f, "numje").Value = 1200
                                      Click(f, "Button1_Click")
                                      Ctl(Of NumericUpDown)(f, "numje").Value = 800
                                      Ctl(Of ComboBox)(f, "combodw").Text = "Beta"
                                      Ctl(Of TextBox)(f, "txtnote").Text = "fixed"
                                      ' combotx index 7 with the stored use date of 3/4 gives a
                                      ' reminder on 3/11, seven days later.
                                      Ctl(Of ComboBox)(f, "combotx").SelectedIndex = 7
                                      Click(f, "Button1_Click")
                                  End Sub))
        Assert.Equal({"超出限额（千）。"}, said)
        Assert.Equal("Beta", Col(list, 2)(0))
        Assert.Equal("800", Col(list, 3)(0))
        Assert.Equal("fixed", Cheque("A1")("fnote"))
        Assert.Equal(#3/11/2024#, CDate(Cheque("A1")("FRemindDate")))
        list.Close()
    End Sub

    ''' <summary>Opens FRMADDcdhp from a bill-list button and fills it.</summary>
    Private Shared Function Bill(ByVal list As frmcdhp, ByVal button As String, ByVal fill As Action(Of Form)) As List(Of String)
        ' Each open of the dialog is filled and then saved with btnok. The texts that Dialogs
        ' returns are passed back so callers can assert on them.
        Return Dialogs(Sub() Click(list, button), Answer(Sub(f)
                                                             fill(f)
                                                             Click(f, "btnok_Click")
                                                         End Sub))
    End Function

    <Fact>
    Public Sub BillsAddListByStatusEditAndDelete()
        Books()
        Dim list = Open(New frmcdhp(""))
        Dim status = Ctl(Of ToolStripComboBox)(list, "combolx")
        ' The amount is typed while the rate box is empty, then the rate is given again.
        Assert.Equal({"请输入数值型数据。"}, Bill(list, "ToolStripButton1_Click", Sub(f)
                                                                                 ' The amount goes in while txttxl is empty, which
                                                                                 ' raises the numeric-data message. The rate is then
                                                                                 ' set to "0", and the save goes through.
                                                                                 Ctl(Of TextBox)(f, "txtnum").Text = "HP1"
                                                                                 Ctl(Of TextBox)(f, "txttxl").Text = ""
                                                                                 Ctl(Of NumericUpDown)(f, "numje").Value = 50000
                                                                                 Ctl(Of TextBox)(f, "txttxl").Text = "0"
                                                                             End Sub))
        ' A new bill is stored with status 可用.
        Assert.Equal("可用", Query("select zt from CDHPGL").Rows(0)(0))
        status.SelectedIndex = status.FindStringExact("可用")
        Assert.Equal({"HP1", ""}, Col(list, 2))
        ' Index 1 of column 5 is the total row, which sums to the single bill's 50000.
        Assert.Equal("50000", Col(list, 5)(1))

        Dim grid = Ctl(Of C1FlexGrid)(list, "c1fgcust")
        grid.Row = 1
        ' A double-click on the grid opens the same dialog on the selected bill. Its saved summary
        ' shows in column 4.
        Bill(list, "c1fgcust_DoubleClick", Sub(f) Ctl(Of TextBox)(f, "txtzy").Text = "goods")
        Assert.Equal("goods", Col(list, 4)(0))
        status.SelectedIndex = status.FindStringExact("托收")
        ' Filtering by 托收 leaves only the blank total row, since the bill is still 可用.
        Assert.Equal({""}, Col(list, 2))

        status.SelectedIndex = 0
        grid.Row = 1
        Assert.Equal({"确认要删除号码为 HP1 的承兑汇票吗？"}, Dialogs(Sub() Click(list, "ToolStripButton3_Click")))
        Assert.Equal({"合计"}, Col(list, 1))
        ' After the delete, only the total row is left, its column 8 is blank, and the table is
        ' empty.
        Assert.Equal({""}, Col(list, 8))
        Assert.Equal(0, Query("select * from CDHPGL").Rows.Count)
        list.Close()
    End Sub

    <Fact>
    Public Sub StatusButtonsReloadTheListAndEachSaveKeepsTheEarlierStatusDates()
        Books()
        ' The bill's face amount is 10500, and it starts as 可用 with ftx 0.
        Query("insert into CDHPGL(hphm,zrdw,pmje,zt,ftx) values('HP1','',10500,'可用',0)")
        Dim list = Open(New frmcdhp(""))
        Dim grid = Ctl(Of C1FlexGrid)(list, "c1fgcust")
        grid.Row = 1
        Bill(list, "ToolStripButton4_Click", Sub(f)
                                                 ' The transfer button opens the dialog with the
                                                 ' transfer group showing.
                                                 Assert.True(Ctl(Of GroupBox)(f, "groupzr").Visible)
                                                 Ctl(Of TextBox)(f, "txtzrr").Text = "Fox"
                                                 Ctl(Of DateTimePicker)(f, "datezrrq").Value = #3/1/2024#
                                             End Sub)
        Assert.Equal("转让", Col(list, 8)(0))
        Bill(list, "ToolStripButton5_Click", Sub(f) Ctl(Of DateTimePicker)(f, "datewt").Value = #3/2/2024#)
        Assert.Equal("托收", Col(list, 8)(0))
        Bill(list, "ToolStripButton7_Click", Sub(f) Ctl(Of DateTimePicker)(f, "datedz").Value = #3/3/2024#)
        Assert.Equal("到账", Col(list, 8)(0))
        Bill(list, "ToolStripButton8_Click", Sub(f)
                                                 Ctl(Of DateTimePicker)(f, "datetxrq").Value = #3/4/2024#
                                                 Ctl(Of TextBox)(f, "txttxl").Text = "0.05"
                                             End Sub)
        Assert.Equal("贴现", Col(list, 8)(0))
        Dim row = Query("select * from CDHPGL").Rows(0)
        ' Each later status save keeps the dates written by the earlier ones. With a rate of 0.05,
        ' Ftxje is expected to round to 10000, which is 10500 / 1.05.
        Assert.Equal({"Fox", "2024-03-01", "2024-03-02", "2024-03-03", "2024-03-04", "10000"},
                     {CStr(row("Fzrr")), CDate(row("zrr")).ToString("yyyy-MM-dd"), CDate(row("tsrq")).ToString("yyyy-MM-dd"),
                      CDate(row("dzrq")).ToString("yyyy-MM-dd"), CDate(row("txrq")).ToString("yyyy-MM-dd"), Math.Round(CDbl(row("Ftxje")), 2).ToString()})
        list.Close()
    End Sub

    <Fact>
    Public Sub UnregisteredCopyRefusesNewBillsOnceTheJournalSpansMoreThanSixtyDays()
        Books()
        ' 2024 is a leap year, so the journal runs from 1 January to 1 March, a span of 60 days.
        ' The first click opens one form, which the handler counts and declines, and no message is
        ' shown.
        Query("insert into BookOfAccount(FAccountBookID,FDate,FMoney,FBookType) values(2,'2024-01-01 00:00:00',1,0),(2,'2024-03-01 00:00:00',1,0)")
        Dim list = Open(New frmcdhp(""))
        Dim openCount = 0
        Dim said = Dialogs(Sub() Click(list, "ToolStripButton1_Click"), Function(f)
                                                                            openCount += 1
                                                                            Return False
                                                                        End Function)
        Assert.Empty(said)
        Assert.Equal(1, openCount)
        ' A 2 March entry stretches the span to 61 days. The second click then shows the trial
        ' message, and the count stays at 1, so no form opened.
        Query("insert into BookOfAccount(FAccountBookID,FDate,FMoney,FBookType) values(2,'2024-03-02 00:00:00',1,0)")
        said = Dialogs(Sub() Click(list, "ToolStripButton1_Click"), Function(f)
                                                                        openCount += 1
                                                                        Return False
                                                                    End Function)
        Assert.Equal({"软件试用期已到，请购买正版。"}, said)
        Assert.Equal(1, openCount)
        list.Close()
    End Sub

    <Fact>
    Public Sub ReminderListsOnlyBillsWhoseReminderIsSetAndDue()
        Books()
        ' Dates are built from today, so the test holds on any day.
        Dim d = Function(n As Integer) Date.Today.AddDays(n).ToString("yyyy-MM-dd 00:00:00")
        ' DUE, TODAY and LATER have ftx -1, with ftxrq set to yesterday, today and tomorrow. OFF
        ' has ftx 0 and a date in the past.
        Query("insert into CDHPGL(hphm,zrdw,pmje,zt,ftx,ftxrq) values" &
              "('DUE','',1,'可用',-1,'" & d(-1) & "'),('TODAY','',1,'可用',-1,'" & d(0) & "')," &
              "('LATER','',1,'可用',-1,'" & d(1) & "'),('OFF','',1,'可用',0,'" & d(-1) & "')")
        Dim remind = Open(New frmcdhp("提醒"))
        ' Only TODAY and DUE are listed, in that order, followed by the blank total row, and the
        ' date style is red.
        Assert.Equal({"TODAY", "DUE", ""}, Col(remind, 2))
        Assert.Equal(Drawing.Color.Red, Ctl(Of C1FlexGrid)(remind, "c1fgcust").Styles("date").ForeColor)
        Dim all = Open(New frmcdhp(""))
        ' The unfiltered list shows all four bills and the total row.
        Assert.Equal(5, Col(all, 2).Count)
        remind.Close()
        all.Close()
    End Sub

    ''' <summary>A loan entry made in the cash journal's entry dialog for March 2024.</summary>
    Private Shared Sub Loan(ByVal day As Date, ByVal who As String, ByVal lent As Decimal, ByVal repaid As Decimal)
        Dim entry As New FRMADDxjz(0, 2, 0, #3/1/2024#, #3/31/2024#)
        entry.Show()
        Ctl(Of DateTimePicker)(entry, "daterq").Value = day
        ' The summary starts with "loan " or "repay " followed by the borrower. numd takes the
        ' amount lent and numj the amount repaid.
        Ctl(Of ComboBox)(entry, "combozy").Text = If(lent > 0, "loan ", "repay ") & who
        Ctl(Of NumericUpDown)(entry, "numd").Value = lent
        Ctl(Of NumericUpDown)(entry, "numj").Value = repaid
        ' chkjk marks the entry as a loan, and combojkr names the borrower, who is then offered in
        ' the borrower picker.
        Ctl(Of CheckBox)(entry, "chkjk").Checked = True
        Ctl(Of ComboBox)(entry, "combojkr").Text = who
        Assert.Equal({"添加成功。"}, Dialogs(Sub() Click(entry, "btnok_Click")))
        entry.Close()
    End Sub

    ''' <summary>Loans of Zhang and Li: Li 300 in February (opening balance), then March loans and a repayment.</summary>
    Private Shared Sub Loans()
        Books()
        ' Li's February entry has direction 1 and FMoney -300. It falls before March, so it shows
        ' as the 300 opening balance.
        Query("insert into BookOfAccount(FAccountBookID,FDate,FSummary,FMoneyDirect,FMoney,FBookType,FJK,FJKR) values(2,'2024-02-20 00:00:00','old',1,-300,0,1,'Li')")
        ' The March entries are Zhang +2000 on 3/3, Li +800 on 3/5 and Zhang repaying 500 on 3/6.
        Loan(#3/3/2024#, "Zhang", 2000, 0)
        Loan(#3/5/2024#, "Li", 800, 0)
        Loan(#3/6/2024#, "Zhang", 0, 500)
    End Sub

    <Fact>
    Public Sub LoanStatisticsOfACashBookForAPeriod()
        Loans()
        Dim sel = Open(New FRMjksel(""))
        Assert.Equal("Cash", Ctl(Of ComboBox)(sel, "combolx").Text)
        Ctl(Of ComboBox)(sel, "comboperiod").SelectedIndex = 2
        Ctl(Of ComboBox)(sel, "comboperiod2").SelectedIndex = 2
        Click(sel, "Button1_Click")
        ' With the Cash book and index 2 in both period boxes, the string "2,0,3,3," is produced,
        ' and Frmjk is built from it.
        Assert.Equal("2,0,3,3,", sel.strreturn)
        Dim jk As Frmjk = Nothing
        Assert.Empty(Dialogs(Sub() jk = Open(New Frmjk(sel.strreturn))))
        Assert.Equal({"期初余额", "loan Zhang", "本日合计", "loan Li", "本日合计", "repay Zhang", "本日合计", "合计", "本年合计"}, Col(jk, 5))
        Assert.Equal({"", "Zhang", "", "Li", "", "Zhang", "", "", ""}, Col(jk, 6))
        Assert.Equal({"贷", "贷", "贷", "贷", "贷", "贷", "贷", "贷", "贷"}, Col(jk, 9))
        ' The running balance goes 300, then 300 + 2000 = 2300, then + 800 = 3100, then - 500 =
        ' 2600.
        Assert.Equal({"300", "2300", "2300", "3100", "3100", "2600", "2600", "2600", "2600"}, Col(jk, 10))
        ' On the year-total row, column 7 holds the 500 repaid and column 8 the 3100 lent, which
        ' counts Li's February 300.
        Assert.Equal({"500", "3100"}, {Col(jk, 7)(8), Col(jk, 8)(8)})
        jk.Close()
    End Sub

    <Fact>
    Public Sub LoanStatisticsOfOneBorrowerKeepHisOwnBalance()
        Loans()
        For Each who In {"Zhang", "Li"}
            Dim sel = Open(New FRMjkfrsel(""))
            Dim names = Ctl(Of ComboBox)(sel, "combojkr")
            ' The picker lists each borrower once, sorted: Li, Zhang.
            Assert.Equal({"Li", "Zhang"}, names.Items.Cast(Of Object).Select(Function(o) CStr(o)))
            names.SelectedIndex = names.FindStringExact(who)
            Ctl(Of ComboBox)(sel, "comboperiod").SelectedIndex = 2
            Ctl(Of ComboBox)(sel, "comboperiod2").SelectedIndex = 2
            Click(sel, "Button1_Click")
            Dim jkfr As Frmjkfr = Nothing
            Assert.Empty(Dialogs(Sub() jkfr = Open(New Frmjkfr(sel.strreturn))))
            Dim rows = Col(jkfr, 10)
            If who = "Zhang" Then
                ' Zhang has no opening balance, so he opens at "平" and ends at "贷".
                Assert.Equal({"平", "贷"}, {Col(jkfr, 9)(0), Col(jkfr, 9).Last()})
                ' Zhang goes 0, then 2000, then 2000 - 500 = 1500, and Li's entries do not count
                ' toward it.
                Assert.Equal({"0", "2000", "2000", "1500", "1500", "1500", "1500"}, rows)
            Else
                ' Li opens with the February 300 and reaches 1100 after lending 800.
                Assert.Equal({"300", "1100", "1100", "1100", "1100"}, rows)
            End If
            jkfr.Close()
        Next
    End Sub

    <Fact>
    Public Sub LoanPeriodsWhoseSettlementDayPassesTheMonthEndCloseOnItsLastDay()
        Books()
        ' Period2 is set to 30.
        Query("update sysparam set fvalue='30' where fname='Period2'")
        ' The entries are Jan 30 (100), Jan 31 (200), Feb 29 (400) and Mar 1 (800). The February
        ' report puts Jan 30 in the opening balance and lists Jan 31 through Feb 29. Feb 29 is
        ' therefore the last day of that period, since February has no 30th.
        Query("insert into BookOfAccount(FAccountBookID,FDate,FSummary,FMoneyDirect,FMoney,FBookType,FJK,FJKR) values" &
              "(2,'2024-01-30 00:00:00','jan30',1,-100,0,1,'Zhang'),(2,'2024-01-31 00:00:00','jan31',1,-200,0,1,'Zhang')," &
              "(2,'2024-02-29 00:00:00','feb29',1,-400,0,1,'Zhang'),(2,'2024-03-01 00:00:00','mar1',1,-800,0,1,'Zhang')")
        Dim jk As Frmjk = Nothing
        Assert.Empty(Dialogs(Sub() jk = Open(New Frmjk("2,0,2,2,"))))
        Assert.Equal({"期初余额", "jan31", "本日合计", "feb29", "本日合计", "合计", "本年合计"}, Col(jk, 5))
        ' The opening is 100, then 100 + 200 = 300, then 300 + 400 = 700.
        Assert.Equal({"100", "300", "300", "700", "700", "700", "700"}, Col(jk, 10))
        Dim jkfr As Frmjkfr = Nothing
        Assert.Empty(Dialogs(Sub() jkfr = Open(New Frmjkfr("2,0,3,4,Zhang"))))
        Assert.Equal({"期初余额", "mar1", "本日合计", "合计", "本年合计"}, Col(jkfr, 5))
        ' Zhang's report for "3,4" opens at 700, the sum of the three earlier entries, and lists
        ' only mar1.
        Assert.Equal("700", Col(jkfr, 10)(0))
        jk.Close()
        jkfr.Close()
    End Sub
End Class
