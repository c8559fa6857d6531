' Shows a form for adding or editing one entry in the BookOfAccount table for a single account
' book, using an OLE DB connection built from main.strsysdata. The constructor records the entry
' id and account book id and limits the date picker to a range. Load then calls initdata, which
' narrows that range, fills the pick lists from lookup tables and, for an existing entry, copies
' its stored values into the controls. btnok_Click validates the amount, looks up the book's
' exchange rate and runs either an INSERT (id 0) or an UPDATE, with the text fields passed as
' positional parameters.
Imports System.Data
Imports System.Data.OleDb


Public Class FRMADDYHdzd
    ''' <summary>
    ''' Id of the BookOfAccount row being edited; 0 means a new entry is being added, which selects
    ''' the INSERT branch on save.
    ''' </summary>
    Private intbillid As Integer
    ''' <summary>
    ''' Id of the AccountBookInfo row the entry belongs to; it is used for the exchange-rate lookup,
    ''' the creation-date limit and the new row's FAccountBookID.
    ''' </summary>
    Private intzh As Integer

    Public Sub New(ByVal parfid As Integer, ByVal parzh As Integer, ByVal parflag As Short, ByVal parbegin As Date, ByVal parend As Date)
        InitializeComponent()
        intbillid = parfid
        intzh = parzh
        ' Any nonzero flag leaves the form read-only in effect, because saving is only possible
        ' through btnok.
        If parflag <> 0 Then
            btnok.Enabled = False
        End If
        ' These bounds can be narrowed later: initdata raises MinDate to the account book's
        ' creation date if that date is later.
        daterq.MinDate = parbegin
        daterq.MaxDate = parend
    End Sub
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        Dim conn As OleDbConnection
        Dim cmd As OleDbCommand
        ' An entry needs an amount on one side. If both sides are nonzero, only numd is stored,
        ' because the branches below test numd first.
        If numj.Value = 0 And numd.Value = 0 Then
            MsgBox("请输入金额。", MsgBoxStyle.Information, "")
            Exit Sub
        End If
        conn = New OleDbConnection(main.strsysdata)
        cmd = New OleDbCommand
        cmd.Connection = conn
        Try
            conn.Open()

            ' Finds the exchange rate of the account book's currency through its FCurrency link.
            ' If no row matches, hl stays 0 and 0 is written as FExchangeRate.
            cmd.CommandText = "SELECT CurrencyType.ExchangeRate FROM AccountBookInfo INNER JOIN CurrencyType ON AccountBookInfo.FCurrency = CurrencyType.FID WHERE (((AccountBookInfo.FID)=" & intzh & "))"
            Dim hl As Single
            hl = 0
            Dim dr_a As OleDbDataReader
            dr_a = cmd.ExecuteReader
            If dr_a.Read Then
                hl = dr_a.Item(0)
            End If
            dr_a.Close()

            ' The INSERT fills all 22 listed columns. FCheckOffFlag and FCheckOffAccFlag are 0 and
            ' FBookType is 2, while FCFItem, FAudited, FAuditor, FRegGLVouch and FVoucherInt get
            ' fixed literals. Only the date part of the picker is stored.
            If intbillid = 0 Then
                cmd.CommandText = "insert into  BookOfAccount(FAccountBookID, FDate, FVoucherID, FSettleStyle, FChequeID, FSummary, FMoneyDirect," & _
                "FMoney, FExchangeRate, FCheckOffFlag, FCheckOffAccFlag, FBookType, " & _
                " FDept, FOppCo, FPayee, FItem, FCFItem, FOperator, FAudited, " & _
                "FAuditor, FRegGLVouch, FVoucherInt) values(" & intzh & ",#" & daterq.Value.Date & "#,?,?,?,?,"
                ' The direction flag and a signed amount are stored together. For example, numj =
                ' 120 gives FMoneyDirect 0 and FMoney 120, and numd = 50 gives FMoneyDirect 1 and
                ' FMoney -50. initdata negates the value back when it loads the row.
                If numd.Value = 0 Then
                    cmd.CommandText = cmd.CommandText & "0," & numj.Value & ","
                Else
                    cmd.CommandText = cmd.CommandText & "1," & 0 - numd.Value & ","
                End If
                cmd.CommandText = cmd.CommandText & hl & ",0,0,2,?,?,?,?,'',?,0,'',0,0)"
                ' OLE DB ignores parameter names and binds by position, so these nine values must
                ' stay in the order of the "?" marks. Those are voucher, settle style, cheque,
                ' summary, then dept, other company, payee and item, and finally FOperator, which
                ' comes after the '' literal for FCFItem.
                cmd.Parameters.AddWithValue("?", txtpzh.Text)
                cmd.Parameters.AddWithValue("?", combojsfs.Text)
                cmd.Parameters.AddWithValue("?", txtjsh.Text)
                cmd.Parameters.AddWithValue("?", combozy.Text)
                cmd.Parameters.AddWithValue("?", combobm.Text)
                cmd.Parameters.AddWithValue("?", combodw.Text)
                cmd.Parameters.AddWithValue("?", combobxr.Text)
                cmd.Parameters.AddWithValue("?", comboxm.Text)
                cmd.Parameters.AddWithValue("?", CStr(main.curusername))
            Else
                ' The UPDATE uses the same money encoding but leaves the operator, audit and flag
                ' columns unchanged. Its eight parameters again follow the order of the "?" marks.
                cmd.CommandText = "update   BookOfAccount  set FDate =#" & daterq.Value & "#, FVoucherID=?, FSettleStyle =? , FChequeID =?, FSummary =?, "
                If numd.Value = 0 Then
                    cmd.CommandText = cmd.CommandText & "FMoneyDirect =0,FMoney=" & numj.Value & ","
                Else
                    cmd.CommandText = cmd.CommandText & "FMoneyDirect =1, FMoney =" & 0 - numd.Value & ","
                End If
                cmd.CommandText = cmd.CommandText & "FExchangeRate =" & hl & ",fdept =?,FOppCo =?,fpayee =?,fitem =? where fid =" & intbillid
                cmd.Parameters.AddWithValue("?", txtpzh.Text)
                cmd.Parameters.AddWithValue("?", combojsfs.Text)
                cmd.Parameters.AddWithValue("?", txtjsh.Text)
                cmd.Parameters.AddWithValue("?", combozy.Text)
                cmd.Parameters.AddWithValue("?", combobm.Text)
                cmd.Parameters.AddWithValue("?", combodw.Text)
                cmd.Parameters.AddWithValue("?", combobxr.Text)
                cmd.Parameters.AddWithValue("?", comboxm.Text)
            End If
            cmd.ExecuteNonQuery()
            conn.Close()
            ' After an add, the fields are cleared but the date and pick lists are kept, so
            ' several entries can be made in a row. An edit closes the form.
            If intbillid = 0 Then
                MsgBox("添加成功。", MsgBoxStyle.OkOnly, main.strsyssoftname & "出纳通")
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
            Dim messages As String
            Dim ex2 As Exception = ex
            ' The Catch block only reports the error; the Finally block below also closes the
            ' connection and disposes it.
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            messages = "程序运行出错。" & ex2.Message
            MsgBox(messages, MsgBoxStyle.Information, "银行对账单")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
    End Sub

    Private Sub FRMADDYHRJZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The current program date is applied only when it falls inside the allowed range, because
        ' assigning a value outside MinDate/MaxDate would raise an exception.
        If main.nowdate >= daterq.MinDate AndAlso main.nowdate <= daterq.MaxDate Then
            daterq.Value = main.nowdate
        End If
        ' initdata must run after the constructor has set intzh and intbillid, because every query
        ' in it uses those fields.
        initdata()
    End Sub
    Private Sub initdata()
        Dim conn As OleDbConnection
        Dim cmd As OleDbCommand

        conn = New OleDbConnection(main.strsysdata)
        cmd = New OleDbCommand
        cmd.Connection = conn
        Try
            conn.Open()
            Dim rq As Date
            cmd.CommandText = "select CreateDate from AccountBookInfo where fid =" & intzh
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader()
            ' The creation date is read from the first row without checking whether one exists.
            ' Any exception from here on is caught and shown, and the form stays open.
            dr.Read()
            rq = dr.Item(0)
            dr.Close()
            ' MinDate is only ever raised, so entries cannot be dated before the account book was
            ' created or before the bound given by the caller.
            If daterq.MinDate < rq Then
                daterq.MinDate = rq
            End If
            ' Each lookup query fills one combo in alphabetical order. The xin_dept and
            ' xin_settletype queries skip rows flagged fdeleted. The combos still accept free
            ' text, which is saved as typed.
            cmd.CommandText = "select fmc from xin_wldw order by fmc"
            dr = cmd.ExecuteReader
            Do While dr.Read = True
                combodw.Items.Add(dr.Item(0))

            Loop
            dr.Close()


            cmd.CommandText = "select fname from xin_dept where fdeleted =0  order by fname"
            dr = cmd.ExecuteReader
            Do While dr.Read = True
                combobm.Items.Add(dr.Item(0))

            Loop
            dr.Close()

            cmd.CommandText = "select fmc from xin_user order by fmc "
            dr = cmd.ExecuteReader
            Do While dr.Read = True
                combobxr.Items.Add(dr.Item(0))

            Loop
            dr.Close()

            cmd.CommandText = "select itemname from itemtable order by itemname"
            dr = cmd.ExecuteReader
            Do While dr.Read = True
                comboxm.Items.Add(dr.Item(0))

            Loop
            dr.Close()

            cmd.CommandText = "select fname from xin_settletype where fdeleted =0  order by fname"
            dr = cmd.ExecuteReader
            Do While dr.Read = True
                combojsfs.Items.Add(dr.Item(0))

            Loop
            dr.Close()
            cmd.CommandText = "select summary from summarytable order by summary"
            dr = cmd.ExecuteReader
            Do While dr.Read = True
                combozy.Items.Add(dr.Item(0))

            Loop
            dr.Close()
            ' With intbillid 0 this normally returns no row, and the form stays blank for a new
            ' entry. Otherwise the stored values replace the defaults, including the date chosen
            ' in Load.
            cmd.CommandText = "SELECT BookOfAccount.FID, BookOfAccount.FAccountBookID, BookOfAccount.FDate, BookOfAccount.FVoucherID, BookOfAccount.FSettleStyle, BookOfAccount.FChequeID, BookOfAccount.FSummary, BookOfAccount.FMoney, BookOfAccount.FExchangeRate, BookOfAccount.FCheckOffFlag, BookOfAccount.FCheckOffAccFlag, BookOfAccount.FBookType, BookOfAccount.FMoneyDirect, BookOfAccount.FDept, BookOfAccount.FOppCo, BookOfAccount.FPayee,BookOfAccount.FItem, BookOfAccount.FCFItem, BookOfAccount.FOperator, BookOfAccount.FAudited, BookOfAccount.FAuditor, BookOfAccount.FRegGLVouch, BookOfAccount.FVoucherInt " & _
                                "FROM BookOfAccount   where(fid = " & intbillid & ")"
            dr = cmd.ExecuteReader
            If dr.Read Then

                daterq.Value = dr.Item("fdate")
                ' Nullable text columns are copied only when they hold a value, so a NULL leaves
                ' the control empty.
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
                If Not IsDBNull(dr.Item("Fitem")) Then
                    comboxm.Text = dr.Item("FItem")
                End If
                ' This reverses the save encoding: a direction of 0 puts FMoney into numj, and any
                ' other direction puts its negation into numd.
                If dr.Item("FMoneyDirect") = 0 Then
                    numj.Value = dr.Item("FMoney")
                    numd.Value = 0
                Else
                    numd.Value = 0 - dr.Item("FMoney")
                    numj.Value = 0
                End If
            End If
            dr.Close()
            conn.Close()
        Catch ex As Exception
            Dim messages As String
            Dim ex2 As Exception = ex
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            messages = "程序运行出错。" & ex2.Message
            MsgBox(messages, MsgBoxStyle.Information, "产品管理")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
    End Sub
End Class
