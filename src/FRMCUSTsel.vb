' Lets the user browse, search, add, edit, delete and pick trading-partner records from the
' xin_wldw table, shown in the c1fgcust grid. Every load goes through initdata, which clears the
' grid, runs one SELECT with an optional extra condition and copies the rows in. The tree filters
' by type, and the search box builds LIKE conditions from the checked fields. The last grid column
' holds the record's fid, which delete, edit and select read back. When the form closes with OK,
' the chosen fid is left in custid.
Imports System.Data.oledb
Imports C1.Win.C1FlexGrid

Public Class FRMCUSTsel
    ''' <summary>
    ''' Holds the fid of the chosen row; it is set only when the form closes with DialogResult.OK.
    ''' </summary>
    Public custid As Integer

    Public Sub New()
        MyBase.New()
        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

    Private Sub FRMCUSTsel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initdata("")
    End Sub

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Dim c As New FRMADDcust(0)
        c.ShowDialog()
        ' Reloads using the current search text, or the full list when the box is empty; the
        ' tree's type filter is not reapplied.
        txtcode_TextChanged(Nothing, Nothing)
    End Sub
    Private Sub btndc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dlg As New SaveFileDialog
        dlg.OverwritePrompt = True
        dlg.Filter = "EXCEL文件(*.xls)|*.xls"
        If dlg.ShowDialog = DialogResult.OK Then
            Dim fname As String = dlg.FileName
            If fname <> "" Then
                ' Deleting an existing file first means SaveExcel always writes a new file.
                If System.IO.File.Exists(fname) = True Then
                    System.IO.File.Delete(fname)
                End If

                Application.DoEvents()
                c1fgcust.SaveExcel(fname, "sheet1", 3)

            End If
        End If
    End Sub
    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        ' Row 0 is the header, and a non-numeric last column means the row has no fid, so nothing
        ' is deleted.
        If c1fgcust.Row >= 1 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
            If MsgBox("确认要删除往来单位 " & c1fgcust(c1fgcust.Row, 2) & "  " & "吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "往来单位设置") <> MsgBoxResult.No Then

                Dim conn As New OleDbConnection(strsysdata)
                Dim cmd As New OleDbCommand

                cmd.Connection = conn

                Dim bh As String
                bh = c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)
                Try
                    conn.Open()
                    cmd.CommandText = "delete from  xin_wldw  where fid = ?"
                    cmd.Parameters.AddWithValue("?", bh)
                    cmd.ExecuteNonQuery()
                    conn.Close()
                    MsgBox("往来单位 " & c1fgcust(c1fgcust.Row, 2) & " " & "已" & "被" & "删" & "除" & "。", MsgBoxStyle.Information, "往来单位设置")
                    ' The grid row is removed directly instead of reloading, so the row numbers in
                    ' column 0 are not renumbered.
                    c1fgcust.Rows.Remove(c1fgcust.Row)
                    Exit Sub
                Catch ex As Exception
                    If conn.State = ConnectionState.Open Then conn.Close()
                    MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "往来单位设置")
                Finally
                    If conn.State = ConnectionState.Open Then conn.Close()
                    conn.Dispose()
                End Try
            End If
        End If
    End Sub
    Private Sub btnmod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmod.Click
        If c1fgcust.Row >= 1 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
            ' Passing the row's fid opens the dialog on that record; btnadd passes 0 instead.
            Dim m As New FRMADDcust(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1))
            m.ShowDialog()
            txtcode_TextChanged(Nothing, Nothing)
        End If
    End Sub
    Private Sub btnyr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dlg As New FRMYRWLDW
        dlg.ShowDialog()
    End Sub
    Private Sub initdata(ByVal strwhere As String, Optional ByVal keyword As String = Nothing)
        Dim conn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand

        ' Keeps only the header row, so a failed query leaves the grid empty rather than stale.
        c1fgcust.Rows.Count = 1
        cmd.Connection = conn
        Dim adp As New OleDbDataAdapter
        Dim dt As New DataTable
        Try
            conn.Open()
            cmd.CommandText = "select  FBH,FMC, FLX,  FDZ,  FLXR, FDH, FSJ,FYB, FCZ, FKHH, FYHZH,FWZ, FDZYX, FBZ, FXYE,fid from xin_wldw where fdeleted =0"
            If strwhere <> "" Then cmd.CommandText = cmd.CommandText & " and " & strwhere
            If keyword IsNot Nothing Then
                ' OleDb parameters are positional, so the same keyword is bound once for each "?"
                ' in strwhere. For example, "( fmc like ?  or fdh like ? )" splits into 3 pieces,
                ' giving 2 parameters.
                For k As Integer = 1 To strwhere.Split("?"c).Length - 1
                    cmd.Parameters.AddWithValue("?", keyword)
                Next
            End If

            adp.SelectCommand = cmd
            adp.Fill(dt)


            c1fgcust.Rows.Count = 1 + dt.Rows.Count
            conn.Close()
            Dim i, j As Short
            For i = 0 To dt.Rows.Count - 1
                ' Grid column j takes query column j-1, so the sixteenth selected field, fid,
                ' lands in the last column when the grid has 17 columns.
                For j = 1 To c1fgcust.Cols.Count - 1
                    c1fgcust.SetData(i + 1, j, dt.Rows(i)(j - 1), False)
                Next
                ' Column 0 shows a 1-based display number, not the record id.
                c1fgcust(i + 1, 0) = i + 1
            Next
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then conn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "应收应付")
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Dispose()
        End Try
    End Sub
    Private Sub tvtype_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvtype.AfterSelect
        If tvtype.SelectedNode Is Nothing Then Exit Sub
        ' The root node "类型" shows all types; any other node text leaves the grid unchanged.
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
        If txtcode.Text = "" Then
            initdata("")
        Else
            Dim strsql As String
            ' The % on each side makes the LIKE a substring match; for "abc" the keyword is
            ' "%abc%".
            Dim keyword As String = "%" & txtcode.Text & "%"
            strsql = ""
            If chkname.Checked Then
                strsql = " fmc like ? "
            End If
            If chkaddress.Checked Then
                If strsql = "" Then
                    strsql = "  fdz like ? "
                Else
                    strsql = strsql & " or fdz like ? "
                End If
            End If
            If chktel.Checked Then
                If strsql = "" Then
                    strsql = "  fdh like ? "
                Else
                    strsql = strsql & " or fdh like ? "
                End If
            End If
            If chkpyjm.Checked Then
                If strsql = "" Then
                    strsql = "  FPYJM like ? "
                Else
                    strsql = strsql & " or FPYJM like ? "
                End If
            End If

            ' If no field box is checked, there is no condition and no reload, so the grid keeps
            ' its previous rows.
            If strsql <> "" Then
                ' The parentheses keep the OR-ed terms together when initdata joins them to
                ' "fdeleted =0" with AND.
                strsql = "(" & strsql & ")"
                initdata(strsql, keyword)
            End If

        End If
    End Sub
    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        ' A double-click picks the row, just like Button1.
        Button1_Click(Nothing, Nothing)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If c1fgcust.Row >= 1 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
            custid = c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)
            ' Setting DialogResult tells the caller that custid is valid; a row without a numeric
            ' fid does not close the form.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub
End Class
