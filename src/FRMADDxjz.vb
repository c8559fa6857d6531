' Adds or edits one entry in the BookOfAccount table for a given account book. The constructor
' takes the entry id (0 means a new entry), the account id, a flag that disables OK, and the date
' range the picker allows. On load, initdata fills the combo boxes from lookup tables and keeps
' the item table in tmpdtxm. It also reads the two sysparam switches into Flagxjll and Flagxm and,
' when a row has the given id, copies that row into the controls. btnok_Click validates the input
' against those switches and tmpdtxm, then builds one INSERT or UPDATE. The amount boxes refilter
' the item list from the same tmpdtxm view.
Imports System.Data.OleDb

Public Class FRMADDxjz
    ''' <summary>
    ''' Id (fid) of the entry being edited; 0 makes btnok_Click insert a new row instead of
    ''' updating.
    ''' </summary>
    Dim intbillid As Integer '帐单标识
    ''' <summary>
    ''' Account book id, written to FAccountBookID and used both to count entries in check and to
    ''' look up the book's exchange rate.
    ''' </summary>
    Dim intzh As Integer        '帐号
    ''' <summary>
    ''' Set by initdata from the sysparam row XJLL; when True, btnok_Click requires a cash-flow item
    ''' and Label12 turns red.
    ''' </summary>
    Dim Flagxjll As Boolean = False
    ''' <summary>
    ''' Set by initdata from the sysparam row XM; when True, btnok_Click requires an item whose type
    ''' matches the amount side, and Label4 turns red.
    ''' </summary>
    Dim Flagxm As Boolean = False

    ''' <summary>
    ''' Holds itemname and flx; its DefaultView is shared, so btnok_Click and numj_ValueChanged each
    ''' overwrite the RowFilter the other left behind.
    ''' </summary>
    Dim tmpdtxm As New DataTable '项目分类表

