''' <summary>
''' Builds and fills a two-sided bank balance reconciliation grid for one account book. The load
''' handler lays out the fixed header block in rows 0–6 (labels, merge-enabled rows, cell styles,
''' and column widths read from print settings id 4). initdatagx fills the grid from the database up
''' to today. It runs on the first timer tick and again after the toolbar's select or refresh
''' buttons. The bank side (columns 0–3) starts from bankprebalance plus book-type-2 amounts and is
''' adjusted by the unreconciled book-type-1 entries listed beneath it; the enterprise side (columns
''' 4–7) mirrors this with the two types swapped. strsel is the shared state: its first
''' comma-separated field is the account book id, and the selection dialog replaces it.
''' </summary>
Public Class FRMyetjb
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Comma-separated selection passed to the constructor and replaced by the selection dialog;
    ''' only its first field is read, as the integer account book id.
    ''' </summary>
    Dim strsel As String = ""
    Dim flagdatachanged As Boolean = False

    ''' <summary>
    ''' Only stores the selection; no data is loaded until initdatagx runs.
    ''' </summary>
    Public Sub New(ByVal parstrsel As String)
        MyBase.New()
        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        '在 InitializeComponent() 调用之后添加任何初始化
        strsel = parstrsel
    End Sub


    ''' <summary>
    ''' Lays out the static header block only; the grid starts at 8 rows, and initdatagx later
    ''' resizes it around the detail lists.
    ''' </summary>
    Private Sub FRMZYDZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim drcx As System.Data.OleDb.OleDbDataReader
        '----重构界面
        Me.c1fgysk.Rows.Count = 8


        Me.c1fgysk.Styles.Normal.Border.Color = Color.Black
        Dim csdate As C1.Win.C1FlexGrid.CellStyle = Me.c1fgysk.Styles.Add("date")
        csdate.BackColor = Color.White
        csdate.Border.Color = Color.Black

        Dim cstext As C1.Win.C1FlexGrid.CellStyle = Me.c1fgysk.Styles.Add("text")
        cstext.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
        cstext.Border.Color = Color.Black

        Dim csmidtext As C1.Win.C1FlexGrid.CellStyle = Me.c1fgysk.Styles.Add("mid")
        csmidtext.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        csmidtext.Border.Color = Color.Black

        Dim csv As C1.Win.C1FlexGrid.C1FlexGrid

        Dim cstextnumber As C1.Win.C1FlexGrid.CellStyle = Me.c1fgysk.Styles.Add("num1")
        cstextnumber.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
        cstextnumber.ForeColor = Color.Blue
        cstextnumber.Border.Color = Color.Black
        ' Two decimals with thousands separators, so 1234.5 shows as 1,234.50.
        cstextnumber.Format = "###,##0.00"

        Dim cstextnumber2 As C1.Win.C1FlexGrid.CellStyle = Me.c1fgysk.Styles.Add("num2")
        cstextnumber2.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
        cstextnumber2.Border.Color = Color.Black
        cstextnumber2.Format = "###,##0.00"

        Dim cr As C1.Win.C1FlexGrid.CellRange
        Me.c1fgysk.SetData(0, 0, "截至日期")
        Me.c1fgysk.SetData(0, 1, "截至日期")
        ' The date cells show today, which is the same cutoff initdatagx uses for every query.
        Me.c1fgysk.SetData(0, 2, Now.Date.Date)
        Me.c1fgysk.SetData(0, 3, Now.Date.Date)
        Me.c1fgysk.SetData(0, 6, Now.Date.Date)
        Me.c1fgysk.SetData(0, 7, Now.Date.Date)


        Me.c1fgysk.SetData(1, 0, "银行账面存款余额")
        Me.c1fgysk.SetData(1, 1, "银行账面存款余额")
        Me.c1fgysk.SetData(2, 0, "加：银行未收账款")
        Me.c1fgysk.SetData(2, 1, "加：银行未收账款")
        Me.c1fgysk.SetData(3, 0, "减：银行未付账款")
        Me.c1fgysk.SetData(3, 1, "减：银行未付账款")
        Me.c1fgysk.SetData(4, 0, "调整后余额")
        Me.c1fgysk.SetData(4, 1, "调整后余额")

        Me.c1fgysk.SetData(5, 0, "补企业已列的银行未达款项")
        Me.c1fgysk.SetData(5, 1, "补企业已列的银行未达款项")
        Me.c1fgysk.SetData(5, 2, "补企业已列的银行未达款项")
        Me.c1fgysk.SetData(5, 3, "补企业已列的银行未达款项")
        ' This range also covers column 2; the text and num1 ranges applied further down replace
        ' it there, because the later style assignment wins.
        cr = Me.c1fgysk.GetCellRange(0, 1, 4, 2)
        cr.Style = Me.c1fgysk.Styles.Item("mid")

        Me.c1fgysk.SetData(0, 4, "截至日期")
        Me.c1fgysk.SetData(0, 5, "截至日期")
        Me.c1fgysk.SetData(1, 4, "企业账面存款余额")
        Me.c1fgysk.SetData(1, 5, "企业账面存款余额")
        Me.c1fgysk.SetData(2, 4, "加：企业未收账款")
        Me.c1fgysk.SetData(2, 5, "加：企业未收账款")
        Me.c1fgysk.SetData(3, 4, "减：企业未付账款")
        Me.c1fgysk.SetData(3, 5, "减：企业未付账款")
        Me.c1fgysk.SetData(4, 4, "调整后余额")
        Me.c1fgysk.SetData(4, 5, "调整后余额")

        Me.c1fgysk.SetData(5, 4, "补银行已列的企业未达款项")
        Me.c1fgysk.SetData(5, 5, "补银行已列的企业未达款项")
        Me.c1fgysk.SetData(5, 6, "补银行已列的企业未达款项")
        Me.c1fgysk.SetData(5, 7, "补银行已列的企业未达款项")
        cr = Me.c1fgysk.GetCellRange(0, 4, 4, 5)
        cr.Style = Me.c1fgysk.Styles.Item("mid")

        ' Row 5 holds the two section captions and row 6 the column headings, so both are centred
        ' across all eight columns.
        cr = Me.c1fgysk.GetCellRange(5, 0, 6, 7)
        cr.Style = Me.c1fgysk.Styles.Item("mid")

        cr = Me.c1fgysk.GetCellRange(0, 0, 4, 1)
        cr.Style = Me.c1fgysk.Styles.Item("mid")

        cr = Me.c1fgysk.GetCellRange(0, 2, 0, 3)
        cr.Style = Me.c1fgysk.Styles.Item("text")

        cr = Me.c1fgysk.GetCellRange(1, 2, 4, 3)
        cr.Style = Me.c1fgysk.Styles.Item("num1")

        cr = Me.c1fgysk.GetCellRange(0, 6, 0, 7)
        cr.Style = Me.c1fgysk.Styles.Item("text")
        cr = Me.c1fgysk.GetCellRange(1, 6, 4, 7)
        cr.Style = Me.c1fgysk.Styles.Item("num1")
        Dim i As Int16
        ' Rows 0–5 repeat identical text in adjacent cells, such as the two 截至日期 cells, so merging
        ' can show each pair as one cell.
        For i = 0 To 5
            Me.c1fgysk.Rows.Item(i).AllowMerging = True
        Next

        Me.c1fgysk.SetData(6, 0, "日期")
        Me.c1fgysk.SetData(6, 1, "摘要")
        Me.c1fgysk.SetData(6, 2, "借方")
        Me.c1fgysk.SetData(6, 3, "贷方")
        Me.c1fgysk.SetData(6, 4, "日期")
        Me.c1fgysk.SetData(6, 5, "摘要")
        Me.c1fgysk.SetData(6, 6, "借方")
        Me.c1fgysk.SetData(6, 7, "贷方")
        Dim i1 As Int16
        ' Print-settings id 4 is the same id passed to the print forms and to savemrdykd when the
        ' layout is saved.
        Dim dacx As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = 4 order by frow", strsysdata)
        Dim rr1 As System.Data.DataTable = New DataTable
        dacx.Fill(rr1)
        If rr1.Rows.Count > 0 Then
            For i1 = 0 To Me.c1fgysk.Cols.Count - 1
                ' Column i takes the fwidth of the i-th settings row in frow order, so one row is
                ' needed per grid column.
                Me.c1fgysk.Cols.Item(i1).WidthDisplay = rr1.Rows(i1).Item("fwidth")
            Next
        End If
    End Sub


    ''' <summary>
    ''' Runs the balance and detail queries for the selected book up to today, then rewrites the
    ''' figures in rows 1–4, the detail rows and the totals row.
    ''' </summary>
    Private Sub initdatagx()
        Dim cnsk As New System.Data.OleDb.OleDbConnection(strsysdata), crysk As New System.Data.OleDb.OleDbCommand()
        Dim crycx As System.Data.OleDb.OleDbDataReader
        crysk.Connection = cnsk
        Dim darysk As New System.Data.OleDb.OleDbDataAdapter(), i As Int16, S As String()
        Dim tjkj As String()
        Dim v1 As Double = 0, v2 As Double = 0, v3 As Double = 0
        Dim v4 As Double = 0, v5 As Double = 0, v6 As Double = 0
        Dim rrtemp As System.Data.DataTable = New DataTable
        Dim rrtemp2 As System.Data.DataTable = New DataTable
        S = strsel.Split(",")
        Try
            cnsk.Open()
            Dim lcdate As DateTime, rydesp As DateTime
            lcdate = Now.Date.Date
            rydesp = lcdate

            darysk.SelectCommand = crysk
            ' The single positional parameter is added once and reused by every later command
            ' text, each of which ends in faccountbookid =?. A non-numeric first field makes CInt
            ' throw, which lands in the Catch.
            crysk.Parameters.AddWithValue("?", CInt(S(0)))
            crysk.CommandText = "select prebalance,FCurrency,BookName,bankprebalance from accountbookinfo where fid =?"
            crycx = crysk.ExecuteReader()
            ' If the book row is missing, both starting balances are zero.
            If crycx.Read Then
                v1 = crycx.Item("prebalance")
                v4 = crycx.Item("bankprebalance")
            Else
                v1 = 0
                v4 = 0
            End If
            crycx.Close()
            ''起初金额
            crysk.CommandText = "select  sum(fmoney) as f from bookofaccount inner join AccountBookInfo on bookofaccount.faccountbookid = AccountBookInfo.fid   where createdate <= fdate and fbooktype=1 " & _
                                 " and fdate <= #" & rydesp.Date & "# and  faccountbookid =?"
            ' Sums book-type-1 amounts dated between the book's createdate and today and adds them
            ' to prebalance; the date is spliced in as a #...# literal.
            crycx = crysk.ExecuteReader()
            ' An aggregate query always returns one row, but SUM over no rows is NULL, so the
            ' IsDBNull check leaves the balance unchanged in that case.
            crycx.Read()
            If Not IsDBNull(crycx.Item(0)) Then
                v1 = v1 + crycx.Item(0)
            End If
            crycx.Close()
            ' Same as above for book type 2, added to bankprebalance.
            crysk.CommandText = "select  sum(fmoney) as f from bookofaccount inner join AccountBookInfo on bookofaccount.faccountbookid = AccountBookInfo.fid   where createdate <= fdate and  fbooktype=2 " & _
                                " and fdate <= #" & rydesp.Date & "# and  faccountbookid =?"
            crycx = crysk.ExecuteReader()
            crycx.Read()
            If Not IsDBNull(crycx.Item(0)) Then
                v4 = v4 + crycx.Item(0)
            End If
            crycx.Close()


            ''银行未收款
            crysk.CommandText = "select   sum(fmoney) as f from bookofaccount where FCheckOffFlag =0 and  FMoneyDirect =0 and fbooktype=1 " & _
                                 " and fdate <= #" & rydesp.Date & "# and  faccountbookid =?"
            ' v2 is the sum of unreconciled (FCheckOffFlag = 0) type-1 entries with FMoneyDirect =
            ' 0.
            crycx = crysk.ExecuteReader()
            crycx.Read()
            If Not IsDBNull(crycx.Item(0)) Then

                v2 = crycx.Item(0)
            End If
            crycx.Close()
            ''银行未付款
            crysk.CommandText = "select  0- sum(fmoney) as f from bookofaccount where FCheckOffFlag =0 and  FMoneyDirect =1 and fbooktype=1 " & _
                                 " and fdate <= #" & rydesp.Date & "# and  faccountbookid =?"
            ' v3 is the negated sum of unreconciled type-1 entries with FMoneyDirect = 1. For
            ' example, entries of -300 and -200 give v3 = 500, which the adjusted balance then
            ' subtracts.
            crycx = crysk.ExecuteReader()
            crycx.Read()
            If Not IsDBNull(crycx.Item(0)) Then
                v3 = crycx.Item(0)
            End If
            crycx.Close()
            ''企业未收款
            crysk.CommandText = "select   sum(fmoney) as f from bookofaccount where FCheckOffFlag =0 and  FMoneyDirect =0 and fbooktype=2 " & _
                                 " and fdate <= #" & rydesp.Date & "# and  faccountbookid =?"
            ' v5 and v6 repeat the v2/v3 sums for book type 2 and feed the enterprise side.
            crycx = crysk.ExecuteReader()
            crycx.Read()
            If Not IsDBNull(crycx.Item(0)) Then

                v5 = crycx.Item(0)
            End If
            crycx.Close()
            ''企业未付款
            crysk.CommandText = "select  0- sum(fmoney) as f from bookofaccount where FCheckOffFlag =0 and  FMoneyDirect =1 and fbooktype=2 " & _
                                 " and fdate <= #" & rydesp.Date & "# and  faccountbookid =?"
            crycx = crysk.ExecuteReader()
            crycx.Read()
            If Not IsDBNull(crycx.Item(0)) Then
                v6 = crycx.Item(0)
            End If
            crycx.Close()


            '收支
            crysk.CommandText = "select fdate,FSummary ,fmoney,FMoneyDirect from bookofaccount where FCheckOffFlag =0 and fbooktype=1 " & _
                " and fdate <= #" & rydesp.Date & "# and  faccountbookid =?" & " order by fdate"
            ' The adapter reuses crysk and its parameter. Because the connection is already open,
            ' Fill leaves it open, so it is closed explicitly afterwards.
            darysk.Fill(rrtemp)

            cnsk.Close()

            ''------------------------------------------------------------
            crysk.CommandText = "select fdate,FSummary ,fmoney,FMoneyDirect from bookofaccount where FCheckOffFlag =0 and fbooktype=2 " & _
               " and fdate <= #" & rydesp.Date & "# and  faccountbookid =?" & " order by fdate"
            ' The connection is closed at this point, so Fill opens it and closes it again itself.
            darysk.Fill(rrtemp2)

            cnsk.Close()
            '-----------------------------------------------------


            Me.c1fgysk.SetData(1, 2, Format(v4, "###,##0.00"))
            ' Each figure is written to both columns of its pair so the merged row can display it
            ' once.
            Me.c1fgysk.SetData(1, 3, Format(v4, "###,##0.00"))

            Me.c1fgysk.SetData(2, 2, Format(v2, "###,##0.00"))
            Me.c1fgysk.SetData(2, 3, Format(v2, "###,##0.00"))

            Me.c1fgysk.SetData(3, 2, Format(v3, "###,##0.00"))
            Me.c1fgysk.SetData(3, 3, Format(v3, "###,##0.00"))

            ' Bank-side adjusted balance, for example 10,000 + 1,500 - 500 = 11,000.
            Me.c1fgysk.SetData(4, 2, Format((v4 + v2 - v3), "###,##0.00"))
            Me.c1fgysk.SetData(4, 3, Format((v4 + v2 - v3), "###,##0.00"))

            Me.c1fgysk.SetData(1, 6, Format(v1, "###,##0.00"))
            Me.c1fgysk.SetData(1, 7, Format(v1, "###,##0.00"))

            Me.c1fgysk.SetData(2, 6, Format(v5, "###,##0.00"))
            Me.c1fgysk.SetData(2, 7, Format(v5, "###,##0.00"))

            Me.c1fgysk.SetData(3, 6, Format(v6, "###,##0.00"))
            Me.c1fgysk.SetData(3, 7, Format(v6, "###,##0.00"))

            ' Enterprise-side adjusted balance, built the same way from v1, v5 and v6.
            Me.c1fgysk.SetData(4, 6, Format((v1 + v5 - v6), "###,##0.00"))
            Me.c1fgysk.SetData(4, 7, Format((v1 + v5 - v6), "###,##0.00"))
            ' Cutting back to the 7 header rows discards the previous detail and totals rows
            ' before resizing.
            Me.c1fgysk.Rows.Count = 7
            Dim dv, dv2 As System.Data.DataView
            ' The row count is the longer list plus 8: header rows 0–6, detail rows from 7 and one
            ' totals row. For example, lists of 3 and 5 give 13 rows, with detail in rows 7–11 and
            ' totals in row 12.
            If rrtemp.Rows.Count >= rrtemp2.Rows.Count Then
                Me.c1fgysk.Rows.Count = rrtemp.Rows.Count + 8
            Else
                Me.c1fgysk.Rows.Count = rrtemp2.Rows.Count + 8
            End If
            ' When both lists are empty, 15 rows are used, leaving blank rows 7–13 and totals in
            ' row 14.
            If Me.c1fgysk.Rows.Count = 8 Then
                Me.c1fgysk.Rows.Count = 15
            End If
            dv = rrtemp.DefaultView
            dv2 = rrtemp2.DefaultView


            Dim im As Int16, ic As Int16

            For im = 0 To rrtemp.Rows.Count - 1
                ic = im + 7
                Me.c1fgysk.SetData(ic, 0, rrtemp.Rows(im).Item("fdate"))
                If Not IsDBNull(rrtemp.Rows(im).Item("FSummary")) Then
                    Me.c1fgysk.SetData(ic, 1, rrtemp.Rows(im).Item("FSummary"))
                Else
                    Me.c1fgysk.SetData(ic, 1, "")
                End If

                ' FMoneyDirect 0 goes to the debit column; any other value goes to credit,
                ' negated, so an FMoney of -200 shows as 200.
                If rrtemp.Rows(im).Item("FMoneyDirect") = 0 Then
                    Me.c1fgysk.SetData(ic, 2, rrtemp.Rows(im).Item("FMoney"))

                Else
                    Me.c1fgysk.SetData(ic, 3, 0 - rrtemp.Rows(im).Item("FMoney"))
                End If
            Next
            ' The totals row is the last row. Its figures come from v2 and v3, which use the same
            ' filters as the listed rows, rather than from summing the grid cells.
            ic = Me.c1fgysk.Rows.Count - 1
            Me.c1fgysk.SetData(ic, 0, "合计")
            Me.c1fgysk.SetData(ic, 2, Format(v2, "###,##0.00"))
            Me.c1fgysk.SetData(ic, 3, Format(v3, "###,##0.00"))
            Dim cr As C1.Win.C1FlexGrid.CellRange
            ' The number style is applied after filling and covers every detail row through the
            ' totals row.
            cr = Me.c1fgysk.GetCellRange(7, 2, ic, 3)
            cr.Style = Me.c1fgysk.Styles.Item("num1")

            ' The enterprise list also starts at row 7, so both lists line up at the top
            ' regardless of their lengths.
            For im = 0 To rrtemp2.Rows.Count - 1
                ic = im + 7
                Me.c1fgysk.SetData(ic, 4, rrtemp2.Rows(im).Item("fdate"))
                If Not IsDBNull(rrtemp2.Rows(im).Item("FSummary")) Then
                    Me.c1fgysk.SetData(ic, 5, rrtemp2.Rows(im).Item("FSummary"))
                Else
                    Me.c1fgysk.SetData(ic, 5, "")
                End If

                If rrtemp2.Rows(im).Item("FMoneyDirect") = 0 Then
                    Me.c1fgysk.SetData(ic, 6, rrtemp2.Rows(im).Item("FMoney"))

                Else
                    Me.c1fgysk.SetData(ic, 7, 0 - rrtemp2.Rows(im).Item("FMoney"))
                End If
            Next
            ic = Me.c1fgysk.Rows.Count - 1
            Me.c1fgysk.SetData(ic, 6, Format(v5, "###,##0.00"))
            Me.c1fgysk.SetData(ic, 7, Format(v6, "###,##0.00"))

            cr = Me.c1fgysk.GetCellRange(7, 6, ic, 7)
            cr.Style = Me.c1fgysk.Styles.Item("num1")

        Catch ex As Exception
            ' Any database or parse failure is reported in a message box, and the grid may be left
            ' partly refreshed.
            Dim errmsg As Exception = ex
            If cnsk.State = ConnectionState.Open Then cnsk.Close()
            MsgBox("程序运行出错。" & errmsg.Message, MsgBoxStyle.Information, "提示")
        Finally
            ' A new connection is created on every call and disposed here on every exit path.
            If cnsk.State = ConnectionState.Open Then cnsk.Close()
            cnsk.Dispose()
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes the tick perform the load only once.
        Me.Timer1.Enabled = False
        initdatagx()
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are dispatched on their Tag text.
        Dim tsb As String = e.Button.Tag
        Select Case tsb
            Case "选择"
                Dim fsel As FRMyetjsel
                ' The dialog is seeded with the current selection; only OK replaces strsel and
                ' rebuilds the grid, while cancel keeps the old view.
                fsel = New FRMyetjsel(strsel)
                If fsel.ShowDialog() = DialogResult.OK Then
                    strsel = fsel.strreturn
                    initdatagx()
                End If
            Case "刷新"
                initdatagx()

            Case "引出"
                Dim sfd As New SaveFileDialog
                sfd.OverwritePrompt = True
                sfd.Filter = "EXCEL文件(*.xls)|*.xls"

                If sfd.ShowDialog() = DialogResult.OK Then
                    Dim strFilename As String
                    strFilename = sfd.FileName
                    If strFilename <> "" Then

                        ' Any existing file is deleted before export; the export includes fixed
                        ' cells and only visible rows and columns.
                        If System.IO.File.Exists(strFilename) Then System.IO.File.Delete(strFilename)
                        Application.DoEvents()
                        Me.c1fgysk.SaveExcel(strFilename, "sheet1", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells + C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                        PrintProcess2(strFilename, Me.c1fgysk)
                    End If
                End If
            Case "打印"

                ' Print and preview differ only in the fifth argument, False or True; both use
                ' layout id 4 and the same title.
                Dim fpr As New Frmmainbillprintp(4, Me.c1fgysk, "余额调节表", 0, False, "")
                fpr.ShowDialog()
            Case "预览"
                Dim fpr As New Frmmainbillprintp(4, Me.c1fgysk, "余额调节表", 0, True, "")
                fpr.ShowDialog()
            Case "保存格式"
                ' Saves the current layout under id 4, the same id the load handler reads column
                ' widths from.
                savemrdykd(4, Me.c1fgysk)
            Case "打印"
            Case "预览"
            Case "关闭"
                Me.Close()
        End Select
    End Sub
End Class
