Imports System.IO
Imports System.Reflection

''' <summary>
''' The start and the shell: login, account sets, users and rights, year-end, backup, parameters,
''' registration and the main window's own handlers. Sets that go through the login forms live where the program
''' looks for them, Application.StartupPath\data (under dotnet test the test host's folder); sysdb.dll is a copy.
''' </summary>
Public Class ShellTests
    Implements IDisposable

    ''' <summary>
    ''' Every test instance gets its own scratch copy of the system database, so writes made through
    ''' strsysdatasys go to that copy and not to the sysdb.dll beside the tests; Dispose deletes it.
    ''' </summary>
    Private ReadOnly sysdb As String = Path.GetTempFileName()
    ''' <summary>
    ''' VB runs instance field initializers before the constructor body, so this captures the shared
    ''' connection string before it is pointed at the copy. Dispose puts it back for later test
    ''' classes.
    ''' </summary>
    Private ReadOnly oldsysdb As String = FENRELOR.main.strsysdatasys

    Public Sub New()
        ' Overwrite must be True because GetTempFileName has already created an empty file at that
        ' path.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sysdb.dll"), sysdb, True)
        ' The path is quoted inside the Jet connection string so that a temp path containing
        ' spaces stays one Data Source value.
        FENRELOR.main.strsysdatasys = "Provider=Microsoft.jet.oledb.4.0;Data Source=""" & sysdb & """"
        ' Copies the shipped template from the test output folder to StartupPath. FRMxzt makes new
        ' sets from the copy there.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data.dll"), Template, True)
        ' Clears any 9-coded set already in the data folder, so the first save of 901 or 902 in a
        ' test is not reported as a duplicate.
        RemoveSets()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The order matters: sets are removed, then the template and system database copy are
        ' deleted, and the shared connection string is restored last.
        RemoveSets()
        File.Delete(Template)
        File.Delete(sysdb)
        FENRELOR.main.strsysdatasys = oldsysdb
    End Sub

    ''' <summary>Removes the sets these tests made (their codes start with 9).</summary>
    Private Shared Sub RemoveSets()
        ' The data folder need not exist yet, and GetDirectories would throw on a missing path.
        If Directory.Exists(DataDir) Then
            ' Only folders whose names start with 9 are deleted, so any set with another code is
            ' kept. Folder names follow code_name_year, for example 901_Demo_2024.
            For Each d In Directory.GetDirectories(DataDir, "9*")
                Directory.Delete(d, True)
            Next
        End If
    End Sub

    ' The template FRMxzt copies, beside the program, and the folder the login forms list.
    Private Shared ReadOnly Template As String = Path.Combine(Application.StartupPath, "data.dll")
    ''' <summary>
    ''' The login forms and frmztgl list sets from this folder. Each set is a subfolder named
    ''' code_name_year holding data.mdb.
    ''' </summary>
    Private Shared ReadOnly DataDir As String = Path.Combine(Application.StartupPath, "data")

    ''' <summary>A set made from the template in StartupPath\data, with admin logged into it.</summary>
    Private Shared Sub StartupSet(ByVal name As String)
        ' Passing StartupPath as the root puts the set at StartupPath\data\name\data.mdb, where
        ' the login forms will find it. NewSet also makes admin, user id 1, the current user.
        NewSet(name, Application.StartupPath)
        ' Replaces the working date that NewSet set.
        FENRELOR.main.nowdate = #3/15/2024#
    End Sub

    ''' <summary>Answers a file dialog as a user typing the path and pressing Save/Open would.</summary>
    Private Shared Function PickFile(ByVal f As Form, ByVal file As String) As Boolean
        ' The form Dialogs passes is the dialog's host form, and its private owner field holds the
        ' FileDialog. Any other modal form yields Nothing, PickFile returns False, and Dialogs
        ' cancels that form.
        Dim owner = TryCast(f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(f), FileDialog)
        If owner Is Nothing Then Return False
        Dim hidden = BindingFlags.Instance Or BindingFlags.NonPublic
        ' Typing into the dialog's own file-name box and clicking its Save/Open button runs the
        ' dialog's normal accept path, so FileName is set the way it would be for a user.
        CType(GetType(FileDialog).GetField("fileNameComboBox", hidden).GetValue(owner), ComboBox).Text = file
        CType(GetType(FileDialog).GetField("openSaveButton", hidden).GetValue(owner), Button).PerformClick()
        ' True tells Dialogs the form is handled, so it is not cancelled and closes through the
        ' button click.
        Return True
    End Function

    ''' <summary>Logs in through LoginForm2 (the re-login window) without showing it.</summary>
    Private Shared Function Relogin(ByVal zt As String, ByVal user As String, ByVal key As String) As List(Of String)
        ' The form is never shown. Its tick handler is called directly so the set and user lists
        ' are filled before the set is selected.
        Dim lf As New LoginForm2
        Invoke(lf, "Timer1_Tick", Nothing, EventArgs.Empty)
        Ctl(Of ComboBox)(lf, "combozt").SelectedItem = zt
        Ctl(Of ComboBox)(lf, "combouser").Text = user
        Ctl(Of TextBox)(lf, "PasswordTextBox").Text = key
        ' An empty list means OK_Click accepted the login without raising any message box.
        Return Dialogs(Sub() Click(lf, "OK_Click"))
    End Function

    <Fact>
    Public Sub LoginRefusesAWrongPasswordThenOpensTheMainWindowOnTheSetWithUserAndDate()
        ' The set code starts with 9 so that RemoveSets deletes it.
        StartupSet("901_Demo_2024")
        Dim login As New LoginForm1
        ' The tick fills combozt from DataDir. Selecting the set then puts admin into combouser,
        ' which the next assert checks.
        Invoke(login, "Timer1_Tick", Nothing, EventArgs.Empty)
        Ctl(Of ComboBox)(login, "combozt").SelectedItem = "901_Demo_2024"
        Assert.Equal("admin", Ctl(Of ComboBox)(login, "combouser").Text)
        Ctl(Of TextBox)(login, "PasswordTextBox").Text = "wrong"
        ' A wrong password gives exactly one message box, and no main window is opened.
        Assert.Equal({"用户名或者密码错误。"}, Dialogs(Sub() Click(login, "OK_Click")))
        Assert.Empty(Application.OpenForms.OfType(Of Formmain)())

        Ctl(Of TextBox)(login, "PasswordTextBox").Text = ""
        Ctl(Of DateTimePicker)(login, "DateTimePicker1").Value = #5/6/2024#
        ' Cleared so the later assert proves that OK_Click itself stored the selected set's name.
        FENRELOR.main.strsyszdname = ""
        ' admin's password is blank in the template, so this login raises no message box.
        Assert.Empty(Dialogs(Sub() Click(login, "OK_Click")))
        Dim fm = Application.OpenForms.OfType(Of Formmain)().Single()
        Try
            ' Both main-window timers are stopped so their handlers do not run during the asserts.
            Ctl(Of Timer)(fm, "Timer1").Enabled = False
            Ctl(Of Timer)(fm, "Timer2").Enabled = False
            ' Label1 carries the date picked in the login form, written as yyyy-MM-dd.
            Assert.Equal("2024-05-06", Ctl(Of Label)(fm, "Label1").Text)
            Dim status = Ctl(Of ToolStripStatusLabel)(fm, "ToolStripStatusLabel2").Text
            Assert.Contains("901_Demo_2024", status)
            Assert.Contains("admin", status)
            Assert.Equal("901_Demo_2024", FENRELOR.main.strsyszdname)
        Finally
            ' Disposing runs inside Dialogs with No as the answer, so any message box raised while
            ' the window closes is declined.
            Dialogs(Sub() fm.Dispose(), yes:=False)
        End Try
    End Sub

    <Fact>
    Public Sub TheFirstRunAsksForASetAndTheNewSetIsListedWithItsCreationDate()
        Dim login As New LoginForm1
        ' The first tick finds no sets and opens frmztgl. The answer builds a set through FRMxzt
        ' while frmztgl is open, then returns False so frmztgl is cancelled.
        Dim shown = Dialogs(Sub() Invoke(login, "Timer1_Tick", Nothing, EventArgs.Empty),
                            Function(f)
                                If TypeOf f Is frmztgl Then
                                    Dim x As New FRMxzt("")
                                    Ctl(Of TextBox)(x, "txtcode").Text = "901"
                                    Ctl(Of TextBox)(x, "txtname").Text = "演示"
                                    Ctl(Of TextBox)(x, "txtgsmc").Text = "演示公司"
                                    Ctl(Of TextBox)(x, "txtnd").Text = "2024"
                                    Assert.Equal({"保存成功。"}, Dialogs(Sub() Click(x, "Button1_Click")))
                                End If
                                Return False
                            End Function)
        ' Only the missing-set message reaches this list, because FRMxzt's save message was
        ' collected by its own nested Dialogs call.
        Assert.Equal({"系统缺少帐套，请先建立帐套"}, shown)
        ' A second tick now finds the new set and shows nothing.
        Assert.Empty(Dialogs(Sub() Invoke(login, "Timer1_Tick", Nothing, EventArgs.Empty)))
        ' The listed name is code_name_year, built from the code, name and year boxes.
        Assert.Contains("901_演示_2024", Ctl(Of ComboBox)(login, "combozt").Items.Cast(Of Object)().Select(Function(o) CStr(o)))

        ' Query reads whichever file strsyszddir names, so pointing it at the new set lets the
        ' test read that set's sysparam.
        FENRELOR.main.strsyszddir = Path.Combine(DataDir, "901_演示_2024", "data.mdb")
        Dim par = Query("select fid, fvalue from sysparam where fid between 12 and 16 order by fid").Rows
        ' The values of ids 12 to 16 in order are the company, an empty value, the year, the
        ' creation value written as the working date's text, and the set name.
        Assert.Equal({"演示公司", "", "2024", FENRELOR.main.nowdate.Date.ToString, "演示"}, par.Cast(Of DataRow)().Select(Function(r) CStr(r(1))))
        ' Parsing the stored creation value back as a date and requiring a year above 1 rules out
        ' a default date having been stored.
        Assert.True(CDate(par(3)(1)).Year > 1)
    End Sub

    <Fact>
    Public Sub SetsAreListedEditedAndDeletedAndADuplicateIsRefused()
        Dim x As New FRMxzt("")
        Ctl(Of TextBox)(x, "txtcode").Text = "901"
        Ctl(Of TextBox)(x, "txtname").Text = "Demo"
        Ctl(Of TextBox)(x, "txtgsmc").Text = "Demo Co"
        Ctl(Of TextBox)(x, "txtdz").Text = "Old St"
        Ctl(Of TextBox)(x, "txtnd").Text = "2024"
        Assert.Equal({"保存成功。"}, Dialogs(Sub() Click(x, "Button1_Click")))
        ' Saving the same form a second time is refused as a duplicate of code 901.
        Assert.StartsWith("已经存在代码和名称为901", Dialogs(Sub() Click(x, "Button1_Click")).Single())

        Dim g As New frmztgl
        ' The tick loads the sets into c1fg1. Row 0 is the header, so data rows run from 1 to
        ' Count-1.
        Invoke(g, "Timer1_Tick", Nothing, EventArgs.Empty)
        Dim grid = Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(g, "c1fg1")
        ' This is a function rather than a stored index because the grid is reloaded after an edit
        ' and the set's row can move. Column 7 holds the folder name.
        Dim row = Function() Enumerable.Range(1, grid.Rows.Count - 1).Single(Function(r) CStr(grid(r, 7)) = "901_Demo_2024")
        ' Columns 1 to 5 hold the code, name, company, address and year.
        Assert.Equal({"901", "Demo", "Demo Co", "Old St", "2024"}, Enumerable.Range(1, 5).Select(Function(c) CStr(grid(row(), c))))

        grid.Row = row()
        ' Edit opens FRMxzt modally with the code box locked. The answer saves a new address and
        ' returns True, so the form closes through its own save.
        Dialogs(Sub() Click(g, "ToolStripButton2_Click"),
                Function(f)
                    Assert.False(Ctl(Of TextBox)(f, "txtcode").Enabled)
                    Ctl(Of TextBox)(f, "txtdz").Text = "New St"
                    Assert.Equal({"保存成功。"}, Dialogs(Sub() Click(f, "Button1_Click")))
                    Return True
                End Function)
        ' The grid shows the new address once the edit form has closed.
        Assert.Equal("New St", CStr(grid(row(), 4)))

        grid.Row = row()
        ' Delete asks a question first, which Dialogs answers Yes by default, then removes the
        ' set's whole folder.
        Assert.StartsWith("要删除帐套901_Demo", Dialogs(Sub() Click(g, "ToolStripButton3_Click")).Single())
        Assert.False(Directory.Exists(Path.Combine(DataDir, "901_Demo_2024")))

        ' A name with "_" in it is edited in its own folder.
        x = New FRMxzt("")
        Ctl(Of TextBox)(x, "txtcode").Text = "902"
        Ctl(Of TextBox)(x, "txtname").Text = "My_Shop"
        Ctl(Of TextBox)(x, "txtnd").Text = "2024"
        Dialogs(Sub() Click(x, "Button1_Click"))
        Invoke(g, "Timer1_Tick", Nothing, EventArgs.Empty)
        ' With an underscore in the name, the folder name has more than three underscore-separated
        ' parts, yet column 2 still shows the full name.
        grid.Row = Enumerable.Range(1, grid.Rows.Count - 1).Single(Function(r) CStr(grid(r, 7)) = "902_My_Shop_2024")
        Assert.Equal("My_Shop", CStr(grid(grid.Row, 2)))
        Dialogs(Sub() Click(g, "ToolStripButton2_Click"),
                Function(f)
                    ' The edit form receives the name with its underscore intact, and saving it
                    ' succeeds.
                    Assert.Equal("My_Shop", Ctl(Of TextBox)(f, "txtname").Text)
                    Assert.Equal({"保存成功。"}, Dialogs(Sub() Click(f, "Button1_Click")))
                    Return True
                End Function)
    End Sub

    <Fact>
    Public Sub ReloginFromTheMenuSwitchesTheSetAndTheStatusBar()
        StartupSet("902_Other_2024")
        ' The second call leaves 901 as the current set.
        StartupSet("901_Demo_2024")
        Dim fm = NewMain()
        ' A non-empty server string is set for 901, so the test can check that switching to 902
        ' clears it.
        FENRELOR.main.strsysserver = "Server=ledger-of-901" ' as if 901 were linked; 902's link is off
        Dim shown = Dialogs(Sub() Click(fm, "更换帐套AToolStripMenuItem_Click"),
                            Function(f)
                                If Not TypeOf f Is LoginForm2 Then Return False
                                ' The tick is called only when the form has not already filled its
                                ' list.
                                If Ctl(Of ComboBox)(f, "combozt").Items.Count = 0 Then Invoke(f, "Timer1_Tick", Nothing, EventArgs.Empty)
                                Ctl(Of ComboBox)(f, "combozt").SelectedItem = "902_Other_2024"
                                Ctl(Of TextBox)(f, "PasswordTextBox").Text = ""
                                ' OK_Click is called directly, and returning True lets the login
                                ' form close by itself.
                                Click(f, "OK_Click")
                                Return True
                            End Function)
        Ctl(Of Timer)(fm, "Timer2").Enabled = False
        Assert.Empty(shown)
        Assert.Equal("902_Other_2024", FENRELOR.main.strsyszdname)
        ' Backslashes are replaced so the comparison uses forward slashes.
        Assert.EndsWith(Path.Combine("902_Other_2024", "data.mdb"), FENRELOR.main.strsyszddir.Replace("\", "/"))
        Assert.Contains("902_Other_2024", Ctl(Of ToolStripStatusLabel)(fm, "ToolStripStatusLabel2").Text)
        ' The switch re-enables Timer1. One tick then clears strsysserver, because 902 has no
        ' link.
        Assert.True(Ctl(Of Timer)(fm, "Timer1").Enabled)
        Click(fm, "Timer1_Tick")
        Assert.Equal("", FENRELOR.main.strsysserver)
        fm.Dispose()
    End Sub

    <Fact>
    Public Sub APasswordChangedWithTheRightOldOneIsTheOneLoginTakes()
        StartupSet("901_Demo_2024")
        Dim mp As New FRMMP
        Ctl(Of TextBox)(mp, "txtold").Text = "x"
        Ctl(Of TextBox)(mp, "txtnew").Text = "pw1"
        Ctl(Of TextBox)(mp, "txtnew2").Text = "pw1"
        ' A wrong old password is refused with one message box.
        Assert.Equal({"原口令错误。"}, Dialogs(Sub() Click(mp, "Button1_Click")))
        ' Blank is admin's old password in the template.
        Ctl(Of TextBox)(mp, "txtold").Text = ""
        Assert.Equal({"口令修改成功。"}, Dialogs(Sub() Click(mp, "Button1_Click")))

        ' After the change, the blank password is rejected.
        Assert.Equal({"用户名或者密码错误。"}, Relogin("901_Demo_2024", "admin", ""))
        ' Cleared so the next assert shows that the relogin itself set the current user.
        FENRELOR.main.curusername = ""
        Assert.Empty(Relogin("901_Demo_2024", "admin", "pw1"))
        Assert.Equal("admin", FENRELOR.main.curusername)
    End Sub

    <Fact>
    Public Sub AUserWithSomeModulesLogsInAndTheOtherPagesAreDisabled()
        StartupSet("901_Demo_2024")
        Dim add As New FRMADDuser(0)
        ' Load fills clbmodule with the module list, which the next assert requires to have nine
        ' entries.
        Invoke(add, "FRMADDuser_Load", Nothing, EventArgs.Empty)
        Ctl(Of TextBox)(add, "txtname").Text = "clerk"
        Ctl(Of TextBox)(add, "txtkey").Text = "c1"
        Ctl(Of TextBox)(add, "txtkey2").Text = "c1"
        Dim modules = Ctl(Of CheckedListBox)(add, "clbmodule")
        Assert.Equal(9, modules.Items.Count)
        modules.SetItemChecked(0, True)
        modules.SetItemChecked(1, True)
        Assert.Equal({"保存成功。"}, Dialogs(Sub() Click(add, "Button1_Click")))
        ' The same name in capitals is refused, so user names are compared without regard to case.
        Ctl(Of TextBox)(add, "txtname").Text = "CLERK"
        Assert.StartsWith("已经存在用户名为", Dialogs(Sub() Click(add, "Button1_Click")).Single())

        Dim list As New Frmuser
        Invoke(list, "initdata")
        Dim grid = Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(list, "c1fgcust")
        Assert.Equal("clerk", CStr(grid(2, 1)))
        ' Column 2 lists the granted modules separated by spaces. Two modules were checked, so
        ' there are two entries.
        Assert.Equal(2, CStr(grid(2, 2)).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Length)

        Assert.Empty(Relogin("901_Demo_2024", "clerk", "c1"))
        ' The new user was given id 2.
        Assert.Equal("2", FENRELOR.main.curuserid)
        Dim fm = NewMain()
        ' Each tuple holds a page handler, the page it shows, and whether clerk may use that page.
        ' Only the first two are expected to be enabled.
        Dim pages = {("Button2_Click", "panrjz", True), ("Button3_Click", "panbb", True), ("Button4_Click", "panzp", False),
                     ("btnxj_Click", "TabPage4", False), ("btnhp_Click", "TabPage5", False), ("btnjk_Click", "TabPage8", False),
                     ("Button5_Click", "panjcsj", False), ("Button6_Click", "panxtsz", False)}
        For Each p In pages
            Click(fm, p.Item1)
            ' The page name is passed as the assert's message so a failure says which page was
            ' wrong.
            Assert.True(p.Item3 = Ctl(Of Control)(fm, p.Item2).Enabled, p.Item2)
        Next
        ' Set management is refused with one message, and the empty opened list shows that no
        ' modal form appeared.
        Assert.Equal({"没有此操作的权限，请联系管理员。"}, Modal(Sub() Click(fm, "账套管理ToolStripMenuItem_Click")))
        Assert.Empty(opened)
        ' Putting back admin's id makes the settings page enabled on the next click.
        FENRELOR.main.curuserid = "1"
        Click(fm, "Button6_Click")
        Assert.True(Ctl(Of Control)(fm, "panxtsz").Enabled)
        ' Switched to clerk while admin stands on 系统设置: the page on screen takes clerk's rights.
        Modal(Sub() Click(fm, "更换帐套AToolStripMenuItem_Click"), Fill(Of LoginForm2)(
              Sub(f)
                  If Ctl(Of ComboBox)(f, "combozt").Items.Count = 0 Then Invoke(f, "Timer1_Tick", Nothing, EventArgs.Empty)
                  Ctl(Of ComboBox)(f, "combozt").SelectedItem = "901_Demo_2024"
                  Ctl(Of ComboBox)(f, "combouser").Text = "clerk"
                  Ctl(Of TextBox)(f, "PasswordTextBox").Text = "c1"
                  Click(f, "OK_Click")
              End Sub))
        Ctl(Of Timer)(fm, "Timer2").Enabled = False
        Assert.Equal("2", FENRELOR.main.curuserid)
        Dim panel = Ctl(Of Control)(fm, "panxtsz")
        ' After the switch, either the settings page is no longer the selected tab or it is
        ' disabled.
        Assert.False(Ctl(Of TabControl)(fm, "TabControl1").SelectedTab.Contains(panel) AndAlso panel.Enabled)
        fm.Dispose()
    End Sub

    <Fact>
    Public Sub YearEndRefusesUnauditedEntriesThenMakesNextYearsSetWithTheBalancesCarried()
        StartupSet("901_Demo_2024")
        ' An account with an opening balance of 1000, flagged in use with -1, which is Jet's True.
        Query("insert into AccountBookInfo(BookName,BookType,CreateDate,PreBalance,UsedFlag) values('Cash',0,'2024-01-01 00:00:00',1000,-1)")
        Query("insert into XIN_USER(fid,FBH,FMC,fdeleted,fstatus) values(1,'E01','Zhang',0,200)")
        ' An unaudited entry of -50 against that account, tied to the staff record.
        Query("insert into BookOfAccount(FAccountBookID,FDate,FBookType,FMoney,FMoneyDirect,FJK,FJKR,FAudited) values(1,'2024-01-25 00:00:00',0,-50,1,1,'Zhang',0)")
        Dim njz As New FRMnjz("")
        ' Load fills txtnd with the year after the current set's year.
        Invoke(njz, "FRMADDDEPT_Load", Nothing, EventArgs.Empty)
        Assert.Equal("2025", Ctl(Of TextBox)(njz, "txtnd").Text)
        Assert.StartsWith("存在未审核的单据", Dialogs(Sub() Click(njz, "Button1_Click")).Single())
        ' The refused year-end leaves no folder for the next year.
        Assert.False(Directory.Exists(Path.Combine(DataDir, "901_Demo_2025")))

        ' Every entry is marked audited, so the year-end can go ahead.
        Query("update BookOfAccount set FAudited=-1")
        Assert.Equal({"结转成功，请重新登录账套。"}, Dialogs(Sub() Click(njz, "Button1_Click")))
        FENRELOR.main.strsyszddir = Path.Combine(DataDir, "901_Demo_2025", "data.mdb")
        Dim book = Query("select PreBalance, CreateDate from AccountBookInfo").Rows(0)
        ' The carried balance is 950, which is 1000 plus the -50 entry. The account's creation
        ' date moves to the start of the new year.
        Assert.Equal(950.0, CDbl(book(0)))
        Assert.Equal(#1/1/2025#, CDate(book(1)))
        ' Entries are not carried into the new set.
        Assert.Equal(0L, CLng(Query("select count(*) from BookOfAccount").Rows(0)(0)))
        ' The staff status goes from 200 to 150, that is 200 plus the -50 entry.
        Assert.Equal(150.0, CDbl(Query("select fstatus from XIN_USER").Rows(0)(0)))
        Assert.Equal("2025", CStr(Query("select fvalue from sysparam where fid=14").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub ABackupRestoredUndoesTheChangeMadeSince()
        NewSet()
        Dim bak = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".AYBACK")
        Dim fm = NewMain()
        Try
            ' Backup and restore each open a file dialog, and PickFile answers both with the same
            ' .AYBACK path.
            Assert.Equal({"已经成功备份帐套。"}, Dialogs(Sub() Click(fm, "Panel24_click"), Function(f) PickFile(f, bak)))
            ' A change made after the backup, which the restore must undo.
            Query("update sysparam set fvalue='1' where fname='XM'")
            Assert.Equal({"已经成功恢复帐套。"}, Dialogs(Sub() Click(fm, "Panel23_click"), Function(f) PickFile(f, bak)))
            ' The restore brings back the XM value saved in the backup.
            Assert.Equal("0", CStr(Query("select fvalue from sysparam where fname='XM'").Rows(0)(0)))
        Finally
            File.Delete(bak)
            fm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ParametersAreSavedAndShownAgainAndProjectsDoNotTurnOnAudit()
        NewSet()
        Dim par As New FRMSYSPAR
        Invoke(par, "initdata")
        Ctl(Of CheckBox)(par, "chkxjlu").Checked = True
        Ctl(Of NumericUpDown)(par, "num2").Value = 3
        Ctl(Of NumericUpDown)(par, "num3").Value = 4
        Ctl(Of ComboBox)(par, "combojzrq").SelectedIndex = 6
        Ctl(Of CheckBox)(par, "chkzpb").Checked = True
        Ctl(Of CheckBox)(par, "chkxm").Checked = True
        ' Saving parameters raises no message box.
        Assert.Empty(Dialogs(Sub() Click(par, "OK_Button_Click")))

        par = New FRMSYSPAR
        Invoke(par, "initdata")
        Assert.True(Ctl(Of CheckBox)(par, "chkxjlu").Checked)
        ' num1 was not touched and keeps its stored value.
        Assert.Equal({2D, 3D, 4D}, {"num1", "num2", "num3"}.Select(Function(n) Ctl(Of NumericUpDown)(par, n).Value))
        Assert.Equal(6, Ctl(Of ComboBox)(par, "combojzrq").SelectedIndex)
        Assert.True(Ctl(Of CheckBox)(par, "chkzpb").Checked)
        Assert.True(Ctl(Of CheckBox)(par, "chkxm").Checked)
        ' The stored period values are checked as text. SH stays 0, so turning on projects (chkxm)
        ' does not turn on audit.
        Assert.Equal({"25", "26", "0"}, {"Period2", "Period1", "SH"}.Select(Function(n) CStr(Query("select fvalue from sysparam where fname='" & n & "'").Rows(0)(0))))
    End Sub

    <Fact>
    Public Sub OpeningDebtsAreSavedTotalledAndExported()
        NewSet()
        ' Three staff records, the third flagged as deleted.
        Query("insert into XIN_USER(fid,FBH,FMC,fdeleted) values(1,'E01','Zhang',0),(2,'E02','Li',0),(3,'E03','Gone',1)")
        Dim f As New FRMINITdata2
        Invoke(f, "Timer1_Tick", Nothing, EventArgs.Empty)
        Dim grid = Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(f, "c1fgcust")
        ' Four rows: the header, the two staff records not deleted, and the total row.
        Assert.Equal(4, grid.Rows.Count)
        grid(1, 3) = 100.5
        grid(2, 3) = 200
        Dim bar = Ctl(Of ToolBar)(f, "ToolBar1")
        Dim press = Sub(name As String) Invoke(f, "ToolBar1_ButtonClick", bar, New ToolBarButtonClickEventArgs(Ctl(Of ToolBarButton)(f, name)))
        Assert.Equal({"保存成功。"}, Dialogs(Sub() press("toolbarnew")))
        Invoke(f, "Timer1_Tick", Nothing, EventArgs.Empty)
        Assert.Equal("合计", CStr(grid(3, 2)))
        ' The total is 100.5 + 200 = 300.5.
        Assert.Equal(300.5, CDbl(grid(3, 3)))

        Dim xls = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
        Try
            ' The export message names the chosen file.
            Assert.Contains(Dialogs(Sub() press("toolsave"), Function(d) PickFile(d, xls)), Function(m) m.Contains(xls))
            Using s = File.OpenRead(xls)
                Dim sheet = New NPOI.HSSF.UserModel.HSSFWorkbook(s).GetSheetAt(0)
                ' Cells are read from the first sheet by zero-based row and column.
                Assert.Equal("Zhang", sheet.GetRow(2).GetCell(2).StringCellValue)
                Assert.Equal(200.0, sheet.GetRow(2).GetCell(3).NumericCellValue)
                Assert.Equal(NPOI.SS.UserModel.BorderStyle.Thin, sheet.GetRow(2).GetCell(2).CellStyle.BorderBottom)
            End Using
        Finally
            File.Delete(xls)
        End Try
    End Sub

    <Fact>
    Public Sub RegistrationStoresUnitAndCodeAndAWrongCodeLeavesTheCopyUnregistered()
        NewSet()
        Dim fm = NewMain()
        ' A made-up code of repeated letters, which the tick below must not accept as a
        ' registration.
        Dim code = New String("A"c, 27)
        Dialogs(Sub() Click(fm, "ToolStripMenuItem16_Click_1"),
                Function(f)
                    Ctl(Of TextBox)(f, "txtunit").Text = "Demo Co"
                    Ctl(Of TextBox)(f, "txtcode").Text = code
                    Assert.Equal({"注册信息已保存。"}, Dialogs(Sub() Click(f, "OK_Button_Click")))
                    Return True
                End Function)
        ' T_SYSINFO is read from the system database copy, so Query is pointed there.
        FENRELOR.main.strsyszddir = sysdb
        Dim row = Query("select fname, fcode from T_SYSINFO").Rows
        Assert.Equal({"Demo Co", code}, {CStr(row(0)(0)), CStr(row(0)(1))})
        Assert.True(Ctl(Of Timer)(fm, "Timer2").Enabled)
        ' A Timer2 tick raises nothing and leaves xinsysdata False.
        Assert.Empty(Dialogs(Sub() Invoke(fm, "Timer2_Tick", Nothing, EventArgs.Empty)))
        Assert.False(FENRELOR.main.xinsysdata)
        Assert.EndsWith("(普及版)", fm.Text)
        fm.Dispose()
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductAndTheHomePageDoesNotFail()
        NewSet()
        Dim fm = NewMain()
        Dim about As String = ""
        Dialogs(Sub() Click(fm, "ToolStripMenuItem31_Click"),
                Function(f)
                    about = Ctl(Of Label)(f, "LabelProductName").Text & " " & Ctl(Of Label)(f, "LabelVersion").Text
                    Return False
                End Function)
        ' The product label is the soft name plus a fixed suffix, joined with the version label's
        ' text.
        Assert.Equal(FENRELOR.main.strsyssoftname & "出纳通 版本 1.0.0.0", about)
        ' Opening the home page may raise at most one message box and must not throw.
        Assert.True(Dialogs(Sub() Invoke(fm, "LinkLabel10_LinkClicked", Nothing, Nothing)).Count <= 1)
        fm.Dispose()
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowAsksOnceAndEndsOnlyWhenConfirmed()
        NewSet()
        Dim fm = NewMain()
        ' The window is shown so that Visible means something after the first Close.
        fm.Show()
        ' Answering No keeps the window open.
        Dim asked = Dialogs(Sub() fm.Close(), yes:=False)
        Assert.StartsWith("确认要退出", asked.Single())
        Assert.True(fm.Visible)
        ' Answering Yes closes the window.
        asked = Dialogs(Sub() fm.Close())
        Assert.StartsWith("确认要退出", asked.Single())
        Assert.True(fm.IsDisposed OrElse Not fm.Visible)
        ' Application.Exit posted a quit message; take it off the queue so later dialogs run.
        Application.DoEvents()
        ' A plain MsgBox is still seen, which shows the quit message has been cleared.
        Assert.Single(Dialogs(Sub() MsgBox("")))
    End Sub

    <Fact>
    Public Sub TheUpgradeLeavesASetMadeFromTheTemplateAsItIs()
        NewSet()
        ' The shape is each table's name and schema plus the row counts of sysparam and
        ' ModuleTable.
        Dim shape = Function() String.Join(vbLf, Query("select name, sql from sqlite_master order by name").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & r(1))) &
                               CStr(Query("select count(*) from sysparam").Rows(0)(0)) & CStr(Query("select count(*) from ModuleTable").Rows(0)(0))
        Dim before = shape()
        ' Set to 1 first, so the later assert shows that updatesoft reset it.
        FENRELOR.main.SHTNEEDSH = 1
        ' updatesoft is reached by reflection on FENRELOR.Module1 and must raise no message box.
        Assert.Empty(Dialogs(Sub() GetType(FENRELOR.main).Assembly.GetType("FENRELOR.Module1").GetMethod("updatesoft").Invoke(Nothing, Nothing)))
        Assert.Equal(before, shape())
        Assert.Equal(0S, FENRELOR.main.SHTNEEDSH)
    End Sub
End Class
