' Shows the settlement types stored in XIN_SETTLETYPE as a flat tree, with each node's Text set to
' fname and its Tag set to fid. Add and Edit open FRMADDjsfs as a modal dialog. Add passes 0 and
' Edit passes the selected node's fid. After the dialog closes, initdata rebuilds the whole list.
' Delete removes the selected row by its fid and then drops only that node.
Imports System.Data
Imports System.Data.OleDb

Public Class FRmjsfs
    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        If Not IsNothing(tvdept.SelectedNode) Then
            ' Answering No leaves both the database and the tree untouched.
            If MsgBox("确认要删除结算方式 " & tvdept.SelectedNode.Text & "  吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "结算方式") = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim cn As New OleDbConnection(strsysdata)
            Dim cd As New OleDbCommand
            Dim strfno As String
            cd.Connection = cn
            strfno = tvdept.SelectedNode.Text
            Try
                cn.Open()
                cd.CommandText = "delete from  XIN_SETTLETYPE  where fid = ?"
                ' The Tag holds the fid that initdata loaded, so exactly the selected record is
                ' targeted. OleDb matches parameters by position to the single ?.
                cd.Parameters.AddWithValue("fid", tvdept.SelectedNode.Tag)
                cd.ExecuteNonQuery()
                cn.Close()
                MsgBox("结算方式 " & strfno & " 已被删除。", MsgBoxStyle.Information, "结算方式")
                ' Only this node is removed; the list is not reloaded.
                tvdept.Nodes.Remove(tvdept.SelectedNode)
            Catch ex As Exception
                If cn.State = ConnectionState.Open Then cn.Close()
                MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "结算方式")
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
                cn.Dispose()
            End Try
        End If

    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        Dim frm As FRMADDjsfs

        If Not IsNothing(tvdept.SelectedNode) Then
            frm = New FRMADDjsfs(tvdept.SelectedNode.Tag)
            frm.ShowDialog()

            ' The list reloads whenever the dialog closes, whether or not anything was saved.
            Call initdata()
        End If
    End Sub

    Private Sub btnquit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnquit.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Dim frm As FRMADDjsfs
        frm = New FRMADDjsfs(0)
        frm.ShowDialog()

        Call initdata()
    End Sub

    Private Sub FRMjsfs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call initdata()
    End Sub
    Private Sub initdata()
        Dim cn As New OleDbConnection(strsysdata)
        Dim cd As New OleDbCommand
        Dim rd As OleDbDataReader
        Dim tvsub As TreeNode
        ' Clearing first stops repeated calls from duplicating nodes.
        tvdept.Nodes.Clear()
        cd.Connection = cn

        Try
            cn.Open()
            ' The column order matters: rd(0) is fname and rd(1) is fid. Only rows with fdeleted =
            ' 0 appear, sorted by name.
            cd.CommandText = "select fname,fid from XIN_SETTLETYPE where fdeleted =0 order by fname"
            rd = cd.ExecuteReader
            While rd.Read
                tvsub = New TreeNode
                tvsub.Text = rd(0)
                tvsub.Tag = rd(1)
                tvdept.Nodes.Add(tvsub)
            End While
            rd.Close()
            cn.Close()
        Catch ex As Exception
            ' On failure, any nodes added before the error stay in the tree.
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "结算方式")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try


    End Sub

End Class
