Imports C1.Win.C1FlexGrid

''' <summary>
''' The bank jobs: journal, posting, statement lines, reconciliation, adjustment statement, journal report and
''' the opening unreconciled items. Each test works on a fresh set with one bank account opened on 2024-03-01 (period
''' March 2024); the business date is 2024-03-07.
''' </summary>
Public Class BankTests
    ''' <summary>
    ''' Starts a fresh set holding one bank account (BookType 1) with book balance pre and bank
    ''' balance bankPre, created and closed off on 2024-03-01. UsedFlag defaults to -1; the
    ''' opening-items test passes 0 so that it can enable the account itself. The new account's id
    ''' is read back as max(fid).
    ''' </summary>
    Private Shared Function NewBank(ByVal pre As Double, ByVal bankPre As Double, Optional ByVal used As Integer = -1) As Integer
        NewSet()
        Query("insert into AccountBookInfo(BookName,BookType,CreateDate,PreBalance,BankPreBalance,CloseOffDate,UsedFlag,FCurrency,SubjectCode)" &
              " values('工行',1,'2024-03-01 00:00:00'," & pre & "," & bankPre & ",'2024-03-01 00:00:00'," & used & ",1,'')")
        Return CInt(Query("select max(fid) from AccountBookInfo").Rows(0)(0))
    End Function

    ''' <summary>A journal (booktype 1) or statement (2) row as the dialogs store it: credits negative, direction 1.</summary>
    Private Shared Function Entry(ByVal book As Integer, ByVal booktype As Integer, ByVal d As String, ByVal money As Double,
                                  Optional ByVal no As String = "", Optional ByVal text As String = "", Optional ByVal settle As String = "") As Long
        ' FVoucherID and FSummary both take text, FChequeID takes no and FSettleStyle takes
        ' settle. The amount keeps its sign, with direction 1 for a negative amount. The row
        ' starts unreconciled and unposted at rate 1. For example, Entry(book, 1, "2024-03-06",
        ' -200, "ZP1") is a journal credit of 200 with cheque number ZP1.
        Query(String.Format("insert into BookOfAccount(FAccountBookID,FDate,FVoucherID,FSettleStyle,FChequeID,FSummary,FMoneyDirect,FMoney,FExchangeRate,FCheckOffFlag,FBookType,FAudited)" &
                            " values({0},'{1} 00:00:00','{2}','{3}','{4}','{2}',{5},{6},1,0,{7},0)", book, d, text, settle, no, If(money < 0, 1, 0), money, booktype))
        ' The reconciliation tests use the returned fid to build the cbrelate pairs they expect.
        Return CLng(Query("select max(fid) from BookOfAccount").Rows(0)(0))
    End Function

    ''' <summary>
    ''' numj is the debit box and numd the credit box. Setting numd to 1200 stores -1200 with
    ''' direction 1.
    ''' </summary>
    Private Shared Function Num(ByVal f As Form, ByVal name As String) As NumericUpDown
        Return Ctl(Of NumericUpDown)(f, name)
    End Function

    ''' <summary>
    ''' Each cbrelate row is written as "cashid-bankid/jobid", ordered by cashid then bankid and
    ''' joined by spaces. An empty string means nothing is matched, and rows that share a jobid were
    ''' matched together.
    ''' </summary>
    Private Shared Function Links() As String
        Return String.Join(" ", Query("select cashid, bankid, jobid from cbrelate order by cashid, bankid").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & "-" & r(1) & "/" & r(2)))
    End Function

    ''' <summary>
    ''' Every BookOfAccount row's FCheckOffFlag is joined in fid order, journal and statement rows
    ''' alike. So "00000000" means all eight rows are unreconciled.
    ''' </summary>
    Private Shared Function Flags() As String
        Return String.Join("", Query("select fcheckoffflag from BookOfAccount order by fid").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
    End Function

    ''' <summary>Opens the reconciliation as the program does: Frmzysel (account, oldest unreconciled date) then FRMZYDZ.</summary>
    Private Shared Function Reconcile(Optional ByVal status As String = "radioall") As FRMZYDZ
        ' The radio button checked before Button1_Click decides which entries the reconciliation
        ' lists. FRMZYDZ is then built from the strreturn the selector leaves behind.
        Dim sel = Open(New Frmzysel(""))
        Ctl(Of RadioButton)(sel, status).Checked = True
        Click(sel, "Button1_Click")
        Return Open(New FRMZYDZ(sel.strreturn))
    End Function

    <Fact>
    Public Sub JournalRefusesAnEntryWithoutAmountThenAddsEditsAndDeletes()
        NewBank(1000, 1000)
        Dim f = Open(New FRMYHZ), g = Grid(f)
        ' The first btnok click has no amount, so only the message appears and nothing is added.
        ' The second click, with voucher J-1, a summary and a debit of 500, saves the entry. Modal
        ' hands back the messages in the order they appeared.
        Dim said = Modal(Sub() Click(f, "ToolStripButton1_Click"), Fill(Of FRMADDYHRJZ)(
            Sub(d)
                Click(d, "btnok_Click")
                Ctl(Of TextBox)(d, "txtpzh").Text = "J-1"
                Ctl(Of ComboBox)(d, "combozy").Text = "货款"
                Num(d, "numj").Value = 500
                Click(d, "btnok_Click")
            End Sub))
        Assert.Equal({"请输入金额。", "添加成功。"}, said)
        ' Columns 5, 7, 8, 9 and 10 are summary, debit, credit, direction and balance. The opening
        ' row has no amounts, and 1000 + 500 gives 1500 on row 2.
        Assert.Equal("期初余额|||借|1000", Line(g, 1, 5, 7, 8, 9, 10))
        Assert.Equal("货款|500|0|借|1500", Line(g, 2, 5, 7, 8, 9, 10))

        ' Turning the 500 debit into a 1200 credit gives 1000 - 1200 = -200, which the grid shows
        ' as 贷 200.
        g.Row = 2
        Modal(Sub() Click(f, "ToolStripButton2_Click"), Fill(Of FRMADDYHRJZ)(
            Sub(d)
                Num(d, "numj").Value = 0
                Num(d, "numd").Value = 1200
                Click(d, "btnok_Click")
            End Sub))
        Assert.Equal("货款|0|1200|贷|200", Line(g, 2, 5, 7, 8, 9, 10))
        ' The edit is stored signed (-1200 with direction 1) under the current user, admin.
        Assert.Equal("1|-1200|admin", String.Join("|", Query("select fmoneydirect, fmoney, foperator from BookOfAccount").Rows(0).ItemArray))
        ' With projects on, the entry's project stays chosen though loading its amount rebuilds the project list.
        Query("update sysparam set fvalue='1' where fname='XM'")
        Query("insert into ItemTable(ItemName,FLX) values('工程','支出')")
        Query("update BookOfAccount set FItem='工程'")
        g.Row = 2
        ' An empty message list is the check here: the unchanged entry saves without any complaint
        ' about its project.
        Assert.Empty(Modal(Sub() Click(f, "ToolStripButton2_Click"), Fill(Of FRMADDYHRJZ)(Sub(d) Click(d, "btnok_Click"))))

        g.Row = 2
        ' Delete asks a single question naming voucher J-1. Modal answers it, and the journal is
        ' then empty.
        Assert.Equal("确定要删除凭证号为 J-1 的日记账", Modal(Sub() Click(f, "ToolStripButton3_Click")).Single())
        Assert.Equal(0, Query("select * from BookOfAccount").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub UnregisteredCopyShowsAboutBox2FromTheListAt50EntriesAndRefusesTheSaveAt100()
        Dim book = NewBank(1000, 1000)
        For i = 1 To 50
            ' Fifty entries already in the period are enough for the add button to open AboutBox2
            ' instead of the entry dialog.
            Entry(book, 1, "2024-03-05", 1)
        Next
        Dim f = Open(New FRMYHZ)
        Modal(Sub() Click(f, "ToolStripButton1_Click"))
        Assert.Equal({"AboutBox2"}, opened)

        ' Removing one entry (fid 50, the last of the fifty in the fresh set) lets the dialog
        ' open. The 51 statement lines added inside it bring the account to 100 rows. The save of
        ' 66 is then refused with AboutBox2, and nothing is stored.
        Query("delete from BookOfAccount where fid = 50")
        Modal(Sub() Click(f, "ToolStripButton1_Click"), Fill(Of FRMADDYHRJZ)(
            Sub(d)
                For i = 1 To 51
                    Entry(book, 2, "2024-03-06", 1)
                Next
                Num(d, "numj").Value = 66
                Click(d, "btnok_Click")
            End Sub))
        Assert.Equal({"FRMADDYHRJZ", "AboutBox2"}, opened)
        Assert.Equal(0, Query("select * from BookOfAccount where fmoney = 66").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub PostsAndUnpostsOneEntryAndAllOfThePeriodAndAReconciledEntryOpensReadOnly()
        Dim book = NewBank(1000, 1000)
        Entry(book, 1, "2024-03-05", 100, "", "a")
        Entry(book, 1, "2024-03-05", -40, "", "b")
        Entry(book, 1, "2024-04-01", 7, "", "April")
        ' Row 1 is the opening balance, so rows 2 and 3 are entries a and b. The April entry is
        ' outside the March period and no button here touches it.
        Dim f = Open(New FRMYHZ), g = Grid(f)
        Dim audited = Function() String.Join(" ", Query("select faudited, fauditor from BookOfAccount order by fid").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & r(1)))
        g.Row = 3
        ' Posting one entry marks only the selected row b: FAudited becomes -1 and FAuditor
        ' becomes admin, and column 15 shows 1.
        Click(f, "ToolStripButton4_Click")
        Assert.Equal("0 -1admin 0", audited())
        Assert.Equal("b|1", Line(g, 3, 5, 15))
        ' Post-all covers the period's two entries and leaves the April one at 0. Buttons 7 and 8
        ' then unpost the selected row a and all the rest.
        Click(f, "ToolStripButton5_Click")
        Assert.Equal("-1admin -1admin 0", audited())
        g.Row = 2
        Click(f, "ToolStripButton7_Click")
        Assert.Equal("0 -1admin 0", audited())
        Click(f, "ToolStripButton8_Click")
        Assert.Equal("0 0 0", audited())

        ' A reconciled entry (FCheckOffFlag 1) opens with btnok disabled once initdata2 has
        ' reloaded the grid.
        Query("update BookOfAccount set FCheckOffFlag = 1 where fsummary = 'a'")
        Invoke(f, "initdata2")
        g.Row = 2
        Dim editable As Boolean = True
        Modal(Sub() Click(f, "c1fgcust_DoubleClick"), Fill(Of FRMADDYHRJZ)(Sub(d) editable = Ctl(Of Button)(d, "btnok").Enabled))
        Assert.False(editable)
        f.Close()
        ' Without module 5 neither the journal nor the statement offers posting or unposting all.
        Query("delete from acl where ModuleID=5")
        ' The journal FRMYHZ and the statement frmyhdzd both keep post-all (5) and unpost-all (8)
        ' disabled.
        For Each l As Form In {Open(New FRMYHZ), Open(New frmyhdzd)}
            Assert.False(Ctl(Of ToolStripButton)(l, "ToolStripButton5").Enabled OrElse Ctl(Of ToolStripButton)(l, "ToolStripButton8").Enabled)
            l.Close()
        Next
    End Sub

    <Fact>
    Public Sub StatementLinesSaveEditAndDeleteAndRunFromTheBanksOpeningBalance()
        Dim book = NewBank(1000, 1500)
        ' This bank-only line is dated before the account's start. The opening row below still
        ' shows the bank's 1500, so earlier lines do not roll into it.
        Entry(book, 2, "2024-02-28", 200, "", "bank only, before the start")
        Dim f = Open(New frmyhdzd), g = Grid(f)
        Dim said = Modal(Sub() Click(f, "ToolStripButton1_Click"), Fill(Of FRMADDYHdzd)(
            Sub(d)
                Ctl(Of TextBox)(d, "txtjsh").Text = "ZP9"
                Ctl(Of ComboBox)(d, "combozy").Text = "房租"
                Num(d, "numd").Value = 300
                Click(d, "btnok_Click")
            End Sub))
        Assert.Equal({"添加成功。"}, said)
        Assert.Equal("期初余额|||借|1500", Line(g, 1, 5, 7, 8, 9, 10))
        ' Column 4 shows the settlement number typed in txtjsh. The 300 credit takes 1500 down to
        ' 1200.
        Assert.Equal("ZP9|房租|0|300|借|1200", Line(g, 2, 4, 5, 7, 8, 9, 10))

        g.Row = 2
        Modal(Sub() Click(f, "ToolStripButton2_Click"), Fill(Of FRMADDYHdzd)(
            Sub(d)
                Num(d, "numd").Value = 350
                Click(d, "btnok_Click")
            End Sub))
        ' Raising the credit to 350 gives 1500 - 350 = 1150. The last row's year total then reads
        ' 0 debit and 350 credit.
        Assert.Equal("ZP9|房租|0|350|借|1150", Line(g, 2, 4, 5, 7, 8, 9, 10))
        Assert.Equal("本年合计|0|350", Line(g, g.Rows.Count - 1, 5, 7, 8))
        g.Row = 2
        Modal(Sub() Click(f, "ToolStripButton3_Click"))
        ' Only the February line is left after the delete.
        Assert.Equal(1, Query("select * from BookOfAccount").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReconcilesAutomaticallyAndByHandUndoesOneAndAllWithMarksAndTotals()
        Dim book = NewBank(1000, 1000)
        Dim j1 = Entry(book, 1, "2024-03-05", 500, "ZZ1"), j2 = Entry(book, 1, "2024-03-06", -200, "ZP1")
        Dim j3 = Entry(book, 1, "2024-03-07", 80, "DH1"), j4 = Entry(book, 1, "2024-03-08", -70, "ZP2")
        Dim s1 = Entry(book, 2, "2024-03-05", 500, "ZZ1"), s2 = Entry(book, 2, "2024-03-07", -200, "ZP1")
        Dim s3 = Entry(book, 2, "2024-03-09", 80, "DH-1"), s4 = Entry(book, 2, "2024-03-10", -30, "")
        ' c1fgysk lists the journal and c1fg2 lists the bank statement.
        Dim f = Reconcile(), left = Grid(f, "c1fgysk"), right = Grid(f, "c1fg2")
        Dim totals = Function() Ctl(Of Label)(f, "label4").Text.Trim() & " / " & Ctl(Of Label)(f, "label5").Text.Trim()
        Assert.Equal(4, left.Rows.Count - 1)
        ' Journal total 500 - 200 + 80 - 70 = 310 and statement total 500 - 200 + 80 - 30 = 350;
        ' nothing is reconciled yet.
        Assert.Matches("^金额合计：310.00 +对账合计：0.00 / 金额合计：350.00 +对账合计：0.00$", totals())

        ' The default automatic match pairs entries with both the same number and the same amount:
        ' ZZ1 500 as group 1 and ZP1 -200 as group 2. DH1 and DH-1 differ, so that pair stays
        ' open. The reconciled totals become 500 - 200 = 300 on each side. Column 6 carries the
        ' reconciled mark.
        Modal(Sub() Press(f, "btnzddz"), Fill(Of FRMzydzyj)(Sub(o) Click(o, "Button1_Click")))
        Assert.Equal(j1 & "-" & s1 & "/1 " & j2 & "-" & s2 & "/2", Links())
        Assert.Equal({True, True, False, False}, Enumerable.Range(1, 4).Select(Function(r) CBool(left(r, 6))))
        Assert.Matches("对账合计：300.00 / .*对账合计：300.00$", totals())

        ' Column 9 is the manual tick. Journal 80 against statement -30 is refused with an amount
        ' mismatch message.
        left(3, 9) = True
        right(4, 9) = True
        Assert.Equal({"发生金额不相等。"}, Modal(Sub() Press(f, "toolsave")))
        right(4, 9) = False
        ' Journal 80 against statement line DH-1 (80) saves without a message as group 3, and that
        ' statement row becomes locked.
        right(3, 9) = True
        Assert.Empty(Modal(Sub() Press(f, "toolsave")))
        Assert.EndsWith(j3 & "-" & s3 & "/3", Links())
        Assert.True(CBool(right(3, 6)))
        Assert.False(right.Rows(3).AllowEditing)

        ' Undoing from the selected journal row j1 removes only group 1 and clears both of its
        ' marks.
        left.Row = 1
        Press(f, "btnqx")
        Assert.Equal(j2 & "-" & s2 & "/2 " & j3 & "-" & s3 & "/3", Links())
        Assert.False(CBool(left(1, 6)))
        Assert.False(CBool(right(1, 6)))

        Modal(Sub() Press(f, "toolbarnew"), Fill(Of Frmzysel)(
            Sub(s)
                ' With radioy only the two entries still reconciled (j2 and j3) are listed.
                ' Undo-all then asks once and clears every link and all eight flags.
                Ctl(Of RadioButton)(s, "radioy").Checked = True
                Click(s, "Button1_Click")
            End Sub))
        Assert.Equal(2, left.Rows.Count - 1)
        Assert.Equal({"确定要取消全部对账状态吗？"}, Modal(Sub() Press(f, "btnqxall")))
        Assert.Equal("", Links())
        Assert.Equal("00000000", Flags())
        f.Close()
    End Sub

    <Fact>
    Public Sub AutomaticMatchingByNumberNeedsNumberAndAmountWhileByAmountTakesEachStatementLineOnce()
        Dim book = NewBank(1000, 1000)
        ' Of these rows, only b and s1 share both number and amount (B1, 100). Entry e and line s2
        ' both have an empty number and 100, and they pair as group 2. Entry c is a credit and
        ' matches nothing.
        Dim a = Entry(book, 1, "2024-03-05", 100, "A1"), b = Entry(book, 1, "2024-03-05", 100, "B1")
        Dim c = Entry(book, 1, "2024-03-05", -100, "C1"), e = Entry(book, 1, "2024-03-05", 100, "")
        Dim s1 = Entry(book, 2, "2024-03-06", 100, "B1"), s2 = Entry(book, 2, "2024-03-06", 100, "")
        Dim f = Reconcile()
        Modal(Sub() Press(f, "btnzddz"), Fill(Of FRMzydzyj)(Sub(o) Click(o, "Button1_Click")))
        Assert.Equal(b & "-" & s1 & "/1 " & e & "-" & s2 & "/2", Links())

        Modal(Sub() Press(f, "btnqxall"))
        Modal(Sub() Press(f, "btnzddz"), Fill(Of FRMzydzyj)(
            Sub(o)
                ' radioy matches by amount alone, taking journal rows in fid order. Each statement
                ' line is taken once: a takes s1 and b takes s2, leaving e unmatched. The flags
                ' for a, b, c, e, s1 and s2 read 110011.
                Ctl(Of RadioButton)(o, "radioy").Checked = True
                Click(o, "Button1_Click")
            End Sub))
        Assert.Equal(a & "-" & s1 & "/1 " & b & "-" & s2 & "/2", Links())
        Assert.Equal("110011", Flags())
        f.Close()
    End Sub

    <Fact>
    Public Sub AManualMatchOfSeveralRowsIsOneGroupThatUndoingAnyOfItsRowsUndoesWhole()
        Dim book = NewBank(1000, 1000)
        Dim j1 = Entry(book, 1, "2024-03-05", 300), j2 = Entry(book, 1, "2024-03-05", 200)
        ' The journal's 300 + 200 and the statement's 450 + 50 both come to 500. A match saved
        ' from all four ticked rows is therefore accepted.
        Dim s1 = Entry(book, 2, "2024-03-06", 450), s2 = Entry(book, 2, "2024-03-06", 50)
        Dim f = Reconcile(), left = Grid(f, "c1fgysk"), right = Grid(f, "c1fg2")
        For r = 1 To 2
            left(r, 9) = True
            right(r, 9) = True
        Next
        Press(f, "toolsave")
        ' A match of several rows links every journal row to every statement row, giving 2 × 2 = 4
        ' links that all share job 1.
        Assert.Equal(String.Format("{0}-{2}/1 {0}-{3}/1 {1}-{2}/1 {1}-{3}/1", j1, j2, s1, s2), Links())
        Assert.Equal("1111", Flags())
        ' Undoing from j2 alone removes the whole group and resets all four flags.
        left.Row = 2
        Press(f, "btnqx")
        Assert.Equal("", Links())
        Assert.Equal("0000", Flags())
        f.Close()
    End Sub

    <Fact>
    Public Sub AdjustmentStatementBringsBankAndBookSidesToTheSameBalance()
        Dim book = NewBank(1000, 1500)
        Entry(book, 1, "2024-02-28", -300, "", "company paid, bank not yet")
        Entry(book, 2, "2024-02-28", 200, "", "bank received, company not yet")
        ' These two rows are marked reconciled directly, without cbrelate links. The two lines
        ' after them stay unreconciled.
        Dim j = Entry(book, 1, "2024-03-05", 400), s = Entry(book, 2, "2024-03-05", 400)
        Query("update BookOfAccount set FCheckOffFlag = 1 where fid in (" & j & "," & s & ")")
        Entry(book, 1, "2024-03-06", -100, "", "cheque out")
        Entry(book, 2, "2024-03-20", 50, "", "interest")
        Dim sel = Open(New FRMyetjsel(""))
        Click(sel, "Button1_Click")
        Dim f = Open(New FRMyetjb(sel.strreturn)), g = Grid(f, "c1fgysk")
        ' Bank side: 1500 + 400 + 50 = 1950, leaving out the 200 dated before the start. Book
        ' items not yet in the bank are 0 received and 300 + 100 = 400 paid. That gives 1950 - 400
        ' = 1550.
        Assert.Equal({"1,950.00", "0.00", "400.00", "1,550.00"}, Enumerable.Range(1, 4).Select(Function(r) g(r, 2)))
        ' Book side: 1000 + 400 - 100 = 1300. The bank received 200 + 50 = 250 that the books
        ' lack, giving 1300 + 250 = 1550, equal to the bank side.
        Assert.Equal({"1,300.00", "250.00", "0.00", "1,550.00"}, Enumerable.Range(1, 4).Select(Function(r) g(r, 6)))
        Assert.Equal({"company paid, bank not yet||300", "cheque out||100"}, {Line(g, 7, 1, 2, 3), Line(g, 8, 1, 2, 3)})
        Assert.Equal({"bank received, company not yet|200|", "interest|50|"}, {Line(g, 7, 5, 6, 7), Line(g, 8, 5, 6, 7)})
        ' The last row totals the book-side item columns: 0.00 received and 400.00 paid.
        Assert.Equal("合计|0.00|400.00", Line(g, g.Rows.Count - 1, 0, 2, 3))
        f.Close()
    End Sub

    <Fact>
    Public Sub JournalReportFiltersTheEntriesAndOpensTheBankEntryDialog()
        Dim book = NewBank(1000, 1000)
        Entry(book, 1, "2024-03-05", 500, "ZZ1", "货款", "转账")
        Entry(book, 1, "2024-03-10", -200, "ZP1", "房租,押金", "转账支票")
        Entry(book, 1, "2024-03-20", -50, "XJ1", "备用金", "现金支票")
        Entry(book, 2, "2024-03-12", -200, "ZP1", "statement", "转账支票")
        Entry(book, 1, "2024-04-02", -9, "ZP2", "April", "转账支票")
        Dim sel = Open(New FRMyhrjzsel(""))
        ' Period index 2 in both boxes keeps the April entry out. The settle filter 支票 keeps both
        ' cheque kinds and drops the plain 转账 entry. The statement line (booktype 2) does not
        ' appear in the journal report.
        Ctl(Of ComboBox)(sel, "comboperiod").SelectedIndex = 2
        Ctl(Of ComboBox)(sel, "comboperiod2").SelectedIndex = 2
        Ctl(Of ComboBox)(sel, "combojsfs").Text = "支票"
        Click(sel, "Button1_Click")
        Dim f = Open(New Frmyhrjz(sel.strreturn)), g = Grid(f)
        Assert.Equal({"期初余额", "房租,押金", "本日合计", "备用金", "本日合计", "合计", "本年合计"}, Enumerable.Range(1, g.Rows.Count - 1).Select(Function(r) g(r, 5)))
        ' Credits 200 + 50 = 250 take the opening 1000 down to 750.
        Assert.Equal("合计|0|250|借|750", Line(g, 6, 5, 7, 8, 9, 10))
        g.Row = 2
        Modal(Sub() Click(f, "c1fgcust_DoubleClick"))
        Assert.Equal({"FRMADDYHRJZ"}, opened)
        f.Close()
        ' A summary with a comma filters the journal and comes back when the selection is reopened.
        sel = Open(New FRMyhrjzsel(""))
        Ctl(Of ComboBox)(sel, "comboperiod").SelectedIndex = 2
        Ctl(Of ComboBox)(sel, "comboperiod2").SelectedIndex = 2
        Ctl(Of ComboBox)(sel, "combozy").Text = "房租,押金"
        Click(sel, "Button1_Click")
        f = Open(New Frmyhrjz(sel.strreturn)) : g = Grid(f)
        Assert.Equal("房租,押金", g(2, 5))
        f.Close()
        ' Reopening the selector from its own strreturn shows no dialog. The comma stays inside
        ' the summary and does not spill into combobxr.
        Assert.Empty(Dialogs(Sub() sel = Open(New FRMyhrjzsel(sel.strreturn))))
        Assert.Equal({"房租,押金", ""}, {Ctl(Of ComboBox)(sel, "combozy").Text, Ctl(Of ComboBox)(sel, "combobxr").Text})
    End Sub

    <Fact>
    Public Sub OpeningItemsFromTheAccountsListBalanceTheAccountAndShowInReconciliationAndAdjustment()
        ' UsedFlag 0 leaves the account not in use, with book 1000 against bank 1200, so the
        ' opening items must reconcile the two.
        Dim book = NewBank(1000, 1200, 0)
        Dim zh = Open(New FRMzh)
        Grid(zh).Row = 1
        Modal(Sub() Press(zh, "ToolYH"), Fill(Of FRMYHWD)(Sub(w) Press(w, "toolbarnew")), Fill(Of FRMADDYHwd)(
            Sub(d)
                Ctl(Of TextBox)(d, "txtjsh").Text = "ZP1"
                Ctl(Of ComboBox)(d, "combozy").Text = "支票未兑付"
                Num(d, "numd").Value = 100
                Click(d, "btnok_Click")
            End Sub))
        Assert.Equal({"FRMYHWD", "FRMADDYHwd"}, opened)
        ' Bank 1200 less the 100 outstanding cheque is 1100, but the book holds 1000, so enabling
        ' the account is refused.
        Dim said = Modal(Sub() Press(zh, "ToolBarButton1"))
        Assert.StartsWith("期初余额调节不平", said.Last())
        Modal(Sub() Press(zh, "TOOLQY"), Fill(Of FRMQYWD)(Sub(w) Press(w, "toolbarnew")), Fill(Of FRMADDqywd)(
            Sub(d)
                Ctl(Of ComboBox)(d, "combozy").Text = "银行已收"
                Num(d, "numj").Value = 100
                Click(d, "btnok_Click")
            End Sub))
        ' Each opening item is dated 2024-02-29, the day before the start. The bank-side cheque is
        ' stored as a journal row (type 1, -100) and the book-side receipt as a statement row
        ' (type 2, 100).
        Assert.Equal("支票未兑付|-100|1|2024-02-29 银行已收|100|2|2024-02-29", String.Join(" ", Query("select fsummary, fmoney, fbooktype, fdate from BookOfAccount order by fid").Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r(0), CDbl(r(1)), r(2), CDate(r(3)).ToString("yyyy-MM-dd")))))
        Assert.Equal("账户 工行 已启用。", Modal(Sub() Press(zh, "ToolBarButton1")).Last())
        zh.Close()

        ' The opening items show up as unreconciled rows: the cheque as a 100 credit on the
        ' journal side and the receipt as a 100 debit on the statement side.
        Dim f = Reconcile()
        Assert.Equal("支票未兑付|0|100", Line(Grid(f, "c1fgysk"), 1, 3, 4, 5))
        Assert.Equal("银行已收|100|0", Line(Grid(f, "c1fg2"), 1, 3, 4, 5))
        f.Close()
        ' Passing the account id as the string gives 1200 - 100 = 1100 on the bank side and 1000 +
        ' 100 = 1100 on the book side.
        Dim a = Open(New FRMyetjb(CStr(book))), g = Grid(a, "c1fgysk")
        Assert.Equal({"1,200.00", "0.00", "100.00", "1,100.00"}, Enumerable.Range(1, 4).Select(Function(r) g(r, 2)))
        Assert.Equal({"1,000.00", "100.00", "0.00", "1,100.00"}, Enumerable.Range(1, 4).Select(Function(r) g(r, 6)))
        a.Close()
    End Sub
End Class
