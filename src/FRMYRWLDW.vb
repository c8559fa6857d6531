Imports System.Data.OleDb
Imports System.IO
''' <summary>
''' Imports counterparties from an .xls laid out as FRMCUST's 导出数据 writes it: a caption row, then
''' per row the row number and FBH, FMC, FLX, FDZ, FLXR, FDH, FSJ, FYB, FCZ, FKHH, FYHZH, FWZ,
''' FDZYX, FBZ, FXYE (the old fid after them is ignored). Each row is checked as FRMADDcust checks
''' a new record; rows that fail are skipped and listed.
''' </summary>
Public Class FRMYRWLDW

    Private Sub btnfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfile.Click
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "EXCEL文件(*.xls)|*.xls"
        ' Cancelling the picker keeps the previous path.
        If openFileDialog1.ShowDialog() = DialogResult.OK Then txtfile.Text = openFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' The cell as text; empty when the cell is missing.
    ''' </summary>
    Private Function celltext(ByVal row As NPOI.SS.UserModel.IRow, ByVal col As Integer) As String
        Dim cell As NPOI.SS.UserModel.ICell = row.GetCell(col)
        ' Callers therefore never get Nothing and can test every column against an empty string.
        If cell Is Nothing Then Return ""
        Return cell.ToString().Trim()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The path is checked before anything opens; a wrong path or format still fails later and
        ' ends in Catch.
        If txtfile.Text = "" OrElse Not File.Exists(txtfile.Text) Then
            MsgBox("请选择要导入的文件。", vbInformation, "往来单位管理")
            Exit Sub
        End If
        Dim dbcon As New OleDbConnection(strsysdata)
        Dim dbcmd As New OleDbCommand
        dbcmd.Connection = dbcon
        ' The form is never shown; it exists only for its transpy, and Finally disposes it.
        Dim frmpy As New FRMADDcust(0)
        Dim intcount As Integer = 0
        Dim strskip As String = ""
        Dim intskip As Integer = 0
        Try
            Dim sheet As NPOI.SS.UserModel.ISheet
            ' HSSFWorkbook reads the .xls format; only the first sheet is used, and the stream is
            ' closed before the database opens.
            Using fs As New FileStream(txtfile.Text, FileMode.Open, FileAccess.Read)
                sheet = New NPOI.HSSF.UserModel.HSSFWorkbook(fs).GetSheetAt(0)
            End Using
            dbcon.Open()
            ' Row 0 holds the captions.
            For r As Integer = 1 To sheet.LastRowNum
                ' LastRowNum is the index of the last row, so the loop includes it; rows NPOI
                ' never stored come back as Nothing and are passed over.
                Dim row As NPOI.SS.UserModel.IRow = sheet.GetRow(r)
                If row Is Nothing Then Continue For
                ' v(0) stays unused so that v(j) is column j; the row number in column 0 is never
                ' read.
                Dim v(15) As String
                For j As Integer = 1 To 15
                    v(j) = celltext(row, j)
                Next
                ' A row with neither code nor name counts as blank: it is neither imported nor
                ' reported.
                If v(1) = "" AndAlso v(2) = "" Then Continue For
                Dim strwhy As String = ""
                ' Defaults come before the checks, so an empty type becomes 客户 and an empty credit
                ' 0, and only wrong non-empty values fail.
                If v(3) = "" Then v(3) = "客户"
                If v(15) = "" Then v(15) = "0"
                ' The checks run in order and stop at the first failure; the database is queried
                ' only when the text checks pass.
                If v(1) = "" Then
                    strwhy = "编号为空"
                ElseIf v(2) = "" Then
                    strwhy = "名称为空"
                ElseIf v(3) <> "客户" AndAlso v(3) <> "供应商" AndAlso v(3) <> "个人" Then
                    strwhy = "类型不正确"
                ElseIf Not IsNumeric(v(15)) Then
                    strwhy = "信用额不正确"
                Else
                    ' Only live rows are compared. Earlier rows of the same file count too,
                    ' because each is inserted before the next row is read.
                    dbcmd.CommandText = "select fid from xin_wldw where fdeleted =0 and fbh =?"
                    dbcmd.Parameters.Clear()
                    dbcmd.Parameters.AddWithValue("@fbh", v(1))
                    Dim dbdr As OleDbDataReader = dbcmd.ExecuteReader
                    If dbdr.Read Then strwhy = "编号已存在"
                    dbdr.Close()
                    If strwhy = "" Then
                        dbcmd.CommandText = "select fid from xin_wldw where fdeleted =0 and fmc =?"
                        dbcmd.Parameters.Clear()
                        dbcmd.Parameters.AddWithValue("@fmc", v(2))
                        dbdr = dbcmd.ExecuteReader
                        If dbdr.Read Then strwhy = "名称已存在"
                        dbdr.Close()
                    End If
                End If
                If strwhy <> "" Then
                    intskip += 1
                    ' Every failure is counted but only the first 20 are listed; r + 1 is the row
                    ' as Excel numbers it, so r = 1 is row 2.
                    If intskip <= 20 Then strskip &= vbCrLf & "第" & r + 1 & "行（" & v(2) & "）：" & strwhy
                    Continue For
                End If
                ' max(fid) is read anew for each row, so every insert gets the next id, counting
                ' deleted rows too.
                dbcmd.CommandText = "select max(fid) from xin_wldw"
                dbcmd.Parameters.Clear()
                Dim dbdr2 As OleDbDataReader = dbcmd.ExecuteReader
                dbdr2.Read()
                Dim intid As Integer = 1
                If Not IsDBNull(dbdr2.Item(0)) Then intid = dbdr2.Item(0) + 1
                dbdr2.Close()
                ' FQCJE is written as 0 for every imported unit.
                dbcmd.CommandText = "insert into xin_wldw(fid, fdeleted, FBH, FMC, FLX, FDZ, FLXR, FDH, FSJ, FYB, FCZ, FKHH, FYHZH, FWZ, FDZYX, FBZ, FXYE, FQCJE, FPYJM) values(?,0,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,0,?)"
                dbcmd.Parameters.AddWithValue("@fid", intid)
                ' Columns 1-14 are text in the same order as the insert list.
                For j As Integer = 1 To 14
                    dbcmd.Parameters.AddWithValue("@f" & j, v(j))
                Next
                ' The credit goes in as a number; it passed IsNumeric above.
                dbcmd.Parameters.AddWithValue("@fxye", CDbl(v(15)))
                ' FPYJM gets transpy of the name, as the helper form computes it.
                dbcmd.Parameters.AddWithValue("@fpyjm", frmpy.transpy(v(2)))
                dbcmd.ExecuteNonQuery()
                intcount += 1
            Next
            dbcon.Close()
            Dim strmsg As String = "导入完成，共导入 " & intcount & " 个往来单位。"
            If intskip > 0 Then strmsg &= vbCrLf & "未导入 " & intskip & " 行：" & strskip
            MsgBox(strmsg, vbInformation, "往来单位管理")
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            If dbcon.State = ConnectionState.Open Then dbcon.Close()
            ' Rows inserted before the error stay in the table, so the message reports how many
            ' went in.
            MsgBox("程序运行出错。已导入 " & intcount & " 个往来单位。" & ex.Message, vbInformation, "往来单位管理")
        Finally
            If dbcon.State = ConnectionState.Open Then dbcon.Close()
            dbcon.Dispose()
            frmpy.Dispose()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
