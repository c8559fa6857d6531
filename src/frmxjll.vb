''' <summary>
''' Shows a cash-flow summary in a C1FlexGrid, with amounts rolled up through a three-level code
''' tree. On load, the form styles the grid and reads its column widths from XIN_PRINTSYS2 layout 8.
''' A timer tick then runs initdata2 once. initdata2 turns the selection string into a date range
''' and sums BookOfAccount money per flow code. It adds those sums to the matching XJLLKM rows,
''' rolls level 2 into level 1 and level 1 into level 0, and writes the indented result to the grid.
''' Toolbar buttons re-run that load after a new selection or a refresh, or export, print or preview
''' the grid.
''' </summary>
Public Class Frmxjll
    ''' <summary>
    ''' initdata2 sets datebegin and dateend, and they bound the BookOfAccount query.
    ''' </summary>
    Dim datebegin As Date
    Dim dateend As Date
    ''' <summary>
    ''' Holds comma-separated fields. If field 0 is 0, fields 1 and 2 are month numbers in the year
    ''' of main.nowdate. Otherwise they are parsed directly as dates. The selection dialog's
    ''' strreturn replaces this value.
    ''' </summary>
    Dim strsel As String = ""
    Public Sub New(ByVal parstrsel As String)
        InitializeComponent()
        strsel = parstrsel
    End Sub

    Private Sub FrmYHZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Doubles the header row's height.
        c1fgcust.Rows(0).HeightDisplay = c1fgcust.Rows(0).HeightDisplay * 2
        c1fgcust.Styles.Normal.Border.Color = Color.Black
        Dim cs As C1.Win.C1FlexGrid.CellStyle = c1fgcust.Styles.Add("date")
        cs.BackColor = Color.White
        cs.Border.Color = Color.Black
        Dim cs2 As C1.Win.C1FlexGrid.CellStyle = c1fgcust.Styles.Add("date2")
        ' The "date2" style has a light pink background with blue text.
        cs2.BackColor = Color.FromArgb(&HFF, &HE6, &HE6)
        cs2.ForeColor = Color.Blue
        cs2.Border.Color = Color.Black
        Dim cs3 As C1.Win.C1FlexGrid.CellStyle = c1fgcust.Styles.Add("date3")
        c1fgcust.Styles("date3").Border.Color = Color.Black
        Dim cs4 As C1.Win.C1FlexGrid.CellStyle = c1fgcust.Styles.Add("d")
        c1fgcust.Styles("d").ForeColor = Color.Red
        ' Row i of layout 8, in frow order, gives the width of grid column i. The table therefore
        ' needs at least as many rows as the grid has columns.
        Dim da As New OleDb.OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = 8 order by frow", main.strsysdata)
        Dim dt As New DataTable
        da.Fill(dt)
        If dt.Rows.Count > 0 Then
            For i As Integer = 0 To c1fgcust.Cols.Count - 1
                c1fgcust.Cols(i).WidthDisplay = dt.Rows(i)("fwidth")
            Next
        End If
    End Sub

    Private Sub initdata2()
        Dim strparameter() = strsel.Split(",")
        Dim cnq As New OleDb.OleDbConnection(main.strsysdata)
        Dim cmd As New OleDb.OleDbCommand
        cmd.Connection = cnq
        Try
            cnq.Open()
            Dim accountdate As Date = main.nowdate
            If strparameter(0) = 0 Then
                Dim dju As Short = 0
                Dim dfrom As Short = 0
                ' Period2 is the closing day of each period, and 0 means whole calendar months.
                cmd.CommandText = "select fvalue from sysparam where fname ='Period2'"
                Dim dr3 As OleDb.OleDbDataReader = cmd.ExecuteReader
                If dr3.Read Then
                    dju = dr3(0)
                    dfrom = dju + 1
                End If
                dr3.Close()
                ' Example: months 3 to 5 with dju 0 give a range from Year-3-01 to Year-6-01 minus
                ' one day, which is Year-5-31. A December end is set to the 31st directly.
                If dju = 0 Then '整月
                    datebegin = accountdate.Year & "-" & strparameter(1) & "-01"
                    If strparameter(2) = 12 Then
                        dateend = accountdate.Year & "-" & strparameter(2) & "-31"
                    Else
                        accountdate = accountdate.Year & "-" & strparameter(2) + 1 & "-01"
                        dateend = accountdate.AddDays(-1)
                    End If
                Else
                    ' Example with dju 25: months 3 to 5 run from Feb 1 plus 25 days, which is Feb
                    ' 26, to May 25. Starting month 1 begins on Dec 26 of the previous year.
                    If strparameter(1) = 1 Then
                        datebegin = accountdate.Year - 1 & "-12-" & dfrom
                    Else
                        datebegin = CDate(accountdate.Year & "-" & strparameter(1) - 1 & "-01").AddDays(dju)
                    End If
                    dateend = accountdate.Year & "-" & strparameter(2) & "-" & dju
                End If
            Else
                datebegin = strparameter(1)
                dateend = strparameter(2)
            End If
            Dim dtsum As New DataTable
            Dim dasum As New OleDb.OleDbDataAdapter
            ' Dates are embedded as #...# literals. Grouping by direction as well as code means
            ' one flow code can yield two sum rows.
            cmd.CommandText = "SELECT sum(BookOfAccount.FMoney) as fsum, fmoneydirect, BookOfAccount.FXJLL FROM BookOfAccount  where    (fbooktype =0 or fbooktype =1)  and fdate >=#" & datebegin & "# and fdate <=#" & dateend & "#  group by fmoneydirect, BookOfAccount.FXJLL"
            dasum.SelectCommand = cmd
            dasum.Fill(dtsum)
            ' FDescription of parameter 17 is read as a three-digit number and split into digits.
            ' For example, 432 gives w1=4, then 32, then w2=3 and w3=2.
            cmd.CommandText = "SELECT SysParam.FDescription, SysParam.FID FROM SysParam where fid =17"
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
            Dim dcwei As Short
            If dr.Read Then
                dcwei = dr(0)
            End If
            dr.Close()
            Dim w1 As Short = dcwei \ 100
            dcwei = dcwei - (w1 * 100)
            Dim w2 As Short = dcwei \ 10
            Dim w3 As Short = dcwei Mod 10
            Dim dt As New DataTable
            ' fgl is built as code_name so it can match the FXJLL text stored on the book entries.
            ' fje starts at 0.00 so amounts can be added to it.
            cmd.CommandText = "SELECT fname, XJLLKM.FCode,fcode+'_' +XJLLKM.Fname  as fgl,'' as fxm ,0.00 as fje,fmc,flevel FROM XJLLKM order by fcode"
            dasum.SelectCommand = cmd
            dasum.Fill(dt)

            Dim dv As DataView = dt.DefaultView
            For i As Integer = 0 To dtsum.Rows.Count - 1
                If Not IsDBNull(dtsum.Rows(i)("FXJLL")) AndAlso dtsum.Rows(i)("FXJLL") <> "" Then
                    dv.RowFilter = "fgl = '" & dtsum.Rows(i)("FXJLL") & "'"
                    If dv.Count > 0 Then

                        For j As Short = 0 To dv.Count - 1
                            If dtsum.Rows(i)("fmoneydirect") = 0 Then     '按方向
                                dv(0)("fje") += dtsum.Rows(i)("fsum")
                            Else
                                dv(0)("fje") += dtsum.Rows(i)("fsum")
                            End If
                        Next
                    End If
                End If
            Next
          
            ' Level-2 amounts are read from this copy while the level-1 rows in dt are being
            ' changed.
            Dim ddt As DataTable = dt.Copy
            dv.RowFilter = "flevel =1"

            Dim dvid As DataView = ddt.DefaultView
            For i As Integer = 0 To dv.Count - 1
                ' Children are matched by code prefix. For example, a level-1 code "01" collects
                ' the level-2 rows "0101" and "0102".
                dvid.RowFilter = "flevel =2 and fcode like '" & dv(i)("fcode") & "%'"
                If dvid.Count > 0 Then
                    For j As Short = 0 To dvid.Count - 1
                        dv(i)("fje") += dvid(j)("fje")
                    Next
                End If
                ' Level-1 names are indented by three spaces.
                dv(i)("fname") = "   " + dv(i)("fname")
            Next
            dv.RowFilter = "flevel =0"
            ' A fresh copy is taken after the level-1 totals are final, so the level-0 totals
            ' include them.
            dt.AcceptChanges()
            dvid = dt.Copy.DefaultView
            For i As Integer = 0 To dv.Count - 1
                dvid.RowFilter = "flevel =1 and fcode like '" & dv(i)("fcode") & "%'"
                If dvid.Count > 0 Then
                    For j As Short = 0 To dvid.Count - 1
                        dv(i)("fje") += dvid(j)("fje")
                    Next
                End If
            Next

            dv.RowFilter = "flevel =2"
            For i As Integer = 0 To dv.Count - 1
                ' Level-2 names get six spaces, so the depth shows in the grid.
                dv(i)("fname") = "      " + dv(i)("fname")
            Next
            ' Setting the count to 1 clears the old data rows but keeps the header. The grid is
            ' then sized to one row per code.
            c1fgcust.Rows.Count = 1
            c1fgcust.Rows.Count = dt.Rows.Count + 1
            dv.RowFilter = ""
            ' Clearing the filter and sorting by fcode lists each parent before its children.
            dv.Sort = "fcode"
            Dim m As Integer = c1fgcust.Rows.Count - 1
            For i As Integer = 0 To dv.Count - 1
                c1fgcust.SetData(i + 1, 1, dv(i)("fname"))
                ' Zero amounts leave the amount cell blank.
                If dv(i)("fje") <> 0 Then
                    c1fgcust.SetData(i + 1, 3, dv(i)("fje"))
                End If
            Next
            ' Column 0 holds a running row number.
            For i As Integer = 1 To m
                c1fgcust.SetData(i, 0, i)
            Next
        Catch err As Exception
            ' The Finally block also runs after this Exit Sub, so the connection is still
            ' disposed.
            If cnq.State = ConnectionState.Open Then cnq.Close()
            MsgBox("程序运行出错。" & err.Message, MsgBoxStyle.Information, "现金日记账")
            Exit Sub
        Finally
            If cnq.State = ConnectionState.Open Then cnq.Close()
            cnq.Dispose()
        End Try
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is turned off before loading so the initial load runs once, after the form is
        ' shown.
        Timer1.Enabled = False
        initdata2()
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are told apart by their trimmed Tag text.
        Dim tn As String = CStr(e.Button.Tag)
        tn = tn.Trim
        Select Case (tn)
            Case "选择"
                ' The dialog starts from the current selection. Only an OK result replaces strsel
                ' and reloads the grid.
                Dim fradatesales As New FRMxjllsel(strsel)
                If fradatesales.ShowDialog = Windows.Forms.DialogResult.OK Then
                    strsel = fradatesales.strreturn
                    initdata2()
                End If
            Case "刷新"
                initdata2()
            Case "引出"
                Dim sfileopen As New SaveFileDialog
                sfileopen.OverwritePrompt = True
                sfileopen.Filter = "EXCEL文件(*.xls)|*.xls"
                If sfileopen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim strFileName As String = sfileopen.FileName
                    If strFileName = "" Then Exit Sub
                    ' Any existing file is deleted first. Only visible cells and the fixed header
                    ' cells are saved.
                    If System.IO.File.Exists(strFileName) Then
                        System.IO.File.Delete(strFileName)
                    End If
                    Application.DoEvents()
                    c1fgcust.SaveExcel(strFileName, "sheet1", C1.Win.C1FlexGrid.FileFlags.VisibleOnly Or C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
                    PrintProcess2(strFileName, c1fgcust)
                End If
            Case "打印"
                ' Passes 8, the same layout id whose widths Load reads.
                Dim frmmainbillprint As New Frmmainbillprintp(8, c1fgcust, "现金流量统计", 0, False, "")
                frmmainbillprint.ShowDialog()
            Case "预览"
                Dim frmgrids As New FRMGRID(8, c1fgcust, "现金流量统计", 0, True, "")
                frmgrids.ShowDialog()
            Case "预览"
            Case "打印"
            Case "关闭"
                Me.Close()
        End Select

    End Sub
End Class
