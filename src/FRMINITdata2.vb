' Lists the non-deleted rows of xin_user in the c1fgcust grid, lets the user edit the fstatus
' value and writes the edits back by fid. The first Timer1 tick loads every row, and typing in
' txtcode reloads the grid through initdata with a LIKE filter. Every method shares one grid
' layout: row 0 is the header, rows 1 to n hold the data, and the last row holds the total, with
' fid kept in column 4 for saving.
Imports System.Data.OleDb
Imports System.Management
Public Class FRMINITdata2


    Private Sub FRMINITdata2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' An empty box reloads without a filter. Otherwise each checked box adds one ? to an OR
    ''' clause; typing "ab" with both checked gives "( fmc like ? or fbh like ? )" with "%ab%". If
    ''' neither box is checked, nothing reloads and the grid keeps its old rows.
    ''' </summary>
    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged
        If txtcode.Text = "" Then
            Call initdata("")
        Else
            Dim strname As String = ""
            If Me.chkname.Checked = True Then
                strname = " fmc like ? "
            End If
            If Me.chkbh.Checked = True Then
                If strname = "" Then
                    strname = "  fbh like ? "
                Else
                    strname = strname & " or fbh like ? "
                End If
            End If
            If strname <> "" Then
                strname = "(" & strname & ")"
                Call initdata(strname, "%" & txtcode.Text & "%")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid from one query. Every placeholder in strwhere gets the same strlike
    ''' value.
    ''' </summary>
    Private Sub initdata(ByVal strwhere As String, Optional ByVal strlike As String = "")
        Dim TempCon As New OleDbConnection(main.strsysdata)
        Dim TempCmd As New OleDbCommand
        ' Clears the data rows but keeps the header first, so a failed query leaves an empty grid.
        c1fgcust.Rows.Count = 1
        TempCmd.Connection = TempCon
        Dim tmpDa As New OleDbDataAdapter
        Dim tmpDt As New DataTable
        Try
            TempCon.Open()
            TempCmd.CommandText = "select fbh, FMC,fid,fstatus from xin_user where fdeleted =0 "
            If strwhere <> "" Then
                TempCmd.CommandText = TempCmd.CommandText & " and " & strwhere
                Dim intp As Integer
                ' The number of pieces minus one equals the count of ?; two placeholders give
                ' three pieces and two parameters. OleDb binds these by position, so their names
                ' do not matter.
                For intp = 1 To strwhere.Split("?"c).Length - 1
                    TempCmd.Parameters.AddWithValue("@p" & intp, strlike)
                Next
            End If
            TempCmd.CommandText = TempCmd.CommandText & " order by fmc"
            tmpDa.SelectCommand = TempCmd
            tmpDa.Fill(tmpDt)
            ' Holds the header, one row per record and a trailing total row.
            c1fgcust.Rows.Count = 2 + tmpDt.Rows.Count
            TempCon.Close()
            Dim inti As Short
            Dim tmpnum As Double = 0
            For inti = 0 To tmpDt.Rows.Count - 1
                c1fgcust.SetData(inti + 1, 1, tmpDt.Rows(inti).Item("fbh"))
                c1fgcust.SetData(inti + 1, 2, tmpDt.Rows(inti).Item("fmc"))
                ' A null fstatus is shown and summed as 0.
                c1fgcust.SetData(inti + 1, 3, IIf(IsDBNull(tmpDt.Rows(inti).Item("fstatus")) = True, 0, tmpDt.Rows(inti).Item("fstatus")))
                tmpnum = tmpnum + IIf(IsDBNull(tmpDt.Rows(inti).Item("fstatus")) = True, 0, tmpDt.Rows(inti).Item("fstatus"))
                c1fgcust.SetData(inti + 1, 4, tmpDt.Rows(inti).Item("fid"))
                c1fgcust(inti + 1, 0) = inti + 1
            Next
            ' After the loop, inti equals the record count, so adding one points at the total row.
            ' With no records it becomes 1, which is still the last row.
            inti = inti + 1
            c1fgcust(inti, 2) = "合计"
            c1fgcust(inti, 3) = tmpnum
        Catch ex As Exception
            If TempCon.State = ConnectionState.Open Then TempCon.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "欠款初始化")
        Finally
            If TempCon.State = ConnectionState.Open Then TempCon.Close()
            TempCon.Dispose()
        End Try
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the load runs only once.
        Timer1.Enabled = False
        Call initdata("")
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim strtag As String = e.Button.Tag
        Select Case strtag
            Case "保存"
                Dim TempCon As New OleDbConnection(main.strsysdata)
                Dim TempCmd As New OleDbCommand
                TempCmd.Connection = TempCon
                Try
                    TempCon.Open()
                    Dim inti As Short
                    ' Stops at Count - 2 so the total row is never written back.
                    For inti = 1 To (c1fgcust.Rows.Count - 2)
                        TempCmd.Parameters.Clear()
                        ' A non-numeric or empty cell is saved as 0.
                        If IsNumeric(c1fgcust(inti, 3)) = True Then
                            TempCmd.CommandText = "update xin_user set fstatus =? where fid =?"
                            TempCmd.Parameters.AddWithValue("@fstatus", CDbl(c1fgcust(inti, 3)))
                        Else
                            TempCmd.CommandText = "update xin_user set fstatus =0 where fid =?"
                        End If
                        ' Added after fstatus so the parameter order matches the ? order in the
                        ' SQL.
                        TempCmd.Parameters.AddWithValue("@fid", c1fgcust(inti, 4))
                        TempCmd.ExecuteNonQuery()
                    Next
                    TempCon.Close()
                    MsgBox("保存成功。", MsgBoxStyle.Information, "欠款初始化")
                Catch ex As Exception
                    If TempCon.State = ConnectionState.Open Then TempCon.Close()
                    MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "欠款初始化")
                Finally
                    If TempCon.State = ConnectionState.Open Then TempCon.Close()
                    TempCon.Dispose()
                End Try
            Case "引出"
                Dim saveFile As New SaveFileDialog
                saveFile.OverwritePrompt = True
                saveFile.Filter = "EXCEL文件(*.xls)|*.xls"
                If saveFile.ShowDialog() = DialogResult.OK Then
                    Dim wjname As String = saveFile.FileName
                    If wjname = "" Then GoTo exitsub
                    ' The dialog has already asked to overwrite, so the old file is removed before
                    ' the export.
                    If System.IO.File.Exists(wjname) = True Then System.IO.File.Delete(wjname)
                    Application.DoEvents()
                    ' Exports the header and row-number cells along with the data, but only
                    ' visible rows and columns.
                    Me.c1fgcust.SaveExcel(wjname, "sheet1", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells Or C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                    Module1.PrintProcess2(wjname, c1fgcust)
                End If

            Case "关闭"
                Me.Close()
        End Select
exitsub:
    End Sub
End Class
