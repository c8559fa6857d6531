' A Windows form that adds or edits one row of the BookOfAccount table through OLE DB. The
' constructor records the row to edit (intbillid, 0 for a new one) and the account book (intzh),
' and it bounds the date picker. Load then calls initdata, which fills the drop-downs, reads the
' XJLL and XM settings and, when editing, loads the existing row. numj_ValueChanged keeps the item
' list in step with whichever amount is entered, using the same tmpdtxm table that btnok_Click
' filters later to check the chosen item. btnok_Click validates the input, looks up the book's
' exchange rate and then either inserts or updates.
Imports System.Data.OleDb

Public Class FRMADDYHRJZ
    ''' <summary>
    ''' Id of the BookOfAccount row being edited; 0 means the form adds new rows and stays open
    ''' after each save.
    ''' </summary>
    Dim intbillid As Integer
    ''' <summary>
    ''' FID of the AccountBookInfo row; every query filters by it and inserts write it as
    ''' FAccountBookID.
    ''' </summary>
    Dim intzh As Integer
    ''' <summary>
    ''' Set by initdata from sysparam XJLL; when True, btnok_Click requires a comboxjll choice.
    ''' </summary>
    Dim Flagxjll As Boolean = False
    Dim Flagxm As Boolean = False
    ''' <summary>
    ''' Item names with their flx type, filled once by initdata; numj_ValueChanged and btnok_Click
    ''' both overwrite its DefaultView RowFilter.
    ''' </summary>
    Dim tmpdtxm As New DataTable
    ''' <summary>
    ''' parflag is a Short tested as a Boolean, so any nonzero value disables btnok. parbegin and
    ''' parend bound the picker, and initdata may later raise the lower bound.
    ''' </summary>
    Public Sub New(ByVal parfid As Integer, ByVal parzh As Integer, ByVal parflag As Short, ByVal parbegin As Date, ByVal parend As Date)
        InitializeComponent()

        intbillid = parfid
        intzh = parzh

        If parflag Then
            btnok.Enabled = False
        End If

        daterq.MinDate = parbegin
        daterq.MaxDate = parend
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Counts this book's rows dated from daterq.MinDate up to but not including daterq.MaxDate; at
    ''' 100 or more it shows AboutBox2 and returns False. If the query throws, the message is shown
    ''' and the function ends without a Return, so it yields the Boolean default False and
    ''' btnok_Click stops.
    ''' </summary>
    Private Function check() As Boolean
        Dim blnok As Boolean = True
        Dim mycn As New OleDbConnection(strsysdata)
        Dim mycm As New OleDbCommand
        mycm.Connection = mycn

        Try
            mycn.Open()
            ' Dates are embedded between # delimiters as date literals, using the default
            ' Date-to-string conversion of the current culture.
            mycm.CommandText = "select count(fid) from BookOfAccount where fdate>=#" & daterq.MinDate & "# and fdate< #" & daterq.MaxDate & "# and FAccountBookID =" & intzh
            Dim dtr As OleDbDataReader = mycm.ExecuteReader
            Dim cntr As Short = 0
            If dtr.Read Then
                cntr = dtr(0)
            End If
            dtr.Close()
            mycn.Close()
            If cntr >= 100 Then
                Dim xnform As New AboutBox2

                xnform.ShowDialog()
                blnok = False
            End If
            Return blnok
        Catch ex As Exception
            If mycn.State = ConnectionState.Open Then
                mycn.Close()
            End If
            MsgBox(ex.Message)
        Finally
            If mycn.State = ConnectionState.Open Then
                mycn.Close()
            End If
            mycn.Dispose()
        End Try

    End Function

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' The row-count limit in check applies only when adding (intbillid = 0) and xinsysdata is
        ' False; edits skip it.
        If xinsysdata OrElse intbillid <> 0 Then

        Else
            If check() = False Then
                Exit Sub
            End If
        End If

        ' A save is blocked only when both amounts are zero; one nonzero amount is enough.
        If numj.Value = 0 And numd.Value = 0 Then
            MsgBox("请输入金额。", vbInformation, "")
            Exit Sub
        End If

        If Flagxjll Then
            If comboxjll.SelectedIndex < 0 Then
                MsgBox("必须选择对应的现金流量项目。", MsgBoxStyle.OkOnly, "提示")
                Exit Sub
            End If
        End If
        If Flagxm Then
            If comboxm.SelectedIndex < 0 Then
                MsgBox("必须选择对应的项目。", MsgBoxStyle.OkOnly, "提示")
                Exit Sub
            End If
            ' Looks up the chosen name in tmpdtxm, doubling quotes for the RowFilter. With numj
            ' nonzero, an item of type 支出 is refused; otherwise, with numd nonzero, a 收入 item is
            ' refused. Items of any other type pass either way.
            If comboxm.Text <> "" Then
                Dim tmpdv As DataView = tmpdtxm.DefaultView
                tmpdv.RowFilter = "itemname ='" & comboxm.Text.Replace("'", "''") & "'"
                If tmpdv.Count > 0 Then
                    If numj.Value <> 0 Then
                        If tmpdv.Item(0).Item("flx") = "支出" Then
                            MsgBox("您所选择的项目不属于收入项目，请重新选择。", MsgBoxStyle.OkOnly, "系统提示")
                            Exit Sub
                        End If
                    ElseIf numd.Value <> 0 Then
                        If tmpdv.Item(0).Item("flx") = "收入" Then
                            MsgBox("您所选择的项目不属于支出项目，请重新选择。", MsgBoxStyle.OkOnly, "系统提示")
                            Exit Sub

                        End If
                    End If
                End If
            End If

        End If
        Dim mycn As New OleDbConnection(strsysdata)
        Dim mycm As New OleDbCommand
        mycm.Connection = mycn
        Try
            mycn.Open()


            ' Exchange rate of the book's currency; it stays 0 if the join finds no row and is
            ' written as-is into FExchangeRate.
            mycm.CommandText = "SELECT CurrencyType.ExchangeRate FROM AccountBookInfo INNER JOIN CurrencyType ON AccountBookInfo.FCurrency = CurrencyType.FID WHERE (((AccountBookInfo.FID)=" & intzh & "))"
            Dim fexchangerate As Single = 0.0

            Dim dtr As OleDbDataReader = mycm.ExecuteReader
            If dtr.Read Then
                fexchangerate = dtr(0)
            End If
            dtr.Close()
            ' OleDb ignores parameter names and binds each ? by position, so the AddWithValue
            ' calls must follow placeholder order: voucher, settle style, cheque, summary, dept,
            ' other party, payee, item, operator, xjll, code. Literals set FCheckOffFlag and
            ' FCheckOffAccFlag to 0, FBookType to 1, and the audit fields to empty or zero.
            If intbillid = 0 Then
                mycm.CommandText = "insert into  BookOfAccount(FAccountBookID, FDate, FVoucherID, FSettleStyle, FChequeID, FSummary, FMoneyDirect,FMoney, FExchangeRate, FCheckOffFlag, FCheckOffAccFlag, FBookType,  FDept, FOppCo, FPayee, FItem, FCFItem, FOperator, FAudited, FAuditor, FRegGLVouch, FVoucherInt,fxjll,fcode) values(" & intzh & ",#" & daterq.Value.Date & "#,?,?,?,?,"
                ' When numd is 0, FMoneyDirect is 0 and FMoney is numj, so 120 gives 0 and 120.
                ' Otherwise FMoneyDirect is 1 and FMoney is -numd, so 250 gives 1 and -250, and
                ' numj is ignored. initdata reverses this mapping.
                If numd.Value = 0 Then
                    mycm.CommandText &= "0," & numj.Value & ","
                Else
                    mycm.CommandText &= "1," & 0 - numd.Value & ","
                End If
                mycm.CommandText &= fexchangerate & ",0,0,1,?,?,?,?,'',?,0,'',0,0,?,?)"
                mycm.Parameters.AddWithValue("@pzh", txtpzh.Text)
                mycm.Parameters.AddWithValue("@jsfs", combojsfs.Text)
                mycm.Parameters.AddWithValue("@jsh", txtjsh.Text)
                mycm.Parameters.AddWithValue("@zy", combozy.Text)
                mycm.Parameters.AddWithValue("@bm", combobm.Text)
                mycm.Parameters.AddWithValue("@dw", combodw.Text)
                mycm.Parameters.AddWithValue("@bxr", combobxr.Text)
                mycm.Parameters.AddWithValue("@xm", comboxm.Text)
                mycm.Parameters.AddWithValue("@user", CStr(curusername))
                mycm.Parameters.AddWithValue("@xjll", comboxjll.Text)
                mycm.Parameters.AddWithValue("@code", combocode.Text)
            Else
                ' The update uses the same positional binding with ten parameters and no operator,
                ' so FOperator and the flag columns keep their stored values. The date here is the
                ' full daterq.Value rather than its Date part, as used in the insert.
                mycm.CommandText = "update   BookOfAccount  set FDate =#" & daterq.Value & "#, FVoucherID=?, FSettleStyle =? , FChequeID =?, FSummary =?, "
                If numd.Value = 0 Then
                    mycm.CommandText &= "FMoneyDirect =0,FMoney=" & numj.Value & ","
                Else
                    mycm.CommandText &= "FMoneyDirect =1, FMoney =" & 0 - numd.Value & ","
                End If
                mycm.CommandText &= "FExchangeRate =" & fexchangerate & ",fdept =?,FOppCo =?,fpayee =?,fitem =?,fxjll =?,fcode =? where fid =" & intbillid
                mycm.Parameters.AddWithValue("@pzh", txtpzh.Text)
                mycm.Parameters.AddWithValue("@jsfs", combojsfs.Text)
                mycm.Parameters.AddWithValue("@jsh", txtjsh.Text)
                mycm.Parameters.AddWithValue("@zy", combozy.Text)
                mycm.Parameters.AddWithValue("@bm", combobm.Text)
                mycm.Parameters.AddWithValue("@dw", combodw.Text)
                mycm.Parameters.AddWithValue("@bxr", combobxr.Text)
                mycm.Parameters.AddWithValue("@xm", comboxm.Text)
                mycm.Parameters.AddWithValue("@xjll", comboxjll.Text)
                mycm.Parameters.AddWithValue("@code", combocode.Text)
            End If
            mycm.ExecuteNonQuery()
            mycn.Close()

            ' After an add, the text fields and amounts are cleared for the next entry, while the
            ' date, comboxjll and combocode keep their values; after an edit, the form closes.
            If intbillid = 0 Then

                MsgBox("添加成功。", MsgBoxStyle.OkOnly, strsyssoftname & "出纳通")
                Me.combodw.Text = ""
                Me.combojsfs.Text = ""
                Me.combobm.Text = ""
                Me.comboxm.Text = ""
                Me.combobxr.Text = ""
                Me.combozy.Text = ""
                Me.txtpzh.Text = ""
                Me.txtjsh.Text = ""
                Me.numj.Value = 0
                Me.numd.Value = 0

            Else
                Me.Close()
            End If

        Catch ex As Exception
            If mycn.State = ConnectionState.Open Then mycn.Close()
            MsgBox("程序运行出错。" & ex.Message, vbInformation, "银行日记账")
        Finally
            If mycn.State = ConnectionState.Open Then mycn.Close()
            mycn.Dispose()
        End Try

    End Sub

    Private Sub FRMADDYHRJZ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' nowdate is applied only if it lies within the constructor's range; otherwise the picker
        ' keeps its current value.
        If nowdate >= daterq.MinDate And nowdate <= daterq.MaxDate Then
            daterq.Value = nowdate
        End If
        initdata()
    End Sub
    Private Sub initdata()

        Dim mycn As New OleDbConnection(strsysdata)
        Dim mycm As New OleDbCommand
        mycm.Connection = mycn
        Try
            mycn.Open()

            Dim justdate As Date
            mycm.CommandText = "select CreateDate from AccountBookInfo where fid =" & intzh
            Dim dtr As OleDbDataReader = mycm.ExecuteReader
            ' Reads without checking for a row, so if the book has no AccountBookInfo row, dtr(0)
            ' throws, the catch shows the error and every list filled after this point stays
            ' empty.
            dtr.Read()
            justdate = CDate(dtr(0))
            dtr.Close()
            ' Stops the picker from going earlier than the book's creation date.
            If daterq.MinDate < justdate Then
                daterq.MinDate = justdate
            End If

            mycm.CommandText = "select fmc from xin_wldw order by fmc"
            dtr = mycm.ExecuteReader
            While dtr.Read
                combodw.Items.Add(dtr(0))
            End While
            dtr.Close()

            mycm.CommandText = "select fname from xin_dept where fdeleted =0  order by fname"
            dtr = mycm.ExecuteReader
            While dtr.Read
                combobm.Items.Add(dtr(0))
            End While
            dtr.Close()

            mycm.CommandText = "select fmc from xin_user order by fmc "
            dtr = mycm.ExecuteReader
            While dtr.Read
                combobxr.Items.Add(dtr(0))
            End While
            dtr.Close()

            Dim mydr1 As New OleDbDataAdapter
            ' Items are loaded through a DataAdapter into tmpdtxm rather than read once, because
            ' numj_ValueChanged and btnok_Click need the flx column later.
            mycm.CommandText = "select itemname,flx from itemtable order by itemname"
            mydr1.SelectCommand = mycm
            mydr1.Fill(tmpdtxm)

            Dim i As Short
            For i = 0 To tmpdtxm.Rows.Count - 1
                Me.comboxm.Items.Add(tmpdtxm.Rows.Item(i).Item("itemname"))
            Next


            mycm.CommandText = "select fname from xin_settletype where fdeleted =0  order by fname"
            dtr = mycm.ExecuteReader
            While dtr.Read
                combojsfs.Items.Add(dtr(0))
            End While
            dtr.Close()

            mycm.CommandText = "select summary from summarytable order by summary"
            dtr = mycm.ExecuteReader
            While dtr.Read
                combozy.Items.Add(dtr(0))
            End While
            dtr.Close()

            ' Any stored value other than "0" turns the requirement on; with no sysparam row, the
            ' flag stays False.
            mycm.CommandText = "select fvalue from sysparam where fname ='XJLL'"
            dtr = mycm.ExecuteReader
            If dtr.Read Then
                If dtr(0) = "0" Then
                    Flagxjll = False
                Else
                    Flagxjll = True

                End If
            End If
            dtr.Close()
            mycm.CommandText = "select fvalue from sysparam where fname ='XM'"
            dtr = mycm.ExecuteReader
            If dtr.Read Then
                If dtr(0) = "0" Then
                    Flagxm = False
                Else
                    Flagxm = True

                End If
            End If
            dtr.Close()

            ' Entries are FCode_Fname strings; that whole text is what gets saved into fxjll or
            ' fcode and shown again when a row is loaded.
            mycm.CommandText = "SELECT  XJLLKM.FCode +'_' + XJLLKM.Fname FROM XJLLKM where fmc =1 order by fcode"
            dtr = mycm.ExecuteReader
            While dtr.Read
                comboxjll.Items.Add(dtr(0))
            End While
            dtr.Close()
            mycm.CommandText = "SELECT  FCode +'_' + Fname FROM code order by fcode"
            dtr = mycm.ExecuteReader
            While dtr.Read
                combocode.Items.Add(dtr(0))
            End While
            dtr.Close()

            ' Loads the row being edited; fields that are DBNull leave their control unchanged.
            mycm.CommandText = "SELECT BookOfAccount.FID, BookOfAccount.FAccountBookID, BookOfAccount.FDate, BookOfAccount.FVoucherID, BookOfAccount.FSettleStyle, BookOfAccount.FChequeID, BookOfAccount.FSummary, BookOfAccount.FMoney, BookOfAccount.FExchangeRate, BookOfAccount.FCheckOffFlag, BookOfAccount.FCheckOffAccFlag, BookOfAccount.FBookType, BookOfAccount.FMoneyDirect, BookOfAccount.FDept, BookOfAccount.FOppCo, BookOfAccount.FPayee,BookOfAccount.FItem, BookOfAccount.FCFItem, BookOfAccount.FOperator, BookOfAccount.FAudited, BookOfAccount.FAuditor, BookOfAccount.FRegGLVouch, BookOfAccount.FVoucherInt,FXJLL, FCODE FROM BookOfAccount   where(fid = " & intbillid & ")"
            dtr = mycm.ExecuteReader
            If dtr.Read Then
                daterq.Value = dtr.Item("fdate")
                If Not IsDBNull(dtr.Item("FVoucherID")) Then
                    txtpzh.Text = dtr.Item("FVoucherID")
                End If
                If Not IsDBNull(dtr.Item("FSettleStyle")) Then
                    combojsfs.Text = dtr.Item("FSettleStyle")
                End If
                If Not IsDBNull(dtr.Item("FChequeID")) Then
                    txtjsh.Text = dtr.Item("FChequeID")
                End If
                If Not IsDBNull(dtr.Item("FSummary")) Then
                    combozy.Text = dtr.Item("FSummary")
                End If
                If Not IsDBNull(dtr.Item("fdept")) Then
                    combobm.Text = dtr.Item("FDept")
                End If
                If Not IsDBNull(dtr.Item("FOppCo")) Then
                    combodw.Text = dtr.Item("FOppCo")
                End If
                If Not IsDBNull(dtr.Item("FPayee")) Then
                    combobxr.Text = dtr.Item("FPayee")
                End If
                ' When FMoneyDirect is 0, numj shows FMoney; otherwise numd shows -FMoney, so a
                ' stored -250 appears as 250. Changing these values raises numj_ValueChanged,
                ' which refilters comboxm before the item text is set below.
                If dtr.Item("FMoneyDirect") = 0 Then
                    numj.Value = CDec(dtr.Item("FMoney"))
                    numd.Value = 0
                Else
                    numd.Value = CDec(0 - dtr.Item("FMoney"))
                    numj.Value = 0
                End If
                If Not IsDBNull(dtr.Item("Fitem")) Then
                    comboxm.Text = dtr.Item("FItem")
                End If
                If Not IsDBNull(dtr.Item("FXJLL")) Then
                    comboxjll.Text = dtr.Item("FXJLL")
                End If
                If Not IsDBNull(dtr.Item("Fcode")) Then
                    combocode.Text = dtr.Item("Fcode")
                End If
            End If

            dtr.Close()
            mycn.Close()

            ' The labels turn red to mark which choices btnok_Click will require.
            If Flagxjll Then
                Label12.ForeColor = Color.Red
            End If
            If Flagxm Then
                Label4.ForeColor = Color.Red
            End If


        Catch ex As Exception
            If mycn.State = ConnectionState.Open Then mycn.Close()
            MsgBox("程序运行出错。" & ex.Message, vbInformation, "产品管理")
        Finally
            If mycn.State = ConnectionState.Open Then mycn.Close()
            mycn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Handles both spin boxes. When numj is 0, the list keeps items whose flx is not 收入; otherwise
    ''' it keeps those that are not 支出, so items of any other type appear in both. comboxm is
    ''' rebuilt from scratch, replacing the full list that initdata added.
    ''' </summary>
    Private Sub numj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numj.ValueChanged, numd.ValueChanged
        Dim tmpdv As DataView = tmpdtxm.DefaultView

        If numj.Value = 0 Then
            tmpdv.RowFilter = "flx <> '收入'"

            comboxm.Items.Clear()

            Dim i As Short
            For i = 0 To tmpdv.Count - 1
                comboxm.Items.Add(tmpdv.Item(i).Item("itemname"))
            Next
        Else
            tmpdv.RowFilter = "flx <> '支出'"

            comboxm.Items.Clear()

            Dim i As Short
            For i = 0 To tmpdv.Count - 1
                comboxm.Items.Add(tmpdv.Item(i).Item("itemname"))
            Next
        End If

    End Sub
End Class
