' Shows records from table CDHPGL in the grid c1fgcust, one row per record, plus a total row that
' sums column pmje. On load the form builds the grid styles, reads the flag from checkright(5) and
' the column widths, then sets combolx to index 0. That raises SelectedIndexChanged, which calls
' initdata2 to query and fill the grid. Column 9 of each data row holds the record's fid. Every
' toolbar action that edits a record passes that id to FRMADDcdhp, with an empty or status string,
' and then calls initdata2 again. The constructor argument strsys narrows the query and turns the
' row text red.
Imports System.Data.OleDb
Public Class frmcdhp
    Private datebegin As Date
    Private dateend As Date
    Private intzh As Integer
    ''' <summary>
    ''' Defaults to True and is replaced by checkright(5) in Load. While it is True, RowColChange
    ''' switches off buttons 4, 5, 7 and 8 whatever row is selected.
    ''' </summary>
    Private flagqx As Boolean = True
    ''' <summary>
    ''' Empty means the normal list. Any other value limits initdata2 to rows with ftx = -1 and
    ''' ftxrq on or before today, and makes the "date" and "date2" styles draw red text.
    ''' </summary>
    Dim strsys As String
    Public Sub New(Optional ByVal strpar As String = "")

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' InitializeComponent runs before strsys is set, and Load reads strsys later, so the value
        ' is in place before any styling or query depends on it.
        strsys = strpar
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub
    ''' <summary>
    ''' Opens the selected record for editing only when column 9 holds a nonzero number. The header
    ''' row, the total row (column 9 set to "") and empty cells all fail the IsNumeric test, so
    ''' nothing opens for them.
    ''' </summary>
    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust(c1fgcust.Row, 9)) Then
                If Not c1fgcust(c1fgcust.Row, 9) = 0 Then
                    If c1fgcust(c1fgcust.Row, 9) = 0 Then
                        Dim frm As New FRMADDcdhp(c1fgcust(c1fgcust.Row, 9), "")
                        frm.ShowDialog()
                        Dim intdjh As Integer
                        intdjh = c1fgcust.Row
                        initdata2()
                        c1fgcust.Row = intdjh
                        Exit Sub
                    End If
                    ' After the dialog closes the grid is rebuilt from the database, so edits made
                    ' in FRMADDcdhp appear at once.
                    Dim frm2 As New FRMADDcdhp(c1fgcust(c1fgcust.Row, 9), "")
                    frm2.ShowDialog()
                    initdata2()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Recomputes which of buttons 2, 3, 4 and 7 are on for the new row. All four start off, and
    ''' each branch switches on only the set its state allows. Column 16 chooses between the two
    ''' groups, and column 15 = 0 within each group chooses the first set.
    ''' </summary>
    Private Sub c1fgcust_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs)
        ToolStripButton2.Enabled = False
        ToolStripButton3.Enabled = False
        ToolStripButton4.Enabled = False
        ToolStripButton7.Enabled = False
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust(c1fgcust.Row, 14)) Then
                If Not c1fgcust(c1fgcust.Row, 14) = 0 Then
                    If c1fgcust(c1fgcust.Row, 16) Then
                        If c1fgcust(c1fgcust.Row, 15) = 0 Then
                            ToolStripButton4.Enabled = True
                        Else
                            ToolStripButton7.Enabled = True
                        End If
                    Else
                        ' When both tests fail (column 16 false and column 15 = 0), editing (2),
                        ' deleting (3) and the 转让 action (4) are all offered.
                        If c1fgcust(c1fgcust.Row, 15) = 0 Then
                            ToolStripButton2.Enabled = True
                            ToolStripButton3.Enabled = True
                            ToolStripButton4.Enabled = True
                        Else
                            ToolStripButton7.Enabled = True
                        End If

                    End If
                End If

            End If
        End If
        ' This runs last, so the flag overrides whatever the row checks above switched on.
        If flagqx = True Then
            ToolStripButton4.Enabled = False
            ToolStripButton5.Enabled = False
            ToolStripButton7.Enabled = False
            ToolStripButton8.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Clicks on buttons 1, 5 and 8 are only accepted while a filter entry is selected. They are
    ''' turned off first and back on only after the reload.
    ''' </summary>
    Private Sub combolx_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combolx.SelectedIndexChanged
        ToolStripButton1.Enabled = False
        ToolStripButton5.Enabled = False
        ToolStripButton8.Enabled = False

        ' Cutting the grid to the header row means an empty selection leaves an empty grid, not
        ' stale rows.
        c1fgcust.Rows.Count = 1
        If combolx.SelectedIndex >= 0 Then
            initdata2()
            ToolStripButton1.Enabled = True
            ToolStripButton5.Enabled = True
            ToolStripButton8.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The steps run in a set order. The styles must exist before combolx.SelectedIndex = 0,
    ''' because that assignment fires SelectedIndexChanged and initdata2 applies the "date" and
    ''' "date2" styles to every row. flagqx is also read before that assignment.
    ''' </summary>
    Private Sub FrmYHZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Doubles the header height so longer column titles have room.
        c1fgcust.Rows(0).HeightDisplay = c1fgcust.Rows(0).HeightDisplay * 2
        c1fgcust.Styles.Normal.Border.Color = Color.Black
        Dim cs As C1.Win.C1FlexGrid.CellStyle = c1fgcust.Styles.Add("date")
        cs.BackColor = Color.White
        cs.Border.Color = Color.Black
        If strsys <> "" Then
            cs.ForeColor = Color.Red
        End If

        ' "date2" marks rows whose zt is one of the four status values in initdata2. It gives them
        ' a pink background with blue text, or red text when strsys is set.
        cs = c1fgcust.Styles.Add("date2")
        cs.BackColor = Color.FromArgb(255, 230, 230)
        cs.ForeColor = Color.Blue
        cs.Border.Color = Color.Black
        If strsys <> "" Then
            cs.ForeColor = Color.Red
        End If

        c1fgcust.Styles.Add("date3")
        c1fgcust.Styles("date3").Border.Color = Color.Black
        c1fgcust.Styles.Add("d")
        c1fgcust.Styles("d").ForeColor = Color.Red

        ' checkright(5) must be read before the first reload, so it is fetched before the index is
        ' set.
        flagqx = checkright(5)
        combolx.SelectedIndex = 0
        ' The layout row set with fid = 7 is read in frow order. Rows are matched to grid columns
        ' by position, so the query needs at least as many rows as the grid has columns.
        Dim adp As New System.Data.OleDb.OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = 7 order by frow", strsysdata)
        Dim dt As New DataTable
        adp.Fill(dt)
        If dt.Rows.Count > 0 Then
            For i As Integer = 0 To c1fgcust.Cols.Count - 1
                ' For example, with 10 grid columns, dt.Rows(0) to dt.Rows(9) give the widths of
                ' columns 0 to 9.
                c1fgcust.Cols(i).WidthDisplay = CInt(dt.Rows(i).Item("fwidth"))
            Next
        End If


    End Sub
    ''' <summary>
    ''' Fills combolx with book names from accountbookinfo, for booktype 0 with UsedFlag -1, and
    ''' then selects the first entry, which sets off a reload.
    ''' </summary>
    Private Sub initdata()
        Dim con As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = con
        Try
            con.Open()
            cmd.CommandText = "select bookname from accountbookinfo where booktype =0 and UsedFlag = -1 order by bookname"
            Dim datareader As OleDbDataReader = cmd.ExecuteReader
            While datareader.Read

                combolx.Items.Add(datareader.Item(0))
            End While
            datareader.Close()

            con.Close()
        Catch ex As Exception
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
            ' Errors are reported and do not rethrow, so the combo keeps any names read before the
            ' failure.
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "银行对账单")
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
            con.Dispose()
        End Try
        ' Selecting index 0 only when names were added avoids an out-of-range index on an empty
        ' list.
        If combolx.Items.Count > 0 Then
            combolx.SelectedIndex = 0

        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from CDHPGL in descending fid order, using combolx.Text and strsys to pick
    ''' one of four queries. The connection is closed as soon as the table is filled, and the grid
    ''' is written from the DataTable afterwards.
    ''' </summary>
    Private Sub initdata2()
        Dim con As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = con
        Try
            con.Open()
            Dim dtb5 As New DataTable
            Dim oda As New OleDbDataAdapter
            If strsys = "" Then
                ' The entry "全部" means no status filter. Any other text is matched exactly against
                ' zt.
                If combolx.Text = "全部" Then
                    cmd.CommandText = "SELECT CDHPGL.Fid,CDHPGL.pmje, CDHPGL.hphm, CDHPGL.shoupr, CDHPGL.cprq, CDHPGL.dqrq, CDHPGL.chupr, CDHPGL.Fnote,zt FROM CDHPGL order by fid desc"
                Else
                    cmd.CommandText = "SELECT CDHPGL.Fid,CDHPGL.pmje, CDHPGL.hphm, CDHPGL.shoupr, CDHPGL.cprq, CDHPGL.dqrq, CDHPGL.chupr, CDHPGL.Fnote,zt FROM CDHPGL where zt =? order by fid desc"
                    ' OleDb binds "?" markers by position, not by name, so the order of the Add
                    ' calls must follow the order of the markers.
                    cmd.Parameters.AddWithValue("?", combolx.Text)
                End If
            Else
                If combolx.Text = "全部" Then
                    cmd.CommandText = "SELECT CDHPGL.Fid,CDHPGL.pmje, CDHPGL.hphm, CDHPGL.shoupr, CDHPGL.cprq, CDHPGL.dqrq, CDHPGL.chupr, CDHPGL.Fnote,zt FROM CDHPGL where ftx =-1 and ftxrq <= ? order by fid desc"
                    ' Now.Date drops the time, so a row with ftxrq equal to today is still
                    ' included by the <= test.
                    cmd.Parameters.Add("?", OleDbType.Date).Value = Now.Date.Date
                Else
                    cmd.CommandText = "SELECT CDHPGL.Fid,CDHPGL.pmje, CDHPGL.hphm, CDHPGL.shoupr, CDHPGL.cprq, CDHPGL.dqrq, CDHPGL.chupr, CDHPGL.Fnote,zt FROM CDHPGL where zt =? and  ftx =-1 and ftxrq <= ? order by fid desc"
                    cmd.Parameters.AddWithValue("?", combolx.Text)
                    cmd.Parameters.Add("?", OleDbType.Date).Value = Now.Date.Date
                End If
            End If
            oda.SelectCommand = cmd
            oda.Fill(dtb5)
            ' The row count is the record count plus 2, for the header row and the total row. With
            ' 3 records the count is 5: row 0 is the header, rows 1 to 3 hold data and row 4 is
            ' the total.
            c1fgcust.Rows.Count = dtb5.Rows.Count + 2
            con.Close()
            Dim i As Integer
            Dim xh As Short
            Dim dcount As Double = 0.0
            ' Grid row xh = i + 1 because row 0 is the header. Column 0 holds that running number
            ' and column 9 the record id that every action reads.
            For i = 0 To dtb5.Rows.Count - 1
                xh = (i + 1)
                c1fgcust.SetData(xh, 0, xh)
                c1fgcust.SetData(xh, 1, dtb5.Rows(i).Item("shoupr"))
                c1fgcust.SetData(xh, 2, dtb5.Rows(i).Item("hphm"))
                c1fgcust.SetData(xh, 3, dtb5.Rows(i).Item("chupr"))
                c1fgcust.SetData(xh, 4, dtb5.Rows(i).Item("fnote"))
                c1fgcust.SetData(xh, 5, dtb5.Rows(i).Item("pmje"))
                c1fgcust.SetData(xh, 6, dtb5.Rows(i).Item("cprq"))
                c1fgcust.SetData(xh, 7, dtb5.Rows(i).Item("dqrq"))
                c1fgcust.SetData(xh, 8, dtb5.Rows(i).Item("zt"))
                c1fgcust.SetData(xh, 9, dtb5.Rows(i).Item("fid"))

                ' dcount collects every pmje value and ends up in column 5 of the total row.
                dcount = dcount + dtb5.Rows(i).Item("pmje")
                ' The four status values 转让, 托收, 到账 and 贴现 all get the "date2" style, and every
                ' other zt gets "date". The style covers columns 1 to 9, so column 0 keeps the
                ' default style.
                If dtb5.Rows(i).Item("zt") = "转让" Then
                    Dim cr As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(xh, 1, xh, 9)
                    cr.Style = c1fgcust.Styles("date2")
                Else
                    If dtb5.Rows(i).Item("zt") = "托收" Then
                        Dim cr As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(xh, 1, xh, 9)
                        cr.Style = c1fgcust.Styles("date2")
                    Else
                        If dtb5.Rows(i).Item("zt") = "到账" Then
                            Dim cr As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(xh, 1, xh, 9)
                            cr.Style = c1fgcust.Styles("date2")
                        Else
                            If dtb5.Rows(i).Item("zt") = "贴现" Then
                                Dim cr As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(xh, 1, xh, 9)
                                cr.Style = c1fgcust.Styles("date2")
                            Else
                                Dim cr As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(xh, 1, xh, 9)
                                cr.Style = c1fgcust.Styles("date")
                            End If
                        End If
                    End If

                End If
            Next
            ' The last row is the total row. Its column 9 is set to "", so the id checks in the
            ' action handlers reject it.
            xh = c1fgcust.Rows.Count - 1
            Dim cr2 As C1.Win.C1FlexGrid.CellRange = c1fgcust.GetCellRange(xh, 9, xh, 9)
            cr2.Style = c1fgcust.Styles("date")
            c1fgcust.SetData(xh, 1, "合计")
            c1fgcust.SetData(xh, 2, "")

            c1fgcust.SetData(xh, 3, "")
            c1fgcust.SetData(xh, 4, "")
            c1fgcust.SetData(xh, 5, dcount)
            c1fgcust.SetData(xh, 6, "")
            c1fgcust.SetData(xh, 7, "")
            c1fgcust.SetData(xh, 0, "")
            c1fgcust.SetData(xh, 8, "")
            c1fgcust.SetData(xh, 9, "")
        Catch ex As Exception
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "银行对账单")
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
            con.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The timer switches itself off on its first tick, so the tick handler runs only once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Adds a new record. While xinsysdata is False it first reads the earliest and latest fdate in
    ''' BookOfAccount. If they are more than 60 days apart it shows a message and returns without
    ''' opening the dialog.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If xinsysdata = False Then
            Dim con As New OleDbConnection(strsysdata)
            Dim cmd As New OleDbCommand

            cmd.Connection = con

            Try
                Dim fddate1 As Date
                Dim fddate2 As Date
                con.Open()
                ' Both dates default to today, so an empty table or a null MIN/MAX gives a gap of
                ' 0 and lets the add go ahead.
                fddate1 = Now.Date
                fddate2 = Now.Date
                cmd.CommandText = "select min(fdate) from BookOfAccount"
                Dim dr As OleDbDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr(0)) Then
                        fddate1 = dr(0)
                    End If
                End If
                dr.Close()
                cmd.CommandText = "select max(fdate) from BookOfAccount"
                dr = cmd.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr(0)) Then
                        fddate2 = dr(0)
                    End If
                End If

                dr.Close()
                con.Close()
                ' DateDiff is taken from the latest to the earliest date, so the result is zero or
                ' negative. For example, a span of 73 days gives -73, which fails the test against
                ' -60.
                Dim sstset As Short = DateDiff(DateInterval.Day, fddate2, fddate1)
                If sstset > 60 Or sstset < -60 Then
                    MsgBox("软件试用期已到，请购买正版。", , "提示")
                    Exit Sub
                End If
            Catch ex As Exception

                If con.State = ConnectionState.Open Then
                    con.Close()
                End If
                MsgBox((ex.Message))
            Finally
                If con.State = ConnectionState.Open Then
                    con.Close()
                End If
                con.Dispose()
            End Try
        End If
        ' The dialog is passed id 0, where the edit handlers pass the selected row's id.
        Dim frm1 As New FRMADDcdhp(0, "")
        frm1.ShowDialog()
        Dim intdjh As Integer
        ' The row index is saved before the reload and put back after it, so the selection stays
        ' at the same position, not on the same record.
        intdjh = c1fgcust.Row
        initdata2()
        c1fgcust.Row = intdjh
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' This handler does no row check of its own. RowColChange only turns this button on for a
        ' row that passes its tests.
        Dim frm As New FRMADDcdhp(c1fgcust(c1fgcust.Row, 9), "")
        frm.ShowDialog()
        Dim intdjh As Integer
        intdjh = c1fgcust.Row

        initdata2()
        c1fgcust.Row = intdjh
    End Sub

    ''' <summary>
    ''' Asks for confirmation, showing hphm from column 2, then deletes the row whose fid is in
    ''' column 9.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If c1fgcust.Row >= 1 Then
            If MsgBox("确认要删除号码为 " & c1fgcust(c1fgcust.Row, 2) & " 的承兑汇票吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                Dim con As New OleDbConnection(strsysdata)
                Dim cmd As New OleDbCommand
                cmd.Connection = con
                Try
                    con.Open()
                    cmd.CommandText = "delete from CDHPGL where fid =?"
                    cmd.Parameters.AddWithValue("?", c1fgcust(c1fgcust.Row, 9))
                    cmd.ExecuteNonQuery()
                    con.Close()
                    Dim intdjh As Integer
                    intdjh = c1fgcust.Row
                    initdata2()
                    ' After the reload the row above the deleted one is selected. Deleting row 4
                    ' selects row 3, and deleting row 1 leaves row 0, the header, selected.
                    intdjh = intdjh - 1
                    c1fgcust.Row = intdjh
                Catch ex As Exception
                    If con.State = ConnectionState.Open Then
                        con.Close()
                    End If
                    MsgBox((ex.Message))
                Finally
                    If con.State = ConnectionState.Open Then
                        con.Close()
                    End If
                    con.Dispose()
                End Try
            End If
        End If
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust(c1fgcust.Row, 9)) Then
                ' A positive id is required, which excludes the header, the total row and rows
                ' without an id. The grid is reloaded after these dialogs close.
                If c1fgcust(c1fgcust.Row, 9) > 0 Then
                    Dim frm As New FRMADDcdhp(c1fgcust(c1fgcust.Row, 9), "转让")
                    frm.ShowDialog()
                    initdata2()
                End If
            End If
        End If
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust(c1fgcust.Row, 9)) Then
                If c1fgcust(c1fgcust.Row, 9) > 0 Then
                    ' Follows the same flow as button 4, with the status string 托收 instead.
                    Dim frm As New FRMADDcdhp(c1fgcust(c1fgcust.Row, 9), "托收")
                    frm.ShowDialog()
                    initdata2()
                End If
            End If
        End If
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust(c1fgcust.Row, 9)) Then
                If c1fgcust(c1fgcust.Row, 9) > 0 Then
                    ' Follows the same flow, passing 到账 as the second argument.
                    Dim frm As New FRMADDcdhp(c1fgcust(c1fgcust.Row, 9), "到账")
                    frm.ShowDialog()
                    initdata2()
                End If
            End If
        End If
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If c1fgcust.Row >= 1 Then
            If IsNumeric(c1fgcust(c1fgcust.Row, 9)) Then
                If c1fgcust(c1fgcust.Row, 9) > 0 Then
                    ' Follows the same flow, passing 贴现 as the second argument.
                    Dim frm As New FRMADDcdhp(c1fgcust(c1fgcust.Row, 9), "贴现")
                    frm.ShowDialog()
                    initdata2()
                End If
            End If
        End If
    End Sub

    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the grid to an .xls file and then passes that file to PrintProcess2.
    ''' </summary>
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        Dim strfilename As String
        Dim dlgSave As New SaveFileDialog()
        dlgSave.OverwritePrompt = True
        dlgSave.Filter = "EXCEL文件(*.xls)|*.xls"
        If dlgSave.ShowDialog() = DialogResult.OK Then
            strfilename = dlgSave.FileName

            If strfilename <> "" Then
                ' The save dialog has already asked before overwriting, so deleting the old file
                ' here lets SaveExcel write a new file.
                If System.IO.File.Exists(strfilename) = True Then
                    System.IO.File.Delete(strfilename)
                End If
                ' Processing pending messages lets the form repaint after the dialog closes,
                ' before the export starts.
                Application.DoEvents()
                ' Only visible rows and columns are written, together with the header and the
                ' row-number column, so the file matches what the user sees.
                Me.c1fgcust.SaveExcel(strfilename, "sheet1", C1.Win.C1FlexGrid.FileFlags.VisibleOnly Or C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)

                PrintProcess2(strfilename, c1fgcust)
            Else
                Exit Sub
            End If
        End If
        Return
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        ' Passes the same key 7 that Load uses to read column widths from XIN_PRINTSYS2, together
        ' with the live grid.
        Dim frm As New Frmmainbillprintp(7, c1fgcust, "支票管理", 0, False, "")
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        Dim frm As New FRMGRID(7, c1fgcust, "承兑汇票管理", 0, True, "")
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        ' Uses key 7 again with the grid, so the layout saved here is the one Load reads on the
        ' next open.
        savemrdykd(7, c1fgcust)
    End Sub
End Class
