''' <summary>
''' Maintains application users in a grid, listing each user's name, id and the modules they are
''' granted. initdata loads the users table and a join of ACL with ModuleTable into the two
''' DataTable fields, then fills one grid row per user with the granted module descriptions. Toolbar
''' buttons dispatch by Tag to the add, edit and delete handlers. Add and edit open FRMADDuser
''' modally and then call initdata again. Delete removes the user's ACL rows and the user record,
''' then drops the grid row.
''' </summary>
Public Class Frmuser

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Kept across refreshes; initdata clears their rows before filling them again, so the same
    ''' tables and DefaultView are reused.
    ''' </summary>
    Dim dtuser As New DataTable, dtqx As New DataTable

    Private Sub btndel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Row 0 is the header, and column 3 holds the user id, so header, empty or non-numeric
        ' rows are ignored.
        If c1fgcust.Row < 1 OrElse Not IsNumeric(c1fgcust(c1fgcust.Row, 3)) Then Exit Sub
        If MsgBox("确认要删除用户 " & c1fgcust(c1fgcust.Row, 1) & "  " & "吗"c & "？"c, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "用户管理") = MsgBoxResult.No Then Exit Sub
        ' The signed-in user cannot delete their own account.
        If c1fgcust(c1fgcust.Row, 3) = curuserid Then
            MsgBox("你没有删除用户 " & c1fgcust(c1fgcust.Row, 1) & "的权限。", , "")
            Exit Sub
        End If

        Dim cn As New System.Data.OleDb.OleDbConnection(strsysdata)
        Dim cmd As New System.Data.OleDb.OleDbCommand
        cmd.Connection = cn
        Dim depname As String
        depname = c1fgcust(c1fgcust.Row, 1)
        Try
            cn.Open()
            ' Permission rows in acl are removed before the user record in fzuse, using two
            ' commands on one open connection.
            cmd.CommandText = "delete from  acl  where username = ?"
            cmd.Parameters.AddWithValue("?", c1fgcust(c1fgcust.Row, 3))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            cmd.CommandText = "delete from  fzuse  where Fuserid = ?"
            cmd.Parameters.AddWithValue("?", c1fgcust(c1fgcust.Row, 3))
            cmd.ExecuteNonQuery()
            cn.Close()
            MsgBox("用户 " & depname & " 已被删除。", MsgBoxStyle.Information, "用户管理")
            ' Only the grid row is removed, without reloading, so the sequence numbers in column 0
            ' keep their old values.
            c1fgcust.Rows.Remove(c1fgcust.Row)
        Catch ex As Exception
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "用户管理")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cn.Dispose()
        End Try
    End Sub

    Private Sub btnedit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If c1fgcust.Row < 1 OrElse Not IsNumeric(c1fgcust(c1fgcust.Row, 3)) Then Exit Sub
        ' The dialog receives the selected user id, while the add path passes 0. The grid is
        ' reloaded after the dialog closes.
        Dim addacl = New FRMADDuser(c1fgcust(c1fgcust.Row, 3))
        addacl.ShowDialog()
        initdata()
    End Sub

    Private Sub btnquit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim addacl = New FRMADDuser(0)
        addacl.ShowDialog()
        initdata()
    End Sub

    Private Sub FRMDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initdata()
    End Sub

    Private Sub initdata()
        Dim cn As New System.Data.OleDb.OleDbConnection(strsysdata)
        Dim cmd As New System.Data.OleDb.OleDbCommand
        ' Keeps only the header row while data is reloaded.
        c1fgcust.Rows.Count = 1
        cmd.Connection = cn
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        dtuser.Rows.Clear()
        dtqx.Rows.Clear()
        Try
            cn.Open()
            cmd.CommandText = "select Fusename, Fuserid from fzuse  order by fuserid"
            da.SelectCommand = cmd
            da.Fill(dtuser)
            ' The same adapter is refilled with the new text, since SelectCommand refers to the
            ' same command object.
            cmd.CommandText = "SELECT ACL.UserName, ModuleTable.Desc, ACL.AccCtrl FROM ACL INNER JOIN ModuleTable ON ACL.ModuleID = ModuleTable.FID"
            da.Fill(dtqx)
            cn.Close()
            ' One row per user plus the header row.
            c1fgcust.Rows.Count = dtuser.Rows.Count + 1
            Dim du As DataView = dtqx.DefaultView
            Dim i0 As Int16, i As Int16
            For i = 0 To dtuser.Rows.Count - 1
                i0 = i0 + 1
                c1fgcust.Item(i0, 0) = i0
                c1fgcust.Item(i0, 1) = dtuser.Rows(i)("fusename")
                c1fgcust.Item(i0, 3) = dtuser.Rows(i)("Fuserid")
                ' For user id 5 the filter is "AccCtrl =1 and UserName=5". Granted modules A and B
                ' then give the text " A B", each preceded by a space.
                du.RowFilter = "AccCtrl =1 and UserName=" & dtuser.Rows(i)("fuserid")
                Dim mc As String = ""
                For j As Int16 = 0 To du.Count - 1
                    mc = mc & " " & du(j)("Desc")
                Next
                c1fgcust.Item(i0, 2) = mc
            Next
        Catch ex As Exception
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "用户管理")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cn.Dispose()
        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Dispatches on each button's Tag text. The handlers ignore their arguments, so Nothing is
        ' passed.
        Select Case e.Button.Tag
            Case "添加用户"
                Button1_Click(Nothing, Nothing)
            Case "修改用户"
                btnedit_Click(Nothing, Nothing)
            Case "删除用户"
                btndel_Click(Nothing, Nothing)
            Case "关闭"
                Me.Close()
        End Select
    End Sub

End Class
