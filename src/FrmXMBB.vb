''' <summary>
''' Summary report over FRMxmbbsel's selection, one row per value of the report's field: 15 FItem
''' (项目), 16 FDept (部门), 17 FOppCo (往来单位), with receipts, payments and balance. The same number
''' is the fid for saved widths and is passed to printing; a double-click opens the per-account
''' detail FrmXMBBmc (mk + 3) for the row's value.
''' </summary>
Public Class FrmXMBB
    ''' <summary>
    ''' Tab-separated selection read by initdata2, handed unchanged to FRMxmbbsel as its starting
    ''' value and to FrmXMBBmc on a double-click; the 选择 button replaces it only when the dialog
    ''' returns OK.
    ''' </summary>
    Dim strsel As String = ""
    ''' <summary>
    ''' Report number, from the constructor. Load switches the field and captions only for 16 and
    ''' 17, so 15 or any other value keeps FItem and the 项目 labels. The same number keys the saved
    ''' widths and goes to the print form.
    ''' </summary>
    Dim intmkid As Short = 15
    Dim strfieldname As String = "FItem"
    ''' <summary>
    ''' The constructor only stores its arguments and loads no data. The grid is filled later by
    ''' Timer1_Tick or by the toolbar buttons, so the form can appear before its queries run.
    ''' </summary>
    Sub New(ByVal parstrsel As String, ByVal parmk As Short)
        MyBase.New()
        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        strsel = parstrsel
        intmkid = parmk
    End Sub

    Private Sub FrmXMBB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Style "d" later marks credit balances in red, and "date3" is applied to the total row in
        ' initdata2.
        c1fgcust.Rows(0).HeightDisplay *= 2
        c1fgcust.Styles.Normal.Border.Color = Color.Black
        c1fgcust.Styles.Add("d")
        c1fgcust.Styles("d").ForeColor = Color.Red
        c1fgcust.Styles.Add("date3")
        c1fgcust.Styles("date3").Border.Color = Color.Black
        Me.Text = "项目资金收支报表"
        c1fgcust(0, 1) = "项目"
        If intmkid = 16 Then '部门
            strfieldname = "FDept"
            Me.Text = "部门资金收支报表"
            c1fgcust(0, 1) = "部门"
        ElseIf intmkid = 17 Then '往来单位
            strfieldname = "FOppCo"
            Me.Text = "往来单位资金收支报表"
            c1fgcust(0, 1) = "往来单位"
        End If
        '如果设置过则固定列宽
        Dim tyxmbb As New OleDb.OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = ? order by frow", strsysdata)
        tyxmbb.SelectCommand.Parameters.AddWithValue("@fid", intmkid)
        Dim rq As New DataTable
        tyxmbb.Fill(rq)
        ' Widths are applied only when there is a saved row for every grid column. For example,
        ' with 6 columns and only 4 saved rows nothing changes and the designer widths stay.
        If rq.Rows.Count >= c1fgcust.Cols.Count Then
            For ii As Integer = 0 To c1fgcust.Cols.Count - 1
                c1fgcust.Cols(ii).WidthDisplay = rq.Rows(ii).Item("fwidth")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid from strsel: field 0 the account (0 for all), 1 the period mode (0 months, 1
    ''' dates, 2 no range), 2-3 its start and end, 4-6 the department, counterparty and item
    ''' filters, 7 the direction (1 receipts, 2 payments, 3 both).
    ''' </summary>
    Private Sub initdata2()
        ' strsel needs at least 8 tab-separated fields. Fewer fields, or a non-numeric field where
        ' a number is compared or converted, throws inside the Try, and the error is shown in the
        ' message box.
        Dim astrsel As String() = strsel.Split(vbTab)
        Dim datebegin, dateend As Date
        ' nowdate is kept when no accountbookinfo row matches, for example with account 0 (all),
        ' so the period year then comes from it.
        Dim ryb1 As Date = nowdate
        Dim CN As New OleDb.OleDbConnection(strsysdata)
        Dim ocomm As New OleDb.OleDbCommand
        ocomm.Connection = CN
        Try
            CN.Open()
            ' The year of a period comes from the account's open period, or from the business date
            ' when all accounts are chosen.
            ocomm.CommandText = "select closeoffdate from accountbookinfo where fid = ?"
            ocomm.Parameters.AddWithValue("@fid", CInt(astrsel(0)))
            Dim mydatareader As OleDb.OleDbDataReader = ocomm.ExecuteReader()
            If mydatareader.Read() Then ryb1 = mydatareader.Item(0)
            mydatareader.Close()
            ' Clearing is needed because OleDb binds by position: a leftover @fid would be bound
            ' to the first ? of the later queries and shift every filter value by one.
            ocomm.Parameters.Clear()
            If astrsel(1) = 0 Then
                Dim intyearstart As Int16 = 0
                ocomm.CommandText = "select fvalue from sysparam where fname ='Period2'"
                mydatareader = ocomm.ExecuteReader()
                If mydatareader.Read() Then intyearstart = mydatareader.Item(0)
                mydatareader.Close()
                If intyearstart = 0 Then
                    ' Calendar months: months 3..5 run from 1 Mar to 31 May.
                    datebegin = New Date(Year(ryb1), CInt(astrsel(2)), 1)
                    ' Adding one month and subtracting one day gives the last day of the end
                    ' month. For example, an end month of 2 gives 28 or 29 February, depending on
                    ' the year.
                    dateend = New Date(Year(ryb1), CInt(astrsel(3)), 1).AddMonths(1).AddDays(-1)
                Else
                    ' Period2 is the closing day: with 25, months 3..5 run from 26 Feb to 25 May. A
                    ' closing day past a month's end falls on its last day.
                    datebegin = New Date(Year(ryb1), CInt(astrsel(2)), 1).AddMonths(-1)
                    ' The start is day 1 of the month before the start month plus the closing day,
                    ' capped at that month's length. With closing day 31 and start month 3,
                    ' February's 28 days give 1 March. With start month 1 the period begins in
                    ' December of the previous year.
                    datebegin = datebegin.AddDays(Math.Min(intyearstart, Date.DaysInMonth(datebegin.Year, datebegin.Month)))
                    ' The end day is capped the same way. With closing day 30 and end month 2, the
                    ' period ends on 28 or 29 February.
                    dateend = New Date(Year(ryb1), CInt(astrsel(3)), Math.Min(intyearstart, Date.DaysInMonth(Year(ryb1), CInt(astrsel(3)))))
                End If
            ElseIf astrsel(1) = 1 Then
                datebegin = CDate(astrsel(2))
                dateend = CDate(astrsel(3))
            End If
            ' OleDb binds by position: every query below holds strfitem once, so they share these
            ' parameters.
            Dim strfitem As String = " (BookOfAccount.FBookType =0 or BookOfAccount.FBookType =1) and not BookOfAccount." & strfieldname & " is null and BookOfAccount." & strfieldname & " <> '' "
            ' Parameters are added in the same order as their ? marks are appended: account,
            ' department, counterparty, item, then the two dates.
            If astrsel(0) <> 0 Then
                strfitem &= " and FAccountBookID = ?"
                ocomm.Parameters.AddWithValue("@FAccountBookID", CInt(astrsel(0)))
            End If
            ' The department, counterparty and item filters wrap the text in % for a substring
            ' match, so "A" also matches "BA1".
            If astrsel(4) <> "" Then
                strfitem &= " and FDept like ?"
                ocomm.Parameters.AddWithValue("@FDept", "%" & astrsel(4) & "%")
            End If
            If astrsel(5) <> "" Then
                strfitem &= " and FOppCo like ?"
                ocomm.Parameters.AddWithValue("@FOppCo", "%" & astrsel(5) & "%")
            End If
            If astrsel(6) <> "" Then
                strfitem &= " and FItem like ?"
                ocomm.Parameters.AddWithValue("@FItem", "%" & astrsel(6) & "%")
            End If
            If astrsel(1) <> 2 Then
                strfitem &= " and fdate >= ? and fdate <= ?"
                ocomm.Parameters.Add("@datebegin", OleDb.OleDbType.Date).Value = datebegin
                ocomm.Parameters.Add("@dateend", OleDb.OleDbType.Date).Value = dateend
            End If
            ' A direction of 3, or any other value, adds no FMoneyDirect condition. With direction
            ' 1 the payment query asks for FMoneyDirect = 1 and 0 at once, so dtzc stays empty and
            ' every payment shows as zero.
            If astrsel(7) = 1 Then
                strfitem &= " and FMoneyDirect =0"
            ElseIf astrsel(7) = 2 Then
                strfitem &= " and FMoneyDirect =1"
            End If
            Dim strfrom As String = " from BookOfAccount inner join AccountBookInfo on BookOfAccount.FAccountBookID = AccountBookInfo.fid where "
            Dim dtmx As New DataTable
            Dim dtsr As New DataTable '收入
            Dim dtzc As New DataTable '支出
            Dim daf As New OleDb.OleDbDataAdapter
            daf.SelectCommand = ocomm
            ' dtmx lists each distinct non-empty value once, in order, and gives the grid's rows.
            ' A value with only receipts or only payments still gets a row.
            ocomm.CommandText = "SELECT distinct BookOfAccount." & strfieldname & " as FItem" & strfrom & strfitem & " order by BookOfAccount." & strfieldname
            daf.Fill(dtmx)
            ocomm.CommandText = "SELECT BookOfAccount." & strfieldname & " as FItem, sum(FMoney) as fdebit" & strfrom & "FMoneyDirect =0 and " & strfitem & " group by BookOfAccount." & strfieldname
            daf.Fill(dtsr)
            ' fcredit is the negated sum of FMoney over the payment rows. The balance below is
            ' computed as fdebit minus this figure.
            ocomm.CommandText = "SELECT BookOfAccount." & strfieldname & " as FItem, sum(0 - FMoney) as fcredit" & strfrom & "FMoneyDirect =1 and " & strfitem & " group by BookOfAccount." & strfieldname
            daf.Fill(dtzc)
            ' The connection is closed before the grid is filled. Finally checks State before
            ' closing again and then disposes it.
            CN.Close()

            ' Data rows, then the total in the last row.
            c1fgcust.Rows.Count = 1
            c1fgcust.Rows.Count = dtmx.Rows.Count + 2
            Dim dv As DataView = dtsr.DefaultView
            Dim dvzc As DataView = dtzc.DefaultView
            Dim hjje As Double = 0.0
            Dim hjjk As Double = 0.0
            Dim xjhj As Double
            Dim m As Integer
            For m = 1 To dtmx.Rows.Count
                Dim strvalue As String = dtmx.Rows(m - 1).Item("FItem").ToString()
                Dim fsr As Double = 0.0
                Dim fzc As Double = 0.0
                ' Quotes in the value are doubled for the RowFilter literal. Both sums are grouped
                ' by this field, so at most one row matches and dv(0) is that row.
                dv.RowFilter = "FItem ='" & strvalue.Replace("'", "''") & "'"
                If dv.Count > 0 Then fsr = dv(0).Item("fdebit")
                dvzc.RowFilter = "FItem ='" & strvalue.Replace("'", "''") & "'"
                If dvzc.Count > 0 Then fzc = dvzc(0).Item("fcredit")
                ' Column 0 numbers the rows from 1. Zero receipts or payments leave their cells
                ' blank, while the totals below are always written.
                c1fgcust.SetData(m, 0, m)
                c1fgcust.SetData(m, 1, strvalue)
                If fsr <> 0 Then c1fgcust.SetData(m, 2, fsr)
                If fzc <> 0 Then c1fgcust.SetData(m, 3, fzc)
                hjje += fsr
                hjjk += fzc
                ' As in the detail report, a credit balance stays negative and shows in red.
                xjhj = fsr - fzc
                If xjhj > 0 Then
                    c1fgcust.SetData(m, 4, "借")
                    c1fgcust.SetData(m, 5, xjhj)
                ElseIf xjhj = 0 Then
                    c1fgcust.SetData(m, 4, "平")
                Else
                    c1fgcust.SetData(m, 4, "贷")
                    c1fgcust.SetData(m, 5, xjhj)
                    c1fgcust.GetCellRange(m, 5, m, 5).Style = c1fgcust.Styles("d")
                End If
            Next
            ' The total goes in the last row, which the resize above reserved.
            m = c1fgcust.Rows.Count - 1
            c1fgcust.Rows.Item(m).Style = c1fgcust.Styles("date3")
            c1fgcust.SetData(m, 1, "合计")
            c1fgcust.SetData(m, 2, hjje)
            c1fgcust.SetData(m, 3, hjjk)
            xjhj = hjje - hjjk
            If xjhj > 0 Then
                c1fgcust.SetData(m, 4, "借")
                c1fgcust.SetData(m, 5, xjhj)
            ElseIf xjhj = 0 Then
                c1fgcust.SetData(m, 4, "平")
            Else
                ' The total row shows a credit balance as a positive amount, as the detail does.
                c1fgcust.SetData(m, 4, "贷")
                c1fgcust.SetData(m, 5, -xjhj)
                c1fgcust.GetCellRange(m, 5, m, 5).Style = c1fgcust.Styles("d")
            End If
        Catch ex As Exception
            ' On an error the grid keeps whatever was written before the failure, and the message
            ' uses the form's caption as its title.
            If CN.State = ConnectionState.Open Then CN.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Me.Text)
        Finally
            If CN.State = ConnectionState.Open Then CN.Close()
            CN.Dispose()
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled before loading, so it fires only once.
        Me.Timer1.Enabled = False
        initdata2()
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim strpar As String = e.Button.Tag
        If strpar = "选择" Then
            ' Cancelling the dialog keeps the current selection and leaves the grid as it is.
            Dim frmchoice As New FRMxmbbsel(strsel)
            If frmchoice.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strsel = frmchoice.strreturn
                initdata2()
            End If
        ElseIf strpar = "刷新" Then
            initdata2()
        ElseIf strpar = "引出" Then
            Dim mysave As New SaveFileDialog
            mysave.OverwritePrompt = True
            mysave.Filter = "EXCEL文件(*.xls)|*.xls"
            If mysave.ShowDialog() = DialogResult.OK Then
                Dim filename As String = mysave.FileName
                If filename <> "" Then
                    ' Any existing file is deleted before SaveExcel writes the new one.
                    If System.IO.File.Exists(filename) Then System.IO.File.Delete(filename)
                    Application.DoEvents()
                    ' IncludeFixedCells exports the header row and the fixed column, and
                    ' VisibleOnly leaves hidden columns out.
                    Me.c1fgcust.SaveExcel(filename, "sheet1", C1.Win.C1FlexGrid.FileFlags.VisibleOnly + C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
                    PrintProcess2(filename, c1fgcust)
                End If
            End If
        ElseIf strpar = "打印" Then
            ' 打印 and 预览 differ only in the fifth argument: False here, and True for the preview.
            Dim frm1 As New Frmmainbillprintp(intmkid, c1fgcust, Me.Text, 0, False, "")
            frm1.ShowDialog()
        ElseIf strpar = "预览" Then
            Dim frm1 As New Frmmainbillprintp(intmkid, c1fgcust, Me.Text, 0, True, "")
            frm1.ShowDialog()
        ElseIf strpar = "保存格式" Then
            savemrdykd(intmkid, c1fgcust)
        ElseIf strpar = "关闭" Then
            Me.Close()
        End If
    End Sub

    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        ' Row 0 is the header and the last row the total.
        If c1fgcust.Row < 1 OrElse c1fgcust.Row >= c1fgcust.Rows.Count - 1 Then Exit Sub
        ' The row's column-1 text is passed as the value to show in detail. The report number plus
        ' 3 turns 15, 16 and 17 into 18, 19 and 20.
        Dim frm As New FrmXMBBmc(strsel, intmkid + 3, CStr(c1fgcust(c1fgcust.Row, 1)))
        frm.ShowDialog()
    End Sub
End Class
