''' <summary>
''' A dialog that adds a new entry to, or edits an existing entry in, the BookOfAccount table for
''' one account book. The constructor stores the entry FID (0 means insert) and the AccountBookInfo
''' FID. On load, initdata caps the date picker, fills the combo boxes from lookup tables, and
''' copies any matching stored row into the controls. The OK button first reads the exchange rate of
''' the book's currency. It then builds an INSERT or UPDATE from the controls, clears the form after
''' an insert so another entry can be typed, and closes after an update.
''' </summary>
Public Class FRMADDqywd
    ''' <summary>
    ''' intbillid is the BookOfAccount FID being edited, or 0 for a new entry; intzh is the
    ''' AccountBookInfo FID used in every query and insert.
    ''' </summary>
    Dim intbillid, intzh As Integer
    Public Sub New(ByVal parfid As Integer, ByVal parzh As Integer)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化代码。
        intbillid = parfid
        intzh = parzh
        ' This limit is temporary, because initdata replaces MaxDate with the day before the
        ' book's CreateDate.
        daterq.MaxDate = nowdate.AddDays(-1)
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Close()
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' The entry needs a nonzero amount in at least one box; numj maps to FMoneyDirect 0 and
        ' numd to FMoneyDirect 1.
        If numj.Value = 0 And numd.Value = 0 Then
            MsgBox("请输入金额。", MsgBoxStyle.Information, "")
            Exit Sub
        End If
        Dim oconn As New OleDb.OleDbConnection(strsysdata)
        Dim ocmd As New OleDb.OleDbCommand

        ocmd.Connection = oconn
        Try
            oconn.Open()
            ' The rate comes from the currency linked to the account book; if no row matches,
            ' orate stays 0 and 0 is written.
            ocmd.CommandText = "SELECT CurrencyType.ExchangeRate FROM AccountBookInfo INNER JOIN CurrencyType ON AccountBookInfo.FCurrency = CurrencyType.FID WHERE (((AccountBookInfo.FID)=" & intzh & "))"
            Dim orate As Single = 0
            Dim oread As OleDb.OleDbDataReader = ocmd.ExecuteReader
            If oread.Read Then
                orate = oread(0)
            End If
            oread.Close()
            If intbillid = 0 Then
                ' OleDb binds "?" parameters by the order they are added, not by name, so the
                ' AddWithValue calls must follow the order of the "?" marks in the final text.
                ' Here that order is four before the amount and five after it.
                ocmd.CommandText = "insert into  BookOfAccount(FAccountBookID, FDate, FVoucherID, FSettleStyle, FChequeID, FSummary, FMoneyDirect,FMoney, FExchangeRate, FCheckOffFlag, FCheckOffAccFlag, FBookType,  FDept, FOppCo, FPayee, FItem, FCFItem, FOperator, FAudited, FAuditor, FRegGLVouch, FVoucherInt) values(" & _
                       intzh & ",#" & daterq.Value.Date & "#,?,?,?,?,"
                ocmd.Parameters.AddWithValue("?", txtpzh.Text)
                ocmd.Parameters.AddWithValue("?", combojsfs.Text)
                ocmd.Parameters.AddWithValue("?", txtjsh.Text)
                ocmd.Parameters.AddWithValue("?", combozy.Text)
                ' When numd is nonzero it wins and numj is ignored; for example numd 150 is stored
                ' as FMoneyDirect 1 and FMoney -150, while numj 80 with numd 0 is stored as
                ' FMoneyDirect 0 and FMoney 80.
                If numd.Value = 0 Then
                    ocmd.CommandText += "0," & numj.Value & ","
                Else
                    ocmd.CommandText += "1," & 0 - numd.Value & ","
                End If
                ' After the rate come fixed values: FCheckOffFlag 0, FCheckOffAccFlag 0, FBookType
                ' 2, four parameters for dept, company, payee and item, FCFItem empty, the
                ' operator parameter, then FAudited 0, FAuditor empty, FRegGLVouch 0 and
                ' FVoucherInt 0.
                ocmd.CommandText += orate & ",0,0,2,?,?,?,?,'',?,0,'',0,0)"
                ocmd.Parameters.AddWithValue("?", combobm.Text)
                ocmd.Parameters.AddWithValue("?", combodw.Text)
                ocmd.Parameters.AddWithValue("?", combobxr.Text)
                ocmd.Parameters.AddWithValue("?", comboxm.Text)
                ' Concatenating with "" turns a Nothing user name into an empty string.
                ocmd.Parameters.AddWithValue("?", curusername & "")
            Else
                ' The update leaves FAccountBookID, the flags, the operator and the audit fields
                ' unchanged and rewrites only the columns listed here.
                ocmd.CommandText = "update   BookOfAccount  set FDate =#" & daterq.Value & "#, FVoucherID=?, FSettleStyle =? , FChequeID =?, FSummary =?, "
                ocmd.Parameters.AddWithValue("?", txtpzh.Text)
                ocmd.Parameters.AddWithValue("?", combojsfs.Text)
                ocmd.Parameters.AddWithValue("?", txtjsh.Text)
                ocmd.Parameters.AddWithValue("?", combozy.Text)
                If numd.Value = 0 Then
                    ocmd.CommandText += "FMoneyDirect =0,FMoney=" & numj.Value & ","
                Else
                    ocmd.CommandText += "FMoneyDirect =1, FMoney =" & 0 - numd.Value & ","
                End If
                ' The last four parameters are added after this text, so they fill dept, company,
                ' payee and item in that order.
                ocmd.CommandText += "FExchangeRate =" & orate & ",fdept =?,FOppCo =?,fpayee =?,fitem =? where fid =" & intbillid
                ocmd.Parameters.AddWithValue("?", combobm.Text)
                ocmd.Parameters.AddWithValue("?", combodw.Text)
                ocmd.Parameters.AddWithValue("?", combobxr.Text)
                ocmd.Parameters.AddWithValue("?", comboxm.Text)
            End If
            ocmd.ExecuteNonQuery()
            oconn.Close()
            ' After an insert, the inputs are reset but the date and the combo item lists are
            ' kept, so the next entry can be typed at once.
            If intbillid = 0 Then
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
                Close()
            End If

        Catch ex As Exception
            If oconn.State = ConnectionState.Open Then oconn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "银行对账单")
        Finally
            ' Finally runs after the Catch as well, so the connection state is checked before
            ' closing it again.
            If oconn.State = ConnectionState.Open Then oconn.Close()
            oconn.Dispose()
        End Try
    End Sub

    Private Sub FRMADDYHRJZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A DateTimePicker throws if Value is set outside MinDate to MaxDate, so nowdate is
        ' assigned only when it falls inside that range.
        If nowdate >= daterq.MinDate And nowdate <= daterq.MaxDate Then daterq.Value = nowdate
        initdata()
    End Sub
    Private Sub initdata()
        Dim oconn As New OleDb.OleDbConnection(strsysdata)
        Dim ocmd As New OleDb.OleDbCommand

        ocmd.Connection = oconn
        Try
            oconn.Open()
            ocmd.CommandText = "select CreateDate from AccountBookInfo where fid =" & intzh
            Dim oread As OleDb.OleDbDataReader = ocmd.ExecuteReader
            ' The result of Read is not checked, so if no book row exists, oread(0) throws and the
            ' Catch skips all of the loading below.
            oread.Read()
            Dim ocreatedate As Date = oread(0)
            oread.Close()
            ' Entry dates are limited to days before the book was created.
            daterq.MaxDate = ocreatedate.AddDays(-1)


            ' The same command is reused for each lookup list, and each reader is closed before
            ' the next ExecuteReader runs on the shared connection.
            ocmd.CommandText = "select fmc from xin_wldw order by fmc"
            Dim odrdw As OleDb.OleDbDataReader = ocmd.ExecuteReader
            While odrdw.Read
                combodw.Items.Add(odrdw(0))
            End While
            odrdw.Close()

            ocmd.CommandText = "select fname from xin_dept where fdeleted =0 order by fname"
            Dim odrbu As OleDb.OleDbDataReader = ocmd.ExecuteReader
            While odrbu.Read
                combobm.Items.Add(odrbu(0))
            End While
            odrbu.Close()

            ocmd.CommandText = "select fmc from xin_user order by fmc "
            Dim odrxm As OleDb.OleDbDataReader = ocmd.ExecuteReader
            While odrxm.Read
                combobxr.Items.Add(odrxm(0))
            End While
            odrxm.Close()

            ocmd.CommandText = "select itemname from itemtable order by itemname"
            Dim odrxr As OleDb.OleDbDataReader = ocmd.ExecuteReader
            While odrxr.Read
                comboxm.Items.Add(odrxr(0))
            End While
            odrxr.Close()

            ocmd.CommandText = "select fname from xin_settletype where fdeleted =0  order by fname"
            Dim odrjsfs As OleDb.OleDbDataReader = ocmd.ExecuteReader
            While odrjsfs.Read
                combojsfs.Items.Add(odrjsfs(0))
            End While
            odrjsfs.Close()

            ocmd.CommandText = "select summary from summarytable order by summary"
            Dim odrzy As OleDb.OleDbDataReader = ocmd.ExecuteReader
            While odrzy.Read
                combozy.Items.Add(odrzy(0))
            End While
            odrzy.Close()


            '修改单据
            ocmd.CommandText = "SELECT BookOfAccount.FID, BookOfAccount.FAccountBookID, BookOfAccount.FDate, BookOfAccount.FVoucherID, BookOfAccount.FSettleStyle, BookOfAccount.FChequeID, BookOfAccount.FSummary, BookOfAccount.FMoney, BookOfAccount.FExchangeRate, BookOfAccount.FCheckOffFlag, BookOfAccount.FCheckOffAccFlag, BookOfAccount.FBookType, BookOfAccount.FMoneyDirect, BookOfAccount.FDept, BookOfAccount.FOppCo, BookOfAccount.FPayee,BookOfAccount.FItem, BookOfAccount.FCFItem, BookOfAccount.FOperator, BookOfAccount.FAudited, BookOfAccount.FAuditor, BookOfAccount.FRegGLVouch, BookOfAccount.FVoucherInt FROM BookOfAccount   where(fid = " & intbillid & ")"
            Dim odr As OleDb.OleDbDataReader = ocmd.ExecuteReader
            If odr.Read Then
                ' The stored date must lie within the picker's range, or the assignment throws and
                ' the Catch reports it.
                daterq.Value = odr("fdate")
                If Not IsDBNull(odr("FVoucherID")) Then
                    txtpzh.Text = odr("FVoucherID")
                End If
                If Not IsDBNull(odr("FSettleStyle")) Then
                    combojsfs.Text = odr("FSettleStyle")
                End If
                If Not IsDBNull(odr("FChequeID")) Then
                    txtjsh.Text = odr("FChequeID")
                End If
                If Not IsDBNull(odr("FSummary")) Then
                    combozy.Text = odr("FSummary")
                End If
                If Not IsDBNull(odr("fdept")) Then
                    combobm.Text = odr("FDept")
                End If
                If Not IsDBNull(odr("FOppCo")) Then
                    combodw.Text = odr("FOppCo")
                End If
                If Not IsDBNull(odr("FPayee")) Then
                    combobxr.Text = odr("FPayee")
                End If
                If Not IsDBNull(odr("Fitem")) Then
                    comboxm.Text = odr("FItem")
                End If
                ' This reverses the sign rule used when saving: FMoneyDirect 1 with FMoney -150
                ' shows 150 in numd and 0 in numj.
                If odr("FMoneyDirect") = 0 Then
                    numj.Value = odr("FMoney")
                    numd.Value = 0
                Else
                    numd.Value = 0 - odr("FMoney")
                    numj.Value = 0
                End If
            End If
            odr.Close()
            ' The explicit Close is repeated safely by the state check in Finally, which also
            ' disposes the connection.
            oconn.Close()

        Catch ex As Exception
            If oconn.State = ConnectionState.Open Then oconn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "产品管理")
        Finally
            If oconn.State = ConnectionState.Open Then oconn.Close()
            oconn.Dispose()
        End Try
    End Sub

    Private Sub numd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numd.ValueChanged

    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click

    End Sub
End Class
