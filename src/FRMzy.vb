' Shows the not-deleted records of XIN_USER in the C1FlexGrid c1fgcust, filters them by the text
' in txtcode against the fields picked by checkboxes, opens FRMADDzy to add or edit, soft-deletes
' records and exports the grid to an .xls file. Every reload goes through initdata: on form load,
' on text change, from Button1, and after the add/edit dialog closes. The grid layout is fixed by
' position: column 0 holds a row number, and columns 1 onward take the query's fields in select
' order. The last column holds fid, which the edit, delete and double-click handlers read as the
' record key.
Imports System.Data.OleDb
Public Class FRMzy

    ''' <summary>
    ''' Every column except 0 gets left-aligned data and centered headers, and the first two columns
    ''' stay in view while scrolling; the grid then loads unfiltered.
    ''' </summary>
    Private Sub FRMCUST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim xi As Short
        For xi = 1 To c1fgcust.Cols.Count - 1
            c1fgcust.Cols(xi).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
            c1fgcust.Cols(xi).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Next
        c1fgcust.Rows(0).HeightDisplay = 30
        c1fgcust.Cols.Frozen = 2
        initdata("")
    End Sub
    ''' <summary>
    ''' strwhere is appended after "and" as it stands, so callers must pass a complete condition
    ''' with quotes already escaped; an empty string loads every record whose fdeleted is 0.
    ''' </summary>
    Private Sub initdata(ByVal strwhere As String)
        Dim concust As New OleDbConnection(strsysdata)
        Dim cmdcust As New OleDbCommand
        ' The grid is cut back to its header row before the query runs, so a failed query leaves
        ' it empty rather than showing stale rows.
        c1fgcust.Rows.Count = 1
        cmdcust.Connection = concust
        Dim adpparent As New OleDbDataAdapter
        Dim dtbparent As New DataTable
        Try
            concust.Open()

            ' Grid column j is filled from field j-1, so fid, the fourteenth field, lands in
            ' column 14. The handlers that treat the last column as the key depend on this order.
            cmdcust.CommandText = "select   FBH, FMC, FXB, FCSRQ, FSFZH, FDH, FYB, FDZ, fgyrq, FBMMC, FZW, fnote, FZT,fid FROM XIN_USER where fdeleted =0"
            Dim i, j As Short
            If strwhere <> "" Then
                cmdcust.CommandText = cmdcust.CommandText & " and " & strwhere
            End If
            adpparent.SelectCommand = cmdcust
            adpparent.Fill(dtbparent)
            ' Rows are the header plus one per record; for example, 20 records give 21 rows.
            c1fgcust.Rows.Count = 1 + dtbparent.Rows.Count
            concust.Close()
            For i = 0 To dtbparent.Rows.Count - 1
                For j = 1 To c1fgcust.Cols.Count - 1
                    c1fgcust.SetData(i + 1, j, dtbparent.Rows(i).Item(j - 1), False)
                Next
                ' Column 0 shows a 1-based sequence number, not a database value.
                c1fgcust.Item(i + 1, 0) = i + 1
            Next

        Catch exp As Exception
            If concust.State = ConnectionState.Open Then
                concust.Close()
            End If
            MsgBox("程序运行出错。" & exp.Message, MsgBoxStyle.Information, "职员管理")
        Finally
            If concust.State = ConnectionState.Open Then concust.Close()
            concust.Dispose()
        End Try
    End Sub

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Dim FRMADD As New FRMADDzy(0)
        FRMADD.ShowDialog()
        ' Calling the filter handler reloads the grid with the current search text, so a new
        ' record shows only if it matches.
        txtcode_TextChanged(Nothing, Nothing)
    End Sub

    Private Sub btnmod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmod.Click
        If c1fgcust.Row >= 1 Then
            ' A non-numeric last cell means no usable fid, so nothing is opened.
            If IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) = False Then
                Exit Sub
            End If
            Dim istr As Integer = c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)
            Dim FRMADD As New FRMADDzy(istr)
            FRMADD.ShowDialog()
            txtcode_TextChanged(Nothing, Nothing)
        End If
    End Sub

    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) = False Then
                Exit Sub
            End If
            ' Column 2 holds FMC, the second selected field, which is shown as the name in the
            ' prompt.
            If MsgBox("确认要删除职员 " & c1fgcust.Item(c1fgcust.Row, 2) & "  吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "职员管理") = MsgBoxResult.No Then Exit Sub
            Dim covwarehouse As New OleDbConnection(strsysdata)
            Dim cmdwarehouse As New OleDbCommand
            Dim iwarehouse As String
            iwarehouse = c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)
            cmdwarehouse.Connection = covwarehouse
            Try
                covwarehouse.Open()
                ' This is a soft delete: the row stays in the table but drops out of initdata's
                ' fdeleted = 0 filter.
                cmdwarehouse.CommandText = "update XIN_USER set  fdeleted =-1 where fid =" & iwarehouse
                cmdwarehouse.ExecuteNonQuery()
                covwarehouse.Close()
                MsgBox("职员 " & c1fgcust.Item(c1fgcust.Row, 2) & " 已被删除。", MsgBoxStyle.Information, "职员管理")
                ' The grid row is removed in place without a reload, so the numbers in column 0
                ' below it keep their old values until the next load.
                c1fgcust.Rows.Remove(c1fgcust.Row)
            Catch exp As Exception
                If covwarehouse.State = ConnectionState.Open Then
                    covwarehouse.Close()
                End If
                MsgBox("程序运行出错。" & exp.Message, MsgBoxStyle.Information, "职员管理")
            Finally
                If covwarehouse.State = ConnectionState.Open Then covwarehouse.Close()
                covwarehouse.Dispose()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Each checked box adds a LIKE test, and the tests are joined with OR. Quotes are doubled, so
    ''' "o'k" with chkbh and chkname checked gives ( fbh like '%o''k%'  or fmc like '%o''k%' ).
    ''' Other handlers call this with Nothing arguments just to refresh the grid.
    ''' </summary>
    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged
        If txtcode.Text = "" Then
            initdata("")
            Exit Sub
        Else
            Dim strwhere As String = ""
            Dim strkey As String = Replace(txtcode.Text, "'", "''")
            If chkbh.Checked = True Then
                strwhere = " fbh like '%" & strkey & "%' "
            End If
            If chkname.Checked = True Then
                If strwhere = "" Then
                    strwhere = "  fmc like '%" & strkey & "%' "
                Else
                    strwhere = strwhere & " or fmc like '%" & strkey & "%' "
                End If
            End If
            If chklb.Checked = True Then
                If strwhere = "" Then
                    strwhere = "  fdz like '%" & strkey & "%' "
                Else
                    strwhere = strwhere & " or fdz like '%" & strkey & "%' "
                End If
            End If
            If chkgg.Checked = True Then
                If strwhere = "" Then
                    strwhere = "  Fdh like '%" & strkey & "%' "
                Else
                    strwhere = strwhere & " or Fdh like '%" & strkey & "%' "
                End If
            End If
            ' With no box checked, nothing is reloaded and the grid keeps its previous rows.
            If strwhere <> "" Then
                strwhere = "(" & strwhere & ")"
                initdata(strwhere)
            End If
        End If
    End Sub

    Private Sub btndc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndc.Click
        Dim objHmddsh As New Windows.Forms.SaveFileDialog
        objHmddsh.OverwritePrompt = True
        objHmddsh.Filter = "EXCEL文件(*.xls)|*.xls"

        Dim fileName As String
        If objHmddsh.ShowDialog = Windows.Forms.DialogResult.OK Then

            fileName = objHmddsh.FileName
            If fileName <> "" Then
                ' The existing file is deleted because the dialog's overwrite prompt has already
                ' been confirmed.
                If System.IO.File.Exists(fileName) Then
                    System.IO.File.Delete(fileName)
                End If
                Application.DoEvents()
                ' The export includes the fixed header row and number column, but only visible
                ' rows and columns.
                c1fgcust.SaveExcel(fileName, "sheet1", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells Or C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                PrintProcess2(fileName, c1fgcust)
            End If
        End If
    End Sub

    Private Sub btnyr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim FRMyrrdw As New FRMYRWLDW
        FRMyrrdw.ShowDialog()
    End Sub

    ''' <summary>
    ''' This reloads every record and ignores the current search text.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        initdata("")
    End Sub

    Private Sub c1fgcust_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        ' This repeats btnmod's logic, so a double-click behaves like the edit button.
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) = False Then
                Exit Sub
            End If
            Dim istr As Integer = c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)
            Dim FRMADD As New FRMADDzy(istr)
            FRMADD.ShowDialog()
            txtcode_TextChanged(Nothing, Nothing)
        End If
    End Sub
End Class
