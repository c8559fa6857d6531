''' <summary>
''' Creates a batch of unused cheque records for one account book. On load, initdate fills dtzh with
''' the names and fid values of qualifying account books, lists the names in combozh and selects the
''' first one. On save, the chosen name is looked up in dtzh to get its fid. Then numzs cheque rows
''' are inserted in one transaction, numbered upward from numqsh with the txtcode prefix. Commit
''' closes the form with OK, Button2 closes it with Cancel, and a failure rolls back and leaves the
''' form open.
''' </summary>
Public Class FRMzpgm
    ''' <summary>
    ''' Rows of bookname and fid loaded by initdate; save maps the combo text back to an id through
    ''' it.
    ''' </summary>
    Dim dtzh As New DataTable
    Dim intdeptid As Integer
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If combozh.SelectedIndex < 0 Then
            MsgBox("请选择账户名称。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If txtcode.Text = "" Then
            MsgBox("请输入支票号码前缀。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim intdeptid As Integer
        With dtzh.DefaultView
            ' Apostrophes are doubled so a book name containing one still forms a valid filter
            ' literal.
            .RowFilter = "bookname =" & "'" & combozh.Text.Replace("'", "''") & "'"
            intdeptid = .Item(0)("fid")

        End With
        Dim objconsys As New OleDb.OleDbConnection(strsysdata)
        Dim ocmdsys As New OleDb.OleDbCommand
        ocmdsys.Connection = objconsys

        objconsys.Open()
        Dim otrans As OleDb.OleDbTransaction
        ' All inserts share one transaction, so a failure partway through leaves none of the batch
        ' stored.
        otrans = objconsys.BeginTransaction
        Try
            ocmdsys.Transaction = otrans
            Dim maxplount As Integer
            maxplount = numzs.Value
            Dim mnum As Integer = numqsh.Value
            ' Example: prefix A, start 100 and count 3 give A100, A101 and A102; numbers are
            ' appended without padding.
            For I As Integer = 0 To maxplount - 1
                ocmdsys.CommandText = "insert into cheque(fzh,fnum,f1,fje,fyt,fzt,fuseman,fspman,fhxman,fxe,f2,fnote,fzF) values(?,"
                ' OleDb binds the ? placeholders by position, so the two parameters must be added
                ' in this order; every other column gets a fixed literal.
                ocmdsys.CommandText += "?,'',0,'','未用','','','','','','',0" & ")"
                ' Clearing on each pass stops parameters from piling up across iterations.
                ocmdsys.Parameters.Clear()
                ocmdsys.Parameters.AddWithValue("@fzh", intdeptid)
                ocmdsys.Parameters.AddWithValue("@fnum", txtcode.Text & mnum)
                ocmdsys.ExecuteNonQuery()
                mnum += 1
            Next
            otrans.Commit()
            objconsys.Close()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ' Exit Sub after the message keeps the form open so the user can retry.
            otrans.Rollback()
            If objconsys.State = ConnectionState.Open Then
                objconsys.Close()
            End If
            MsgBox("程序运行出错。" + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            Exit Sub
        Finally
            If objconsys.State = ConnectionState.Open Then
                objconsys.Close()
            End If
            objconsys.Dispose()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initdate()
    End Sub
    Private Sub initdate()
        Dim objcon As New OleDb.OleDbConnection(strsysdata)
        Dim ocmd As New OleDb.OleDbCommand
        ocmd.Connection = objcon
        Dim ws As New OleDb.OleDbDataAdapter
        Try
            objcon.Open()
            ' Sorting by name gives the combo its order; the fid values are kept for the lookup
            ' when saving.
            ocmd.CommandText = "select bookname,fid from accountbookinfo where booktype =1 and UsedFlag = -1 order by bookname"
            ws.SelectCommand = ocmd
            ws.Fill(dtzh)
            objcon.Close()
            For I As Short = 0 To dtzh.Rows.Count - 1
                combozh.Items.Add(dtzh.Rows(I).Item("bookname"))
            Next
            If combozh.Items.Count > 0 Then
                combozh.SelectedIndex = 0
            End If

        Catch ex As Exception
            If objcon.State = ConnectionState.Open Then
                objcon.Close()
            End If
            MsgBox("程序运行出错。" + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            Exit Sub
        Finally
            If objcon.State = ConnectionState.Open Then
                objcon.Close()
            End If
            objcon.Dispose()

        End Try
    End Sub

End Class
