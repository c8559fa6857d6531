' Adds or edits one row of the BookOfAccount table for the account book given to the constructor.
' The constructor stores the row id and the book id. On load, initdata fills the pick lists from
' lookup tables, limits the date picker, and copies any existing row into the controls. btnok then
' either inserts a new row or updates the existing one. It reads the book's currency exchange rate
' first and writes it into the row in both cases.
Imports System.Data.OleDb
Public Class FRMADDYHwd
    ''' <summary>
    ''' Row id in BookOfAccount; 0 makes btnok insert a new row, any other value makes it update the
    ''' row with this fid.
    ''' </summary>
    Private intbillid As Integer
    ''' <summary>
    ''' Id of the AccountBookInfo row whose currency and CreateDate are read, and the FAccountBookID
    ''' written on insert.
    ''' </summary>
    Private intzh As Integer
    Public Sub New(ByVal parfid As Integer, ByVal parzh As Integer)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        intbillid = parfid
        intzh = parzh
        ' A first upper date bound of yesterday; initdata replaces it with the day before the
        ' book's CreateDate once that is read.
        daterq.MaxDate = nowdate.AddDays(-1)
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' At least one amount is required; if both are non-zero, numd wins below and numj is
        ' ignored.
        If numj.Value = 0 And numd.Value = 0 Then
            MsgBox("请输入金额。", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "")
            Exit Sub
        End If
        Dim oleconn As New OleDbConnection(strsysdata)
        Dim olecmd As New OleDbCommand
        olecmd.Connection = oleconn
        Try
            oleconn.Open()
            ' Looks up the exchange rate of the book's currency; if no row matches, sngchrate
            ' stays 0 and 0 is written to FExchangeRate.
            olecmd.CommandText = "SELECT CurrencyType.ExchangeRate" & _
