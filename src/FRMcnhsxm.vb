''' <summary>
''' Shows the records of ItemTable in the c1fgcust grid and lets the user add, edit or delete them.
''' initdata rebuilds the whole grid from the database. It runs on load and again after each add or
''' edit dialog closes, so the grid shows what was saved. Add and edit both open FRMADDhsxm: add
''' passes 0, and edit passes the FID read from the selected row's last grid column. Delete removes
''' the record by that FID and then drops only the grid row, without reloading.
''' </summary>
Public Class FRMcnhsxm

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call initdata("")
    End Sub

    Private Sub FRMCUST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        c1fgcust.Rows(0).HeightDisplay = 30
        Call initdata("")
    End Sub
    ''' <summary>
    ''' Row 0 is the header and column 0 holds a 1-based row number. Grid column j takes query
    ''' column j-1, so with four columns the last one holds FID, which the edit and delete handlers
    ''' read back.
    ''' </summary>
    Private Sub initdata(ByVal strwhere As String)
        Dim conn As New OleDb.OleDbConnection(strsysdata)
        Dim comm As New OleDb.OleDbCommand
        ' Shrinking to the header first means a failed query leaves an empty grid rather than
        ' stale rows.
        c1fgcust.Rows.Count = 1
        comm.Connection = conn
        Dim da As New OleDb.OleDbDataAdapter
        Dim dt As New DataTable
        Try
            conn.Open()
            comm.CommandText = "select  ItemTable.ItemName,flx,ItemTable.FID FROM ItemTable order by   fid"
            If strwhere <> "" Then
                comm.CommandText += " and " + strwhere
            End If
            da.SelectCommand = comm
            da.Fill(dt)
            ' The grid is sized to the header plus one row per record before any cells are
            ' written. For example, 5 records give 6 rows.
            c1fgcust.Rows.Count = 1 + dt.Rows.Count
            conn.Close()
            Dim i As Short
            Dim j As Short
            For i = 0 To dt.Rows.Count - 1
                For j = 1 To c1fgcust.Cols.Count - 1
                    c1fgcust.SetData(i + 1, j, dt.Rows(i)(j - 1), False)
                Next j
                c1fgcust(i + 1, 0) = i + 1
            Next i
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MsgBox("程序运行出错。" + ex.Message, MsgBoxStyle.Information, "核算项目")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            ' Disposal runs on both the success and error paths. The Catch block has already
            ' closed the connection on error.
            conn.Dispose()
        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case e.Button.Tag
            Case "添加"

                Dim frmadd As New FRMADDhsxm(0)
                frmadd.ShowDialog()
                Call initdata("")
            Case "修改"
                ' Edit needs a data row (not the header) and a numeric FID in the last column.
                If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    Dim frmmod As New FRMADDhsxm(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1))
                    frmmod.ShowDialog()
                    Call initdata("")
                End If
            Case "删除"
                If c1fgcust.Row >= 1 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    Dim conn As New OleDb.OleDbConnection(strsysdata)
                    Dim comm As New OleDb.OleDbCommand
                    Dim docno As String
                    docno = c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)
                    comm.Connection = conn
                    Try
                        ' The item name in column 1 is only shown to the user. The delete matches
                        ' the FID converted to Double. Removing just this grid row leaves the
                        ' column-0 numbers with a gap until the next reload.
                        If MsgBox("确定要删除核算项目 " & c1fgcust(c1fgcust.Row, 1) & "吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                            conn.Open()
                            comm.CommandText = "delete from ItemTable where fid = ?"
                            comm.Parameters.AddWithValue("?", CDbl(docno))
                            comm.ExecuteNonQuery()
                            conn.Close()
                            MsgBox("核算项目 " & c1fgcust(c1fgcust.Row, 1) & " " & "已" & "被" & "删" & "除" & "。", MsgBoxStyle.Information, "核算项目")
                            c1fgcust.Rows.Remove(c1fgcust.Row)
                        End If
                    Catch ex As Exception

                        If conn.State = ConnectionState.Open Then
                            conn.Close()
                        End If
                        MsgBox("程序运行出错。" + ex.Message, MsgBoxStyle.Information, "核算项目")
                    Finally
                        If conn.State = ConnectionState.Open Then
                            conn.Close()
                        End If
                        conn.Dispose()
                    End Try
                End If
            Case "关闭"
                Me.Close()
        End Select
    End Sub

    Private Sub c1fgcust_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        ' Double-clicking a row does the same as the edit toolbar button.
        If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
            Dim frmmod As New FRMADDhsxm(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1))
            frmmod.ShowDialog()
            Call initdata("")
        End If
    End Sub
End Class