#Region "初始化模块"

    ''' <summary>
    ''' Any nonzero parflag converts to True and disables OK. The picker then accepts only dates
    ''' from parbegin to parend.
    ''' </summary>
    Public Sub New(ByVal parfid As Integer, ByVal parzh As Integer, ByVal parflag As Short, ByVal parbegin As Date, ByVal parend As Date)

        '该调用是设计器所必需的。
        InitializeComponent()

        intbillid = parfid
        intzh = parzh
        If parflag Then btnok.Enabled = False
        daterq.MinDate = parbegin
        daterq.MaxDate = parend

    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Counts this book's entries dated from the picker's MinDate up to, but not including,
    ''' MaxDate. At 100 or more it shows AboutBox3 and returns False, so 99 rows passes and 100
    ''' blocks. If the query throws, the message is shown and the function ends without Return,
    ''' giving the default False.
    ''' </summary>
    Private Function check() As Boolean

        Dim bl As Boolean = True

        Dim cn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand

        cmd.Connection = cn
        Try
            cn.Open()
            ' Uses the picker's bounds rather than the chosen date, so the count covers the whole
            ' period passed to the constructor.
            cmd.CommandText = "select count(fid) from BookOfAccount where fdate>=#" & daterq.MinDate & "# and fdate< #" & daterq.MaxDate & "# and FAccountBookID =" & intzh
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            Dim i As Short = 0
            If dr.Read Then
                i = dr.Item(0)
            End If
            dr.Close()
            cn.Close()
            If i >= 100 Then
                Dim frm As New AboutBox3
                frm.ShowDialog()
                bl = False
            End If
            Return bl
        Catch ex As Exception
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try

    End Function

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click

        ' The empty Then branch skips the limit check when xinsysdata is True or when editing, so
        ' check runs only for new entries.
        If xinsysdata = True OrElse intbillid <> 0 Then
        ElseIf check() = False Then
            Exit Sub
        End If

        ' Both amounts zero is rejected. If both are nonzero, the later branches treat the entry
        ' as credit, because the debit side is taken only when numd is 0.
        If numj.Value = 0 And numd.Value = 0 Then
            MsgBox("请输入金额。", MsgBoxStyle.Information, "")
            Exit Sub
        End If

        If Flagxjll = True Then
            If comboxjll.SelectedIndex < 0 Then
                MsgBox("必须选择对应的现金流量项目。", _
                    MsgBoxStyle.OkOnly, "提示")
                Exit Sub
            End If
        End If

        If Flagxm = True Then
            If comboxm.SelectedIndex < 0 Then
                MsgBox("必须选择对应的项目。", _
                    MsgBoxStyle.OkOnly, "提示")
                Exit Sub
            End If

            ' Looks up the typed item in tmpdtxm, doubling single quotes so the name fits the
            ' filter literal. If no row matches, the type check is skipped.
            If comboxm.Text <> "" Then
                Dim dv As DataView
                dv = tmpdtxm.DefaultView
                dv.RowFilter = "itemname ='" & comboxm.Text.Replace("'", "''") & "'"

                If dv.Count > 0 Then
                    If numj.Value <> 0 Then
                        ' numj is tested first, so an item of type 支出 is rejected whenever a debit
                        ' amount exists. An item of type 收入 is rejected only when the amount is
                        ' credit alone.
                        If dv(0).Item("flx") = "支出" Then
                            MsgBox("您所选择的项目不属于收入项目，请重新选择。", _
                                MsgBoxStyle.OkOnly, "系统提示")
                            Exit Sub
                        End If
                    ElseIf numd.Value <> 0 Then
                        If dv(0).Item("flx") = "收入" Then
                            MsgBox("您所选择的项目不属于支出项目，请重新选择。", _
                                MsgBoxStyle.OkOnly, "系统提示")
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        Dim cn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand

        cmd.Connection = cn
        Try
            cn.Open()

            '取得汇率
            cmd.CommandText = "SELECT CurrencyType.ExchangeRate FROM AccountBookInfo INNER JOIN CurrencyType ON AccountBookInfo.FCurrency = CurrencyType.FID WHERE (((AccountBookInfo.FID)=" & intzh & "))"
            ' Stays 0 when the book has no joined currency row.
            Dim exchangerate As Single = 0
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If dr.Read Then
                exchangerate = dr.Item(0)
            End If
            dr.Close()

            If intbillid = 0 Then
                '新增
                cmd.CommandText = "insert into  BookOfAccount(FAccountBookID, FDate, FVoucherID, FSettleStyle, " & _
                                        "FChequeID, FSummary, FMoneyDirect,FMoney, FExchangeRate, FCheckOffFlag, FCheckOffAccFlag, FBookType, " & _
                                        " FDept, FOppCo, FPayee, FItem, FCFItem, FOperator, FAudited, FAuditor, FRegGLVouch, FVoucherInt,FXJLL, FCODE, FJK, FJKR) values("
                ' OleDb matches ? placeholders by position, not by parameter name, so each
                ' AddWithValue must follow the order of the ? marks in the text. Only the date
                ' part of the picker is stored here, while the update uses the full value.
                cmd.CommandText = cmd.CommandText & intzh & ",#" & daterq.Value.Date & "#,?,?,?,?,"
                cmd.Parameters.AddWithValue("@FVoucherID", txtpzh.Text)
                cmd.Parameters.AddWithValue("@FSettleStyle", combojsfs.Text)
                cmd.Parameters.AddWithValue("@FChequeID", txtjsh.Text)
                cmd.Parameters.AddWithValue("@FSummary", combozy.Text)
                '借方金额 
                If numd.Value = 0 Then
                    ' Debit stores direction 0 with the positive amount. Credit stores direction 1
                    ' with the amount negated, so numd 50 becomes FMoneyDirect 1, FMoney -50.
                    cmd.CommandText = cmd.CommandText & "0," & numj.Value & ","
                    '贷方金额
                Else
                    cmd.CommandText = cmd.CommandText & "1," & -numd.Value & ","
                End If
                ' Fixed values fill FCheckOffFlag, FCheckOffAccFlag and FBookType with 0, FCFItem
                ' with '', FAudited 0, FAuditor '', FRegGLVouch 0 and FVoucherInt 0. The ? marks
                ' between them line up with FDept, FOppCo, FPayee, FItem, FOperator, FXJLL and
                ' FCODE.
                cmd.CommandText = cmd.CommandText & exchangerate & ",0,0,0,?,?,?,?,'',?,0,'',0,0,?,?,"
                cmd.Parameters.AddWithValue("@FDept", combobm.Text)
                cmd.Parameters.AddWithValue("@FOppCo", combodw.Text)
                cmd.Parameters.AddWithValue("@FPayee", combobxr.Text)
                cmd.Parameters.AddWithValue("@FItem", comboxm.Text)
                cmd.Parameters.AddWithValue("@FOperator", curusername)
                cmd.Parameters.AddWithValue("@FXJLL", comboxjll.Text)
                cmd.Parameters.AddWithValue("@FCODE", combocode.Text)
                ' FJK is 1 with the chosen borrower when the box is checked; otherwise it is 0
                ' with an empty FJKR.
                If chkjk.Checked = True Then
                    cmd.CommandText = cmd.CommandText & "1,?)"
                    cmd.Parameters.AddWithValue("@FJKR", combojkr.Text)
                Else
                    cmd.CommandText = cmd.CommandText & "0,'')"
                End If
            Else
                '修改 

                cmd.CommandText = "update   BookOfAccount  set FDate =#" & daterq.Value & _
                    "#, FVoucherID=?, FSettleStyle =? , FChequeID =?, FSummary =?, "
                ' The UPDATE repeats the same positional parameter order as the INSERT, ending
                ' with FJKR when the box is checked, and targets the row whose fid equals
                ' intbillid.
                cmd.Parameters.AddWithValue("@FVoucherID", txtpzh.Text)
                cmd.Parameters.AddWithValue("@FSettleStyle", combojsfs.Text)
                cmd.Parameters.AddWithValue("@FChequeID", txtjsh.Text)
                cmd.Parameters.AddWithValue("@FSummary", combozy.Text)

                If numd.Value = 0 Then
                    cmd.CommandText = cmd.CommandText & "FMoneyDirect =0,FMoney=" & numj.Value & ","
                Else
                    cmd.CommandText = cmd.CommandText & "FMoneyDirect =1, FMoney =" & -numd.Value & ","
                End If

                cmd.CommandText = cmd.CommandText & "FExchangeRate =" & exchangerate & ",fdept =?,FOppCo =?,fpayee =?,fitem =?,"
                cmd.Parameters.AddWithValue("@FDept", combobm.Text)
                cmd.Parameters.AddWithValue("@FOppCo", combodw.Text)
                cmd.Parameters.AddWithValue("@FPayee", combobxr.Text)
                cmd.Parameters.AddWithValue("@FItem", comboxm.Text)
                cmd.CommandText = cmd.CommandText & "FXJLL =?, FCODE =?, FJK ="
                cmd.Parameters.AddWithValue("@FXJLL", comboxjll.Text)
                cmd.Parameters.AddWithValue("@FCODE", combocode.Text)

                If chkjk.Checked = True Then
                    cmd.CommandText = cmd.CommandText & "1,Fjkr =?   where (fid = " & intbillid & ") "
                    cmd.Parameters.AddWithValue("@FJKR", combojkr.Text)
                Else
                    cmd.CommandText = cmd.CommandText & "0,Fjkr =''   where (fid = " & intbillid & ") "
                End If

            End If

            cmd.ExecuteNonQuery()
            cn.Close()

            ' After an insert, only the descriptive fields and amounts are cleared, so another
            ' entry can follow. The date, cash-flow item, code and borrower settings stay as they
            ' were. Resetting the amounts fires numj_ValueChanged and rebuilds the item list.
            ' After an edit, the form closes.
            If intbillid = 0 Then

                MsgBox("添加成功。", MsgBoxStyle.OkOnly, strsyssoftname & "出纳通")

                combodw.Text = ""
                combojsfs.Text = ""
                combobm.Text = ""
                comboxm.Text = ""
                combobxr.Text = ""
                combozy.Text = ""
                txtpzh.Text = ""
                txtjsh.Text = ""
                numj.Value = 0
                numd.Value = 0
            Else
                Me.Close()
            End If

        Catch ex As Exception
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "现金日记账")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try


    End Sub

    Private Sub FRMADDYHRJZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        initdata()

    End Sub

    ''' <summary>
    ''' Runs every lookup query on one open connection. Each reader is closed before the command
    ''' text is replaced and the command executed again.
    ''' </summary>
    Private Sub initdata()

        Dim cn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand

        cmd.Connection = cn

        Try
            cn.Open()

            '读取往来单位
            cmd.CommandText = "select fmc from xin_wldw order by fmc"
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            Do While dr.Read
                combodw.Items.Add(dr(0))
            Loop
            dr.Close()

            '读取部门
            cmd.CommandText = "select fname from xin_dept where fdeleted =0 " & _
                "  order by fname"
            dr = cmd.ExecuteReader
            Do While dr.Read
                combobm.Items.Add(dr(0))
            Loop
            dr.Close()

            '读取使用人
            cmd.CommandText = "select fmc from xin_user order by fmc "
            dr = cmd.ExecuteReader
            Do While dr.Read
                combobxr.Items.Add(dr(0))
                ' The same user list feeds both the payee box and the borrower box.
                combojkr.Items.Add(dr(0))
            Loop
            dr.Close()

            '加载项目分类表
            Dim daxmlb As New System.Data.OleDb.OleDbDataAdapter
            cmd.CommandText = "select itemname,flx from itemtable order by itemname"
            daxmlb.SelectCommand = cmd
            ' tmpdtxm is filled once per form. comboxm lists every item until an amount change
            ' refilters it.
            daxmlb.Fill(tmpdtxm)

            For icount As Short = 0 To tmpdtxm.Rows.Count - 1
                comboxm.Items.Add(tmpdtxm.Rows(icount).Item("itemname"))
            Next

            '读取结算方式
            cmd.CommandText = "select fname from xin_settletype where fdeleted =0  order by fname"
            dr = cmd.ExecuteReader
            Do While dr.Read
                combojsfs.Items.Add(dr(0))
            Loop
            dr.Close()

            '读取摘要
            cmd.CommandText = "select summary from summarytable order by summary"
            dr = cmd.ExecuteReader
            Do While dr.Read
                combozy.Items.Add(dr(0))
            Loop
            dr.Close()

            '是否启用现金流量表和项目
            cmd.CommandText = "select fvalue from sysparam where fname ='XJLL'"
            dr = cmd.ExecuteReader
            If dr.Read Then
                ' Any value other than "0" turns the switch on; a missing row leaves it False.
                If dr(0) = "0" Then
                    Flagxjll = False
                Else
                    Flagxjll = True
                End If
            End If
            dr.Close()

            cmd.CommandText = "select fvalue from sysparam where fname ='XM'"
            dr = cmd.ExecuteReader
            If dr.Read Then
                If dr(0) = "0" Then
                    Flagxm = False
                Else
                    Flagxm = True
                End If
            End If
            dr.Close()

            ' Entries appear as code_name, and that combined text is what gets stored in FXJLL and
            ' FCODE.
            cmd.CommandText = "SELECT  XJLLKM.FCode +'_' + XJLLKM.Fname FROM XJLLKM where fmc=1 order by fcode"
            dr = cmd.ExecuteReader
            Do While dr.Read
                comboxjll.Items.Add(dr(0))
            Loop
            dr.Close()

            cmd.CommandText = "SELECT  FCode +'_' + Fname FROM code order by fcode"
            dr = cmd.ExecuteReader
            Do While dr.Read
                combocode.Items.Add(dr(0))
            Loop
            dr.Close()

            '如果是修改帐单，读取帐单信息
            cmd.CommandText = "SELECT BookOfAccount.FID, BookOfAccount.FAccountBookID, BookOfAccount.FDate, " & _
                "BookOfAccount.FVoucherID, BookOfAccount.FSettleStyle, BookOfAccount.FChequeID, BookOfAccount.FSummary, " & _
                "BookOfAccount.FMoney, BookOfAccount.FExchangeRate, BookOfAccount.FCheckOffFlag, BookOfAccount.FCheckOffAccFlag, " & _
                "BookOfAccount.FBookType, BookOfAccount.FMoneyDirect, BookOfAccount.FDept, BookOfAccount.FOppCo, BookOfAccount.FPayee," & _
                "BookOfAccount.FItem, BookOfAccount.FCFItem, BookOfAccount.FOperator, BookOfAccount.FAudited, BookOfAccount.FAuditor, " & _
                "BookOfAccount.FRegGLVouch, BookOfAccount.FVoucherInt,FXJLL, FCODE, FJK, FJKR " & _
                "FROM BookOfAccount   where(fid = " & intbillid & ")"
            dr = cmd.ExecuteReader
            If dr.Read Then
                ' If the stored date lies outside the picker's MinDate–MaxDate range, setting
                ' Value throws, and the catch below reports it before the later fields load.
                daterq.Value = dr.Item("fdate")
                If Not IsDBNull(dr.Item("FVoucherID")) Then
                    txtpzh.Text = dr.Item("FVoucherID")
                End If
                If Not IsDBNull(dr.Item("FSettleStyle")) Then
                    combojsfs.Text = dr.Item("FSettleStyle")
                End If
                If Not IsDBNull(dr.Item("FChequeID")) Then
                    txtjsh.Text = dr.Item("FChequeID")
                End If
                If Not IsDBNull(dr.Item("FSummary")) Then
                    combozy.Text = dr.Item("FSummary")
                End If
                If Not IsDBNull(dr.Item("fdept")) Then
                    combobm.Text = dr.Item("FDept")
                End If
                If Not IsDBNull(dr.Item("FOppCo")) Then
                    combodw.Text = dr.Item("FOppCo")
                End If
                If Not IsDBNull(dr.Item("FPayee")) Then
                    combobxr.Text = dr.Item("FPayee")
                End If

                ' Reverses the sign convention used when saving, so FMoney -50 with direction 1
                ' shows as credit 50. The item text is assigned after these amounts, so the
                ' item-list rebuild they trigger runs first.
                If dr.Item("FMoneyDirect") = 0 Then
                    numj.Value = dr.Item("FMoney")
                    numd.Value = 0
                Else
                    numd.Value = 0 - dr.Item("FMoney")
                    numj.Value = 0
                End If
                If Not IsDBNull(dr.Item("Fitem")) Then
                    comboxm.Text = dr.Item("FItem")
                End If
                If Not IsDBNull(dr.Item("FXJLL")) Then
                    comboxjll.Text = dr.Item("FXJLL")
                End If
                If Not IsDBNull(dr.Item("Fcode")) Then
                    combocode.Text = dr.Item("Fcode")
                End If
                ' The checkbox is set from FJK, which through chkjk_CheckedChanged also toggles
                ' GroupBox2. The borrower text is set from FJKR.
                If Not IsDBNull(dr.Item("FJK")) Then
                    chkjk.Checked = dr.Item("fjk")
                    combojkr.Text = dr.Item("FJKR")
                End If
            End If
            dr.Close()
            cn.Close()

            ' Labels turn red when btnok_Click will demand the matching choice.
            If Flagxjll Then Label12.ForeColor = Color.Red
            If Flagxm Then Label4.ForeColor = Color.Red
        Catch ex As Exception
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "现金日记账")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try

    End Sub


#End Region

    Private Sub chkjk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkjk.CheckedChanged
        ' The borrower controls are usable only while the borrowing box is checked.
        GroupBox2.Enabled = chkjk.Checked
    End Sub

    ''' <summary>
    ''' Handles both amount boxes. When numj is 0, items of type 收入 are hidden; otherwise items of
    ''' type 支出 are hidden. For example, numj 0 with numd 30 leaves only non-income items, and items
    ''' of any other type stay in both lists.
    ''' </summary>
    Private Sub numj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numj.ValueChanged, numd.ValueChanged
        Dim dv As DataView
        dv = tmpdtxm.DefaultView

        If numj.Value = 0 Then
            dv.RowFilter = "flx <> '收入'"
            comboxm.Items.Clear()
            For i As Short = 0 To dv.Count - 1
                comboxm.Items.Add(dv(i).Item("itemname"))
            Next
        Else
            dv.RowFilter = "flx <> '支出'"
            comboxm.Items.Clear()
            For i As Short = 0 To dv.Count - 1
                comboxm.Items.Add(dv(i).Item("itemname"))
            Next
        End If
    End Sub
End Class
