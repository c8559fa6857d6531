Imports C1.Win.C1FlexGrid

''' <summary>
''' Master data jobs through the list forms and their dialogs as the program joins them: the list loads, the add
''' dialog saves, the list reloads, delete; and the rules the dialogs and lists check.
''' </summary>
Public Class MasterTests
    ''' <summary>
    ''' Answers a dialog of type T: fills it, then clicks its save handler; once the click has run, the dialog is
    ''' closed (cancelled) unless it closed itself.
    ''' </summary>
    Private Shared Function Save(Of T As Form)(ByVal handler As String, ByVal fill As Action(Of T)) As Func(Of Form, Boolean)
        ' Keyed by dialog instance, so one answerer can serve several dialogs in turn, as the cash
        ' answerer does for the first save and the duplicate try. False means filled with the
        ' click queued; True means the click has started.
        Dim clicked As New Dictionary(Of Form, Boolean)
        Return Function(f)
                   ' Any form not of type T is declined with False.
                   If Not TypeOf f Is T Then Return False
                   ' For a dialog seen before, this gives True while its queued click is pending
                   ' and False once the click has run. A dialog that stayed open after a refused
                   ' save is then cancelled.
                   If clicked.ContainsKey(f) Then Return Not clicked(f)
                   ' The fill runs once per dialog instance, because later calls for the same
                   ' dialog return at the check above.
                   fill(CType(f, T))
                   clicked(f) = False
                   ' BeginInvoke queues the click on the dialog's thread. The click therefore runs
                   ' after this answer has returned and the dialog is showing, not inside the call
                   ' that reported the dialog.
                   f.BeginInvoke(New MethodInvoker(Sub()
                                                       ' The dialog is marked before the click, so any
                                                       ' check made while the save handler runs, or after
                                                       ' it, sees the click as done.
                                                       clicked(f) = True
                                                       Click(f, handler)
                                                   End Sub))
                   Return True
               End Function
    End Function

    ''' <summary>Clicks the toolbar button with this Tag, as ToolBar1 dispatches it.</summary>
    Private Shared Sub Tool(ByVal frm As Form, ByVal tag As String)
        Dim bar = Ctl(Of ToolBar)(frm, "ToolBar1")
        ' First throws if no button carries the tag, so a changed Tag fails the test here rather
        ' than clicking nothing.
        Dim b = bar.Buttons.Cast(Of ToolBarButton)().First(Function(x) CStr(x.Tag) = tag)
        ' The bar is the sender and the event args wrap the button: the same pair the form's
        ' ToolBar1_ButtonClick handler gets from a real click.
        Invoke(frm, "ToolBar1_ButtonClick", bar, New ToolBarButtonClickEventArgs(b))
    End Sub

    Private Shared Function Shown(Of T As Form)(ByVal frm As T) As T
        ' Show raises the form's Load, so a list is already filled when this returns. The same
        ' instance comes back for inline use.
        frm.Show()
        Return frm
    End Function

    Private Shared Function Count(ByVal sql As String) As Integer
        ' Returns the first column of the first row, so it also reads single values such as
        ' BookType, fid or fdeleted. A query with no rows throws on Rows(0).
        Return CInt(Query(sql).Rows(0)(0))
    End Function

    <Fact>
    Public Sub AccountsAddCashAndBankEnableWhenReconciledDisableAndDelete()
        NewSet()
        Query("update sysparam set fvalue ='" & Date.Today.Year & "' where fid =14")
        Dim list = Shown(New FRMzh)
        ' Only the name is filled. The other fields keep the dialog's defaults, which give a cash
        ' account with BookType 0, as checked below.
        Dim cash = Save(Of FRMADDzh)("Button1_Click", Sub(d) Ctl(Of TextBox)(d, "txtcode").Text = "现金")
        Assert.Contains("保存成功。", Dialogs(Sub() Tool(list, "新建账户"), cash))
        Assert.Equal(0, Count("select BookType from AccountBookInfo where BookName='现金'"))
        ' The opening date is a day: entries of that day count in the reports (createdate <= fdate).
        Assert.Equal(0, Count("select count(*) from AccountBookInfo where time(CreateDate) <> '00:00:00' or time(CloseOffDate) <> '00:00:00'"))
        ' The same answerer serves a second dialog instance, and the save is refused because the
        ' name already exists.
        Assert.Contains("已经存在名称为 现金 的账户，请输入一个新的账户。", Dialogs(Sub() Tool(list, "新建账户"), cash))
        ' Type index 1 with a bank account number. The books open at 5000 against 4000 at the
        ' bank, which does not reconcile.
        Dim bank = Function(acct As String) Save(Of FRMADDzh)("Button1_Click",
            Sub(d)
                Ctl(Of TextBox)(d, "txtcode").Text = "工行"
                Ctl(Of ComboBox)(d, "combozb").SelectedIndex = 1
                Ctl(Of NumericUpDown)(d, "numbegin").Value = 5000
                Ctl(Of NumericUpDown)(d, "numdz").Value = 4000
                Ctl(Of TextBox)(d, "txtkhh").Text = "工行北京分行"
                Ctl(Of TextBox)(d, "txtyhzh").Text = acct
            End Sub)
        ' An empty account number is refused before any balance check.
        Assert.Contains("必须填写银行账号。", Dialogs(Sub() Tool(list, "新建账户"), bank("")))
        Dialogs(Sub() Tool(list, "新建账户"), bank("6222"))
        Dim g = Grid(list)
        ' Rows.Count includes the fixed header row, so the header, cash and bank rows make 3.
        Assert.Equal(3, g.Rows.Count)
        ' Row 2 is the bank account, the second data row.
        g.Row = 2
        ' 5000 against 4000 does not balance, so enabling is refused. Last is used because the
        ' refusal is the final message.
        Assert.StartsWith("期初余额调节不平", Dialogs(Sub() Tool(list, "启用")).Last())
        ' 1.10 on the books and 2.20 of opening items match 3.30 at the bank to the cent.
        Dialogs(Sub() Tool(list, "修改账户"), Save(Of FRMADDzh)("Button1_Click",
            Sub(d)
                Ctl(Of NumericUpDown)(d, "numbegin").Value = 1.1D
                Ctl(Of NumericUpDown)(d, "numdz").Value = 3.3D
            End Sub))
        ' The opening item takes the account's own fid and CreateDate, so it falls on the opening
        ' day the books count from.
        Query("insert into BookOfAccount(FAccountBookID,FDate,FMoneyDirect,FMoney,FBookType) select fid,CreateDate,0,2.2,2 from AccountBookInfo where BookName='工行'")
        ' The bank row is selected again before enabling, after the edit dialog's save.
        g.Row = 2
        Dialogs(Sub() Tool(list, "启用"))
        ' Column 6 shows the enabled state.
        Assert.Equal("已启用", g(2, 6))
        ' An enabled account is refused for deletion; it is disabled first, then deleted.
        Assert.Contains("账户已启用，不能删除。", Dialogs(Sub() Tool(list, "删除账户")))
        Dialogs(Sub() Tool(list, "停用"))
        Assert.Equal("未启用", g(2, 6))
        Dialogs(Sub() Tool(list, "删除账户"))
        ' Only the header and the cash row are left, and the bank row is gone from AccountBookInfo
        ' too.
        Assert.Equal(2, g.Rows.Count)
        Assert.Equal(0, Count("select count(*) from AccountBookInfo where BookName='工行'"))
    End Sub

    <Fact>
    Public Sub DepartmentTreeByCodeRefusesDeletingAParentAndDeletesALeaf()
        NewSet()
        Dim list = Shown(New FRMDEPT)
        ' Holds only the messages of the last add, which is the one checked below.
        Dim said As New List(Of String)
        ' The third name differs from the first only in case, and its save gets a single
        ' duplicate-name message, so the name check ignores case.
        For Each d In {"01 Finance", "0101 出纳组", "02 FINANCE"}
            ' The code comes before the space and the name after it; none of these names hold a
            ' space.
            Dim p = d.Split(" "c)
            said = Dialogs(Sub() Click(list, "Button1_Click"), Save(Of FRMADDDEPT)("Button1_Click",
                Sub(f)
                    Ctl(Of TextBox)(f, "txtcode").Text = p(0)
                    Ctl(Of TextBox)(f, "txtname").Text = p(1)
                End Sub))
        Next
        Assert.StartsWith("已经存在部门名称为", said.Single())
        Dim tree = Ctl(Of TreeView)(list, "tvdept")
        ' 0101 sits under 01, the node whose code it starts with. Node texts read code_name.
        Assert.Equal("0101_出纳组", tree.Nodes(0).Nodes(0).Text)
        tree.SelectedNode = tree.Nodes(0)
        ' A node with children is refused.
        Assert.Contains("包含有下级部门不能删除。", Dialogs(Sub() Click(list, "btndel_Click")))
        tree.SelectedNode = tree.Nodes(0).Nodes(0)
        ' The leaf is deleted. Only department 01 remains in the table, because the third add was
        ' refused.
        Dialogs(Sub() Click(list, "btndel_Click"))
        Assert.Equal(0, tree.Nodes(0).Nodes.Count)
        Assert.Equal(1, Count("select count(*) from xin_dept"))
    End Sub

    Private Shared Function Partner(ByVal code As String, ByVal name As String) As Func(Of Form, Boolean)
        ' Answerer for the counterparty dialog: code, name and type index 1.
        Return Save(Of FRMADDcust)("Button1_Click",
            Sub(d)
                Ctl(Of TextBox)(d, "txtcode").Text = code
                Ctl(Of TextBox)(d, "txtname").Text = name
                Ctl(Of ComboBox)(d, "combolx").SelectedIndex = 1
            End Sub)
    End Function

    <Fact>
    Public Sub CounterpartiesListOnOpenTakePinyinInitialsSearchAndDelete()
        NewSet()
        Dim first = Shown(New FRMCUST)
        ' The adds run through one list instance. A second instance is opened below to check what
        ' loads on open.
        Assert.Contains("保存成功。", Dialogs(Sub() Click(first, "btnadd_Click"), Partner("S001", "上海东方钢铁有限公司")))
        ' Codes are unique: the second S001 is refused whatever its name.
        Assert.Contains("已经存在编号为 S001 的往来单位，请输入一个新的编号。", Dialogs(Sub() Click(first, "btnadd_Click"), Partner("S001", "其他")))
        Dialogs(Sub() Click(first, "btnadd_Click"), Partner("C001", "北京华信科技"))
        ' Pinyin initials of the name are stored on save: 北京华信科技 gives BJHXKJ.
        Assert.Equal("BJHXKJ", Query("select FPYJM from xin_wldw where FBH='C001'").Rows(0)(0))
        Dim list = Shown(New FRMCUST)
        ' A fresh list shows both counterparties on opening, so the header plus two rows.
        Assert.Equal(3, Grid(list).Rows.Count)
        ' Lowercase hx finds C001 through the HX in its initials, so only the header and that row
        ' remain.
        Ctl(Of TextBox)(list, "txtcode").Text = "hx"
        Assert.Equal(2, Grid(list).Rows.Count)
        Grid(list).Row = 1
        ' Row 1 of the filtered list is C001, and the delete removes it from the table as well as
        ' the list.
        Dialogs(Sub() Click(list, "btndel_Click"))
        Assert.Equal(1, Grid(list).Rows.Count)
        Assert.Equal(0, Count("select count(*) from xin_wldw where FBH='C001'"))
    End Sub

    <Fact>
    Public Sub CounterpartyPickerListsOnOpenSearchesAndReturnsTheChosenId()
        NewSet()
        ' Each add goes through its own newly shown list.
        Dialogs(Sub() Click(Shown(New FRMCUST), "btnadd_Click"), Partner("S001", "上海东方钢铁"))
        Dialogs(Sub() Click(Shown(New FRMCUST), "btnadd_Click"), Partner("S002", "广州南方贸易"))
        Dim pick = Shown(New FRMCUSTsel)
        ' The picker lists both counterparties on opening, before any search.
        Assert.Equal(3, Grid(pick).Rows.Count)
        ' A part of the name also filters: only S002 matches 南方.
        Ctl(Of TextBox)(pick, "txtcode").Text = "南方"
        Assert.Equal(2, Grid(pick).Rows.Count)
        Grid(pick).Row = 1
        Click(pick, "Button1_Click")
        Assert.Equal(DialogResult.OK, pick.DialogResult)
        ' custid is the chosen row's fid. Count fetches that fid for comparison.
        Assert.Equal(Count("select fid from xin_wldw where FBH='S002'"), pick.custid)
    End Sub

    <Fact>
    Public Sub ImportReadsTheExportIntoAFreshSetCountsAndSkipsDuplicates()
        NewSet()
        Dim source = Shown(New FRMCUST)
        Dialogs(Sub() Click(source, "btnadd_Click"), Partner("S001", "上海东方钢铁"))
        Dialogs(Sub() Click(source, "btnadd_Click"), Partner("S002", "广州南方贸易"))
        ' A unique temp name, so runs do not share the file.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
        ' Fixed cells are included, so the header row goes into the sheet with the two data rows.
        Grid(source).SaveExcel(file, "sheet1", FileFlags.IncludeFixedCells Or FileFlags.ExportMergedRanges)
        ' A second, empty set, so the import runs against a set without these counterparties.
        NewSet("002_新公司_2024")
        Dim list = Shown(New FRMCUST)
        Dim import = Save(Of FRMYRWLDW)("Button1_Click", Sub(d) Ctl(Of TextBox)(d, "txtfile").Text = file)
        Assert.Contains("导入完成，共导入 2 个往来单位。", Dialogs(Sub() Click(list, "btnyr_Click"), import))
        ' Both rows are imported, so the list holds the header plus two rows.
        Assert.Equal(3, Grid(list).Rows.Count)
        ' Initials are computed on import too: 广州南方贸易 gives GZNFMY.
        Assert.Equal("GZNFMY", Query("select FPYJM from xin_wldw where FBH='S002'").Rows(0)(0))
        ' Importing the same file again imports nothing. The message names the 2 rows left out,
        ' and the table stays at 2.
        Dim again = Dialogs(Sub() Click(list, "btnyr_Click"), Save(Of FRMYRWLDW)("Button1_Click", Sub(d) Ctl(Of TextBox)(d, "txtfile").Text = file))
        Assert.StartsWith("导入完成，共导入 0 个往来单位。" & vbCrLf & "未导入 2 行：", again.Single())
        Assert.Equal(2, Count("select count(*) from xin_wldw"))
    End Sub

    <Fact>
    Public Sub CurrenciesReloadAfterAddAndEditAndOneInUseIsNotDeleted()
        NewSet()
        Dim list = Shown(New Frmbz)
        Dim usd = Save(Of FRMADDbz)("btnsave_Click",
            Sub(d)
                Ctl(Of TextBox)(d, "txtname").Text = "美元"
                Ctl(Of NumericUpDown)(d, "numrate").Value = 7.1D
            End Sub)
        Dialogs(Sub() Tool(list, "添加"), usd)
        Dim g = Grid(list)
        ' Row 1 holds the set's 人民币, and the new currency shows as row 2 after the reload.
        Assert.Equal("美元", g(2, 1))
        Assert.Contains("已经存在名称为 美元 的币种，请输入一个新的名称。", Dialogs(Sub() Tool(list, "添加"), usd))
        g.Row = 2
        Dialogs(Sub() Tool(list, "修改"), Save(Of FRMADDbz)("btnsave_Click", Sub(d) Ctl(Of NumericUpDown)(d, "numrate").Value = 7.2D))
        ' Column 3 holds the rate. The edit's 7.2 shows after the reload, compared to 4 decimal
        ' places.
        Assert.Equal(7.2, CDbl(g(2, 3)), 4)
        ' An account dialog is built and saved directly, without a list, through its load handler
        ' named FRMADDDEPT_Load. Saving cash with the default currency puts 人民币 in use.
        Dim account As New FRMADDzh(0)
        Invoke(account, "FRMADDDEPT_Load", Nothing, EventArgs.Empty)
        Ctl(Of TextBox)(account, "txtcode").Text = "现金"
        Dialogs(Sub() Click(account, "Button1_Click"))
        g.Row = 1
        ' 人民币 is used by the account just saved, so its delete is refused.
        Assert.Contains("币种 人民币已经使用，不能删除。", Dialogs(Sub() Tool(list, "删除")))
        g.Row = 2
        ' 美元 has no account and is deleted, leaving the header and 人民币.
        Assert.Contains("币种 美元 已被删除。", Dialogs(Sub() Tool(list, "删除")))
        Assert.Equal(2, g.Rows.Count)
    End Sub

    <Fact>
    Public Sub SettlementTypesAddRefuseADuplicateAndDelete()
        NewSet()
        Dim list = Shown(New FRmjsfs)
        Dim cash = Save(Of FRMADDjsfs)("Button1_Click", Sub(d) Ctl(Of TextBox)(d, "txtname").Text = "现金")
        Dialogs(Sub() Click(list, "Button1_Click"), cash)
        ' The second add with the same name is refused.
        Assert.Contains("已经存在名称为 现金 的结算方式，请输入一个新的名称。", Dialogs(Sub() Click(list, "Button1_Click"), cash))
        Dim tree = Ctl(Of TreeView)(list, "tvdept")
        ' There is exactly one node, because the refused duplicate added nothing.
        Assert.Equal("现金", tree.Nodes.Cast(Of TreeNode)().Single().Text)
        tree.SelectedNode = tree.Nodes(0)
        Dialogs(Sub() Click(list, "btndel_Click"))
        Assert.Equal(0, tree.Nodes.Count)
        ' Deleting the only node empties both the tree and XIN_SETTLETYPE.
        Assert.Equal(0, Count("select count(*) from XIN_SETTLETYPE"))
    End Sub

    <Fact>
    Public Sub SummariesAddRefuseADuplicateAndDelete()
        NewSet()
        Dim list = Shown(New FRMcnzy)
        Dim draw = Save(Of FRMADDcnzy)("Button1_Click", Sub(d) Ctl(Of TextBox)(d, "txtcode").Text = "提现")
        Dialogs(Sub() Tool(list, "添加"), draw)
        ' The duplicate is refused, and the list keeps the single row checked next.
        Assert.Contains("已经存在名称为 提现 的摘要，请输入一个新的摘要。", Dialogs(Sub() Tool(list, "添加"), draw))
        Assert.Equal("提现", Grid(list)(1, 1))
        Grid(list).Row = 1
        Dialogs(Sub() Tool(list, "删除"))
        ' Only the header row is left after the delete.
        Assert.Equal(1, Grid(list).Rows.Count)
        Assert.Equal(0, Count("select count(*) from SummaryTable"))
        ' On the empty list, 修改 and 删除 do nothing.
        Assert.Empty(Dialogs(Sub() Tool(list, "修改")))
        Assert.Empty(Dialogs(Sub() Tool(list, "删除")))
    End Sub

    <Fact>
    Public Sub StaffAddShowInTheCashEntryBorrowersAndDeleteSoftly()
        NewSet()
        Dim list = Shown(New FRMzy)
        Dim zhang = Save(Of FRMADDzy)("Button1_Click",
            Sub(d)
                Ctl(Of TextBox)(d, "txtcode").Text = "E001"
                Ctl(Of TextBox)(d, "txtname").Text = "张三"
            End Sub)
        Dialogs(Sub() Click(list, "btnadd_Click"), zhang)
        Assert.Equal("张三", Grid(list)(1, 2))
        Assert.Contains("已经存在编号为 E001 的职员，请输入一个新的编号。", Dialogs(Sub() Click(list, "btnadd_Click"), zhang))
        ' A cash entry dialog built directly; initdata fills its lists, including the borrower
        ' combo.
        Dim entry As New FRMADDxjz(0, 1, 0, #3/7/2024#, #3/7/2024#)
        Invoke(entry, "initdata")
        ' Staff saved here are offered as borrowers.
        Assert.Contains("张三", Ctl(Of ComboBox)(entry, "combojkr").Items.Cast(Of Object)().Select(Function(x) CStr(x)))
        Grid(list).Row = 1
        Assert.Contains("职员 张三 已被删除。", Dialogs(Sub() Click(list, "btndel_Click")))
        ' The deleted staff member leaves the list.
        Assert.Equal(1, Grid(list).Rows.Count)
        ' The row stays in XIN_USER with fdeleted -1, the database form of True, so the delete is
        ' soft.
        Assert.Equal(-1, Count("select fdeleted from XIN_USER where FBH='E001'"))
    End Sub

    <Fact>
    Public Sub ChequePurposesAddEditAndDelete()
        NewSet()
        Dim list = Shown(New FRMcnzpyt)
        Dialogs(Sub() Tool(list, "添加"), Save(Of FRMADDzpyt)("Button1_Click", Sub(d) Ctl(Of TextBox)(d, "txtcode").Text = "工资"))
        Grid(list).Row = 1
        ' Row 1 is still selected. The edit overwrites the name, and the list shows the new name.
        Dialogs(Sub() Tool(list, "修改"), Save(Of FRMADDzpyt)("Button1_Click", Sub(d) Ctl(Of TextBox)(d, "txtcode").Text = "工资发放"))
        Assert.Equal("工资发放", Grid(list)(1, 1))
        Dialogs(Sub() Tool(list, "删除"))
        ' Deleting the edited row empties ChequeUse.
        Assert.Equal(0, Count("select count(*) from ChequeUse"))
    End Sub

    <Fact>
    Public Sub AccountingItemsTakeTheirTypeFromTheRadioButtonsAndUniqueNames()
        NewSet()
        Dim list = Shown(New FRMcnhsxm)
        Dialogs(Sub() Tool(list, "添加"), Save(Of FRMADDhsxm)("Button1_Click",
            Sub(d)
                Ctl(Of TextBox)(d, "txtcode").Text = "办公费用"
                ' radiozc makes the item 支出. The next item, left on the defaults, comes out 收支.
                Ctl(Of RadioButton)(d, "radiozc").Checked = True
            End Sub))
        Dim other = Save(Of FRMADDhsxm)("Button1_Click", Sub(d) Ctl(Of TextBox)(d, "txtcode").Text = "往来款")
        Dialogs(Sub() Tool(list, "添加"), other)
        Assert.Contains("已经存在名称为 往来款 的核算项目，请输入一个新的核算项目。", Dialogs(Sub() Tool(list, "添加"), other))
        Dim g = Grid(list)
        ' Reads the name and type of both data rows. Contains is used below, so the list's order
        ' does not matter.
        Dim rows = {1, 2}.Select(Function(r) g(r, 1) & " " & g(r, 2)).ToList()
        Assert.Contains("办公费用 支出", rows)
        Assert.Contains("往来款 收支", rows)
        g.Row = 1
        Dialogs(Sub() Tool(list, "删除"))
        ' Whichever item sorts first is deleted, leaving one row in ItemTable.
        Assert.Equal(1, Count("select count(*) from ItemTable"))
    End Sub

    <Fact>
    Public Sub SubjectsRefuseADuplicateCodeKeepTheCodeOnEditAndDelete()
        NewSet()
        Dim list = Shown(New FRMCNKM)
        Dim subject = Function(code As String) Save(Of FRMADDkm)("btnsave_Click",
            Sub(d)
                Ctl(Of TextBox)(d, "txtcode").Text = code
                Ctl(Of TextBox)(d, "txtname").Text = "库存现金"
            End Sub)
        Dialogs(Sub() Tool(list, "添加"), subject("1001"))
        Assert.Contains("已经存在此科目。", Dialogs(Sub() Tool(list, "添加"), subject("1001")))
        Grid(list).Row = 1
        ' Starts True so the check below fails if the edit's fill never ran.
        Dim codeEnabled As Boolean = True
        Dialogs(Sub() Tool(list, "修改"), Save(Of FRMADDkm)("btnsave_Click",
            Sub(d)
                ' Read while the edit dialog is open: the code box is disabled, so only the name
                ' can change.
                codeEnabled = Ctl(Of TextBox)(d, "txtcode").Enabled
                Ctl(Of TextBox)(d, "txtname").Text = "现金"
            End Sub))
        Assert.False(codeEnabled)
        ' Code 1001 is kept and the name changed to 现金.
        Assert.Equal("1001 现金", Grid(list)(1, 1) & " " & Grid(list)(1, 2))
        Dialogs(Sub() Tool(list, "删除"))
        ' Deleting the only subject empties CODE.
        Assert.Equal(0, Count("select count(*) from CODE"))
    End Sub
End Class
