' Builds a cash-count and reconciliation grid for one account book and date. The user types the
' physical count into row 1, and row 2 is filled with the day's cash journal totals from the OleDb
' database. When main.flaglinksuccess is set, row 4 is filled with general ledger totals from SQL
' Server. Row 3 shows journal minus count, and row 5 shows ledger minus journal. The
' comma-separated selection string drives every query, and initdatagx recomputes the grid on load,
' on refresh and after a new selection. The toolbar also previews, prints or exports the grid.
Imports system.Data.OleDb
Imports system.Data.SqlClient
Imports system.IO

Public Class FRMxjpddz
    Inherits System.Windows.Forms.Form
    Dim flagdatachanged As Boolean = False
    ''' <summary>
    ''' Comma-separated selection: element 0 is the account book id (CInt), element 1 is the date
    ''' (CDate), and element 2 is split on "_" with its first part used as the ledger ccode.
    ''' </summary>
    Dim strsel As String = ""

    Public Sub New(ByVal parstrsel As String)
        MyBase.New()
        strsel = ""
        flagdatachanged = False
        Me.InitializeComponent()
        strsel = parstrsel
    End Sub

    ''' <summary>
    ''' Columns used by the code: 0 holds the row labels, 1 the opening balance, 2 the debits, 3 the
    ''' credits, and 4 the closing balance.
    ''' </summary>
    Private Sub FRMxjpddz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        c1fgysk.SetData(1, 0, "现金实盘数")
        c1fgysk.SetData(2, 0, "现金日记账")
        c1fgysk.SetData(3, 0, "账存差额")
        c1fgysk.SetData(4, 0, "现金分类账")
        c1fgysk.SetData(5, 0, "账账差额")


        Dim i As Short

        ' Starts at row 2 so that row 1, the physical count, stays editable and feeds the
        ' AfterEdit handler.
        For i = 2 To c1fgysk.Rows.Count - 1
            c1fgysk.Rows(i).AllowEditing = False
        Next
        c1fgysk.SetCellImage(1, 1, ImageList1.Images(0))
        c1fgysk.SetCellImage(1, 2, ImageList1.Images(0))
        c1fgysk.SetCellImage(1, 3, ImageList1.Images(0))

        c1fgysk.SetCellImage(3, 1, ImageList1.Images(0))
        c1fgysk.SetCellImage(3, 2, ImageList1.Images(0))
        c1fgysk.SetCellImage(3, 3, ImageList1.Images(0))

        ' Fills the grid before the widths are applied, so a query error still leaves the labels
        ' and images in place.
        initdatagx()

        '初始化列宽

        Dim moddatacmd As New OleDb.OleDbDataAdapter("select fid,frow,fwidth  from XIN_PRINTSYS2 where fid = 1 order by frow", main.strsysdata)
        Dim digitaldatatable As New DataTable
        moddatacmd.Fill(digitaldatatable)

        ' The i-th saved row ordered by frow sets the width of the i-th grid column, so the table
        ' needs at least as many rows as the grid has columns.
        If digitaldatatable.Rows.Count > 0 Then
            For i = 0 To c1fgysk.Cols.Count - 1
                c1fgysk.Cols(i).WidthDisplay = digitaldatatable.Rows(i).Item("fwidth")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reads the journal figures first and then, only when the ledger link is flagged, the ledger
    ''' figures. It writes rows 2 to 5 and reuses the count already typed in row 1.
    ''' </summary>
    Private Sub initdatagx()

        Dim cn As New OleDb.OleDbConnection(main.strsysdata)
        Dim cm As New OleDb.OleDbCommand

        cm.Connection = cn


        Dim strselarr() As String = strsel.Split(",")

        Dim dblstartbalance As Double = 0
        Dim dbljf As Double = 0
        Dim dbldf As Double = 0
        Dim dblgljf As Double = 0
        Dim dblgldf As Double = 0

        Dim dblgzcc As Double = 0

        Try
            cn.Open()
            cm.CommandText = "select fid,prebalance,closeoffdate from accountbookinfo where  fid  =?"
            cm.Parameters.Clear()
            ' The opening balance starts from prebalance and is later raised by all entries dated
            ' before the selected day.
            cm.Parameters.AddWithValue("@fid", CInt(strselarr(0)))
            Dim mrd1 As OleDbDataReader = cm.ExecuteReader
            If mrd1.Read Then
                dblstartbalance = mrd1(1)
            End If
            mrd1.Close()
            ' Sums fmoney over both directions with no sign handling, so the result is a net
            ' movement before the selected date.
            cm.CommandText = "select sum(fmoney) from bookofaccount where fbooktype =0  and  faccountbookid=? and fdate < ?"
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@faccountbookid", CInt(strselarr(0)))
            cm.Parameters.AddWithValue("@fdate", CDate(strselarr(1)))
            mrd1 = cm.ExecuteReader
            mrd1.Read()
            If Not IsDBNull(mrd1(0)) Then
                dblstartbalance = dblstartbalance + mrd1(0)
            End If
            mrd1.Close()


            cm.CommandText = "select  sum(fmoney) from bookofaccount where FMoneyDirect =0 and fbooktype =0  and  faccountbookid=? and fdate = ?"
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@faccountbookid", CInt(strselarr(0)))
            cm.Parameters.AddWithValue("@fdate", CDate(strselarr(1)))
            mrd1 = cm.ExecuteReader
            mrd1.Read()
            If Not IsDBNull(mrd1(0)) Then
                dbljf = mrd1(0)
            End If
            mrd1.Close()

            ' The SQL negates the credit sum, and row 2 column 4 then subtracts this value from
            ' the opening balance plus debits.
            cm.CommandText = "select 0 - sum(fmoney) from bookofaccount where FMoneyDirect =1 and fbooktype =0  and  faccountbookid=? and fdate = ?"
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@faccountbookid", CInt(strselarr(0)))
            cm.Parameters.AddWithValue("@fdate", CDate(strselarr(1)))
            mrd1 = cm.ExecuteReader
            mrd1.Read()
            If Not IsDBNull(mrd1(0)) Then
                dbldf = mrd1(0)
            End If
            mrd1.Close()
            ' The OleDb connection is closed before any SQL Server work, so at most one connection
            ' is open at a time.
            cn.Close()
            c1fgysk.SetData(2, 1, dblstartbalance)
            c1fgysk.SetData(2, 2, dbljf)
            c1fgysk.SetData(2, 3, dbldf)
            ' Example: opening 1000, debits 200, credits 50 gives a closing journal balance of
            ' 1150.
            c1fgysk.SetData(2, 4, dblstartbalance + dbljf - dbldf)

            ' Row 3 is journal closing minus the typed count, for example 1150 - 1100 = 50. With
            ' no numeric count, it is the journal closing alone.
            If IsNumeric(c1fgysk(1, 4)) Then
                c1fgysk.SetData(3, 4, c1fgysk(2, 4) - c1fgysk(1, 4))
            Else
                c1fgysk.SetData(3, 4, c1fgysk(2, 4))
            End If

            If Not main.flaglinksuccess Then
                ' With no ledger link, the ledger is treated as zero, so row 5 shows the negated
                ' journal figures and row 4 is left as it was.
                c1fgysk.SetData(5, 1, 0 - dblstartbalance)
                c1fgysk.SetData(5, 2, 0 - dbljf)
                c1fgysk.SetData(5, 3, 0 - dbldf)
                c1fgysk.SetData(5, 4, 0 - c1fgysk(2, 4))
            Else
                Dim acccn As New SqlConnection(main.strsysserver)
                Dim acccm As New SqlCommand

                Dim strtemp() As String = strselarr(2).Split("_")

                Try
                    acccn.Open()
                    acccm.Connection = acccn
                    ' The ledger opening comes from the period-1 mb value, to which the debits are
                    ' added and the credits subtracted for all vouchers before the selected date.
                    acccm.CommandText = "SELECT mb FROM GL_accsum WHERE (ccode = @ccode) AND (iperiod = 1)"
                    acccm.Parameters.Clear()
                    acccm.Parameters.AddWithValue("@ccode", strtemp(0))
                    Dim mrdacc As SqlDataReader = acccm.ExecuteReader
                    If mrdacc.Read Then
                        dblgzcc = mrdacc(0)
                    End If
                    mrdacc.Close()

                    acccm.CommandText = "SELECT SUM(md) AS d, SUM(mc) AS c FROM GL_accvouch " & _
    "WHERE (ccode = @ccode) and dbill_date < @dbilldate"
                    acccm.Parameters.Clear()
                    acccm.Parameters.AddWithValue("@ccode", strtemp(0))
                    acccm.Parameters.AddWithValue("@dbilldate", CDate(strselarr(1)))
                    mrdacc = acccm.ExecuteReader
                    If mrdacc.Read Then
                        If Not IsDBNull(mrdacc(0)) Then
                            dblgzcc = dblgzcc + mrdacc(0)
                        End If
                        If Not IsDBNull(mrdacc(1)) Then
                            dblgzcc = dblgzcc - mrdacc(1)
                        End If
                    End If
                    mrdacc.Close()


                    acccm.CommandText = "SELECT SUM(md) AS d, SUM(mc) AS c FROM GL_accvouch " & _
 "WHERE (ccode = @ccode) and dbill_date = @dbilldate"
                    acccm.Parameters.Clear()
                    acccm.Parameters.AddWithValue("@ccode", strtemp(0))
                    acccm.Parameters.AddWithValue("@dbilldate", CDate(strselarr(1)))
                    mrdacc = acccm.ExecuteReader
                    ' Only vouchers on exactly the selected date count as the day's ledger debits
                    ' and credits.
                    If mrdacc.Read Then
                        If Not IsDBNull(mrdacc(0)) Then
                            dblgljf = mrdacc(0)
                        End If
                        If Not IsDBNull(mrdacc(1)) Then
                            dblgldf = mrdacc(1)
                        End If
                    End If
                    mrdacc.Close()

                    acccn.Close()

                    c1fgysk.SetData(4, 1, dblgzcc)
                    c1fgysk.SetData(4, 2, dblgljf)
                    c1fgysk.SetData(4, 3, dblgldf)
                    c1fgysk.SetData(4, 4, dblgzcc + dblgljf - dblgldf)

                    c1fgysk.SetData(5, 1, dblgzcc - dblstartbalance)
                    c1fgysk.SetData(5, 2, dblgljf - dbljf)
                    c1fgysk.SetData(5, 3, dblgldf - dbldf)
                    ' Every column of row 5 is ledger minus journal, so a positive value means the
                    ' ledger is higher.
                    c1fgysk.SetData(5, 4, c1fgysk(4, 4) - c1fgysk(2, 4))

                Catch ex As Exception
                    ' On a ledger failure, rows 4 and 5 are blanked while the journal rows already
                    ' written stay in place.
                    Dim j As Integer
                    For j = 1 To 4
                        c1fgysk.SetData(4, j, "")
                        c1fgysk.SetData(5, j, "")
                    Next
                    MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "现金盘点与对账")

                Finally
                    If acccn.State = ConnectionState.Open Then
                        acccn.Close()
                    End If
                    acccn.Dispose()
                End Try

            End If
        Catch ex As Exception
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "现金盘点与对账")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the button's trimmed Tag text. Every branch except close ends the handler
    ''' straight away.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim strtag As String = e.Button.Tag
        strtag = strtag.Trim()
        If strtag = "选择" Then
            Dim frmsel As New Frmxjsel(strsel)
            ' The selection is replaced and the grid rebuilt only when the dialog returns OK. A
            ' cancel leaves both unchanged.
            If frmsel.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strsel = frmsel.strreturn
                initdatagx()
            End If
            Exit Sub
        ElseIf strtag = "刷新" Then
            initdatagx()
            Exit Sub
        ElseIf strtag = "预览" Then
            Dim strarr() As String = strsel.Split(",")
            ' Preview and print build the same print form from the grid, the title and the account
            ' book id, and differ only in the fifth argument (True for preview).
            Dim frmmain As New Frmmainbillprintp(1, Me.c1fgysk, "现金盘点与对账表", CInt(strarr(0)), True, "")
            frmmain.ShowDialog()
            Exit Sub
        ElseIf strtag = "打印" Then
            Dim strarr() As String = strsel.Split(",")
            Dim frmmain As New Frmmainbillprintp(1, Me.c1fgysk, "现金盘点与对账表", CInt(strarr(0)), False, "")
            frmmain.ShowDialog()
            Exit Sub
        ElseIf strtag = "引出" Then
            Dim sfdlg As New SaveFileDialog()
            sfdlg.OverwritePrompt = True
            sfdlg.Filter = "EXCEL文件(*.xls)|*.xls"
            If sfdlg.ShowDialog() = DialogResult.OK Then

                Dim strfilename As String = sfdlg.FileName
                If strfilename <> "" Then
                    ' Any existing file is deleted before SaveExcel writes it, after the dialog
                    ' has already asked to confirm the overwrite.
                    If File.Exists(strfilename) Then
                        File.Delete(strfilename)
                    End If
                    Application.DoEvents()

                    ' IncludeFixedCells exports the label column and the header, while VisibleOnly
                    ' leaves out hidden rows and columns.
                    Me.c1fgysk.SaveExcel(strfilename, "sheet1", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells Or C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                    PrintProcess2(strfilename, Me.c1fgysk)
                End If
            End If
            Exit Sub
        ElseIf strtag = "关闭" Then
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Reacts only to edits of the physical count (row 1, column 4) and rewrites the row 3
    ''' difference as text in "###,##0.00" format.
    ''' </summary>
    Private Sub c1fgysk_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles c1fgysk.AfterEdit

        If c1fgysk.Row = 1 And c1fgysk.Col = 4 Then
            If IsNumeric(c1fgysk(c1fgysk.Row, c1fgysk.Col)) Then
                If IsNumeric(c1fgysk(c1fgysk.Row + 1, c1fgysk.Col)) Then
                    ' Example: a journal of 1150 and a count of 1100 give "50.00" in row 3.
                    c1fgysk(c1fgysk.Row + 2, c1fgysk.Col) = Format(c1fgysk(c1fgysk.Row + 1, c1fgysk.Col) - c1fgysk(c1fgysk.Row, c1fgysk.Col), "###,##0.00")
                Else
                    ' Journal not numeric: the difference is the negated count, so 1100 gives
                    ' "-1,100.00".
                    c1fgysk(c1fgysk.Row + 2, c1fgysk.Col) = Format(0 - c1fgysk(c1fgysk.Row, c1fgysk.Col), "###,##0.00")
                End If

            Else
                If IsNumeric(c1fgysk(c1fgysk.Row + 1, c1fgysk.Col)) Then
                    c1fgysk(c1fgysk.Row + 2, c1fgysk.Col) = Format(c1fgysk(c1fgysk.Row + 1, c1fgysk.Col), "###,##0.00")
                Else
                    ' With neither the count nor the journal numeric, the difference cell is
                    ' cleared.
                    c1fgysk(c1fgysk.Row + 2, c1fgysk.Col) = ""
                End If
            End If


        End If
    End Sub

End Class
