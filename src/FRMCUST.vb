' Lists the rows of the xin_wldw table in the c1fgcust grid and lets the user filter, add, edit,
' import, delete and export them. Every load goes through initdata, which rebuilds the grid from a
' query that always keeps fdeleted = 0 and appends an optional extra condition. The tree selection
' and the search box each build that condition. After the add, edit or import dialog closes, the
' form reruns the search handler, so the grid is reloaded using the current search text and
' checkboxes. The grid's last column holds fid, which the edit and delete handlers read to
' identify the selected record.
Imports System.Data.OleDb
Imports System.IO

Public Class FRMCUST

    Private Sub FRMCUST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initdata("")
    End Sub

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Dim frm As New FRMADDcust(0)

        frm.ShowDialog()
        ' Reloads through the search handler rather than calling initdata directly, so an active
        ' search survives the dialog; with empty search text this loads every row.
        txtcode_TextChanged(Nothing, Nothing)
    End Sub

    Private Sub btndc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndc.Click
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.OverwritePrompt = True
        saveFileDialog1.Filter = "EXCEL文件(*.xls)|*.xls"
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim filePath As String = saveFileDialog1.FileName
            If filePath <> "" Then
                ' Any existing file is removed before saving; OverwritePrompt has already asked
                ' the user to confirm the overwrite.
                If File.Exists(filePath) Then
                    File.Delete(filePath)
                End If
                Application.DoEvents()
                ' IncludeFixedCells also writes the header row and the numbering column.
                c1fgcust.SaveExcel(filePath, "sheet1", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells Or C1.Win.C1FlexGrid.FileFlags.ExportMergedRanges)
            End If
        End If
    End Sub

    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        ' Row 0 is the fixed header row, so a value below 1 means no data row is selected.
        If c1fgcust.Row < 1 Then
            Exit Sub
        End If
        ' The last grid column carries fid; a non-numeric value there, such as an empty cell,
        ' means the row has no record, so nothing is deleted.
        If IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) = False Then Exit Sub
        If MsgBox("确认要删除往来单位 " & c1fgcust.Item(c1fgcust.Row, 2) & "  " & "吗" & "？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "往来单位设置") = MsgBoxResult.No Then Exit Sub
        Dim OleDbConnection1 As New OleDbConnection(strSYSDATA)
        Dim oledbcmd As OleDbCommand = New OleDbCommand
        oledbcmd.Connection = OleDbConnection1
        Dim _id As String
        _id = c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)
        Try
            OleDbConnection1.Open()

            ' OleDb binds parameters by position to each ?, so the name "@fid" is not used for
            ' matching.
            oledbcmd.CommandText = "delete from  xin_wldw  where fid = ?"
            oledbcmd.Parameters.AddWithValue("@fid", _id)
            oledbcmd.ExecuteNonQuery()
            OleDbConnection1.Close()
            MsgBox("往来单位 " & c1fgcust.Item(c1fgcust.Row, 2) & " " & "已" & "被" & "删" & "除" & "。", MsgBoxStyle.Information, "往来单位设置")
            ' Only the grid row is removed, without a reload, so the numbers in column 0 keep
            ' their old values; deleting row 2 of 4 leaves 1, 3, 4.
            c1fgcust.Rows.Remove(c1fgcust.Row)
            Exit Sub
        Catch ee As Exception
            Dim e1 As Exception = ee
            If OleDbConnection1.State = ConnectionState.Open Then
                OleDbConnection1.Close()
            End If
            MsgBox("程序运行出错。" & e1.Message, MsgBoxStyle.Information, "往来单位设置")

        Finally
            If OleDbConnection1.State = ConnectionState.Open Then
                OleDbConnection1.Close()
            End If

            OleDbConnection1.Dispose()
        End Try
    End Sub

    Private Sub btnmod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmod.Click
        Dim _id As Integer
        If c1fgcust.Row < 1 Then
            Exit Sub

        End If
        If IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) = False Then Exit Sub
        ' The id is passed to FRMADDcust; the add button passes 0 instead.
        _id = CInt(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1))
        Dim frm As New FRMADDcust(_id)
        frm.ShowDialog()
        txtcode_TextChanged(Nothing, Nothing)
    End Sub

    Private Sub btnyr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnyr.Click
        Dim frm As New FRMYRWLDW
        frm.ShowDialog()
        txtcode_TextChanged(Nothing, Nothing)

    End Sub

    Private Sub initdata(ByVal strwhere As String)
        Dim OleDbConnection1 As New OleDbConnection(strSYSDATA)
        Dim oledbcmd As OleDbCommand = New OleDbCommand

        ' Resets the grid to the header row only, so a failing query leaves an empty grid rather
        ' than the previous rows.
        c1fgcust.Rows.Count = 1
        oledbcmd.Connection = OleDbConnection1
        Dim da As OleDbDataAdapter = New OleDbDataAdapter()
        Dim ds As DataTable = New DataTable
        Try
            OleDbConnection1.Open()

            ' Field order matters: field k of the result goes into grid column k+1, so fid, the
            ' last of the sixteen fields, lands in the grid's last column.
            oledbcmd.CommandText = "select  FBH,FMC, FLX,  FDZ,  FLXR, FDH, FSJ,FYB, FCZ, FKHH, FYHZH,FWZ, FDZYX, FBZ, FXYE,fid from xin_wldw where fdeleted =0"
            If strwhere <> "" Then
                oledbcmd.CommandText = oledbcmd.CommandText + " and " & strwhere
            End If

            da.SelectCommand = oledbcmd
            da.Fill(ds)
            ' One header row plus one row per record.
            c1fgcust.Rows.Count = 1 + ds.Rows.Count
            OleDbConnection1.Close()
            Dim i, j As Int16
            For i = 0 To ds.Rows.Count - 1
                ' Column j reads field j-1, so the grid must have no more than sixteen columns
                ' after column 0.
                For j = 1 To c1fgcust.Cols.Count - 1
                    ' The final False passes the value without type coercion.
                    c1fgcust.SetData(i + 1, j, ds.Rows(i)(j - 1), False)
                Next
                ' Column 0 gets a 1-based sequence number.
                c1fgcust.Item(i + 1, 0) = i + 1
            Next
            Exit Sub
        Catch ee As Exception
            Dim e1 As Exception = ee
            If OleDbConnection1.State = ConnectionState.Open Then
                OleDbConnection1.Close()
            End If
            MsgBox("程序运行出错。" & e1.Message, MsgBoxStyle.Information, "应收应付")
        Finally
            If OleDbConnection1.State = ConnectionState.Open Then
                OleDbConnection1.Close()
            End If

            OleDbConnection1.Dispose()
        End Try
    End Sub

    Private Sub tvtype_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvtype.AfterSelect
        If tvtype.SelectedNode Is Nothing Then
            Exit Sub
        End If

        ' The node text chooses the FLX filter; a node whose text matches no case leaves the grid
        ' unchanged.
        Select Case tvtype.SelectedNode.Text
            Case "类型"
                initdata("")
            Case "客户"
                initdata("FLX ='客户'")
            Case "供应商"
                initdata("FLX ='供应商'")
            Case "个人"
                initdata("FLX ='个人'")
        End Select
    End Sub

    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged
        ' Empty text shows all rows, whatever boxes are checked.
        If txtcode.Text = "" Then
            initdata("")
            Exit Sub
        End If
        Dim strWhere As String = ""
        ' Doubling single quotes keeps the typed text inside the SQL string literal.
        Dim strText As String = txtcode.Text.Replace("'", "''")
        ' Each checked box adds a LIKE test on one column, joined with OR; with the name and phone
        ' boxes checked and "13" typed, the result is fmc like '%13%' or fdh like '%13%'.
        If chkname.Checked Then

            strWhere = " fmc like '%" & strText & "%' "
        End If

        If chkaddress.Checked Then
            If strWhere = "" Then
                strWhere = "  fdz like '%" & strText & "%' "
            Else
                strWhere = strWhere & " or fdz like '%" & strText & "%' "
            End If
        End If

        If chktel.Checked Then
            If strWhere = "" Then
                strWhere = "  fdh like '%" & strText & "%' "
            Else
                strWhere = strWhere & " or fdh like '%" & strText & "%' "
            End If
        End If
        If chkpyjm.Checked Then
            If strWhere = "" Then
                strWhere = "  FPYJM like '%" & strText & "%' "
            Else
                strWhere = strWhere & " or FPYJM like '%" & strText & "%' "
            End If
        End If
        ' Parentheses keep the OR group separate from the "fdeleted =0 and" prefix; if no box is
        ' checked, the grid is left unchanged.
        If strWhere <> "" Then
            strWhere = "(" & strWhere & ")"
            initdata(strWhere)
        End If
    End Sub

    Private Sub c1fgcust_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        ' Double-clicking a row behaves like the edit button.
        Call btnmod_Click(Nothing, Nothing)
    End Sub
End Class