" FROM AccountBookInfo INNER JOIN CurrencyType ON AccountBookInfo.FCurrency = CurrencyType.FID" & _
" WHERE (((AccountBookInfo.FID)=" & intzh & "))"
            Dim sngchrate As Single = 0
            Dim myreader As OleDbDataReader
            myreader = olecmd.ExecuteReader()
            If myreader.Read Then
                sngchrate = CType(myreader(0), Single)
            End If
            ' The reader must be closed before the same connection runs the insert or update.
            myreader.Close()
            If intbillid = 0 Then
                ' OleDb placeholders are positional, so the AddWithValue calls must follow the
                ' order of the ? marks; the parameter names themselves are not used for matching.
                olecmd.CommandText = "insert into  BookOfAccount(FAccountBookID, FDate, FVoucherID, " & _
                             "FSettleStyle, FChequeID, FSummary, FMoneyDirect,FMoney, FExchangeRate, FCheckOffFlag, " & _
                             "FCheckOffAccFlag, FBookType,  FDept, FOppCo, FPayee, FItem, " & _
                             "FCFItem, FOperator, FAudited, FAuditor, FRegGLVouch, FVoucherInt) " & _
                      "values(" & intzh & ",#" & daterq.Value.Date & "#,?,?,?,?,"
                olecmd.Parameters.AddWithValue("@FVoucherID", txtpzh.Text)
                olecmd.Parameters.AddWithValue("@FSettleStyle", combojsfs.Text)
                olecmd.Parameters.AddWithValue("@FChequeID", txtjsh.Text)
                olecmd.Parameters.AddWithValue("@FSummary", combozy.Text)
                ' A debit is stored as FMoneyDirect 0 with a positive FMoney. A credit is stored
                ' as FMoneyDirect 1 with a negated FMoney, so numd = 200 is written as 1,-200.
                If numd.Value = 0 Then
                    olecmd.CommandText &= "0," & numj.Value & ","
                Else
                    olecmd.CommandText &= "1," & -numd.Value & ","
                End If
                ' After the rate come FCheckOffFlag 0, FCheckOffAccFlag 0 and FBookType 1. Then
                ' four placeholders fill FDept, FOppCo, FPayee and FItem, '' fills FCFItem, one
                ' placeholder fills FOperator, and literals fill FAudited, FAuditor, FRegGLVouch
                ' and FVoucherInt.
                olecmd.CommandText &= sngchrate & ",0,0,1,?,?,?,?,'',?,0,'',0,0)"
                olecmd.Parameters.AddWithValue("@FDept", combobm.Text)
                olecmd.Parameters.AddWithValue("@FOppCo", combodw.Text)
                olecmd.Parameters.AddWithValue("@FPayee", combobxr.Text)
                olecmd.Parameters.AddWithValue("@FItem", comboxm.Text)
                olecmd.Parameters.AddWithValue("@FOperator", CStr(curusername))
            Else
                ' The update rewrites only the fields the form edits. FOperator, the check-off,
                ' audit and voucher flags, and FBookType keep their stored values.
                olecmd.CommandText = "update   BookOfAccount  set FDate =#" & daterq.Value & "#, " & _
                             "FVoucherID=?, " & _
                             "FSettleStyle =? , " & _
                             "FChequeID =?, " & _
                             "FSummary =?, "
                olecmd.Parameters.AddWithValue("@FVoucherID", txtpzh.Text)
                olecmd.Parameters.AddWithValue("@FSettleStyle", combojsfs.Text)
                olecmd.Parameters.AddWithValue("@FChequeID", txtjsh.Text)
                olecmd.Parameters.AddWithValue("@FSummary", combozy.Text)
                If numd.Value = 0 Then
                    olecmd.CommandText &= "FMoneyDirect =0," & "FMoney=" & numj.Value & ","
                Else
                    olecmd.CommandText &= "FMoneyDirect =1, " & _
                             "FMoney =" & -numd.Value & ","
                End If
                ' The exchange rate is refreshed from the book's current currency on every edit,
                ' not kept from the original row.
                olecmd.CommandText &= "FExchangeRate =" & sngchrate & "," & _
                        "fdept =?," & _
                        "FOppCo =?," & _
                        "fpayee =?," & _
                        "fitem =? where fid =" & intbillid
                olecmd.Parameters.AddWithValue("@FDept", combobm.Text)
                olecmd.Parameters.AddWithValue("@FOppCo", combodw.Text)
                olecmd.Parameters.AddWithValue("@FPayee", combobxr.Text)
                olecmd.Parameters.AddWithValue("@FItem", comboxm.Text)
            End If
            olecmd.ExecuteNonQuery()
            oleconn.Close()
            ' After an insert the fields are cleared and the form stays open for the next entry,
            ' with the date left as chosen. After an edit the form closes.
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
                Me.Close()
            End If
        Catch ex As Exception
            ' Any failure, including a missing table or a type mismatch in the rate, ends here.
            ' Nothing is written, and the entered values stay on the form.
            If oleconn.State = ConnectionState.Open Then
                oleconn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "银行日记账")
        Finally
            ' Runs on both paths, so the connection is closed and disposed even after the Catch
            ' has already closed it.
            If oleconn.State = ConnectionState.Open Then
                oleconn.Close()
            End If
            oleconn.Dispose()
        End Try
    End Sub

    Private Sub FRMADDYHRJZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The current date is applied only when it falls inside the picker's range, since setting
        ' Value outside MinDate..MaxDate throws.
        If nowdate >= daterq.MinDate And nowdate <= daterq.MaxDate Then
            daterq.Value = nowdate
        End If
        initdata()
    End Sub
    ''' <summary>
    ''' Runs once from Load. Every lookup and the row read share one connection, and any exception
    ''' aborts the remaining steps and shows one message.
    ''' </summary>
    Private Sub initdata()
        Dim oleconn As New OleDbConnection(strsysdata)
        Dim olecmd As New OleDbCommand
        olecmd.Connection = oleconn
        Try
            oleconn.Open()
            olecmd.CommandText = "select CreateDate from AccountBookInfo where fid =" & intzh
            Dim myreader As OleDbDataReader
            Dim mindate As Date
            myreader = olecmd.ExecuteReader()
            ' The Read result is not tested, so a missing book row makes myreader(0) throw and
            ' jumps to the Catch, leaving the lists empty.
            myreader.Read()
            mindate = CType(myreader(0), Date)
            myreader.Close()
            ' From here the latest selectable date is the day before the book's CreateDate.
            daterq.MaxDate = mindate.AddDays(-1)

            ' Each lookup adds to its combo's Items without clearing, so the lists rely on this
            ' method running only once per form.
            olecmd.CommandText = "select fmc from xin_wldw order by fmc"
            myreader = olecmd.ExecuteReader
            Do While myreader.Read
                combodw.Items.Add(myreader(0))
            Loop
            myreader.Close()
            olecmd.CommandText = "select fname from xin_dept where fdeleted =0  order by fname"
            myreader = olecmd.ExecuteReader
            Do While myreader.Read
                combobm.Items.Add(myreader(0))
            Loop
            myreader.Close()
            olecmd.CommandText = "select fmc from xin_user order by fmc "
            myreader = olecmd.ExecuteReader
            Do While myreader.Read
                combobxr.Items.Add(myreader(0))
            Loop
            myreader.Close()
            olecmd.CommandText = "select itemname from itemtable order by itemname"
            myreader = olecmd.ExecuteReader
            Do While myreader.Read
                comboxm.Items.Add(myreader(0))
            Loop
            myreader.Close()
            olecmd.CommandText = "select fname from xin_settletype where fdeleted =0  order by fname"
            myreader = olecmd.ExecuteReader
            Do While myreader.Read
                combojsfs.Items.Add(myreader(0))
            Loop
            myreader.Close()
            olecmd.CommandText = "select summary from summarytable order by summary"
            myreader = olecmd.ExecuteReader
            Do While myreader.Read
                combozy.Items.Add(myreader(0))
            Loop
            myreader.Close()
            ' Loads the row being edited. With no matching fid, every control keeps its default,
            ' which is how a new entry starts.
            olecmd.CommandText = "SELECT BookOfAccount.FID, BookOfAccount.FAccountBookID, BookOfAccount.FDate, " & _
                             "BookOfAccount.FVoucherID, BookOfAccount.FSettleStyle, BookOfAccount.FChequeID, " & _
                             "BookOfAccount.FSummary, BookOfAccount.FMoney, BookOfAccount.FExchangeRate, " & _
                             "BookOfAccount.FCheckOffFlag, BookOfAccount.FCheckOffAccFlag, BookOfAccount.FBookType, " & _
                             "BookOfAccount.FMoneyDirect, BookOfAccount.FDept, BookOfAccount.FOppCo, BookOfAccount.FPayee," & _
                             "BookOfAccount.FItem, BookOfAccount.FCFItem, BookOfAccount.FOperator, BookOfAccount.FAudited, " & _
                             "BookOfAccount.FAuditor, BookOfAccount.FRegGLVouch, BookOfAccount.FVoucherInt " & _
                      "FROM BookOfAccount   where(fid = " & intbillid & ")"
            myreader = olecmd.ExecuteReader
            If myreader.Read Then
                ' The stored date must lie within the picker's range set above, otherwise this
                ' assignment throws and the rest of the row is not shown.
                daterq.Value = myreader("fdate")
                ' Null columns are skipped so the control keeps its empty text instead of failing
                ' on DBNull.
                If Not IsDBNull(myreader("FVoucherID")) Then
                    txtpzh.Text = myreader("FVoucherID")
                End If
                If Not IsDBNull(myreader("FSettleStyle")) Then
                    combojsfs.Text = myreader("FSettleStyle")
                End If
                If Not IsDBNull(myreader("FChequeID")) Then
                    txtjsh.Text = myreader("FChequeID")
                End If
                If Not IsDBNull(myreader("FSummary")) Then
                    combozy.Text = myreader("FSummary")
                End If
                If Not IsDBNull(myreader("fdept")) Then
                    combobm.Text = myreader("FDept")
                End If
                If Not IsDBNull(myreader("FOppCo")) Then
                    combodw.Text = myreader("FOppCo")
                End If
                If Not IsDBNull(myreader("FPayee")) Then
                    combobxr.Text = myreader("FPayee")
                End If
                If Not IsDBNull(myreader("Fitem")) Then
                    comboxm.Text = myreader("FItem")
                End If
                ' Reverses the sign rule used when saving: a direction-1 row holding -200 shows
                ' 200 in numd and 0 in numj.
                If myreader("FMoneyDirect") = 0 Then
                    numj.Value = myreader("FMoney")
                    numd.Value = 0
                Else
                    numd.Value = 0 - myreader("FMoney")
                    numj.Value = 0
                End If
            End If
            ' Closing here and again in Finally is harmless; Finally also disposes the connection
            ' whether or not an error occurred.
            myreader.Close()
            oleconn.Close()
        Catch ex As Exception
            If oleconn.State = ConnectionState.Open Then
                oleconn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "产品管理")
        Finally
            If oleconn.State = ConnectionState.Open Then
                oleconn.Close()
            End If
            oleconn.Dispose()
        End Try
    End Sub
End Class
