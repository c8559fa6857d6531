' Lists account book records from the AccountBookInfo table in the c1fgcust grid and lets the
' toolbar create, edit, delete, enable and disable them. initdata rebuilds the grid from the
' database, then calls the row-change handler so the toolbar matches the current row; each
' FRMADDzh dialog is followed by another initdata call. The last grid column is read as the record
' id and the one before it as the book type, while column 6 carries a text label derived from
' UsedFlag that the row-change handler and the delete branch read back. Each database action opens
' its own OleDb connection from main.strsysdata and disposes it in a Finally block.
Imports System.Data.OleDb
Public Class FRMzh


    ''' <summary>
    ''' Offers a save dialog limited to .xls files and deletes any file already at the chosen path;
    ''' OverwritePrompt means the user has already agreed to replace it by then.
    ''' </summary>
    Private Sub btndc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sfd As New SaveFileDialog
        sfd.OverwritePrompt = True
        sfd.Filter = "EXCEL文件(*.xls)|*.xls"
        If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim strTableSaveName As String = sfd.FileName
            If strTableSaveName <> "" Then
                If System.IO.File.Exists(strTableSaveName) Then
                    System.IO.File.Delete(strTableSaveName)
                End If
                ' DoEvents lets the form repaint once the dialog has closed.
                Application.DoEvents()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes which toolbar buttons are usable for the current row. All four start disabled, so
    ''' a header row, an empty grid or an unknown label in column 6 leaves them all off.
    ''' </summary>
    Private Sub c1fgcust_AfterRowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles c1fgcust.AfterRowColChange
        TOOLQY.Enabled = False
        ToolYH.Enabled = False
        ToolBarButton1.Enabled = False
        ToolBarButton2.Enabled = False
        If c1fgcust.Row >= 1 Then
            Dim strzh As String
            ' Column 6 holds the enabled or not-enabled label written by initdata, not the raw
            ' flag.
            strzh = c1fgcust(c1fgcust.Row, 6)
            Select Case strzh
                Case "已启用"
                    ToolBarButton2.Enabled = True
                    Exit Sub
                ' Only this label falls through to the code below; the enabled label and every
                ' other value have already exited.
                Case "未启用"
                Case Else
                    Exit Sub
            End Select
            ToolBarButton1.Enabled = True
            strzh = c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 2)
            ' For example, a book type of 1 read from the grid compares as "1" and enables TOOLQY
            ' and ToolYH; any other type leaves them off.
            If strzh = "1" Then
                TOOLQY.Enabled = True
                ToolYH.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' The IsNumeric test skips the header and rows without an id; the whole grid is reloaded
    ''' afterwards so saved changes appear.
    ''' </summary>
    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
            Dim fadd As New FRMADDzh(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1))
            fadd.ShowDialog()
            initdata("")
        End If
    End Sub

    Private Sub FRMCUST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Row 0 is the header row, kept when initdata resets the row count.
        c1fgcust.Rows(0).HeightDisplay = 30
        initdata("")
    End Sub

    ''' <summary>
    ''' Setting Rows.Count to 1 first drops every data row but keeps header row 0. Grid column j
    ''' receives query column j-1, leaving column 0 for a 1-based row number; for example UsedFlag,
    ''' query column 5, lands in grid column 6 and is then overwritten with a text label.
    ''' </summary>
    Private Sub initdata(ByVal strwhere As String)
        Dim cnn As New OleDbConnection(main.strsysdata)
        Dim cmdcust As New OleDbCommand
        c1fgcust.Rows.Count = 1
        cmdcust.Connection = cnn
        Dim da As New OleDbDataAdapter
        Dim dt As New DataTable
        Try
            cnn.Open()
            cmdcust.CommandText = "SELECT AccountBookInfo.BookName, AccountBookInfo.Description, CurrencyType.CurrencyName, AccountBookInfo.PreBalance, AccountBookInfo.CreateDate, AccountBookInfo.UsedFlag,booktype,AccountBookInfo.fid " _
            & "FROM AccountBookInfo left outer JOIN CurrencyType ON AccountBookInfo.FCurrency = CurrencyType.FID order by AccountBookInfo.fid"
            ' Every caller in this form passes an empty string, so the query runs unchanged.
            If strwhere <> "" Then
                cmdcust.CommandText &= " and " & strwhere
            End If
            da.SelectCommand = cmdcust
            da.Fill(dt)
            ' The grid is sized before filling so each SetData call has a row to write into.
            c1fgcust.Rows.Count = 1 + dt.Rows.Count
            ' The adapter has already filled dt, so the loop below needs no open connection.
            cnn.Close()
            For i As Short = 0 To CShort(dt.Rows.Count - 1)
                For j As Short = 1 To CShort(c1fgcust.Cols.Count - 1)
                    c1fgcust.SetData(i + 1, j, dt.Rows(i)(j - 1), False)
                Next
                ' UsedFlag is tested for truth: -1, written by the enable branch, gives the
                ' enabled label, and 0, written by the disable branch, gives the not-enabled
                ' label.
                If dt.Rows(i)("UsedFlag") Then
                    c1fgcust(i + 1, 6) = "已启用"
                Else
                    c1fgcust(i + 1, 6) = "未启用"
                End If
                c1fgcust(i + 1, 0) = i + 1
            Next

        Catch ex As Exception
            Dim myex As Exception = ex
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
            MsgBox("程序运行出错。" & myex.Message, MsgBoxStyle.Information, "提示")
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
            cnn.Dispose()
        End Try
        ' The handler ignores both arguments, so passing Nothing is enough to re-evaluate the
        ' toolbar against the freshly loaded data.
        c1fgcust_AfterRowColChange(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Dispatches on the clicked button's Tag, so the Tag strings on the buttons must match these
    ''' case labels exactly; an unmatched Tag does nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim sname As Object
        sname = e.Button.Tag
        Select Case sname
            Case "新建账户"
                ' An id of 0 opens the dialog for a new record rather than an existing one.
                Dim freate As New FRMADDzh(0)
                freate.ShowDialog()
                initdata("")
            Case "修改账户"
                If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    Dim faccount As New FRMADDzh(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1))
                    faccount.ShowDialog()
                    initdata("")
                End If
            Case "删除账户"
                If c1fgcust.Row < 1 Then
                    Exit Sub
                End If
                ' An enabled account must be disabled before it can be deleted.
                If c1fgcust(c1fgcust.Row, 6) = "已启用" Then
                    MsgBox("账户已启用，不能删除。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
                If MsgBox("删除账户，会删除此账户的所有信息，确认要删除吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    Dim cnndelete As New OleDbConnection(main.strsysdata)
                    Dim cmddelete As New OleDbCommand
                    Dim sid As String
                    sid = c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)
                    cmddelete.Connection = cnndelete
                    ' Starts as Nothing so the Catch block can tell whether a transaction was
                    ' begun before the failure.
                    Dim delTrans As OleDbTransaction = Nothing
                    Try
                        cnndelete.Open()
                        delTrans = cnndelete.BeginTransaction()
                        cmddelete.Transaction = delTrans
                        ' OleDb binds ? placeholders by position and ignores the name, so this one
                        ' id value serves each of the next three deletes, which each have a single
                        ' placeholder.
                        cmddelete.Parameters.AddWithValue("@fid", CInt(sid))
                        ' Dependent rows in zzdz, CBRelate and BookOfAccount go first, then the
                        ' AccountBookInfo row; all five statements share delTrans, so a failure in
                        ' any of them rolls back the rest.
                        cmddelete.CommandText = "delete from zzdz where fbookid = ?"
                        cmddelete.ExecuteNonQuery()
                        cmddelete.CommandText = "delete from CBRelate where bookid = ?"
                        cmddelete.ExecuteNonQuery()
                        cmddelete.CommandText = "delete from  BookOfAccount where  FAccountBookID = ?"
                        cmddelete.ExecuteNonQuery()
                        ' Cleared so the next placeholder binds to the book name instead of the id
                        ' added earlier.
                        cmddelete.Parameters.Clear()
                        cmddelete.Parameters.AddWithValue("@bookname", CStr(c1fgcust(c1fgcust.Row, 1)))
                        cmddelete.CommandText = "delete from AccountBookInfo where bookname = ?"
                        cmddelete.ExecuteNonQuery()
                        cmddelete.Parameters.Clear()
                        cmddelete.Parameters.AddWithValue("@fid", CInt(sid))
                        ' If the name-based delete already removed the row, this one affects no
                        ' rows and ExecuteNonQuery returns 0 without raising an error.
                        cmddelete.CommandText = "delete from  AccountBookInfo  where fid = ?"
                        cmddelete.ExecuteNonQuery()
                        delTrans.Commit()
                        cnndelete.Close()
                        ' Runs only after commit, so a failed delete leaves the row visible; the
                        ' grid row is removed locally instead of reloading through initdata.
                        c1fgcust.Rows.Remove(c1fgcust.Row)

                    Catch ex As Exception
                        ' A CInt failure on the id also lands here; it happens after
                        ' BeginTransaction, so there is a transaction to roll back.
                        If delTrans IsNot Nothing Then delTrans.Rollback()
                        Dim myex As Exception = ex
                        If cnndelete.State = ConnectionState.Open Then
                            cnndelete.Close()
                        End If
                        MsgBox("程序运行出错。" & myex.Message, MsgBoxStyle.Information, "账户设置")
                    Finally
                        If cnndelete.State = ConnectionState.Open Then
                            cnndelete.Close()
                        End If
                        cnndelete.Dispose()
                    End Try

                End If
            Case "启用"
                If c1fgcust.Row < 1 Then  '如果行小语1，则退出。
                    Exit Sub
                End If
                ' Rows without a numeric id are ignored before any database work.
                If Not IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    Exit Sub
                End If
                If MsgBox("确认要启用账户 " & c1fgcust(c1fgcust.Row, 1) & "  " & "吗" & "？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "账户设置") = MsgBoxResult.No Then
                    Exit Sub '放弃
                End If
                Dim cnnstart As New OleDbConnection(main.strsysdata)
                Dim cmdstart As New OleDbCommand
                Dim sid As String
                sid = c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)
                cmdstart.Connection = cnnstart
                Try
                    cnnstart.Open()
                    cmdstart.Parameters.AddWithValue("@fid", CInt(sid))
                    ' Only rows whose book type is 1 go through the balance reconciliation; any
                    ' other type is enabled directly.
                    If c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 2) = 1 Then '老三栏账户 数据导入账户时才检查
                        Dim AccountBalance As Decimal
                        Dim BankBalance As Decimal
                        AccountBalance = 0
                        BankBalance = 0

                        ' The same @fid parameter serves this query and both sums below, each
                        ' having one placeholder.
                        cmdstart.CommandText = "select PreBalance,BankPreBalance from AccountBookInfo where fid = ?"
                        Dim dreaderstart As OleDbDataReader = cmdstart.ExecuteReader
                        ' If no row matches the id, reading dreaderstart(0) throws and the Catch
                        ' block reports it.
                        dreaderstart.Read()
                        AccountBalance = dreaderstart(0) '账面余额
                        BankBalance = dreaderstart(1) '银行余额
                        dreaderstart.Close()
                        ' Worked example: PreBalance 1000, BankPreBalance 800, type-1 sum 200, no
                        ' type-2 rows gives bank 1000 and book 1000, so enabling proceeds; a
                        ' type-1 sum of 150 gives 950 against 1000 and is refused.
                        cmdstart.CommandText = "select sum(fmoney) from  BookOfAccount where fbooktype =1 and  FAccountBookID = ?"  '计算银行余额
                        dreaderstart = cmdstart.ExecuteReader
                        dreaderstart.Read()
                        ' SUM returns DBNull when no rows match, so that case adds nothing to the
                        ' starting balance.
                        If Not IsDBNull(dreaderstart(0)) Then
                            BankBalance += dreaderstart(0)
                        End If
                        dreaderstart.Close()

                        cmdstart.CommandText = "select sum(fmoney) from  BookOfAccount where fbooktype =2 and  FAccountBookID = ?" '计算账面余额
                        dreaderstart = cmdstart.ExecuteReader
                        dreaderstart.Read()
                        If Not IsDBNull(dreaderstart(0)) Then
                            AccountBalance += dreaderstart(0)
                        End If
                        dreaderstart.Close()
                        ' The two Decimal values are compared exactly, so any difference blocks
                        ' enabling. Exit Sub still runs the Finally block, which
                        ' disposes the connection.
                        If BankBalance <> AccountBalance Then
                            cnnstart.Close()
                            MsgBox("期初余额调节不平，不能启用账户。" & vbNewLine & "请使用初始化未达账功能添加银行或企业未达账。", MsgBoxStyle.OkOnly, "提示")
                            Exit Sub
                        End If
                    End If
                    ' Writes -1, which initdata reads as true and labels as enabled.
                    cmdstart.CommandText = "update AccountBookInfo set UsedFlag =-1 where fid = ?"
                    cmdstart.ExecuteNonQuery()
                    cnnstart.Close()
                    MsgBox("账户 " & c1fgcust(c1fgcust.Row, 1) & " " & "已" & "启" & "用" & "。", MsgBoxStyle.Information, "账户设置")
                    ' Only the label is updated in place; the grid is not reloaded.
                    c1fgcust(c1fgcust.Row, 6) = "已启用"

                Catch ex As Exception
                    Dim myex As Exception = ex
                    If cnnstart.State = ConnectionState.Open Then
                        cnnstart.Close()
                    End If
                    MsgBox("程序运行出错。" & myex.Message, MsgBoxStyle.Information, "账户设置")
                Finally
                    If cnnstart.State = ConnectionState.Open Then
                        cnnstart.Close()
                    End If
                    cnnstart.Dispose()
                End Try
            ' Disabling has no balance check and simply writes 0 to UsedFlag.
            Case "停用"
                If c1fgcust.Row < 1 Then  '如果行小语1，则退出。
                    Exit Sub
                End If
                If Not IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    Exit Sub
                End If
                If MsgBox("确认要停用账户 " & c1fgcust(c1fgcust.Row, 1) & "  " & "吗" & "？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "账户设置") = MsgBoxResult.No Then
                    Exit Sub '放弃
                End If
                Dim cnnstart As New OleDbConnection(main.strsysdata)
                Dim cmdstart As New OleDbCommand
                Dim sid As String
                sid = c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)
                cmdstart.Connection = cnnstart
                Try
                    cnnstart.Open()
                    cmdstart.Parameters.AddWithValue("@fid", CInt(sid))
                    cmdstart.CommandText = "update AccountBookInfo set UsedFlag =0 where fid = ?"
                    cmdstart.ExecuteNonQuery()
                    cnnstart.Close()
                    MsgBox("账户 " & c1fgcust(c1fgcust.Row, 1) & " " & "已" & "停" & "用" & "。", MsgBoxStyle.Information, "账户设置")
                    ' Setting the not-enabled label here lets the delete branch accept this row
                    ' without a reload.
                    c1fgcust(c1fgcust.Row, 6) = "未启用"
                Catch ex As Exception
                    Dim myex As Exception = ex
                    If cnnstart.State = ConnectionState.Open Then
                        cnnstart.Close()
                    End If
                    MsgBox("程序运行出错。" & myex.Message, MsgBoxStyle.Information, "账户设置")
                Finally
                    If cnnstart.State = ConnectionState.Open Then
                        cnnstart.Close()
                    End If
                    cnnstart.Dispose()
                End Try
            Case "关闭"
                Me.Close()
            Case "企业未达"
                ' Both dialogs receive the current row's id and its column 1 name; the grid is not
                ' reloaded after they close.
                Dim fqywd As New FRMQYWD(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1), c1fgcust(c1fgcust.Row, 1))
                fqywd.ShowDialog()
            Case "银行未达"
                Dim fyhwd As New FRMYHWD(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1), c1fgcust(c1fgcust.Row, 1))
                fyhwd.ShowDialog()

        End Select
    End Sub

    Private Sub c1fgcust_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.Click

    End Sub
End Class
