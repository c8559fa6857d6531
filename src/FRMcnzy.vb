' Shows the SummaryTable records (Summary and fID) in the c1fgcust grid, with row numbers in
' column 0 and the fID in the last column, where it serves as the record key. Toolbar buttons and
' double-clicks open FRMADDcnzy as a modal dialog and then call initdata to reload the grid from
' the database. Deletion runs a parameterized DELETE and removes only the selected grid row,
' without reloading.
Imports System.Data
Imports System.Data.OleDb

Imports C1.Win.C1FlexGrid
Public Class FRMcnzy
    Private Sub FRMCUST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        c1fgcust.Rows(0).HeightDisplay = 30
        initdata("")
    End Sub

    Private Sub initdata(ByVal strwhere As String)
        Dim conn As New OleDbConnection(main.strsysdata)
        Dim cmd As New OleDbCommand
        c1fgcust.Rows.Count = 1
        cmd.Connection = conn
        Dim mySqlDataAdapter As New OleDbDataAdapter
        Dim myDataSet As New DataTable
        Dim i, j As Short
        Try
            conn.Open()
            cmd.CommandText = "SELECT  SummaryTable.Summary,SummaryTable.fID " & _
               "FROM SummaryTable" & " order by   fid"
            If strwhere <> "" Then
                cmd.CommandText = cmd.CommandText & " and " & strwhere
            End If
            mySqlDataAdapter.SelectCommand = cmd
            mySqlDataAdapter.Fill(myDataSet)
            ' Row 0 is the header, so there is one grid row per record plus one; for example, 3
            ' records give 4 rows.
            c1fgcust.Rows.Count = 1 + myDataSet.Rows.Count
            conn.Close()
            For i = 0 To myDataSet.Rows.Count - 1
                For j = 1 To c1fgcust.Cols.Count - 1
                    ' Column 0 holds the row number, so grid column j takes field j-1: Summary
                    ' goes to column 1 and fID to column 2 when the grid has three columns.
                    c1fgcust.SetData(i + 1, j, myDataSet.Rows(i).Item(j - 1), False)
                Next
                ' The numbers 1..n come from the read order, not from fID.
                c1fgcust.Item(i + 1, 0) = i + 1
            Next
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then conn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "常用摘要")
        Finally
            ' This runs on both the success and the error path, so the connection is closed and
            ' disposed either way.
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Dispose()
        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case e.Button.Tag
            Case "添加"
                ' The dialog gets 0 here instead of an fID taken from the grid.
                Dim myfrm As New FRMADDcnzy(0)
                myfrm.ShowDialog()
                initdata("")
            Case "修改"
                ' Requires a data row (not the header) whose last column holds a numeric fID.
                If (c1fgcust.Row > 0) AndAlso IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    Dim myfrm As New FRMADDcnzy(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1))
                    myfrm.ShowDialog()
                    initdata("")
                End If
            Case "删除"
                If (c1fgcust.Row >= 1) AndAlso IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    Dim conn As New OleDbConnection(main.strsysdata)
                    Dim cmd As New OleDbCommand
                    Dim delfid As String
                    delfid = c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)
                    cmd.Connection = conn
                    Try
                        ' The connection opens only after the user answers Yes; a No answer leaves
                        ' both the table and the grid unchanged.
                        If MsgBox("确定要删除摘要 " & c1fgcust.Item(c1fgcust.Row, 1) & "吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                            conn.Open()
                            cmd.CommandText = "delete from SummaryTable" & " where fid = ?"
                            ' OleDb binds parameters by position, so this value fills the single ?
                            ' placeholder.
                            cmd.Parameters.AddWithValue("?", delfid)
                            cmd.ExecuteNonQuery()

                            conn.Close()

                            MsgBox("摘要 " & c1fgcust.Item(c1fgcust.Row, 1) & " 已被删除。", MsgBoxStyle.Information, "常用摘要")
                            c1fgcust.Rows.Remove(c1fgcust.Row)
                        End If
                    Catch ex As Exception
                        If conn.State = ConnectionState.Open Then conn.Close()
                        MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "常用摘要")
                    Finally
                        If conn.State = ConnectionState.Open Then conn.Close()
                        conn.Dispose()
                    End Try
                End If
            Case "关闭"
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Does the same as the toolbar's edit case: it opens the editor for the selected fID and then
    ''' reloads the grid.
    ''' </summary>
    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        If (c1fgcust.Row > 0) AndAlso IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
            Dim myfrm As New FRMADDcnzy(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1))
            myfrm.ShowDialog()
            initdata("")
        End If
    End Sub
End Class
