Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports C1.Win.C1FlexGrid

''' <summary>
''' The uplink to the general ledger against the SQL Server stand-in, started here with mono on a free port and
''' serving ledger files made in a temp folder: the link settings, the check after login, the ledger
''' subjects of an account, the ledger row of the cash count and the reconciliation with the ledger.
''' </summary>
Public Class UplinkTests
    Implements IClassFixture(Of UplinkTests.LedgerServer), IDisposable

    ''' <summary>stubs/SqlServer/bin/&lt;configuration&gt;/net48/SqlServer.exe serving a temp folder.</summary>
    Public Class LedgerServer
        Implements IDisposable
        ''' <summary>
        ''' Port is a loopback port that was free when probed. Folder is this fixture's own temp
        ''' folder of ledger files. Root is the first ancestor of the test output folder that holds
        ''' stubs/SqlServer.
        ''' </summary>
        Public ReadOnly Port As Integer, Folder As String, Root As String
        Public Const Password As String = "Ledger#1"
        Private ReadOnly server As Process
        ''' <summary>
        ''' Numbers the ledgers made by NewLedger, so each one gets a distinct database name within
        ''' this fixture's folder.
        ''' </summary>
        Private count As Integer

        ''' <summary>
        ''' The steps run in order: pump stray timers, locate the stubs, pick a port, start the
        ''' server, then block until it reports that it listens. The tests in this class can
        ''' therefore connect as soon as they run.
        ''' </summary>
        Public Sub New()
            ' A Formmain made by another test class keeps its timers (it has no Dispose of its components): let their
            ' one tick each run here rather than inside a test of this class.
            Dialogs(Sub()
                        ' Events are pumped for 300 ms. Exceptions thrown by another class's
                        ' handlers are swallowed, so they cannot fail the fixture.
                        Dim until = Date.Now.AddMilliseconds(300)
                        Do While Date.Now < until
                            Try
                                Application.DoEvents()
                            Catch
                            End Try
                        Loop
                    End Sub)
            Root = AppDomain.CurrentDomain.BaseDirectory
            ' Climbs one directory per pass, starting from the output folder, until the stubs
            ' folder is found.
            Do Until Directory.Exists(Path.Combine(Root, "stubs", "SqlServer"))
                Root = Path.GetDirectoryName(Root.TrimEnd(Path.DirectorySeparatorChar))
            Loop
            ' The parent of the output folder is taken as the build configuration, so the test
            ' build and the stub build must use the same configuration name.
            Dim cfg = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory).Parent.Name
            Dim exe = Path.Combine(Root, "stubs", "SqlServer", "bin", cfg, "net48", "SqlServer.exe")
            ' The "N" format gives 32 hex digits with no hyphens, so each fixture run writes to
            ' its own folder.
            Folder = Path.Combine(Path.GetTempPath(), "ledger-" & Guid.NewGuid().ToString("N"))
            ' Port 0 lets the operating system choose a free port. The probe releases it at once,
            ' so the server can bind it next.
            Dim probe As New TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Port = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
            ' Paths are quoted so that spaces in them survive. Standard output is redirected,
            ' which needs UseShellExecute off, so the next line can read the server's first line.
            server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ folder=""" & Folder & """ port=" & Port & " user=sa password=" & Password) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' The first output line must start with "listening on". Until that line arrives the
            ' constructor waits, so no test connects before the server is ready.
            Assert.StartsWith("listening on", server.StandardOutput.ReadLine())
        End Sub

        ''' <summary>A new ledger database from stubs/SqlServer/ledger.sql with subjects, balances and period-3 lines.</summary>
        Public Function NewLedger() As String
            ' The first call gives UFDATA_001_2024 and the second UFDATA_002_2024. Tests that need
            ' two ledgers therefore get distinct names.
            count += 1
            Dim name = "UFDATA_" & count.ToString("000") & "_2024"
            Run(name, File.ReadAllText(Path.Combine(Root, "stubs", "SqlServer", "ledger.sql")) &
                "INSERT INTO code VALUES (1,'1001','库存现金'),(2,'1002','银行存款'),(3,'100201','工商银行'),(4,'2202','应付账款');" &
                "INSERT INTO GL_accsum VALUES ('1001',1,5000,5000),('1001',3,5000,5800),('1002',3,100000,118000);" &
                "INSERT INTO GL_accvouch VALUES (101,3,'PZ',5,1,'2024-03-02 00:00:00','提现','1001',2000,0,'张三','李四',NULL,NULL,NULL)," &
                "(102,3,'PZ',8,1,'2024-03-05 00:00:00','报销','1001',0,1200,'张三','李四',NULL,NULL,NULL)," &
                "(103,3,'PZ',5,2,'2024-03-02 00:00:00','提现','1002',0,2000,'张三','李四','现金支票','XJ00123456','2024-03-02 00:00:00')," &
                "(104,3,'PZ',9,1,'2024-03-07 00:00:00','收货款','1002',30000,0,'张三','李四','电汇','DH20240307','2024-03-07 00:00:00')," &
                "(105,3,'PZ',12,1,'2024-03-10 00:00:00','付材料款','1002',0,10000,'张三',NULL,'转账支票','ZZ88881234',NULL)," &
                "(106,2,'PZ',3,1,'2024-02-20 00:00:00','收款','1002',100,0,'张三',NULL,NULL,NULL,NULL);")
            Return name
        End Function

        ''' <summary>Runs SQL on a ledger file as its owner would.</summary>
        Public Sub Run(ByVal db As String, ByVal sql As String)
            ' Each ledger database is the file <name>.db in Folder. SQLite creates the file on
            ' first open, so the first Run for a name also creates that ledger.
            Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(Folder, db & ".db"))
                cn.Open()
                Using cmd = cn.CreateCommand()
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' The server is killed and awaited first, so it no longer holds the ledger files when the
        ''' folder and everything in it is deleted.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            server.Kill()
            server.WaitForExit()
            Directory.Delete(Folder, True)
        End Sub
    End Class

    ''' <summary>
    ''' xUnit makes one LedgerServer for every test in this class and disposes it after the last
    ''' one. Ledgers made by earlier tests therefore stay on the server.
    ''' </summary>
    Private ReadOnly ledger As LedgerServer

    Public Sub New(ByVal fixture As LedgerServer)
        ledger = fixture
    End Sub

    ''' <summary>Other tests meet an unlinked program.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes each test's instance after that test, so this reset of the shared link
        ' state on FENRELOR.main runs after every test.
        FENRELOR.main.flaglinksuccess = False
        FENRELOR.main.strsysserver = ""
        FENRELOR.main.strsysservertype = 0
    End Sub

    <Fact>
    Public Sub SettingsDialogListsTheServersDatabasesAndSavesTheLink()
        NewSet()
        Dim db = ledger.NewLedger(), other = ledger.NewLedger()
        Dim f As New FRMGJCSSZ
        Click(f, "FRMGJCSSZ_Load")
        Assert.Equal(0, Ctl(Of ComboBox)(f, "comboxx").SelectedIndex)
        ' The "host,port" form is how SqlClient reads a server name with a non-default port.
        Ctl(Of TextBox)(f, "txtserver").Text = "127.0.0.1," & ledger.Port
        Ctl(Of TextBox)(f, "txtuser").Text = "sa"
        Ctl(Of TextBox)(f, "txtpw").Text = "wrong"
        ' A wrong password must give exactly one message, containing the server's "Login failed".
        ' It must also leave the database list empty.
        Assert.Contains("Login failed", Dialogs(Sub() Click(f, "btnlink_Click")).Single())
        Dim list = Ctl(Of ComboBox)(f, "combodbname")
        Assert.Equal(0, list.Items.Count)

        Ctl(Of TextBox)(f, "txtpw").Text = LedgerServer.Password
        ' A correct login shows no message. It fills the list with the server's databases and
        ' leaves out master.
        Assert.Empty(Dialogs(Sub() Click(f, "btnlink_Click")))
        Dim names = list.Items.Cast(Of String)().ToList()
        Assert.Contains(db, names)
        Assert.Contains(other, names)
        Assert.DoesNotContain("master", names)
        list.SelectedItem = other
        Click(f, "OK_Button_Click")
        Assert.Equal(DialogResult.OK, f.DialogResult)
        ' The || operator is SQLite concatenation. Ordering by fid gives the order in which the
        ' link parameters are stored.
        Dim saved = Query("select fname || '=' || fvalue from sysparam where fname like 'UpLink%' order by fid").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)))
        Assert.Equal({"UpLinkSys=0", "UpLinkDBServer=127.0.0.1," & ledger.Port, "UpLinkDBname=" & other, "UpLinkDBUser=sa", "UpLinkDBPW=" & LedgerServer.Password}, saved)
    End Sub

    <Fact>
    Public Sub CheckAfterLoginLinksSilentlyOnlyWhenTurnedOnAndReportsWrongSettings()
        NewSet()
        Assert.Empty(LoginCheck()) ' the template's empty UpLinkSys: no link is tried
        Assert.False(FENRELOR.main.flaglinksuccess)

        Dim db = ledger.NewLedger()
        Assert.Empty(Link(db))
        Assert.True(FENRELOR.main.flaglinksuccess)
        ' After a successful check, strsysserver must be a SqlClient connection string that opens
        ' on the chosen ledger.
        Using cn As New SqlClient.SqlConnection(FENRELOR.main.strsysserver)
            cn.Open()
            Assert.Equal(db, cn.Database)
        End Using

        ' The flag is cleared so the next check shows whether it sets it again.
        FENRELOR.main.flaglinksuccess = False
        Query("update sysparam set fvalue = 'wrong' where fname = 'UpLinkDBPW'")
        ' With a wrong password the check shows one message and leaves the flag false.
        Assert.StartsWith("挂接参数错误。", LoginCheck().Single())
        Assert.False(FENRELOR.main.flaglinksuccess)

        ' With UpLinkSys 2 the check shows no message, although the wrong password is still
        ' stored. It also records 2 as the server type.
        Query("update sysparam set fvalue = '2' where fname = 'UpLinkSys'")
        Assert.Empty(LoginCheck())
        Assert.Equal(2S, FENRELOR.main.strsysservertype)
    End Sub

    <Fact>
    Public Sub AccountDialogOffersTheLedgersCashOrBankSubjectsAndStoresTheChoice()
        NewSet()
        Link(ledger.NewLedger())
        Dim f As New FRMADDzh(0)
        Click(f, "FRMADDDEPT_Load")
        Dim kind = Ctl(Of ComboBox)(f, "combozb"), subject = Ctl(Of ComboBox)(f, "combokm")
        ' Index 1 must offer 1002 and its child 100201. Index 0 must offer only 1001. Subject 2202
        ' appears under neither. Items read "code_name".
        kind.SelectedIndex = 1
        Assert.Equal({"1002_银行存款", "100201_工商银行"}, subject.Items.Cast(Of String)().ToArray())
        kind.SelectedIndex = 0
        Assert.Equal({"1001_库存现金"}, subject.Items.Cast(Of String)().ToArray())
        subject.SelectedIndex = 0
        Ctl(Of TextBox)(f, "txtcode").Text = "cash"
        Assert.Contains("保存成功。", Dialogs(Sub() Click(f, "Button1_Click")))
        ' The account stores the whole "code_name" text of the chosen subject.
        Assert.Equal("1001_库存现金", Query("select SubjectCode from AccountBookInfo where BookName = 'cash'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub CashCountShowsTheLedgersFiguresBesideTheJournalAndTheirDifference()
        NewSet()
        Books()
        Link(ledger.NewLedger())
        ' The argument gives book 1, the date 3/5/2024 and the cash subject.
        Dim f As New FRMxjpddz("1," & #3/5/2024# & ",1001_库存现金")
        Click(f, "FRMxjpddz_Load")
        Dim g = Ctl(Of C1FlexGrid)(f, "c1fgysk")
        ' Journal: 7000 = opening 5000 plus the 2000 withdrawal of fid 1, then 0 in and 700 out on
        ' 3/5 (fid 2), leaving 6300. Fid 3 on 3/6 is not counted.
        Assert.Equal({7000.0, 0, 700, 6300}, Enumerable.Range(1, 4).Select(Function(c) CDbl(g(2, c))))  ' journal
        Assert.Equal({7000.0, 0, 1200, 5800}, Enumerable.Range(1, 4).Select(Function(c) CDbl(g(4, c)))) ' ledger
        ' Column by column: 1200 − 700 = 500 out and 5800 − 6300 = −500 balance.
        Assert.Equal({0.0, 0, 500, -500}, Enumerable.Range(1, 4).Select(Function(c) CDbl(g(5, c))))     ' ledger - journal
    End Sub

    <Fact>
    Public Sub ReconcileDownloadsTheNewLinesMatchesByVoucherAndUndoesOneOrAll()
        NewSet()
        Books()
        Dim db = ledger.NewLedger()
        Link(db)
        ' The argument gives book 2, subject 1002 and period 3.
        Dim f As New FRMZzDZ("2,1002_银行存款,3,2")
        Click(f, "FRMZYDZ_Load")
        Dim top = Ctl(Of C1FlexGrid)(f, "c1fgysk"), bottom = Ctl(Of C1FlexGrid)(f, "c1fg2")
        PressTag(f, "全部下载")
        Assert.Equal("103,104,105", Lines(2))
        ledger.Run(db, "INSERT INTO GL_accvouch VALUES (107,3,'PZ',15,1,'2024-03-12 00:00:00','利息','1002',500,0,'张三',NULL,NULL,NULL,NULL)")
        PressTag(f, "增量下载")
        Assert.Equal("103,104,105,107", Lines(2))
        Assert.Equal(5, top.Rows.Count)
        Assert.Equal(5, bottom.Rows.Count)

        ' By voucher, only ledger 103 (PZ, number 5) meets a journal line of book 2 with voucher
        ' PZ5, which is fid 4.
        Assert.Equal("自动对账完成，共找到匹配账目1条。", Auto(f, 0))
        Assert.Equal({"103-4"}, Pairs())
        Assert.Equal("自动对账完成，共找到匹配账目3条。", Auto(f, 3))
        Assert.Equal({"103-4", "104-5", "105-6", "107-7"}, Pairs())
        top.Row = Enumerable.Range(1, 4).First(Function(r) CStr(top(r, 7)) = "电汇")
        PressTag(f, "取消对账")
        Assert.Equal({"103-4", "105-6", "107-7"}, Pairs())
        ' Undoing a pair also clears the journal line's check-off flag.
        Assert.Equal(0, CInt(Query("select FCheckOffAccFlag from bookofaccount where fid = 5").Rows(0)(0)))
        ' Answering no to the confirmation must leave every pair in place.
        Assert.Equal({"确定要取消全部对账状态吗？"}, Dialogs(Sub() PressTag(f, "取消全部"), yes:=False))
        Assert.Equal(3, Pairs().Length)
        Dialogs(Sub() PressTag(f, "取消全部"))
        Assert.Empty(Pairs())
        ' Cancelling all must clear the flags on both sides, not just the pairs.
        Assert.Equal(0, CInt(Query("select (select count(*) from accvouch where FCheckFlag <> 0) + (select count(*) from bookofaccount where FCheckOffAccFlag <> 0)").Rows(0)(0)))

        Click(f, "Timer1_Tick")
        ' label4 holds the ledger balance of 1002, which is 118000.
        Assert.EndsWith("余额：118,000.00", Ctl(Of Label)(f, "label4").Text)
        ' label5 holds the journal balance: 100000 − 2000 + 30000 − 10000 + 500 = 118500.
        Assert.EndsWith("余额：118,500.00", Ctl(Of Label)(f, "label5").Text)
        Dialogs(Sub() PressTag(f, "选择"), Function(d)
                                          Ctl(Of ComboBox)(d, "combolx").SelectedIndex = 0 ' cash
                                          Click(d, "Button1_Click")
                                          Return True
                                      End Function)
        ' Choosing another subject only arms Timer1. The labels change on the next tick.
        Assert.True(Ctl(Of Timer)(f, "Timer1").Enabled)
        Click(f, "Timer1_Tick")
        Assert.Contains("1001_库存现金", Ctl(Of Label)(f, "label4").Text)
        ' The cash ledger balance is 5800, as worked out in NewLedger.
        Assert.EndsWith("余额：5,800.00", Ctl(Of Label)(f, "label4").Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AutomaticMatchingTakesVoucherSettlementNumberItsLastFourDigitsOrAmountAsChosen()
        NewSet()
        Books()
        Dim db = ledger.NewLedger()
        ledger.Run(db, "INSERT INTO GL_accvouch VALUES (107,3,'PZ',15,1,'2024-03-12 00:00:00','利息','1002',500,0,'张三',NULL,NULL,NULL,NULL)")
        Link(db)
        Dim f As New FRMZzDZ("2,1002_银行存款,3,2")
        Click(f, "FRMZYDZ_Load")
        PressTag(f, "全部下载")
        ' Voucher matches 103 with fid 4. Settlement number also matches 105 with fid 6
        ' (ZZ88881234). Its last four digits also match 104, since DH20240307 ends in 0307, fid
        ' 5's number. Amount also matches 107 with fid 7 (500).
        Dim expected = {({"103-4"}), ({"103-4", "105-6"}), ({"103-4", "104-5", "105-6"}), ({"103-4", "104-5", "105-6", "107-7"})}
        For mode = 0 To 3
            Dialogs(Sub() PressTag(f, "取消全部"))
            Assert.Equal("自动对账完成，共找到匹配账目" & expected(mode).Length & "条。", Auto(f, mode))
            Assert.Equal(expected(mode), Pairs())
        Next
        ' With everything matched, a second run by amount finds nothing, so matched lines are
        ' skipped.
        Assert.Equal("自动对账完成，没有找到匹配账目。", Auto(f, 3))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ManualMatchNeedsEqualNetsOnBothSidesAndMakesOneGroup()
        NewSet()
        Books()
        Link(ledger.NewLedger())
        Dim f As New FRMZzDZ("1,1001_库存现金,3,2")
        Click(f, "FRMZYDZ_Load")
        PressTag(f, "全部下载")
        Dim top = Ctl(Of C1FlexGrid)(f, "c1fgysk"), bottom = Ctl(Of C1FlexGrid)(f, "c1fg2")
        Dim lastTop = top.Cols.Count - 1, lastBottom = bottom.Cols.Count - 1
        top(2, lastTop) = True     ' 102: credit 1,200
        bottom(2, lastBottom) = True ' 700
        ' 1200 on the ledger side against 700 on the journal side is refused and leaves no pair.
        Assert.Equal({"发生金额不相等。"}, Dialogs(Sub() PressTag(f, "手工对账")))
        Assert.Empty(Pairs())
        ' Bottom row 3 is fid 3. Now 700 + 500 = 1200, so the nets agree.
        bottom(3, lastBottom) = True ' + 500
        Assert.Empty(Dialogs(Sub() PressTag(f, "手工对账")))
        Assert.Equal({"102-2", "102-3"}, Pairs())
        ' Both pairs share one fjobid, so they form a single group.
        Assert.Equal(1, CInt(Query("select count(distinct fjobid) from zzdz").Rows(0)(0)))
        top.Row = 2
        ' Undoing one row removes the whole group, both pairs at once.
        PressTag(f, "取消对账")
        Assert.Empty(Pairs())
        ' Cents that add up exactly: 0.10 + 0.20 against 0.30.
        Query("update accvouch set FC = 0.3 where FGLAccID = 102")
        ' As Doubles, 0.1 + 0.2 is 0.30000000000000004, not 0.3. The test expects the group to be
        ' accepted all the same.
        Query("update bookofaccount set FMoney = -0.1 where fid = 2")
        Query("update bookofaccount set FMoney = -0.2 where fid = 3")
        ' The refresh reloads the edited amounts into the grids.
        PressTag(f, "刷新")
        top(2, lastTop) = True
        bottom(2, lastBottom) = True
        bottom(3, lastBottom) = True
        Assert.Empty(Dialogs(Sub() PressTag(f, "手工对账")))
        Assert.Equal({"102-2", "102-3"}, Pairs())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub FullDownloadReplacesOnlyThisAccountsPeriodAndKeepsItWhenTheLedgerIsOutOfReach()
        NewSet()
        Books()
        Link(ledger.NewLedger())
        Dim cash As New FRMZzDZ("1,1001_库存现金,3,2")
        Click(cash, "FRMZYDZ_Load")
        PressTag(cash, "全部下载")
        Auto(cash, 0)
        Dim bank As New FRMZzDZ("2,1002_银行存款,3,2")
        Click(bank, "FRMZYDZ_Load")
        PressTag(bank, "全部下载")
        ' Two full downloads of the bank book must leave the cash book's lines, pair and check-off
        ' flag untouched.
        PressTag(bank, "全部下载")
        Assert.Equal("101,102", Lines(1))
        Assert.Equal({"101-1"}, Pairs())
        Assert.Equal(1, CInt(Query("select FCheckOffAccFlag from bookofaccount where fid = 1").Rows(0)(0)))

        ' An empty connection string makes the ledger unreachable.
        FENRELOR.main.strsysserver = ""
        ' Each failed download shows one error message and keeps the lines and the pair already
        ' stored.
        Assert.StartsWith("程序运行出错。", Dialogs(Sub() PressTag(cash, "全部下载")).Single())
        Assert.StartsWith("程序运行出错。", Dialogs(Sub() PressTag(cash, "增量下载")).Single())
        Assert.Equal("101,102", Lines(1))
        Assert.Equal({"101-1"}, Pairs())
        cash.Dispose()
        bank.Dispose()
    End Sub

    ''' <summary>Sets the link as the settings dialog saves it, then runs the main window's check after login.</summary>
    Private Function Link(ByVal db As String) As List(Of String)
        ' Only the text after the first '=' is stored, inside single quotes. The values used here
        ' contain neither a second '=' nor a quote.
        For Each kv In {"UpLinkSys=0", "UpLinkDBServer=127.0.0.1," & ledger.Port, "UpLinkDBname=" & db, "UpLinkDBUser=sa", "UpLinkDBPW=" & LedgerServer.Password}
            Dim p = kv.Split("="c)
            Query("update sysparam set fvalue = '" & p(1) & "' where fname = '" & p(0) & "'")
        Next
        Return LoginCheck()
    End Function

    Private Function LoginCheck() As List(Of String)
        ' A new main window is made for each check and disposed afterwards. Its Timer1 tick
        ' performs the check after login, and the messages it shows are returned.
        Using main = NewMain()
            Return Dialogs(Sub() Click(main, "Timer1_Tick"))
        End Using
    End Function

    ''' <summary>A cash book (fid 1, 1001) and a bank book (fid 2, 1002) opened 2024-03-01, with journal lines.</summary>
    Private Shared Sub Books()
        ' Both books open with a balance of 5000 and 100000. Journal amounts carry a sign: money
        ' out is negative with FMoneyDirect 1. Fid 5's cheque number is only 0307.
        Query("INSERT INTO AccountBookInfo(fID, BookName, BookType, CreateDate, PreBalance, CloseOffDate, UsedFlag, FCurrency, SubjectCode) VALUES " &
              "(1, 'cash', 0, '2024-03-01 00:00:00', 5000, '2024-03-01 00:00:00', -1, 1, '1001_库存现金'), " &
              "(2, 'icbc', 1, '2024-03-01 00:00:00', 100000, '2024-03-01 00:00:00', -1, 1, '1002_银行存款')")
        Query("INSERT INTO BookOfAccount(FID, FAccountBookID, FBookType, FDate, FVoucherID, FChequeID, FSummary, FMoneyDirect, FMoney) VALUES " &
              "(1, 1, 0, '2024-03-02 00:00:00', 'PZ5', NULL, 'withdraw', 0, 2000), (2, 1, 0, '2024-03-05 00:00:00', NULL, NULL, 'travel a', 1, -700), " &
              "(3, 1, 0, '2024-03-06 00:00:00', NULL, NULL, 'travel b', 1, -500), (4, 2, 1, '2024-03-02 00:00:00', 'PZ5', 'XJ00123456', 'withdraw', 1, -2000), " &
              "(5, 2, 1, '2024-03-07 00:00:00', NULL, '0307', 'sales', 0, 30000), (6, 2, 1, '2024-03-10 00:00:00', NULL, 'ZZ88881234', 'material', 1, -10000), " &
              "(7, 2, 1, '2024-03-12 00:00:00', NULL, NULL, 'interest', 0, 500)")
    End Sub

    ''' <summary>自动对账 with mode 0 voucher, 1 settlement number, 2 its last four digits, 3 amount; returns the message.</summary>
    Private Shared Function Auto(ByVal f As FRMZzDZ, ByVal mode As Integer) As String
        ' Modes 1 and 2 use the same radio button, and only mode 2 ticks chkhd. The run must show
        ' exactly one message.
        Return Dialogs(Sub() PressTag(f, "自动对账"), Function(d)
                                                 Ctl(Of RadioButton)(d, {"radiow", "radioy", "radioy", "radioje"}(mode)).Checked = True
                                                 Ctl(Of CheckBox)(d, "chkhd").Checked = (mode = 2)
                                                 Click(d, "Button1_Click")
                                                 Return True
                                             End Function).Single()
    End Function

    ''' <summary>The downloaded ledger line ids of a book.</summary>
    Private Shared Function Lines(ByVal book As Integer) As String
        ' Ids are sorted numerically and joined with commas, for example "103,104,105".
        Return String.Join(",", Query("select FGLAccID from accvouch where fbookid = " & book & " order by FGLAccID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
    End Function

    ''' <summary>Matched pairs as "ledger line id-journal fid".</summary>
    Private Shared Function Pairs() As String()
        ' Pairs are sorted as text, for example 103-4 before 104-5.
        Return Query("select a.FGLAccID || '-' || z.fcashid from zzdz z join accvouch a on a.fid = z.faccountid order by 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
    End Function
End Class
