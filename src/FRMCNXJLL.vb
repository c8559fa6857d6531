' Lists the rows of the XJLLKM table in the c1fgcust grid and lets the user add, edit and delete
' them from a toolbar, or edit one by double-clicking. On load it reads a digit setting from the
' sysparam row named XJLL into KMJB1 to KMJB3. These widths later decide how many leading
' characters of an Fcode form its parent code when a row is deleted. Add and edit open FRMADDxjll
' modally and then reload the grid through initdata. Deletes change the table directly and remove
' the grid row. Every handler reads the level from grid column 3, fmc from column 4 and the FID
' from the last column.
Imports System.data
Imports System.Data.OleDb
Public Class FRMCNXJLL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prefix widths for code levels 1 to 3. They stay 2 when the XJLL parameter is missing, not
    ''' numeric or not above 10.
    ''' </summary>
    Dim KMJB1 As Short = 2, KMJB2 As Short = 2, KMJB3 As Short = 2
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        initdata("")
    End Sub

    Private Sub FRMCUST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        c1fgcust.Rows(0).HeightDisplay = 30
        initdata2("")
    End Sub
    ''' <summary>
    ''' Runs once from Load. It reads the level widths and then fills the grid, so later refreshes
    ''' through initdata keep the widths read here.
    ''' </summary>
    Private Sub initdata2(ByVal strwhere As String)
        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        ' Cuts the grid down to its header row first, so a failed query leaves an empty list
        ' rather than stale rows.
        c1fgcust.Rows.Count = 1
        cm.Connection = cn
        Dim da As New OleDbDataAdapter
        Dim dt As New DataTable
        Try
            cn.Open()

            cm.CommandText = "select  fname,fvalue,FDescription from sysparam where fname='XJLL'"
            Dim dr As OleDbDataReader = cm.ExecuteReader
            If dr.Read = True Then
                ' The widths come from FDescription, the third selected column, not from fvalue.
                Dim strValue As String = CStr(dr.Item(2))
                If IsNumeric(strValue) Then
                    ' For example, "423" gives KMJB1 = 423 \ 100 = 4, a remainder of 23, then
                    ' KMJB2 = 23 \ 10 = 2 and KMJB3 = 23 Mod 10 = 3.
                    If CInt(strValue) > 10 Then
                        Dim itmp As Short = CShort(strValue)
                        KMJB1 = itmp \ 100
                        itmp = itmp - KMJB1 * 100
                        KMJB2 = itmp \ 10
                        KMJB3 = itmp Mod 10
                    End If
                End If
            End If
            dr.Close()
            cm.CommandText = "select XJLLKM.Fcode,  XJLLKM.Fname,flevel,fmc ,XJLLKM.FID FROM XJLLKM order by   fid"
            ' Every call shown passes an empty string, so the ordered query runs unchanged.
            If strwhere <> "" Then cm.CommandText += " and " & strwhere
            da.SelectCommand = cm
            da.Fill(dt)
            ' Grid row 0 is the header, so data row i of the table lands in grid row i + 1.
            c1fgcust.Rows.Count = 1 + dt.Rows.Count
            cn.Close()
            ' Grid column j takes query field j - 1. That puts Fcode in column 1, Fname in 2,
            ' flevel in 3, fmc in 4 and FID in 5, and column 0 gets a 1-based row number.
            For i As Short = 0 To dt.Rows.Count - 1
                For j As Short = 1 To c1fgcust.Cols.Count - 1
                    c1fgcust.SetData(i + 1, j, dt.Rows(i).Item(j - 1), False)
                Next
                c1fgcust.Item(i + 1, 0) = i + 1
            Next
        Catch ex As Exception
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox(ex.Message, , "提示")
        Finally
            ' Runs after the Catch as well, so the connection is closed and disposed on every
            ' path.
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Does the same grid load as initdata2 without rereading the level widths. It is used after
    ''' each add or edit.
    ''' </summary>
    Private Sub initdata(ByVal strwhere As String)
        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        c1fgcust.Rows.Count = 1
        cm.Connection = cn
        Dim da As New OleDbDataAdapter
        Dim dt As New DataTable
        Try
            cn.Open()
            cm.CommandText = "select XJLLKM.Fcode,  XJLLKM.Fname,flevel,fmc ,XJLLKM.FID FROM XJLLKM order by   fid"
            If strwhere <> "" Then cm.CommandText += " and " & strwhere
            da.SelectCommand = cm
            da.Fill(dt)
            c1fgcust.Rows.Count = 1 + dt.Rows.Count
            cn.Close()
            For i As Short = 0 To dt.Rows.Count - 1
                For j As Short = 1 To c1fgcust.Cols.Count - 1
                    c1fgcust.SetData(i + 1, j, dt.Rows(i).Item(j - 1), False)
                Next
                c1fgcust.Item(i + 1, 0) = i + 1
            Next
        Catch ex As Exception
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox(ex.Message, , "提示")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case e.Button.Tag
            Case "添加"
                ' A 0 argument opens the dialog for a new row, while edit passes the selected FID.
                ' Since ShowDialog blocks, the reload runs only after the dialog closes.
                Dim frm As New FRMADDxjll(0)
                frm.ShowDialog()
                initdata("")
            Case "修改"
                ' The row check skips the header, and IsNumeric skips rows whose last column holds
                ' no FID.
                If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    Dim frm As New FRMADDxjll(CInt(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)))
                    frm.ShowDialog()
                    initdata("")
                End If
            Case "删除"
                If c1fgcust.Row >= 1 AndAlso IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    ' Only rows with fmc equal to 1 can be deleted, and any other value stops here
                    ' with a message.
                    If c1fgcust.Item(c1fgcust.Row, 4) <> 1 Then
                        MsgBox("此科目不是明细科目，不能删除。", , "提示")
                        Return
                    End If
                    Dim cn As New OleDbConnection(strsysdata)
                    Dim cmd As New OleDbCommand
                    Dim strtmp As String = CStr(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1))
                    cmd.Connection = cn
                    Try
                        If MsgBox("确认要删除科目 " & c1fgcust.Item(c1fgcust.Row, 1) & "吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                            cn.Open()
                            ' Branches on flevel. A level 0 row is deleted alone, levels 1 and 2
                            ' may also update their parent, and any other level is confirmed but
                            ' nothing is deleted.
                            If c1fgcust.Item(c1fgcust.Row, 3) = 0 Then
                                cmd.CommandText = "delete from XJLLKM where fid =?"
                                cmd.Parameters.AddWithValue("@fid", CInt(strtmp))
                                cmd.ExecuteNonQuery()
                                cn.Close()
                                MsgBox(c1fgcust.Item(c1fgcust.Row, 1) & " 已被删除。", MsgBoxStyle.Information, "提示")
                                c1fgcust.Rows.Remove(c1fgcust.Row)
                            ElseIf c1fgcust.Item(c1fgcust.Row, 3) = 1 Then
                                Dim strtmp1 As String = CStr(c1fgcust.Item(c1fgcust.Row, 1))
                                ' The parent code is the first KMJB1 characters. A code shorter
                                ' than that throws, which the outer Catch reports.
                                strtmp1 = strtmp1.Substring(0, KMJB1)
                                Dim ii As Short
                                ' Counts every code starting with the parent prefix, including the
                                ' parent itself and the row about to be deleted. The count runs
                                ' before the transaction starts.
                                cmd.CommandText = "select count(fid) from  XJLLKM where fcode like ?"
                                cmd.Parameters.AddWithValue("@fcode", strtmp1 & "%")
                                Dim dr As OleDbDataReader = cmd.ExecuteReader
                                If dr.Read Then ii = CShort(dr.Item(0))
                                dr.Close()
                                Dim ts As OleDbTransaction
                                ts = cn.BeginTransaction
                                Try
                                    cmd.Transaction = ts
                                    ' OleDb parameters are positional, so the @fcode parameter
                                    ' must be cleared before the delete binds its single "?" to
                                    ' the FID.
                                    cmd.Parameters.Clear()
                                    cmd.CommandText = "delete from XJLLKM where fid =?"
                                    cmd.Parameters.AddWithValue("@fid", CInt(strtmp))
                                    cmd.ExecuteNonQuery()

                                    ' With KMJB1 = 2, deleting "0101" when only "01" and "0101"
                                    ' exist gives a count of 2, so parent "01" gets fmc = 1. If
                                    ' "0102" also exists, the count is 3 and the parent is left as
                                    ' it is.
                                    If ii < 3 Then
                                        cmd.Parameters.Clear()
                                        cmd.CommandText = "update XJLLKM set fmc =1 where fcode =?"
                                        cmd.Parameters.AddWithValue("@fcode", strtmp1)
                                        cmd.ExecuteNonQuery()
                                    End If
                                    ' The delete and the parent update commit together, and the
                                    ' Catch below rolls both back.
                                    ts.Commit()
                                    cn.Close()
                                    MsgBox(c1fgcust.Item(c1fgcust.Row, 1) & " 已被删除。", MsgBoxStyle.Information, "提示")
                                    c1fgcust.Rows.Remove(c1fgcust.Row)
                                Catch ex As Exception
                                    ts.Rollback()
                                    cn.Close()
                                    MsgBox(ex.Message)
                                End Try
                            ElseIf c1fgcust.Item(c1fgcust.Row, 3) = 2 Then
                                Dim strtmp1 As String = CStr(c1fgcust.Item(c1fgcust.Row, 1))
                                ' For level 2, the parent prefix covers the first two level
                                ' widths. For example, with widths 2 and 2, "010101" has parent
                                ' "0101".
                                strtmp1 = strtmp1.Substring(0, KMJB1 + KMJB2)
                                Dim ii As Short
                                cmd.CommandText = "select count(fid) from  XJLLKM where fcode like ?"
                                cmd.Parameters.AddWithValue("@fcode", strtmp1 & "%")
                                Dim dr As OleDbDataReader = cmd.ExecuteReader
                                If dr.Read Then ii = CShort(dr.Item(0))
                                dr.Close()
                                Dim ts As OleDbTransaction
                                ts = cn.BeginTransaction
                                Try
                                    cmd.Transaction = ts
                                    cmd.Parameters.Clear()
                                    cmd.CommandText = "delete from XJLLKM where fid =?"
                                    cmd.Parameters.AddWithValue("@fid", CInt(strtmp))
                                    cmd.ExecuteNonQuery()

                                    ' As in the level 1 case, a count below 3 means the deleted
                                    ' row was the parent's only child.
                                    If ii < 3 Then
                                        cmd.Parameters.Clear()
                                        cmd.CommandText = "update XJLLKM set fmc =1 where fcode =?"
                                        cmd.Parameters.AddWithValue("@fcode", strtmp1)
                                        cmd.ExecuteNonQuery()
                                    End If
                                    ts.Commit()
                                    cn.Close()
                                    MsgBox(c1fgcust.Item(c1fgcust.Row, 1) & " 已被删除。", MsgBoxStyle.Information, "提示")
                                    c1fgcust.Rows.Remove(c1fgcust.Row)
                                Catch ex As Exception
                                    ts.Rollback()
                                    cn.Close()
                                    MsgBox(ex.Message)
                                End Try
                            End If
                        End If
                    Catch ex As Exception
                        If cn.State = ConnectionState.Open Then cn.Close()
                        MsgBox(ex.Message, , "提示")
                    Finally
                        If cn.State = ConnectionState.Open Then cn.Close()
                        cn.Dispose()
                    End Try
                End If
            Case "关闭"
                Me.Close()
        End Select
    End Sub

    Private Sub c1fgcust_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.Click

    End Sub

    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        ' Opens the same edit dialog as the toolbar's edit button, under the same row and FID
        ' checks.
        If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
            Dim frm As New FRMADDxjll(CInt(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)))
            frm.ShowDialog()
            initdata("")
        End If
    End Sub

End Class
