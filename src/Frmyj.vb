' Shows every account book with its current accounting period and lets the user close that period
' or reopen the previous one. initdata fills the grid from accountbookinfo and stores each book's
' close-off date in datenow. The toolbar handler reads the selected row's month and fid back from
' the grid and takes the year from datenow. It writes a CloseOffDate one month later or earlier,
' then calls initdata again so the grid and the dictionary match the database. Closing first
' checks for unaudited entries inside the period's date range, which depends on the Period2
' cut-off day in sysparam.
Option Explicit On

Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System
Public Class Frmyj

    ''' <summary>
    ''' Holds the close-off date of each book by fid; the selected book's year dates its period.
    ''' </summary>
    Dim datenow As New Dictionary(Of String, Date)

    Private Sub Frmyj_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        c1fgcust.Rows(0).HeightDisplay = 30

        Call initdata("")
    End Sub

    ''' <summary>
    ''' Enables toolbarmod only when a data row is selected and its close-off month (column 3) is
    ''' greater than the book's creation month (column 4). For example, months 3 and 1 enable it,
    ''' while equal months leave it disabled.
    ''' </summary>
    Private Sub c1fgcust_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.RowColChange
        toolbarmod.Enabled = False
        If c1fgcust.Row < 1 Then Exit Sub
        If c1fgcust.Item(c1fgcust.Row, 3) <= c1fgcust.Item(c1fgcust.Row, 4) Then Exit Sub
        toolbarmod.Enabled = True
    End Sub

    Private Sub initdata(ByVal strwhere As String)
        Dim conn As New OleDbConnection(strsysdata)
        Dim comm1 As New OleDbCommand
        ' Cutting the grid back to the header row first means a failed query leaves an empty grid
        ' rather than the rows from the previous load.
        c1fgcust.Rows.Count = 1
        comm1.Connection = conn
        Dim dada As New OleDbDataAdapter
        Dim datatab1 As New DataTable
        Try
            conn.Open()
            comm1.CommandText = "SELECT fid,bookname ,createdate,closeoffdate from accountbookinfo order by   fid"
            dada.SelectCommand = comm1
            dada.Fill(datatab1)
            ' Each book fills one row: column 0 holds the 1-based row number, 1 the name, 2 the
            ' period label, 3 the close-off month, 4 the creation month and 5 the fid. The toolbar
            ' handler reads fid from the last column, so fid must stay last.
            c1fgcust.Rows.Count = 1 + datatab1.Rows.Count
            conn.Close()
            Dim a As Short
            For a = 0 To datatab1.Rows.Count - 1
                c1fgcust.SetData(a + 1, 1, datatab1.Rows(a).Item("bookname"), False)
                Dim str As Date = datatab1.Rows(a).Item("closeoffdate")
                ' A reload overwrites each fid's entry with the newest close-off date. The toolbar
                ' handler takes the year from here because the grid keeps only months.
                datenow(CStr(datatab1.Rows(a).Item("fid"))) = str
                ' Close-off month 4 gives the label "第4期". The close handler compares this text
                ' against "第12期".
                c1fgcust.SetData(a + 1, 2, "第" & str.Month & "期", False)
                c1fgcust.SetData(a + 1, 3, str.Month, False)
                str = datatab1.Rows(a).Item("createdate")
                c1fgcust.SetData(a + 1, 4, str.Month, False)
                c1fgcust.SetData(a + 1, 5, datatab1.Rows(a).Item("fid"), False)
                c1fgcust.SetData(a + 1, 0, a + 1)
            Next
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then conn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "提示")
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Dispose()
        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim accid As String
        ' Buttons are told apart by their Tag text: close the period, reverse the closing, or
        ' close the form.
        Select Case e.Button.Tag
            Case "结账"
                If MsgBox("是否要进行结账？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
                ' Requires a selected row whose last column holds a numeric fid, so the header row
                ' and rows without one are ignored.
                If (c1fgcust.Row < 1) OrElse ((IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) = False)) Then Exit Sub

                ' Period 12 is not closed here; the user is sent to the year-end carry-forward
                ' instead. As a result, this path never moves the close-off date into the next
                ' year.
                If c1fgcust.Item(c1fgcust.Row, 2) = "第12期" Then
                    MsgBox("请使用年度结转。", MsgBoxStyle.Information, "")
                    Exit Sub
                End If


                Dim conn As New OleDbConnection(strsysdata)
                Dim comm1 As New OleDbCommand
                accid = c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)
                comm1.Connection = conn
                Dim ckbool As Boolean = False
                Dim cktime As Date = datenow(accid)
                Dim sfday As Short
                Dim sfnextb As Short  '是否要跳到下一个月
                Dim dateb As Date
                Dim datee As Date
                Try
                    conn.Open()
                    sfday = 0
                    sfnextb = 0
                    ' Period2 is the cut-off day of each period. When it is absent, sfday stays 0
                    ' and periods follow calendar months.
                    comm1.CommandText = "select fvalue from sysparam where fname ='Period2'"
                    Dim rs As OleDbDataReader
                    rs = comm1.ExecuteReader
                    If rs.Read Then
                        sfday = rs(0)
                        sfnextb = sfday + 1
                    End If
                    rs.Close()
                    Dim lasmonth As Short
                    lasmonth = c1fgcust.Item(c1fgcust.Row, 3)

                    ' Combines the grid's month with the stored year. For example, close-off month
                    ' 3 gives the first of month 3 of that year.
                    cktime = CDate(cktime.Year & "-" & lasmonth & "-01")

                    ' Calendar periods run from the first of the month to the day before the first
                    ' of the next month; month 12 ends on day 31.
                    If sfday = 0 Then
                        dateb = cktime.Year & "-" & cktime.Month & "-01"
                        If cktime.Month = 12 Then
                            datee = cktime.Year & "-" & cktime.Month & "-31"
                        Else
                            datee = CDate(cktime.Year & "-" & cktime.Month + 1 & "-01").AddDays(-1)
                        End If
                    Else
                        ' With a cut-off day, the period runs from the day after the cut-off in
                        ' the previous month to the cut-off day in this month. For sfday 25 and
                        ' month 3 that is the 26th of month 2 through the 25th of month 3. For
                        ' month 1 it starts on the 26th of month 12 of the previous year.
                        If cktime.Month = 1 Then
                            dateb = (cktime.Year - 1) & "-12-" & sfnextb
                        Else
                            dateb = CDate((cktime.Year) & "-" & cktime.Month - 1 & "-01").AddDays(sfday)
                        End If
                        datee = cktime.Year & "-" & cktime.Month & "-" & sfday
                    End If

                    ' Any unaudited entry of book type 0 or 1 dated inside the range blocks
                    ' closing. OleDb binds ? markers by position, so the three parameters must be
                    ' added in this order.
                    comm1.CommandText = "select top 1 fid from bookofaccount  where fAudited = 0 and  (fbooktype =1 or fbooktype=0) and fdate >=? and fdate <=? and faccountbookid=?"
                    comm1.Parameters.Add("@dateb", OleDbType.Date).Value = dateb
                    comm1.Parameters.Add("@datee", OleDbType.Date).Value = datee
                    comm1.Parameters.Add("@accid", OleDbType.Integer).Value = CInt(accid)
                    rs = comm1.ExecuteReader
                    If rs.Read Then
                        ckbool = True
                    End If
                    rs.Close()

                    If ckbool Then
                        conn.Close()
                        MsgBox("请在全部过账后再结账。", MsgBoxStyle.OkOnly, "提示")
                        Exit Sub
                    Else
                        cktime = CDate(datenow(accid).Year & "-" & lasmonth & "-01")
                        ' The command is reused, so the range parameters from the check must be
                        ' removed before binding the update's two markers.
                        comm1.Parameters.Clear()
                        comm1.CommandText = "update accountbookinfo set CloseOffDate =? where fid =?"
                        ' Advances CloseOffDate to the first of the following month, so month 3
                        ' becomes month 4, which initdata then shows as the next period.
                        comm1.Parameters.Add("@closeoffdate", OleDbType.Date).Value = cktime.AddMonths(1)
                        comm1.Parameters.Add("@fid", OleDbType.Integer).Value = CInt(accid)
                        comm1.ExecuteNonQuery()
                        conn.Close()
                        Dim rowint As Short
                        ' initdata rebuilds every grid row, so the selected row index is saved and
                        ' restored. This relies on rows keeping their fid order.
                        rowint = c1fgcust.Row
                        Call initdata("")
                        c1fgcust.Row = rowint

                        MsgBox("结账完成。", MsgBoxStyle.Information, "提示")
                    End If
                Catch ex As Exception
                    If conn.State = ConnectionState.Open Then conn.Close()
                    MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "月结")
                Finally
                    If conn.State = ConnectionState.Open Then conn.Close()
                    conn.Dispose()
                End Try

            Case "反结账"
                If (c1fgcust.Row < 1) OrElse ((IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) = False)) Then Exit Sub
                If MsgBox("是否要进行反结账？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub


                Dim conn As New OleDbConnection(strsysdata)
                Dim comm1 As New OleDbCommand
                accid = c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)
                comm1.Connection = conn
                Dim lasmonth As Short = c1fgcust.Item(c1fgcust.Row, 3)
                ' Reopening moves CloseOffDate back one month from the first of the shown month,
                ' without the unaudited-entry check. Month 1 goes to month 12 of the previous year
                ' because AddMonths carries the year.
                Dim cktime As Date = CDate(datenow(accid).Year & "-" & lasmonth & "-01")
                Try
                    conn.Open()
                    comm1.CommandText = "update accountbookinfo set CloseOffDate =? where fid =?"
                    comm1.Parameters.Add("@closeoffdate", OleDbType.Date).Value = cktime.AddMonths(-1)
                    comm1.Parameters.Add("@fid", OleDbType.Integer).Value = CInt(accid)
                    comm1.ExecuteNonQuery()
                    conn.Close()
                    Dim rowint As Short = 0
                    rowint = c1fgcust.Row
                    Call initdata("")
                    c1fgcust.Row = rowint

                    MsgBox("反结账完成。", MsgBoxStyle.Information, "提示")
                Catch ex As Exception
                    If conn.State = ConnectionState.Open Then conn.Close()
                    MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "月结")
                Finally
                    If conn.State = ConnectionState.Open Then conn.Close()
                    conn.Dispose()
                End Try

            Case "关闭"
                Me.Close()
        End Select

    End Sub

End Class
