Imports C1.Win.C1FlexGrid

''' <summary>
''' The cash jobs: cash book, entries, posting, journal report, cash count, cash-flow statement and items.
''' Each test works on a fresh set whose cash book was opened on 2024-03-07, so its period is March 2024.
''' </summary>
Public Class CashTests
    ''' <summary>
    ''' Starts a fresh set holding one cash book (BookType 0), in use, created and closed off on
    ''' 2024-03-07, with opening balance pre. The new account's id is read back as max(fid).
    ''' </summary>
    Private Shared Function NewBook(Optional ByVal pre As Double = 1000) As Integer
        NewSet()
        Query("insert into AccountBookInfo(BookName,BookType,CreateDate,PreBalance,CloseOffDate,UsedFlag,FCurrency,SubjectCode) values('cash1',0,'2024-03-07 00:00:00'," & pre & ",'2024-03-07 00:00:00',-1,1,'')")
        Return CInt(Query("select max(fid) from AccountBookInfo").Rows(0)(0))
    End Function

    ''' <summary>An entry as FRMADDxjz stores it: credits negative with direction 1.</summary>
    Private Shared Sub Entry(ByVal book As Integer, ByVal d As String, ByVal money As Double, Optional ByVal text As String = "",
                             Optional ByVal xjll As String = "", Optional ByVal booktype As Integer = 0, Optional ByVal audited As Integer = 0)
        ' FVoucherID and FSummary both take text, and FXJLL takes the item as "code_name". The
        ' sign of money sets direction 1 for credits. booktype and audited let a test add a type 1
        ' row or a posted entry.
        Query(String.Format("insert into BookOfAccount(FAccountBookID,FDate,FVoucherID,FSummary,FMoneyDirect,FMoney,FExchangeRate,FCheckOffFlag,FBookType,FAudited,FXJLL,FJK)" &
                            " values({0},'{1} 00:00:00','{2}','{2}',{3},{4},1,0,{5},{6},'{7}',0)", book, d, text, If(money < 0, 1, 0), money, booktype, audited, xjll))
    End Sub

    Private Shared Function Tool(ByVal f As Form, ByVal name As String) As ToolStripButton
        Return Ctl(Of ToolStripButton)(f, name)
    End Function

    <Fact>
    Public Sub CashBookListsThePeriodWithDailyAndPeriodTotals()
        Dim book = NewBook()
        Entry(book, "2024-02-29", 100, "before")
        Entry(book, "2024-03-01", 500, "a")
        Entry(book, "2024-03-01", -200, "b")
        Entry(book, "2024-03-31", -2000, "c")
        Entry(book, "2024-04-01", 50, "after")
        Dim f = Open(New frmxjz)
        Dim g = Grid(f)
        ' The February 100 rolls into the opening balance (1000 + 100 = 1100). The 2000 credit
        ' takes 1400 to -600, shown as 贷 600. The year total debit of 650 = 100 + 500 + 50 counts
        ' the February and April entries too, while its balance stays at 600.
        Assert.Equal({"期初余额|||借|1100", "a|500|0|借|1600", "b|0|200|借|1400", "本日合计|500|200|借|1400", "c|0|2000|贷|600",
                      "本日合计|0|2000|贷|600", "本月合计|500|2200|贷|600", "本年合计|650|2200|贷|600"},
                     Enumerable.Range(1, g.Rows.Count - 1).Select(Function(r) Line(g, r, 5, 7, 8, 9, 10)))
        ' With a closing day of 25 the period runs from 26 February to 25 March.
        Query("update SysParam set FValue='25' where FName='Period2'")
        ' Calling the handler again reloads the grid with the new closing day. The 31 March credit
        ' now falls outside the period, and the last row is left out of the comparison.
        Invoke(f, "combolx_SelectedIndexChanged", Nothing, EventArgs.Empty)
        Assert.Equal({"期初余额|||借|1000", "before|100|0|借|1100", "本日合计|100|0|借|1100", "a|500|0|借|1600", "b|0|200|借|1400",
                      "本日合计|500|200|借|1400", "本月合计|600|200|借|1400"},
                     Enumerable.Range(1, g.Rows.Count - 2).Select(Function(r) Line(g, r, 5, 7, 8, 9, 10)))
        ' With a closing day of 28, March of a year without 29 February starts on 1 March.
        Query("update SysParam set FValue='28' where FName='Period2'")
        ' Moving the book into 2023 tests a February without a 29th. The reload shows no dialog,
        ' and entry m on 1 March opens the period: 1000 + 30 = 1030.
        Query("update AccountBookInfo set CreateDate='2023-01-01 00:00:00', CloseOffDate='2023-03-07 00:00:00'")
        Entry(book, "2023-03-01", 30, "m")
        Assert.Empty(Dialogs(Sub() Invoke(f, "combolx_SelectedIndexChanged", Nothing, EventArgs.Empty)))
        Assert.Equal("m|30|0|借|1030", Line(g, 2, 5, 7, 8, 9, 10))
        f.Close()
    End Sub

    <Fact>
    Public Sub AddEntryRefusesMissingAmountAndCashFlowItem()
        NewBook()
        ' XJLL set to 1 makes a cash-flow item compulsory. The single item 01 ops is what index 0
        ' selects below.
        Query("update SysParam set FValue='1' where FName='XJLL'")
        Query("insert into XJLLKM(FCode,Fname,flevel,fmc) values('01','ops',0,1)")
        Dim f = Open(New frmxjz)
        Dim msgs = Modal(Sub() Invoke(f, "ToolStripButton1_Click", Nothing, EventArgs.Empty),
            Fill(Of FRMADDxjz)(Sub(d)
                Ctl(Of TextBox)(d, "txtpzh").Text = "V1"
                Click(d, "btnok_Click")
                Ctl(Of NumericUpDown)(d, "numj").Value = 500
                Click(d, "btnok_Click")
                Ctl(Of ComboBox)(d, "comboxjll").SelectedIndex = 0
                Click(d, "btnok_Click")
            End Sub))
        Assert.Equal({"请输入金额。", "必须选择对应的现金流量项目。", "添加成功。"}, msgs)
        Dim row = Query("select FVoucherID,FMoney,FMoneyDirect,FXJLL,substr(FDate,1,19) from BookOfAccount").Rows
        ' The item is stored as code and name joined by an underscore. With no date entered, the
        ' entry is dated 2024-03-31.
        Assert.Equal("V1|500|0|01_ops|2024-03-31 00:00:00", String.Join("|", row(0).ItemArray))
        Assert.Equal("V1|500", Line(Grid(f), 2, 2, 7))
        f.Close()
    End Sub

    <Fact>
    Public Sub UnregisteredCopyStopsAtTheHundredthEntryOfThePeriod()
        Dim book = NewBook()
        ' After 99 entries the dialog's first save is the hundredth and succeeds. The second click
        ' in the same dialog opens AboutBox3 and stores nothing, so the count stays at 100.
        For i = 1 To 99
            Entry(book, "2024-03-10", 1)
        Next
        Dim f = Open(New frmxjz)
        Dim msgs = Modal(Sub() Invoke(f, "ToolStripButton1_Click", Nothing, EventArgs.Empty),
            Fill(Of FRMADDxjz)(Sub(d)
                Ctl(Of NumericUpDown)(d, "numj").Value = 5
                Ctl(Of DateTimePicker)(d, "daterq").Value = #3/10/2024#
                Click(d, "btnok_Click")
                Click(d, "btnok_Click")
            End Sub))
        Assert.Equal({"添加成功。"}, msgs)
        Assert.Equal({"FRMADDxjz", "AboutBox3"}, opened)
        Assert.Equal(100L, Query("select count(*) from BookOfAccount").Rows(0)(0))
        ' At 100 entries the list's add button goes straight to AboutBox3 without the entry
        ' dialog.
        Modal(Sub() Invoke(f, "ToolStripButton1_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"AboutBox3"}, opened)
        f.Close()
    End Sub

    <Fact>
    Public Sub EditTurnsADebitIntoACredit()
        Dim book = NewBook()
        Entry(book, "2024-03-05", 500, "V1")
        Dim f = Open(New frmxjz)
        Dim g = Grid(f)
        g.Row = 2
        Modal(Sub() Invoke(f, "ToolStripButton2_Click", Nothing, EventArgs.Empty),
            Fill(Of FRMADDxjz)(Sub(d)
                Ctl(Of NumericUpDown)(d, "numj").Value = 0
                Ctl(Of NumericUpDown)(d, "numd").Value = 300
                Click(d, "btnok_Click")
            End Sub))
        ' The edit stores -300 with direction 1 and keeps the original date. The balance becomes
        ' 1000 - 300 = 700.
        Assert.Equal("-300|1|2024-03-05 00:00:00", String.Join("|", Query("select FMoney,FMoneyDirect,substr(FDate,1,19) from BookOfAccount").Rows(0).ItemArray))
        Assert.Equal("0|300|借|700", Line(g, 2, 7, 8, 9, 10))
        f.Close()
    End Sub

    <Fact>
    Public Sub PostedEntryOpensReadOnly()
        Dim book = NewBook()
        ' FAudited -1 marks the entry as posted. Its dialog still opens, but with btnok disabled.
        Entry(book, "2024-03-05", 500, "V1", audited:=-1)
        Dim f = Open(New frmxjz)
        Grid(f).Row = 2
        Dim canSave As Boolean = True
        Modal(Sub() Invoke(f, "c1fgcust_DoubleClick", Nothing, EventArgs.Empty),
                          Fill(Of FRMADDxjz)(Sub(d) canSave = Ctl(Of Button)(d, "btnok").Enabled))
        Assert.Equal({"FRMADDxjz"}, opened)
        Assert.False(canSave)
        f.Close()
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheEntryAndSelectsTheRowAbove()
        Dim book = NewBook()
        Entry(book, "2024-03-05", 500, "V1")
        Entry(book, "2024-03-05", -100, "V2")
        Dim f = Open(New frmxjz)
        Dim g = Grid(f)
        ' Rows are opening, V1, V2, day total and so on; row 3 is V2. Delete asks one question,
        ' removes V2 and selects row 2. Row 4 is then the month total: 1000 + 500 = 1500.
        g.Row = 3
        Dim msgs = Modal(Sub() Invoke(f, "ToolStripButton3_Click", Nothing, EventArgs.Empty))
        Assert.Single(msgs)
        Assert.Equal("V1", Query("select FVoucherID from BookOfAccount").Rows.Cast(Of DataRow).Single()(0))
        Assert.Equal(2, g.Row)
        Assert.Equal("本月合计|500|0|借|1500", Line(g, 4, 5, 7, 8, 9, 10))
        f.Close()
    End Sub

    <Fact>
    Public Sub PostAndUnpostOneAndAllWithinThePeriodAndOnlyWithTheRight()
        Dim book = NewBook()
        Entry(book, "2024-03-05", 500, "V1")
        Entry(book, "2024-03-06", -100, "V2")
        Entry(book, "2024-04-01", 50, "V3")
        Dim posted = Function() String.Join(",", Query("select FAudited from BookOfAccount order by FID").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        Dim f = Open(New frmxjz)
        ' Posting V1 enables unpost (7) and disables edit (2) for that row. Post-all covers V1 and
        ' V2 only, because the April entry is outside the period.
        Grid(f).Row = 2
        Invoke(f, "ToolStripButton4_Click", Nothing, EventArgs.Empty)
        Assert.Equal("-1,0,0", posted())
        Assert.True(Tool(f, "ToolStripButton7").Enabled)
        Assert.False(Tool(f, "ToolStripButton2").Enabled)
        Invoke(f, "ToolStripButton7_Click", Nothing, EventArgs.Empty)
        Assert.Equal("0,0,0", posted())
        Invoke(f, "ToolStripButton5_Click", Nothing, EventArgs.Empty)
        Assert.Equal("-1,-1,0", posted())
        Invoke(f, "ToolStripButton8_Click", Nothing, EventArgs.Empty)
        Assert.Equal("0,0,0", posted())
        f.Close()
        ' Without module 5 none of the posting buttons is offered.
        Query("delete from acl where ModuleID=5")
        f = Open(New frmxjz)
        Assert.False(Tool(f, "ToolStripButton4").Enabled OrElse Tool(f, "ToolStripButton5").Enabled OrElse Tool(f, "ToolStripButton8").Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub JournalReportForVoucherRangeAndForDatesWithASummaryFilter()
        Dim book = NewBook()
        Entry(book, "2024-02-20", 10, "V0")
        Entry(book, "2024-03-01", 500, "V1")
        Entry(book, "2024-03-05", -200, "V2")
        Entry(book, "2024-03-20", 50, "V3,x")
        Dim sel = Open(New FRMxjrjzsel(""))
        ' The voucher range V1 to V2 leaves out "V3,x". The February V0 is counted in the opening
        ' balance: 1000 + 10 = 1010.
        Ctl(Of TextBox)(sel, "txtbegin").Text = "V1"
        Ctl(Of TextBox)(sel, "txtend").Text = "V2"
        Ctl(Of ComboBox)(sel, "comboperiod").SelectedIndex = 2
        Ctl(Of ComboBox)(sel, "comboperiod2").SelectedIndex = 2
        Click(sel, "Button1_Click")
        Dim f = Open(New Frmxjrjz(sel.strreturn))
        Dim g = Grid(f)
        Assert.Equal({"期初余额|||借|1010", "V1|500||借|1510", "本日合计|500|0|借|1510", "V2||200|借|1310", "本日合计|0|200|借|1310", "合计|500|200|借|1310"},
                     Enumerable.Range(1, 6).Select(Function(r) Line(g, r, 5, 7, 8, 9, 10)))
        f.Close()
        sel = Open(New FRMxjrjzsel(""))
        Ctl(Of RadioButton)(sel, "radiorq").Checked = True
        ' The opening balance counts only entries before 4 March: 1000 + 10 + 500 = 1510. V2 on
        ' the 5th is inside the dates but is dropped by the summary filter, and it does not reach
        ' the opening either.
        Ctl(Of DateTimePicker)(sel, "daterq").Value = #3/4/2024#
        Ctl(Of DateTimePicker)(sel, "daterq2").Value = #3/31/2024#
        Ctl(Of ComboBox)(sel, "combozy").Text = "V3,x"
        Click(sel, "Button1_Click")
        f = Open(New Frmxjrjz(sel.strreturn))
        g = Grid(f)
        Assert.Equal({"期初余额|||借|1510", "V3,x|50||借|1560", "本日合计|50|0|借|1560", "合计|50|0|借|1560"},
                     Enumerable.Range(1, 4).Select(Function(r) Line(g, r, 5, 7, 8, 9, 10)))
        f.Close()
        ' The comma in the summary stays in its field when the selection is reopened.
        Assert.Empty(Dialogs(Sub() sel = Open(New FRMxjrjzsel(sel.strreturn))))
        Assert.Equal({"V3,x", ""}, {Ctl(Of ComboBox)(sel, "combozy").Text, Ctl(Of ComboBox)(sel, "combobxr").Text})
    End Sub

    <Fact>
    Public Sub CashCountShowsTheDifferenceToTheJournal()
        Dim book = NewBook()
        Entry(book, "2024-03-01", 500)
        Entry(book, "2024-03-07", 300)
        Entry(book, "2024-03-07", -100)
        Dim sel = Open(New Frmxjsel(""))
        Ctl(Of DateTimePicker)(sel, "daterq").Value = #3/7/2024#
        ' The cash count needs an account code before it opens, so the first click only shows the
        ' request.
        Dim msgs = Modal(Sub() Click(sel, "Button1_Click"))
        Assert.Equal({"请输入对应会计科目。"}, msgs)
        Ctl(Of TextBox)(sel, "txtkm").Text = "1001"
        Click(sel, "Button1_Click")
        Dim f = Open(New FRMxjpddz(sel.strreturn))
        Dim g = Grid(f, "c1fgysk")
        ' Before the day: 1000 + 500 = 1500. The day brings 300 in and 100 out, leaving a journal
        ' balance of 1700.
        Assert.Equal("现金日记账|1500|300|100|1700", Line(g, 2, 0, 1, 2, 3, 4))
        ' These grid calls type 1650 as the counted balance into row 1, column 4. The difference
        ' row then shows 1700 - 1650 = 50.00.
        Invoke(g, "MoveTo", 1, 4)
        Invoke(g, "BeginEdit", "1650")
        Invoke(g, "EndEdit", True)
        Assert.Equal("账存差额|50.00", Line(g, 3, 0, 4))
        f.Close()
    End Sub

    <Fact>
    Public Sub CashFlowStatementSumsBothDirectionsPerItemAndRollsUpTheLevels()
        Dim book = NewBook()
        ' Each item is code, name, level and the fmc flag, which is 1 on items without children.
        For Each k In {"01,ops,0,0", "0101,sales,1,0", "010101,retail,2,1", "0102,supply,1,1", "02,invest,0,0", "0201,equip,1,1"}
            Dim p = k.Split(","c)
            Query("insert into XJLLKM(FCode,Fname,flevel,fmc) values('" & p(0) & "','" & p(1) & "'," & p(2) & "," & p(3) & ")")
        Next
        Entry(book, "2024-03-02", 300, xjll:="010101_retail")
        Entry(book, "2024-03-03", -120, xjll:="010101_retail")
        Entry(book, "2024-03-04", 40, xjll:="010101_retail", booktype:=1)
        Entry(book, "2024-03-05", -80, xjll:="0102_supply")
        Entry(book, "2024-03-06", -1000, xjll:="0201_equip")
        Entry(book, "2024-04-01", 999, xjll:="010101_retail")
        Dim sel = Open(New FRMxjllsel(""))
        Ctl(Of ComboBox)(sel, "comboperiod").SelectedIndex = 2
        Ctl(Of ComboBox)(sel, "comboperiod2").SelectedIndex = 2
        Click(sel, "Button1_Click")
        Dim f = Open(New Frmxjll(sel.strreturn))
        Dim g = Grid(f)
        ' Retail sums both directions and the type 1 row: 300 - 120 + 40 = 220. April is left out.
        ' Parents add up their children: ops = 220 - 80 = 140. Names are indented three spaces per
        ' level.
        Assert.Equal({"ops|140", "   sales|220", "      retail|220", "   supply|-80", "invest|-1000", "   equip|-1000"},
                     Enumerable.Range(1, 6).Select(Function(r) Line(g, r, 1, 3)))
        f.Close()
        ' 选择 reopens the selector on the selection in use, by periods or by dates.
        For Each s In {"0,3,5,", "1," & #3/4/2024# & "," & #3/20/2024# & ","}
            sel = Open(New FRMxjllsel(s))
            Click(sel, "Button1_Click")
            Assert.Equal(s, sel.strreturn)
        Next
    End Sub

    <Fact>
    Public Sub CashFlowItemsFollowTheLevelRules()
        NewSet()
        Dim f = Open(New FRMCNXJLL)
        Dim g = Grid(f)
        Dim edit = Function(button As String, code As String, name As String) Modal(Sub() Press(f, button),
            Fill(Of FRMADDxjll)(Sub(d)
                If code <> "" Then Ctl(Of TextBox)(d, "txtcode").Text = code
                Ctl(Of TextBox)(d, "txtname").Text = name
                Click(d, "Button1_Click")
            End Sub))
        Dim items = Function() String.Join(",", Query("select FCode||':'||Fname||':'||flevel||':'||fmc from XJLLKM order by FCode").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        Dim pick = Sub(code As String) g.Row = Enumerable.Range(1, g.Rows.Count - 1).First(Function(r) CStr(g(r, 1)) = code)
        Dim del = Function(code As String)
                      pick(code)
                      Return Modal(Sub() Press(f, "toolbardel"))
                  End Function
        For Each c In {"01", "0101", "0102"}
            Assert.Empty(edit("toolbarnew", c, "item" & c))
        Next
        ' The default code lengths are 2, 4 and 6 digits, and a code is refused unless its parent
        ' exists. 0201 fails because 02 was never added.
        Assert.Equal({"代码长度不符合系统设置，只能为2、4、6位。"}, edit("toolbarnew", "011", "bad"))
        Assert.Equal({"还未建立此科目的上级科目。"}, edit("toolbarnew", "0201", "bad"))
        pick("0102")
        edit("toolbarmod", "", "supply")
        Assert.Equal("01:item01:0:0,0101:item0101:1:1,0102:supply:1:1", items())
        ' Only items without children can be deleted. Deleting 0102 asks first and then confirms;
        ' deleting 0101 then turns 01's fmc to 1.
        Assert.Equal({"此科目不是明细科目，不能删除。"}, del("01"))
        Assert.Equal({"确认要删除科目 0102吗？", "0102 已被删除。"}, del("0102"))
        Assert.Equal("01:item01:0:0,0101:item0101:1:1", items())
        del("0101")
        Assert.Equal("01:item01:0:1", items())
        ' A new item is checked against the lengths set in the parameters (4, 2, 3), not the defaults.
        Query("update sysparam set FDescription='423' where fname='XJLL'")
        ' Lengths 4, 2 and 3 add up to codes of 4, 6 and 9 digits. So "02" is refused and "0201"
        ' is accepted as a top-level item.
        Assert.Equal({"代码长度不符合系统设置，只能为4、6、9位。"}, edit("toolbarnew", "02", "bad"))
        Assert.Empty(edit("toolbarnew", "0201", "item0201"))
        f.Close()
    End Sub
End Class
