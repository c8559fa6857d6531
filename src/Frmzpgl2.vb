' Shows the cheques of one account book in the c1fgcust grid and lets the user add, edit, delete,
' issue, write off, void, restore, export and print them. Timer1 calls initdata, which fills
' combolx with book names and selects the first one. That selection fires
' combolx_SelectedIndexChanged, which calls initdata2 to look up the book's fid into intzh and
' reload the grid with a total row at the bottom. Each row action reads the cheque fid from hidden
' grid column 16, the void flag from column 8 and the status text from column 7. After changing
' data, each action reloads the grid through initdata2.
Imports System.data.oledb

Public Class Frmzpgl2
    Dim datebegin As Date, dateend As Date
    ''' <summary>
    ''' Fid of the book selected in combolx. initdata2 sets it and then uses it as the fzh filter on
    ''' Cheque; if no book matches the name, it keeps its previous value.
    ''' </summary>
    Dim intzh As Integer
    Private Sub Frmzpgl2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = strsyssoftname & "出纳通- [支票管理]"
        ' Column 3 holds the amount (fje); for example, 12345.6 shows as 12,345.60.
        c1fgcust.Cols(3).Format = "###,##0.00"
    End Sub
    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        ' Double-click behaves like the edit button; the Nothing arguments are harmless because
        ' ToolStripButton2_Click never reads sender or e.
        Call ToolStripButton2_Click(Nothing, Nothing)
    End Sub
    Private Sub combolx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combolx.SelectedIndexChanged
        ' All row-action buttons are disabled first, so they stay off unless a book is actually
        ' selected; ToolStripButton9 and ToolStripButton10 are not touched here.
        ToolStripButton1.Enabled = False
        ToolStripButton2.Enabled = False
        ToolStripButton3.Enabled = False
        ToolStripButton4.Enabled = False
        ToolStripButton5.Enabled = False
        ToolStripButton7.Enabled = False
        ToolStripButton8.Enabled = False
        ToolStripButton11.Enabled = False
        ToolStripButton12.Enabled = False
        c1fgcust.Rows.Count = 1 '因为初始化数据时 c1fgcust 已经有两行 所以现在要重置下 不然下面的引用出错
        If combolx.SelectedIndex >= 0 Then
            Call initdata2()
            ToolStripButton1.Enabled = True
            ToolStripButton2.Enabled = True
            ToolStripButton3.Enabled = True
            ToolStripButton4.Enabled = True
            ToolStripButton5.Enabled = True
            ToolStripButton7.Enabled = True
            ToolStripButton8.Enabled = True
            ToolStripButton11.Enabled = True
            ToolStripButton12.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Sets up the grid: a double-height header row, black borders and four named row styles that
    ''' initdata2 applies: date1 white (unused), date2 pink with blue text (issued), date3 gray
    ''' (written off) and date4 red text (void).
    ''' </summary>
    Private Sub FrmYHZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With c1fgcust
            .Rows(0).HeightDisplay = .Rows(0).HeightDisplay * 2
            .Styles.Normal.Border.Color = Color.Black

            Dim cells As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("date1")
            cells.BackColor = System.Drawing.Color.White
            cells.Border.Color = System.Drawing.Color.Black

            Dim celss As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("date2")
            celss.BackColor = System.Drawing.Color.FromArgb(255, 230, 230)
            celss.ForeColor = Color.Blue
            celss.Border.Color = System.Drawing.Color.Black

            Dim cellx As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("date3")
            cellx.Border.Color = System.Drawing.Color.Black
            cellx.BackColor = Color.Gainsboro

            Dim celly As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("date4")
            celly.ForeColor = Color.Red

        End With

        ' Seventeen columns: 0 is the row number, 1–15 are cheque fields, and 16 is the hidden
        ' cheque fid that every row action reads.
        c1fgcust.Cols.Count = 17
        c1fgcust.Cols(16).Visible = False
        ' Loads saved column widths for layout 9, the same layout number passed to the print, grid
        ' and savemrdykd calls below. The loop indexes dt.Rows by column number, so when any rows
        ' exist it expects one row per grid column, in frow order.
        Dim adpt0 As New OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid =9 order by frow", strsysdata)
        Dim dt As New DataTable
        adpt0.Fill(dt)
        If dt.Rows.Count > 0 Then
            For ii As Integer = 0 To c1fgcust.Cols.Count - 1
                c1fgcust.Cols(ii).WidthDisplay = dt.Rows(ii).Item("fwidth")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds the names of books with booktype 1 and UsedFlag -1 (Access true) to combolx without
    ''' clearing it first, so it is meant to run once, from Timer1.
    ''' </summary>
    Private Sub initdata()
        '初始化 combolx
        Dim cn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = cn
        Try
            cn.Open()
            cmd.CommandText = "select bookname from accountbookinfo where booktype =1 and UsedFlag = -1 order by bookname"
            Dim dr As OleDbDataReader

            dr = cmd.ExecuteReader()
            Do While dr.Read = True
                combolx.Items.Add(dr(0))
            Loop
            dr.Close()
            cn.Close()
        Catch ex As Exception
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            ' On error the combo may be left partly filled; the Finally block still closes and
            ' disposes the connection.
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "支票管理")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cn.Dispose()
        End Try

        ' Setting SelectedIndex raises SelectedIndexChanged, which loads the grid; with no books,
        ' nothing is selected and the grid stays empty.
        If combolx.Items.Count > 0 Then
            combolx.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Runs two queries on one command and connection. The first is a parameterized lookup of the
    ''' book fid by name, using OLE DB's positional ? placeholder. The second loads that book's
    ''' cheques ordered by fid, with intzh joined into the SQL as an integer.
    ''' </summary>
    Private Sub initdata2()
        '初始化 c1fgcust
        Dim cn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = cn
        Try
            cn.Open()
            cmd.CommandText = "select fid from accountbookinfo where bookname =?"
            cmd.Parameters.AddWithValue("?", combolx.Text)
            Dim dr As OleDbDataReader, ii As Integer

            dr = cmd.ExecuteReader()
            If dr.Read = True Then
                intzh = dr(0)
            End If
            dr.Close()
            ' The command is reused for the cheque query, which has no placeholders, so the name
            ' parameter must be removed first.
            cmd.Parameters.Clear()


            Dim dt0 As New DataTable
            Dim adpt0 As New OleDbDataAdapter
            cmd.CommandText = "SELECT Cheque.FID, " & _
                "Cheque.FName, " & _
                "Cheque.FNUM, " & _
                 "Cheque.F1, " & _
                "Cheque.Fje, " & _
                "Cheque.Fyt, " & _
                "Cheque.FUseDate, " & _
                "Cheque.FhxDate, " & _
                "Cheque.FZT, " & _
                "Cheque.FUseMan, " & _
                "Cheque.FSPMan,  " & _
                "Cheque.FHXMan, " & _
                "Cheque.FXE, " & _
                "Cheque.F2, " & _
                "Cheque.FZH, " & _
                "Cheque.Fnote, " & _
                "Cheque.FRemindDate, " & _
                "Cheque.FZF " & _
                " FROM Cheque " & _
                " where  fzh =" & intzh & _
                " order by fid "

            ' The connection is already open, so Fill uses it as it is; the Finally block closes
            ' it.
            adpt0.SelectCommand = cmd
            adpt0.Fill(dt0)


            ' Example: with 3 cheques, Rows.Count becomes 5. Row 0 is the header, rows 1–3 hold
            ' the cheques and row 4 is the total.
            c1fgcust.Rows.Count = dt0.Rows.Count + 2 '开始一行为空行，避免设置网格样式时出任何差错，影响数据，最后一行为合计行

            Dim dv0 As DataView
            dv0 = dt0.DefaultView

            ' mje adds up only non-null amounts; a null fje shows as 0 in the grid and adds
            ' nothing to the total.
            Dim mje As Double
            mje = 0
            Dim ix As Integer
            ix = 1
            Dim i As Integer
            ' ix is the grid row for dt0 row i, always i + 1, because row 0 is the header.
            For i = 0 To dt0.Rows.Count - 1
                c1fgcust.SetData(ix, 1, dt0.Rows(i).Item("fnum"))
                If Not IsDBNull(dt0.Rows(i).Item("f1")) Then
                    c1fgcust.SetData(ix, 2, dt0.Rows(i).Item("f1"))
                Else
                    c1fgcust.SetData(ix, 2, "")
                End If
                If Not IsDBNull(dt0.Rows(i).Item("fje")) Then
                    c1fgcust.SetData(ix, 3, dt0.Rows(i).Item("fje"))
                    mje = mje + dt0.Rows(i)("fje")
                Else
                    c1fgcust.SetData(ix, 3, 0)
                End If

                If Not IsDBNull(dt0.Rows(i).Item("fyt")) Then
                    c1fgcust.SetData(ix, 4, dt0.Rows(i).Item("fyt"))
                Else
                    c1fgcust.SetData(ix, 4, "")
                End If
                If Not IsDBNull(dt0.Rows(i).Item("FUseDate")) Then
                    c1fgcust.SetData(ix, 5, dt0.Rows(i).Item("FUseDate"))
                Else
                    c1fgcust.SetData(ix, 5, "")
                End If

                If Not IsDBNull(dt0.Rows(i).Item("FhxDate")) Then
                    c1fgcust.SetData(ix, 6, dt0.Rows(i).Item("FhxDate"))
                Else
                    c1fgcust.SetData(ix, 6, "")
                End If

                If Not IsDBNull(dt0.Rows(i).Item("Fzt")) Then
                    c1fgcust.SetData(ix, 7, dt0.Rows(i).Item("Fzt"))
                Else
                    c1fgcust.SetData(ix, 7, "")
                End If
                If dt0.Rows(i)("Fzf") = 0 Then
                    c1fgcust.SetData(ix, 8, 0)
                Else
                    c1fgcust.SetData(ix, 8, 1)
                End If

                If Not IsDBNull(dt0.Rows(i).Item("FUseMan")) Then
                    c1fgcust.SetData(ix, 9, dt0.Rows(i).Item("FUseMan"))
                Else
                    c1fgcust.SetData(ix, 9, "")
                End If
                ' Grid column 10 gets FhxMan and column 11 gets FspMan, the reverse of their order
                ' in the SELECT. Fields are fetched by name, so the query order does not matter.
                If Not IsDBNull(dt0.Rows(i).Item("FhxMan")) Then
                    c1fgcust.SetData(ix, 10, dt0.Rows(i).Item("FhxMan"))
                Else
                    c1fgcust.SetData(ix, 10, "")
                End If
                If Not IsDBNull(dt0.Rows(i).Item("FspMan")) Then
                    c1fgcust.SetData(ix, 11, dt0.Rows(i).Item("fsPMan"))
                Else
                    c1fgcust.SetData(ix, 11, "")
                End If
                If Not IsDBNull(dt0.Rows(i).Item("Fxe")) Then
                    c1fgcust.SetData(ix, 12, dt0.Rows(i).Item("fxe"))
                Else
                    c1fgcust.SetData(ix, 12, "")
                End If
                If Not IsDBNull(dt0.Rows(i).Item("F2")) Then
                    c1fgcust.SetData(ix, 13, dt0.Rows(i).Item("f2"))
                Else
                    c1fgcust.SetData(ix, 13, "")
                End If
                If Not IsDBNull(dt0.Rows(i).Item("Fnote")) Then
                    c1fgcust.SetData(ix, 14, dt0.Rows(i).Item("fnote"))
                Else
                    c1fgcust.SetData(ix, 14, "")
                End If
                If Not IsDBNull(dt0.Rows(i).Item("FRemindDate")) Then
                    c1fgcust.SetData(ix, 15, dt0.Rows(i).Item("FRemindDate"))
                Else
                    c1fgcust.SetData(ix, 15, "")
                End If

                c1fgcust.SetData(ix, 16, dt0.Rows(i).Item("Fid"))
                ' A void row is shown red whatever its status. Otherwise the status text picks the
                ' style: 未用 (unused), 领用 (issued) or 核销 (written off); any other text keeps the
                ' default style.
                If c1fgcust(ix, 8) Then
                    c1fgcust.Rows(ix).Style = c1fgcust.Styles("date4") '作废
                Else
                    Select Case c1fgcust(ix, 7)
                        Case "未用"
                            c1fgcust.Rows(ix).Style = c1fgcust.Styles("date1")
                        Case "领用"
                            c1fgcust.Rows(ix).Style = c1fgcust.Styles("date2")
                        Case "核销"
                            c1fgcust.Rows(ix).Style = c1fgcust.Styles("date3")
                    End Select

                End If

                ix = ix + 1
            Next

            ' The last row is the total row, with the amount sum in column 3. Columns 4–16 are
            ' cleared, so column 16 is not numeric there, and the IsNumeric checks in the row
            ' actions skip this row.
            ix = c1fgcust.Rows.Count - 1
            c1fgcust.Rows(ix).Style = c1fgcust.Styles("date1")
            c1fgcust(ix, 1) = "合计"
            c1fgcust(ix, 2) = ""
            c1fgcust(ix, 3) = mje
            For i = 4 To 16
                c1fgcust.SetData(ix, i, "")
            Next
            ' Numbers every row after the header, the total row included; with 3 cheques, column 0
            ' shows 1, 2, 3 and 4.
            For i = 1 To c1fgcust.Rows.Count - 1
                c1fgcust(i, 0) = i
            Next

        Catch ex As Exception
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "支票管理")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cn.Dispose()
        End Try
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes it fire only once, so initdata, which appends to combolx
        ' without clearing it, runs only once.
        Timer1.Enabled = False
        Call initdata()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Opens the new-cheque dialog and reloads the grid only when it returns OK.
        Dim frm As New FRMzpgm()
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call initdata2()
        End If

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Row ≥ 1 excludes the header, and the numeric fid check excludes the total row. The grid
        ' is reloaded whatever the dialog returns, and the previous row index is selected again,
        ' because initdata2 rebuilds every row.
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust(c1fgcust.Row, 16)) Then
                Dim frm As New FRMzpxg(CInt(c1fgcust(c1fgcust.Row, 16)))
                frm.ShowDialog()
                Dim JJ As Integer = c1fgcust.Row
                Call initdata2()
                c1fgcust.Row = JJ
            End If
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust(c1fgcust.Row, 16)) Then
                ' The prompt names the cheque number in column 1.
                If MsgBox("确定要删除号码为 " & c1fgcust(c1fgcust.Row, 1) & " " + "的支票吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    Dim cn As New OleDbConnection(strsysdata)
                    Dim cmd As New OleDbCommand
                    cmd.Connection = cn
                    Try
                        cn.Open()
                        ' The fid joined into the SQL comes from column 16 and has already passed
                        ' the IsNumeric check above.
                        cmd.CommandText = "delete from Cheque where fid =" & c1fgcust(c1fgcust.Row, 16)
                        cmd.ExecuteNonQuery()
                        cn.Close()
                        Dim JJ As Integer = c1fgcust.Row
                        Call initdata2()
                        ' After the reload, the row above the deleted one is selected; for
                        ' example, deleting grid row 3 selects row 2.
                        JJ = JJ - 1
                        c1fgcust.Row = JJ
                    Catch ex As Exception
                        If cn.State = ConnectionState.Open Then
                            cn.Close()
                        End If
                        MsgBox(ex.Message)
                    Finally
                        If cn.State = ConnectionState.Open Then
                            cn.Close()
                        End If
                        cn.Dispose()
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Issues a cheque: the row must not be void and must have status 未用. FRMzply gets a single
    ''' string of the book name and cheque fid joined by a comma, and the grid reloads only on OK.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust(c1fgcust.Row, 16)) Then
                If c1fgcust(c1fgcust.Row, 8) Then
                    MsgBox("此票据已经作废，请选择未作废的票据。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
                If c1fgcust(c1fgcust.Row, 7) <> "未用" Then
                    MsgBox("请选择未用状态的票据。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
                Dim frm As New FRMzply(combolx.Text & "," & c1fgcust(c1fgcust.Row, 16))
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Call initdata2()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a cheque off: the row must not be void and must have status 领用. FRMzphx gets the same
    ''' book-name-and-fid string, and the grid reloads only on OK.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust(c1fgcust.Row, 16)) Then
                If c1fgcust(c1fgcust.Row, 8) Then
                    MsgBox("此票据已经作废，请选择未作废的票据。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
                If c1fgcust(c1fgcust.Row, 7) <> "领用" Then
                    MsgBox("请选择领用状态的票据。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
                Dim frm As New FRMzphx(combolx.Text & "," & c1fgcust(c1fgcust.Row, 16))
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Call initdata2()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks the cheque void by setting fzf to -1, whatever its status. initdata2 then shows it
    ''' with the red date4 style, and the selected row index is kept.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust(c1fgcust.Row, 16)) Then
                Dim cn As New OleDbConnection(strsysdata)
                Dim cmd As New OleDbCommand
                cmd.Connection = cn
                Try
                    cn.Open()
                    cmd.CommandText = "update  Cheque set fzf =-1 where fid =" & c1fgcust(c1fgcust.Row, 16)
                    cmd.ExecuteNonQuery()
                    cn.Close()
                    Dim JJ As Integer = c1fgcust.Row
                    Call initdata2()
                    c1fgcust.Row = JJ
                Catch ex As Exception
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    MsgBox(ex.Message)
                Finally
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    cn.Dispose()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the void flag by setting fzf to 0, so after the reload the row's style follows its
    ''' status text again.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust(c1fgcust.Row, 16)) Then
                Dim cn As New OleDbConnection(strsysdata)
                Dim cmd As New OleDbCommand
                cmd.Connection = cn
                Try
                    cn.Open()
                    cmd.CommandText = "update  Cheque set fzf =0 where fid =" & c1fgcust(c1fgcust.Row, 16)
                    cmd.ExecuteNonQuery()
                    cn.Close()
                    Dim JJ As Integer = c1fgcust.Row
                    Call initdata2()
                    c1fgcust.Row = JJ
                Catch ex As Exception
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    MsgBox(ex.Message)
                Finally
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    cn.Dispose()
                End Try
            End If
        End If
    End Sub

    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The existing file is deleted before SaveExcel, after OverwritePrompt has already asked the
    ''' user to confirm. VisibleOnly keeps hidden column 16 out of the sheet, and IncludeFixedCells
    ''' keeps the header and the row numbers.
    ''' </summary>
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Dim mSaveFileDialog As New SaveFileDialog
        Dim fileName As String
        mSaveFileDialog.OverwritePrompt = True
        mSaveFileDialog.Filter = "EXCEL文件(*.xls)|*.xls"
        If mSaveFileDialog.ShowDialog = DialogResult.OK Then
            fileName = mSaveFileDialog.FileName
            If fileName <> "" Then
                If System.IO.File.Exists(fileName) Then
                    System.IO.File.Delete(fileName)
                End If
                ' DoEvents lets the form repaint where the dialog was before the export starts.
                System.Windows.Forms.Application.DoEvents()
                c1fgcust.SaveExcel(fileName, "sheet1", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells Or C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                PrintProcess2(fileName, c1fgcust)
            End If

        End If
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        ' Opens the print form with layout 9 and this grid; its title text differs from the one
        ' passed to FRMGRID below.
        Dim FRM As New Frmmainbillprintp(9, c1fgcust, "承兑汇票管理", 0, False, "")
        FRM.ShowDialog()
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        ' Opens FRMGRID with layout 9, this grid and the title 支票管理.
        Dim FRM As New FRMGRID(9, c1fgcust, "支票管理", 0, True, "")
        FRM.ShowDialog()
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        ' Passes layout 9 and the grid to savemrdykd, the same layout number that FrmYHZ_Load
        ' reads column widths for.
        Call savemrdykd(9, c1fgcust)
    End Sub
End Class
