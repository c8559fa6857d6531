Imports System.Data.OleDb
Public Class FRMDEPT
    ''' <summary>
    ''' Asks for confirmation, then refuses when the selected node has child nodes in the tree, so
    ''' only leaf departments can be deleted here.
    ''' </summary>
    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        If IsNothing(tvdept.SelectedNode) = False Then
            If MsgBox("确认要删除部门 " & tvdept.SelectedNode.Text & "  吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "应收应付") = MsgBoxResult.No Then
                Exit Sub
            End If
            If tvdept.SelectedNode.GetNodeCount(False) > 0 Then
                MsgBox("包含有下级部门不能删除。", , "系统提示")
                Exit Sub
            End If
            Dim conn As New OleDb.OleDbConnection(strsysdata)
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = conn
            Dim depname As String
            ' The name is captured before the delete so the success message can still show it.
            depname = tvdept.SelectedNode.Text
            Try
                conn.Open()
                cmd.CommandText = "delete from xin_dept  where fid = ?"
                ' The node's Tag holds the department's fid, set when the tree was built in
                ' initdata and checkchild.
                cmd.Parameters.AddWithValue("@fid", tvdept.SelectedNode.Tag)
                cmd.ExecuteNonQuery()
                conn.Close()
                MsgBox("部门 " & depname & " 已被删除。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "应收应付")
                ' The node leaves the tree only after ExecuteNonQuery returns; if the delete
                ' throws, the Catch branch reports the error and the tree stays as it was.
                tvdept.SelectedNode.Remove()
            Catch ex As Exception
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
                MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "应收应付")
            Finally
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
                conn.Dispose()
            End Try
        End If
    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        If IsNothing(tvdept.SelectedNode) = False Then
            ' The selected department's fid is passed to FRMADDDEPT, while the add button passes
            ' 0, and the tree is rebuilt after the dialog closes however it was closed.
            Dim roleform As New FRMADDDEPT(CInt(tvdept.SelectedNode.Tag))
            roleform.ShowDialog()
            initdata()
        End If

    End Sub

    Private Sub btnquit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnquit.Click
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Dim roleform As New FRMADDDEPT(0)
        roleform.ShowDialog()
        initdata()
    End Sub

    Private Sub FRMDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initdata()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole tree from xin_dept by code prefixes, then writes fdeleted for every
    ''' department in the tree: 1 when its node has children, 0 when it has none.
    ''' </summary>
    Private Sub initdata()
        Dim conn As New OleDb.OleDbConnection(strsysdata)
        Dim cmd As New OleDb.OleDbCommand
        tvdept.Nodes.Clear()
        cmd.Connection = conn
        ' Sorting by fcode keeps roots, and the children added by checkchild, in code order.
        Dim ta As New OleDb.OleDbDataAdapter("select fname,fcode ,fid,0 as fuse from xin_dept  order by fcode", conn)
        Dim da As New DataTable
        Dim nodetem As TreeNode
        Dim code As String
        Try
            conn.Open() '重新打开
            ta.Fill(da)
            conn.Close()
            Dim dv As DataView = da.DefaultView
            Dim i0, i1 As Int16
            Dim isparnode As Boolean = True
            ' A row becomes a root only if no other row's fcode is a strictly shorter prefix of
            ' its own. For codes 01, 0101 and 010102, only 01 is a root, because 01 is a prefix of
            ' both longer codes.
            For i0 = 0 To da.Rows.Count - 1
                isparnode = True
                For i1 = 0 To da.Rows.Count - 1
                    code = CStr(da.Rows(i1)("fcode"))
                    If da.Rows(i0)("fcode") Like code & "*" And da.Rows(i0)("fcode").ToString.Length > code.Length Then
                        isparnode = False
                        Exit For
                    End If
                Next
                If isparnode = True Then
                    nodetem = New TreeNode
                    nodetem.Text = da.Rows(i0)("fcode") & "_" & da.Rows(i0)("fname")
                    nodetem.Tag = da.Rows(i0)("fid")
                    tvdept.Nodes.Add(nodetem)
                End If
            Next
            Dim shortnodqu As Short
            shortnodqu = tvdept.GetNodeCount(False) - 1
            For i0 = 0 To shortnodqu
                checkchild(tvdept.Nodes(i0), da)
            Next
            ' The connection was closed after the fill, so it is opened again for the fdeleted
            ' updates; updatechild reuses this same open connection.
            conn.Open() '重新打开
            For i0 = 0 To shortnodqu
                If tvdept.Nodes(i0).GetNodeCount(False) > 0 Then ''只要有一个下级节点才禁止
                    cmd.CommandText = "update xin_dept set fdeleted =1   where fid = ?"
                    updatechild(tvdept.Nodes(i0), conn)
                Else
                    cmd.CommandText = "update xin_dept set fdeleted =0   where fid = ?"
                End If
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@fid", tvdept.Nodes(i0).Tag)
                cmd.ExecuteNonQuery()
            Next
            conn.Close()
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "应收应付")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
        tvdept.ExpandAll()
    End Sub
    ''' <summary>
    ''' Applies the same fdeleted rule as initdata to each child of parnode and recurses into every
    ''' child that has children of its own.
    ''' </summary>
    Private Sub updatechild(ByVal parnode As TreeNode, ByVal parconn As OleDbConnection)
        Dim cmd As New OleDb.OleDbCommand
        Dim i0 As Int16
        i0 = parnode.GetNodeCount(False) - 1
        cmd.Connection = parconn
        Dim shortsubnode As Short
        For shortsubnode = 0 To i0
            If parnode.Nodes(shortsubnode).GetNodeCount(False) > 0 Then ''只要有一个下级节点才禁止
                cmd.CommandText = "update xin_dept set fdeleted =1   where fid = ?"
                updatechild(parnode.Nodes(shortsubnode), parconn)
            Else
                cmd.CommandText = "update xin_dept set fdeleted =0  where fid = ?"
            End If
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@fid", parnode.Nodes(shortsubnode).Tag)
            cmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Adds the direct children of parnode from the shared table, then recurses into each child it
    ''' added.
    ''' </summary>
    Private Sub checkchild(ByVal parnode As TreeNode, ByVal pardt As DataTable)
        Dim i0, i1 As Int16
        Dim myro() As String
        Dim dv As DataView = pardt.DefaultView
        ' Only the code part of the "code_name" text is used, taken as the piece before the first
        ' underscore.
        myro = parnode.Text.Split("_")
        ' Keeps every row whose code starts with the parent's code and excludes the parent itself
        ' by fid. This view is the table's DefaultView, which every recursive call shares, but
        ' each call has finished reading it before it recurses and replaces the filter.
        dv.RowFilter = "fcode like '" & myro(0) & "*' and fid <> " & parnode.Tag
        dv.Sort = "fcode"
        Dim isparnode As Boolean = True
        Dim code As String
        Dim nodetem As TreeNode
        ' A filtered row is a direct child only if no other filtered row is a strict prefix of its
        ' code. For parent 01 with 0101, 010102 and 0102, the direct children are 0101 and 0102,
        ' and 010102 is placed later, under 0101.
        For i0 = 0 To dv.Count - 1
            isparnode = True
            For i1 = 0 To dv.Count - 1
                code = CStr(dv(i1)("fcode"))
                If dv(i0)("fcode") Like code & "*" And dv(i0)("fcode").ToString.Length > code.Length Then
                    isparnode = False
                    Exit For
                End If
            Next
            If isparnode = True Then
                nodetem = New TreeNode
                nodetem.Text = dv(i0)("fcode") & "_" & dv(i0)("fname")
                nodetem.Tag = dv(i0)("fid")
                parnode.Nodes.Add(nodetem)
            End If
        Next
        Dim shortnodqu As Short
        shortnodqu = parnode.GetNodeCount(False) - 1
        For i0 = 0 To shortnodqu
            checkchild(parnode.Nodes(i0), pardt)
        Next
    End Sub

End Class
