Imports System.IO

''' <summary>
''' The output jobs through the cash journal (frmxjz) and the cash count report (Frmxjpddz): the print preview,
''' the report engine, the print settings and the saved column widths. 引出 to a spreadsheet is
''' tested through the opening debts' export (ShellTests).
''' </summary>
Public Class OutputTests
    ''' <summary>A set with the cash book Cash1 (opening 1000) and three entries on two days of its open period, shown in the journal.</summary>
    Private Shared Function CashJournal() As frmxjz
        ' A fresh set has no accounts, so Cash1 is the book the entries name by FAccountBookID 1.
        NewSet()
        ' The open period starts at CloseOffDate, 2024-03-01, so all three March entries fall in
        ' it.
        Query("insert into AccountBookInfo(BookName,BookType,CreateDate,PreBalance,CloseOffDate,UsedFlag,FCurrency) values('Cash1',0,'2024-01-01 00:00:00',1000,'2024-03-01 00:00:00',-1,1)")
        ' The payment is stored negative, with FMoneyDirect 1.
        Query("insert into BookOfAccount(FAccountBookID,FDate,FVoucherID,FSummary,FOppCo,FMoneyDirect,FMoney,FBookType) values" &
              "(1,'2024-03-05 00:00:00','V001','Sales receipt','Alpha',0,500,0),(1,'2024-03-05 00:00:00','V002','Office supplies','Beta',1,-120.5,0)," &
              "(1,'2024-03-06 00:00:00','V003','Customer payment','',0,2345.67,0)")
        Return Open(New frmxjz)
    End Function

    ''' <summary>The texts laid out on the pages of a print preview's document.</summary>
    Private Shared Function PageTexts(ByVal doc As C1.C1PrintDocument.C1PrintDocument) As List(Of String)
        Dim texts As New List(Of String)
        ' Pages is read by reflection as a plain IEnumerable. Each laid-out item's public Text
        ' field is taken, page by page in order; an item without that field throws.
        For Each page As IEnumerable In Ctl(Of IEnumerable)(doc, "Pages")
            For Each it As Object In page
                texts.Add(CStr(it.GetType().GetField("Text").GetValue(it)))
            Next
        Next
        Return texts
    End Function

    <Fact>
    Public Sub PreviewsLayTheReportOnPagesWithTheSavedHeaderAndFooter()
        Dim f = CashJournal()
        ' Report 12 matches the preview's first argument. [表名] in its header text is replaced by
        ' the title, and the page placeholders go into the footer.
        Query("insert into XIN_PRINTSYS values(12,1,1,1,1,0,'Hdr [表名]','','','','[页号]/[总页数]','',1)")
        Query("insert into XIN_PRINTSYS values(1,2,1,1,1,0,'Top [账套名称]','','','','','',0)")
        Dim p As New Frmmainbillprintp(12, Grid(f), "现金日记账", 1, True, "")
        p.Show()
        Dim doc = Ctl(Of C1.C1PrintDocument.C1PrintDocument)(p, "C1PrintDocument1")
        Dim texts = PageTexts(doc)
        ' The title is the first text laid out.
        Assert.Equal("现金日记账", texts(0))
        ' This header is laid out in the page body with the account name at its end, while
        ' PageHeader stays empty.
        Assert.Contains(texts, Function(t) t.StartsWith("Hdr 现金日记账") AndAlso t.EndsWith("Cash1"))
        Assert.Equal("", doc.PageHeader.RenderText.Text)
        Assert.Contains("摘要", texts)
        Assert.Contains("Customer payment", texts)
        ' Amounts show with thousands separators and two decimals.
        Assert.Contains("2,345.67", texts)
        Assert.DoesNotContain("3", texts)
        ' [页号]/[总页数] become the print engine's page-number tokens.
        Assert.Contains("[@@PageNo@@]/[@@PageCount@@]", doc.PageFooter.RenderText.Text)
        Assert.True(doc.PageSettings.Landscape)
        p.Close()
        f.Close()

        Dim pd As New Frmxjpddz("1," & #3/7/2024# & ",1001_Cash")
        pd.Show()
        p = New Frmmainbillprintp(1, Grid(pd, "c1fgysk"), "现金盘点与对账表", 1, True, "")
        p.Show()
        doc = Ctl(Of C1.C1PrintDocument.C1PrintDocument)(p, "C1PrintDocument1")
        texts = PageTexts(doc)
        Assert.Contains("现金盘点与对账表", texts)
        ' 1000 opening + 500 − 120.5 + 2345.67 = 3,725.17, the book balance after all three
        ' entries.
        Assert.Contains("3,725.17", texts)
        Assert.Contains(texts, Function(t) t.Contains("admin"))
        ' Report 1's row puts its text in PageHeader, with [账套名称] replaced by the set's name.
        Assert.StartsWith("Top " & FENRELOR.main.strsyszdname, doc.PageHeader.RenderText.Text)
        Assert.Equal(79, doc.PageSettings.Margins.Top)
        p.Close()
        pd.Close()
    End Sub

    <Fact>
    Public Sub ReportPreviewFillsTheRecordsAndNamesFromTheJournal()
        ' the template where the program looks for it: Application.StartupPath\Print (under dotnet test the test host's folder)
        Dim printDir = Path.Combine(Application.StartupPath, "Print")
        ' The folder is created if absent, and the template is copied over any earlier copy.
        Directory.CreateDirectory(printDir)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Print", "XJRJZ.grf"), Path.Combine(printDir, "XJRJZ.grf"), True)
        Dim f = CashJournal()
        Dim g = Grid(f)
        Dim rows As List(Of String()) = Nothing
        Dim pars As New Dictionary(Of String, String)
        ' The report window is read inside the answerer, and every form is answered with False.
        Dialogs(Sub() Click(f, "ToolStripButton10_Click"),
                Function(w)
                    Dim rpt = Ctl(Of gregn6Lib.GridppReport)(w, "rptMain")
                    ' Recordset's Rows are read by reflection, one string array per record.
                    rows = Ctl(Of List(Of String()))(rpt.DetailGrid.Recordset, "Rows")
                    For Each n In {"账套名称", "表名", "账号"}
                        pars(n) = rpt.ParameterByName(n).AsString
                    Next
                    Return False
                End Function)
        ' There is one record per data row, with the fixed row excluded. Grid columns 1 to 13 map
        ' to fields 0 to 12 as displayed text.
        Assert.Equal(g.Rows.Count - 1, rows.Count)
        For r = 1 To g.Rows.Count - 1
            For c = 1 To 13
                Assert.Equal(g.GetDataDisplay(r, c), rows(r - 1)(c - 1))
            Next
        Next
        Assert.Equal(FENRELOR.main.strsyszdname, pars("账套名称"))
        Assert.Equal("现金日记账", pars("表名"))
        Assert.Equal("Cash1", pars("账号"))
        f.Close()
    End Sub

    <Fact>
    Public Sub PrintSettingsSaveTheirRowAndShowItAgain()
        NewSet()
        Dim d As New FRMdysz(4)
        d.Show()
        Ctl(Of NumericUpDown)(d, "numtop").Value = 2.5D
        ' Entering txt1 first makes it the box Button1 inserts [页号] into, which gives Page [页号].
        Invoke(d, "txt1_Enter", Nothing, EventArgs.Empty)
        Ctl(Of TextBox)(d, "txt1").Text = "Page "
        Click(d, "Button1_Click")
        Ctl(Of CheckBox)(d, "chkzx").Checked = False
        Click(d, "btnok_Click")
        Assert.Equal(DialogResult.OK, d.DialogResult)

        ' A new dialog for the same id reads the saved row back.
        d = New FRMdysz(4)
        d.Show()
        Assert.Equal(2.5D, Ctl(Of NumericUpDown)(d, "numtop").Value)
        Assert.Equal("Page [页号]", Ctl(Of TextBox)(d, "txt1").Text)
        Assert.False(Ctl(Of CheckBox)(d, "chkzx").Checked)
        Ctl(Of TextBox)(d, "txt6").Text = "end"
        Click(d, "btnok_Click")
        ' Saving again updates the row for fid 4 rather than adding a second one.
        Dim saved = Query("select Ftop, Fm1, Fj3, F6 from XIN_PRINTSYS where fid = 4")
        Assert.Equal(1, saved.Rows.Count)
        Assert.Equal({2.5, "Page [页号]", "end", 1L}, saved.Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub SavedWidthsComeBackWhenTheJournalOpensAgain()
        Dim f = CashJournal()
        Grid(f).Cols(5).WidthDisplay = 222
        Assert.Equal("默认打印列宽保存成功！", Dialogs(Sub() Click(f, "ToolStripButton12_Click")).Single())
        f.Close()
        ' One width per column index, in frow order: 17 rows, with index 5 holding the 222 set on
        ' screen.
        Dim widths = Query("select fwidth from XIN_PRINTSYS2 where fid = 12 order by frow")
        Assert.Equal(17, widths.Rows.Count)
        Assert.Equal(222.0, widths.Rows(5)(0))
        ' Column 16 is saved as 0, and it reopens as a hidden column.
        Assert.Equal(0.0, widths.Rows(16)(0))
        Dim again As New frmxjz
        again.Show()
        Assert.Equal(222, Grid(again).Cols(5).WidthDisplay)
        Assert.False(Grid(again).Cols(16).Visible)
        again.Close()
    End Sub
End Class
