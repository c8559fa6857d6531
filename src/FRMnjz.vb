' Either carries a ledger set forward into a new year or edits an existing set's stored
' parameters, depending on whether a set name was passed to the constructor. On load, the text
' boxes are filled from that set's sysparam rows, or else from strsyszdname with the year raised
' by one. The first button stops if the database at strsysdata holds an unaudited entry. It then
' either rewrites sysparam through updatezc or copies the file at strsyszddir into a new
' code_name_year folder and rolls balances forward into it. Each handler opens and closes its own
' Jet OLE DB connection.
Imports System.Data.OleDb
Imports System.IO
Public Class FRMnjz

    ''' <summary>
    ''' Empty selects carry-forward mode; otherwise it is a set folder name under data, split on "_"
    ''' at load and reused by updatezc as the database folder.
    ''' </summary>
    Private strztmc As String = ""
    Public Sub New(ByVal parstrztmc As String)
        MyBase.New()
        InitializeComponent()
        strztmc = parstrztmc
    End Sub
    
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        '1.检查是否有未审核的单据。
        Dim oleconn As New OleDbConnection(strsysdata)
        Dim olecmd As New OleDbCommand
        olecmd.Connection = oleconn
        Try
            Dim isexit As Boolean = False
            oleconn.Open()
            ' A single row is enough to block: any entry of book type 0 or 1 with fAudited = 0,
            ' dated on or after its account book's createdate. The check runs before the mode
            ' branch, so it also blocks editing.
            olecmd.CommandText = "select top 1 bookofaccount.fid from bookofaccount inner join AccountBookInfo on bookofaccount.faccountbookid = AccountBookInfo.fid   where createdate <= fdate " & _
            "  and fAudited = 0 and  (fbooktype =1 or fbooktype=0)"
            Dim oleread As OleDbDataReader = olecmd.ExecuteReader
            If oleread.Read Then
                isexit = True
            End If
            oleread.Close()
            oleconn.Close()
            ' Exit Sub inside Try still runs Finally, so the connection is disposed on this path
            ' too.
            If isexit = True Then
                MsgBox("存在未审核的单据，不能进行年结转。请先处理未审核单据。", MsgBoxStyle.Information, "系统提示")
                Exit Sub
            End If
        Catch ex As Exception
            If oleconn.State = ConnectionState.Open Then
                oleconn.Close()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Information, "常用摘要")
            Exit Sub
        Finally
            If oleconn.State = ConnectionState.Open Then
                oleconn.Close()
            End If
            oleconn.Dispose()
        End Try


        ' Edit mode ends here and never creates a folder or copies a database.
        If strztmc <> "" Then '更新账套
            Call updatezc()
            Exit Sub
        End If
        If txtcode.Text = "" Then
            MsgBox("请输入帐套代码。", MsgBoxStyle.Information, "帐套管理")
            Exit Sub
        End If
        If txtname.Text = "" Then
            MsgBox("请输入帐套路径。", MsgBoxStyle.Information, "帐套管理")
            Exit Sub
        End If

        ' Only the year is trimmed; e.g. code "001", name "Cash", year "2025" gives folder
        ' "001_Cash_2025".
        Dim dirname As String = txtcode.Text & "_" & txtname.Text & "_" & txtnd.Text.Trim
        ' An existing folder blocks the run, so a set already carried forward is never
        ' overwritten.
        If Directory.Exists(Application.StartupPath & "\data\" & dirname) = True Then
            MsgBox("已经存在账套 " & txtcode.Text & "_" & txtname.Text & "_" & txtnd.Text & "。", MsgBoxStyle.OkOnly, strsyssoftname & "出纳通")
            Exit Sub
        End If
        Dim strdbname As String = Application.StartupPath & "\data\" & dirname & "\data.mdb"
        ' The Data Source is wrapped in double quotes so the whole path is read as one value.
        Dim oleconn1 As New OleDbConnection("Provider=Microsoft.jet.oledb.4.0;Data Source=""" & strdbname & """")
        Dim olecmd1 As New OleDbCommand
        olecmd1.Connection = oleconn1
        Try
        If Directory.Exists(Application.StartupPath & "\data\" & dirname) = False Then
            Directory.CreateDirectory(Application.StartupPath & "\data\" & dirname)
        End If
        ' From here on every query runs against this new copy. The prior year's entries are still
        ' present in it until the deletes further down.
        File.Copy(strsyszddir, strdbname)

        oleconn1.Open()
        ' The sums must be taken before the deletes below, or they would cover only the surviving
        ' rows. Each row totals FMoney per book type and account book, counting entries dated from
        ' the book's createdate on.
        olecmd1.CommandText = "select FBookType, FAccountBookID, sum(FMoney) as fje from BookOfAccount inner join AccountBookInfo on bookofaccount.faccountbookid = AccountBookInfo.fid   where createdate <= fdate group by FBookType, FAccountBookID "
        Dim oleapt As New OleDbDataAdapter
        Dim olety As New DataTable

        oleapt.SelectCommand = olecmd1
        oleapt.Fill(olety)
        Dim i As Short
        ' i is a Short, so the loop handles at most 32767 grouped rows.
        For i = 0 To olety.Rows.Count - 1
            ' Type 0 adds the sum to PreBalance and zeroes BankPreBalance, type 1 adds it to
            ' PreBalance only, and type 2 adds it to BankPreBalance. Any other type is left alone.
            ' E.g. PreBalance 100 with fje 50 becomes 150, and PreDebit and PreCredit reset to 0.
            If olety.Rows(i).Item("fbooktype") = 0 Then
                olecmd1.CommandText = "update AccountBookInfo set PreDebit =0,PreCredit =0,BankPreBalance =0, PreBalance =PreBalance + " & olety.Rows(i).Item("fje") & " where fid =" & olety.Rows(i).Item("FAccountBookID")
                olecmd1.ExecuteNonQuery()
            ElseIf olety.Rows(i).Item("fbooktype") = 1 Then
                olecmd1.CommandText = "update AccountBookInfo set PreDebit =0,PreCredit =0, PreBalance =PreBalance +" & olety.Rows(i).Item("fje") & " where fid =" & olety.Rows(i).Item("FAccountBookID")
                olecmd1.ExecuteNonQuery()
            ElseIf olety.Rows(i).Item("fbooktype") = 2 Then
                olecmd1.CommandText = "update AccountBookInfo set PreDebit =0,PreCredit =0,BankPreBalance = BankPreBalance  +" & olety.Rows(i).Item("fje") & " where fid =" & olety.Rows(i).Item("FAccountBookID")
                olecmd1.ExecuteNonQuery()
            End If
        Next

        ' Null fstatus values become 0 first, because adding a number to a null in SQL yields null
        ' and the totals below would be lost.
        olecmd1.CommandText = "update xin_user set fstatus =0 where fstatus is null"
        olecmd1.ExecuteNonQuery()

        Dim oletyll As New DataTable
        ' Each total of type 0, FJK = 1 entries per fjkr is added to the xin_user row whose fmc
        ' matches. E.g. fstatus 0 with entries of 30 and 20 ends at 50. Users with no such entries
        ' keep their value.
        olecmd1.CommandText = "select fjkr, sum(FMoney) as fje from BookOfAccount  where fbooktype =0 and FJK =1 group by  fjkr"
        oleapt.SelectCommand = olecmd1
        oleapt.Fill(oletyll)
        For i = 0 To oletyll.Rows.Count - 1
            olecmd1.CommandText = "update xin_user set fstatus =fstatus +" & oletyll.Rows(i).Item("fje") & " where fmc =?"
            ' OLE DB binds "?" by position, so parameters are cleared on every pass to keep the
            ' previous row's value from being bound.
            olecmd1.Parameters.Clear()
            olecmd1.Parameters.AddWithValue("fmc", oletyll.Rows(i).Item("fjkr"))
            olecmd1.ExecuteNonQuery()
        Next
        ' Cleared so the parameterless statements that follow carry no stale fmc value.
        olecmd1.Parameters.Clear()
        Dim oletra As OleDbTransaction

        ' Only the statements from here to Commit share this transaction. If any step fails, the
        ' Catch removes the whole new folder, which discards the earlier balance updates as well.
        oletra = oleconn1.BeginTransaction
        olecmd1.Transaction = oletra

            olecmd1.CommandText = "delete from  AccVouch "
            olecmd1.ExecuteNonQuery()


            ' Keeps only entries whose book type is not 0 and whose FCheckOffFlag is 0; those
            ' carry into the new year.
            olecmd1.CommandText = "delete from BookOfAccount where fbooktype =0 or FCheckOffFlag <> 0"
            olecmd1.ExecuteNonQuery()

            olecmd1.CommandText = "delete from ZZDZ"
            olecmd1.ExecuteNonQuery()

            olecmd1.CommandText = "delete from CBRelate"
            olecmd1.ExecuteNonQuery()

            ' Cheques with fzf = -1 or the given fzt status are dropped; all others carry over.
            olecmd1.CommandText = "delete from  Cheque where fzf =-1 or fzt ='核销'"
            olecmd1.ExecuteNonQuery()

            olecmd1.CommandText = "update sysparam set fvalue =? where fid =16"
            olecmd1.Parameters.Clear()
            olecmd1.Parameters.AddWithValue("fvalue", txtname.Text)
            olecmd1.ExecuteNonQuery()

            olecmd1.CommandText = "update sysparam set fvalue =? where fid =14"
            olecmd1.Parameters.Clear()
            olecmd1.Parameters.AddWithValue("fvalue", txtnd.Text)
            olecmd1.ExecuteNonQuery()

            ' There is no WHERE clause, so every account book gets January 1 of the new year for
            ' both dates. CDate("2025-01-01") is one example. A non-numeric year makes CDate
            ' throw, and the Catch then removes the folder.
            olecmd1.CommandText = "update AccountBookInfo set CreateDate =?,CloseOffDate=?"
            olecmd1.Parameters.Clear()
            olecmd1.Parameters.AddWithValue("CreateDate", CDate(txtnd.Text.Trim & "-01-01"))
            olecmd1.Parameters.AddWithValue("CloseOffDate", CDate(txtnd.Text.Trim & "-01-01"))
            olecmd1.ExecuteNonQuery()

            ' The user must log in again to work in the new set; this form does not switch to it.
            oletra.Commit()
            oleconn1.Close()
            MsgBox("结转成功，请重新登录账套。", MsgBoxStyle.Information, "提示")
            Me.Close()
        Catch ex As Exception
            Dim strerr As String = ex.Message
            If oleconn1.State = ConnectionState.Open Then
                oleconn1.Close()
            End If
            ' The connection is closed first so the Jet file is released before the recursive
            ' delete. A failed run leaves no folder behind, so the same name can be retried.
            If System.IO.Directory.Exists(Application.StartupPath & "\data\" & dirname) = True Then
                System.IO.Directory.Delete(Application.StartupPath & "\data\" & dirname, True)
            End If
            MsgBox("程序运行出错。" & strerr, MsgBoxStyle.Information, "帐套管理")
        Finally
            If oleconn1.State = ConnectionState.Open Then
                oleconn1.Close()
            End If
            oleconn1.Dispose()
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Setting DialogResult lets a caller that used ShowDialog see Cancel.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If strztmc <> "" Then '更新账套
            '编辑时的处理
            '读取帐套内容
            txtcode.Enabled = False
            txtname.Enabled = False
            ' strztmc must contain at least one "_", since strzt(1) is read here, outside any Try.
            Dim strzt() As String = strztmc.Split("_")
            txtcode.Text = strzt(0)
            txtname.Text = strzt(1)

            Dim str As String = strztmc
            Dim pathdb As String = Application.StartupPath & "\data\" & str & "\data.mdb"
            Dim oleconn1 As New OleDbConnection("Provider=Microsoft.jet.oledb.4.0;Data Source=""" & pathdb & """")
            Dim olecmd1 As New OleDbCommand
            olecmd1.Connection = oleconn1
            Try
                oleconn1.Open()
                ' The sysparam rows with fid 12, 13 and 14 fill txtgsmc, txtdz and txtnd. A
                ' missing row or a null value leaves that box unchanged.
                olecmd1.CommandText = "select fvalue from  sysparam  where fid =12"
                Dim olerd1 As OleDbDataReader = olecmd1.ExecuteReader
                If olerd1.Read = True Then
                    If IsDBNull(olerd1(0)) = False Then
                        txtgsmc.Text = olerd1(0)
                    End If
                End If
                olerd1.Close()
                olecmd1.CommandText = "select fvalue from  sysparam  where fid =13"
                olerd1 = olecmd1.ExecuteReader
                If olerd1.Read = True Then
                    If IsDBNull(olerd1(0)) = False Then
                        txtdz.Text = olerd1(0)
                    End If
                End If
                olerd1.Close()
                olecmd1.CommandText = "select fvalue from  sysparam  where fid =14"
                olerd1 = olecmd1.ExecuteReader
                If olerd1.Read = True Then
                    If IsDBNull(olerd1(0)) = False Then
                        txtnd.Text = olerd1(0)
                    End If
                End If
                olerd1.Close()
                oleconn1.Close()
            Catch ex As Exception
                Dim strerr As String = ex.Message
                If oleconn1.State = ConnectionState.Open Then
                    oleconn1.Close()
                End If
                MsgBox("程序运行出错。" & strerr, MsgBoxStyle.Information, "帐套管理")
            Finally
                If oleconn1.State = ConnectionState.Open Then
                    oleconn1.Close()
                End If
                oleconn1.Dispose()
            End Try
            ' Returns so the carry-forward defaults below do not overwrite the loaded values.
            Exit Sub
        End If


        ' strsyszdname is read as code_name_year, the name being the text between the first and last
        ' "_". The year is text, and adding 1 makes it numeric, e.g. "2024" + 1 gives 2025.
        Dim strline() As String = strsyszdname.Split("_")
        txtcode.Text = strline(0)
        ' E.g. "001_My_Cash_2024": strline(0) is "001" and the last "_" is at index 11, so
        ' Substring(4, 11 - 3 - 1) gives "My_Cash".
        txtname.Text = strsyszdname.Substring(strline(0).Length + 1, strsyszdname.LastIndexOf("_") - strline(0).Length - 1)
        txtnd.Text = strline(strline.Length - 1) + 1

        ' Only fid 12 and 13 are read from the current set; the year comes from the name above.
        Dim strfile As String = Application.StartupPath & "\data\" & strsyszdname & "\data.mdb"
        Dim oleconn As New OleDbConnection("Provider=Microsoft.jet.oledb.4.0;Data Source=""" & strfile & """")
        Dim olecmd As New OleDbCommand
        olecmd.Connection = oleconn
        Try
            oleconn.Open()
            olecmd.CommandText = "select fvalue from  sysparam  where fid =12"
            Dim olerd As OleDbDataReader = olecmd.ExecuteReader
            If olerd.Read = True Then
                If IsDBNull(olerd(0)) = False Then
                    txtgsmc.Text = olerd(0)
                End If
            End If
            olerd.Close()
            olecmd.CommandText = "select fvalue from  sysparam  where fid =13"
            olerd = olecmd.ExecuteReader
            If olerd.Read = True Then
                If IsDBNull(olerd(0)) = False Then
                    txtdz.Text = olerd(0)
                End If
            End If
            olerd.Close()
           
            oleconn.Close()
        Catch ex As Exception
            Dim strerr As String = ex.Message
            If oleconn.State = ConnectionState.Open Then
                oleconn.Close()
            End If
            MsgBox("程序运行出错。" & strerr, MsgBoxStyle.Information, "帐套管理")
        Finally
            If oleconn.State = ConnectionState.Open Then
                oleconn.Close()
            End If
            oleconn.Dispose()
        End Try


    End Sub
    ''' <summary>
    ''' Writes txtgsmc, txtdz, txtnd and txtname into sysparam fid 12, 13, 14 and 16, and writes
    ''' today's date into fid 15. Each update stands alone, with no transaction. The folder is not
    ''' renamed, so a changed year leaves the folder name as it was.
    ''' </summary>
    Private Sub updatezc()
        '编辑时的处理
        Dim str As String = strztmc
        '更新账套信息
        Dim pathdb As String = Application.StartupPath & "\data\" & str & "\data.mdb"
        Dim oleconn1 As New OleDbConnection("Provider=Microsoft.jet.oledb.4.0;Data Source=""" & pathdb & """")
        Dim olecmd1 As New OleDbCommand
        olecmd1.Connection = oleconn1
        Try
            oleconn1.Open()
            olecmd1.CommandText = "update sysparam set fvalue =? where fid =12"
            olecmd1.Parameters.Clear()
            olecmd1.Parameters.AddWithValue("fvalue", txtgsmc.Text)
            olecmd1.ExecuteNonQuery()
            olecmd1.CommandText = "update sysparam set fvalue =? where fid =13"
            olecmd1.Parameters.Clear()
            olecmd1.Parameters.AddWithValue("fvalue", txtdz.Text)
            olecmd1.ExecuteNonQuery()
            '更新账套年度，结束日期=开始日期，账套名称
            olecmd1.CommandText = "update sysparam set fvalue =? where fid =14"
            olecmd1.Parameters.Clear()
            olecmd1.Parameters.AddWithValue("fvalue", txtnd.Text)
            olecmd1.ExecuteNonQuery()
            olecmd1.Parameters.Clear()
            ' The date is built into the SQL as text, so the stored format follows the current
            ' culture's default date format.
            olecmd1.CommandText = "update sysparam set fvalue ='" & nowdate.Date.ToString & "' where fid =15"
            olecmd1.ExecuteNonQuery()
            olecmd1.CommandText = "update sysparam set fvalue =? where fid =16"
            olecmd1.Parameters.Clear()
            olecmd1.Parameters.AddWithValue("fvalue", txtname.Text)
            olecmd1.ExecuteNonQuery()

            oleconn1.Close()
            MsgBox("保存成功。", MsgBoxStyle.Information, "帐套管理")
            Me.Close()
        Catch ex As Exception
            Dim strerr As String = ex.Message
            If oleconn1.State = ConnectionState.Open Then
                oleconn1.Close()
            End If
            MsgBox("程序运行出错。" & strerr, MsgBoxStyle.Information, "帐套管理")
            If oleconn1.State = ConnectionState.Open Then
                oleconn1.Close()
            End If
            oleconn1.Dispose()
        End Try
    End Sub

End Class
