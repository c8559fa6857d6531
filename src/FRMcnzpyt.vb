' Lists cheque-use records (name and FID from the ChequeUse table) in a grid and drives add, edit,
' delete and close from a toolbar. Records are loaded by initdata, which refills the grid from
' scratch. Add and edit open a modal dialog and then reload the grid. Delete removes the record by
' the FID held in the selected row's last grid column, then drops that row from the grid without
' reloading.
Imports System.Data.OleDb
Public Class FRMcnzpyt
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "


#End Region

    Private Sub FRMCUST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.c1fgcust.Rows(0).HeightDisplay = 30
        initdata("")
    End Sub
    Private Sub initdata(ByVal strwhere As String)
        Dim cnn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand()
        Dim intnum As Int16, intj As Int16
        ' Cuts the grid back to the header row before querying, so a failed load leaves an empty
        ' list rather than stale rows.
        Me.c1fgcust.Rows.Count = 1
        cmd.Connection = cnn

        Dim da As New OleDbDataAdapter()
        Dim dt As New DataTable()
        Try
            cnn.Open()
            cmd.CommandText = "SELECT   ChequeUse.UseName,ChequeUse.FID FROM ChequeUse order by   fid"
            If strwhere <> "" Then
                cmd.CommandText &= " and " & strwhere
            End If
            da.SelectCommand = cmd
            da.Fill(dt)
            ' Sizes the grid to the header plus one row per record; the connection can close here
            ' because the DataTable already holds everything.
            Me.c1fgcust.Rows.Count = 1 + dt.Rows.Count
            cnn.Close()
            For intnum = 0 To dt.Rows.Count - 1

                For intj = 1 To Me.c1fgcust.Cols.Count - 1
                    ' Grid column intj takes query field intj-1, so column 1 gets UseName and
                    ' column 2 gets FID, which is the last column the toolbar reads as the key.
                    Me.c1fgcust.SetData(intnum + 1, intj, dt.Rows(intnum)(intj - 1), False)
                Next
                ' Column 0 holds a 1-based running number, not the FID.
                Me.c1fgcust(intnum + 1, 0) = intnum + 1
            Next
        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then cnn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "支票用途")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
            cnn.Dispose()
        End Try


    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Any tag that matches no case does nothing.
        Select Case e.Button.Tag
            Case "添加"
                ' ShowDialog blocks until the dialog closes, so the reload that follows sees its
                ' changes.
                Dim frm = New FRMADDzpyt(0)
                frm.ShowDialog()
                initdata("")
            Case "修改"
                ' Acts only when a data row is selected and its last column holds a numeric FID.
                If Me.c1fgcust.Row > 0 AndAlso IsNumeric(Me.c1fgcust.Item(Me.c1fgcust.Row, Me.c1fgcust.Cols.Count - 1)) Then
                    Dim frm = New FRMADDzpyt(Me.c1fgcust.Item(Me.c1fgcust.Row, Me.c1fgcust.Cols.Count - 1))
                    frm.ShowDialog()
                    initdata("")
                End If

            Case "删除"
                If Me.c1fgcust.Row >= 1 AndAlso IsNumeric(Me.c1fgcust.Item(Me.c1fgcust.Row, Me.c1fgcust.Cols.Count - 1)) Then

                    Dim cnn As New OleDbConnection(strsysdata)
                    Dim cmd As New OleDbCommand()
                    Dim strsql As String
                    strsql = Me.c1fgcust.Item(Me.c1fgcust.Row, Me.c1fgcust.Cols.Count - 1)
                    cmd.Connection = cnn
                    Try

                        If MsgBox("确定要删除支票用途 " & Me.c1fgcust.Item(Me.c1fgcust.Row, 1) & "吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                            cnn.Open()
                            cmd.CommandText = "delete from ChequeUse where fid = ?"
                            ' OleDb binds parameters by position to the ?, so the name here is
                            ' only a label.
                            cmd.Parameters.AddWithValue("fid", strsql)
                            cmd.ExecuteNonQuery()
                            cnn.Close()
                            MsgBox("支票用途 " & Me.c1fgcust.Item(Me.c1fgcust.Row, 1) & " " & "已" & "被" & "删" & "除" & "。", MsgBoxStyle.Information, "支票用途")
                            ' Later rows keep their old running numbers until the next reload.
                            Me.c1fgcust.Rows.Remove(Me.c1fgcust.Row)

                        End If
                    Catch ex As Exception
                        If cnn.State = ConnectionState.Open Then cnn.Close()
                        MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "支票用途")
                    Finally
                        If cnn.State = ConnectionState.Open Then cnn.Close()
                        cnn.Dispose()
                    End Try
                End If
            Case "关闭"
                Me.Close()
        End Select
    End Sub
End Class
