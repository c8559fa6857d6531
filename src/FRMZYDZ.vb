' Shows two sets of BookOfAccount rows of one account book, type 1 in c1fgysk and type 2 in c1fg2,
' and reconciles them. A match is recorded as cbrelate rows that pair the two records, and
' FCheckOffFlag is set to 1 on both records. The filter string strsel drives every load by
' initdatagx and supplies the book id written into cbrelate; it comes from the constructor and can
' be replaced through the selection dialog. Matching is automatic (equal amounts, optionally equal
' cheque numbers) or manual over rows flagged in the last grid column, and a jobid groups the
' cbrelate rows of one match so that cancelling undoes the whole group. Each write runs in a
' transaction, and a successful commit is followed by a reload so the grids show the stored state.
Imports System.Data.OleDb
Public Class FRMZYDZ
    ''' <summary>
    ''' Comma-separated filter with three parts: book id, start date, and check-off state, where 2
    ''' means no state filter. The first part is also written as bookid into cbrelate.
    ''' </summary>
    Private strsel As String = ""
    ''' <summary>
    ''' True while one handler sets the other grid's Row, so the AfterRowColChange this raises
    ''' returns at once instead of syncing back.
    ''' </summary>
    Private flagdatachanged As Boolean = False
    ''' <summary>
    ''' The string must have at least three comma-separated parts, because initdatagx and the
    ''' reconcile routines index parts 0 to 2 directly.
    ''' </summary>
    Public Sub New(ByVal parstrsel As String)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        strsel = parstrsel
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    
    ''' <summary>
    ''' On a move to a reconciled row of c1fg2, finds the cashid paired with that row's id in
    ''' cbrelate and selects the c1fgysk row whose second-last column holds it. Errors are caught
    ''' and ignored, which leaves the c1fgysk selection unchanged.
    ''' </summary>
    Private Sub c1fg2_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles c1fg2.AfterRowColChange
        If flagdatachanged = False Then
            ' Only a change of row counts; moving between columns of the same row does nothing.
            If e.NewRange.r1 <> e.OldRange.r1 Then
                Dim i As Integer = c1fg2.Row
                If i >= 1 Then
                    ' Column 6 holds FCheckOffFlag, and a row that is not reconciled has no
                    ' partner to show.
                    If c1fg2(i, 6) = False Then
                        Exit Sub

                    End If
                    Dim dbconn As New OleDbConnection(strsysdata)
                    Dim dbcom As New OleDbCommand
                    Dim rd As OleDbDataReader
                    dbcom.Connection = dbconn
                    Try
                        dbconn.Open()
                        ' When a group has several partners, only the first row the reader returns
                        ' is used.
                        dbcom.CommandText = "select cashid  from cbrelate  where bankid=" & c1fg2(i, c1fg2.Cols.Count - 2)
                        rd = dbcom.ExecuteReader
                        If rd.Read Then
                            ' From here on i holds the partner id, not the grid row.
                            i = rd(0)
                        End If
                        rd.Close()
                        dbconn.Close()
                        Dim ihide As Integer = c1fg2.Cols.Count - 2
                        For k As Integer = 1 To c1fgysk.Rows.Count - 1
                            If c1fgysk(k, ihide) = i Then
                                ' Setting Row raises c1fgysk_AfterRowColChange. The flag makes
                                ' that handler skip its lookup, so the two grids don't bounce the
                                ' selection back and forth.
                                flagdatachanged = True
                                c1fgysk.Row = k
                                flagdatachanged = False
                                Exit For
                            End If

                        Next

                    Catch ex As Exception
                    Finally
                        If dbconn.State = ConnectionState.Open Then
                            dbconn.Close()
                        End If
                        dbconn.Dispose()

                    End Try


                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the handler above: from a reconciled row of c1fgysk it finds the BankID paired
    ''' with that row's id as CashID and selects the matching row in c1fg2.
    ''' </summary>
    Private Sub c1fgysk_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles c1fgysk.AfterRowColChange
        If flagdatachanged = False Then
            If e.NewRange.r1 <> e.OldRange.r1 Then
                Dim i As Integer = c1fgysk.Row
                If i >= 1 Then
                    If c1fgysk(i, 6) = False Then
                        Exit Sub

                    End If
                    Dim dbconn As New OleDbConnection(strsysdata)
                    Dim dbcom As New OleDbCommand
                    Dim rd As OleDbDataReader
                    dbcom.Connection = dbconn
                    Try
                        dbconn.Open()
                        dbcom.CommandText = "select BankID from cbrelate  where cashid =" & c1fgysk(i, c1fgysk.Cols.Count - 2)
                        rd = dbcom.ExecuteReader
                        If rd.Read Then
                            i = rd(0)
                        End If
                        rd.Close()
                        dbconn.Close()
                        Dim ihide As Integer = Me.c1fg2.Cols.Count - 2
                        For k As Integer = 1 To c1fg2.Rows.Count - 1
                            If c1fg2(k, ihide) = i Then
                                flagdatachanged = True
                                Me.c1fg2.Row = k
                                flagdatachanged = False
                                Exit For
                            End If

                        Next
                    Catch ex As Exception
                    Finally
                        If dbconn.State = ConnectionState.Open Then
                            dbconn.Close()
                        End If
                        dbconn.Dispose()

                    End Try

                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Header row heights are doubled before the first load fills both grids from strsel.
    ''' </summary>
    Private Sub FRMZYDZ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        c1fg2.Rows(0).HeightDisplay *= 2
        c1fgysk.Rows(0).HeightDisplay *= 2

        initdatagx()

    End Sub
    ''' <summary>
    ''' The status bar spans the form, and its labels take 20%, 40% and 30% of its width; for
    ''' example, a width of 1000 gives 200, 400 and 300, leaving 10% unassigned. On each resize the
    ''' texts are rebuilt from today's date and the globals for account set, operator and registered
    ''' user.
    ''' </summary>
    Private Sub FRMZYDZ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        StatusStrip1.Width = Me.Width
        ToolStripStatusLabel1.Width = Math.Round(CDbl(StatusStrip1.Width) * 0.2)
        ToolStripStatusLabel2.Width = Math.Round(CDbl(StatusStrip1.Width) * 0.4)
        ToolStripStatusLabel3.Width = Math.Round(CDbl(StatusStrip1.Width) * 0.3)
        ToolStripStatusLabel2.Text = "当前帐套：" & strsyszdname & "          当前操作员：" & curusername
        ToolStripStatusLabel1.Text = "当前日期：" & Now.Date.ToShortDateString
        ToolStripStatusLabel3.Text = "注册单位：" & strsysreguser

    End Sub

    ''' <summary>
    ''' Reloads both grids from BookOfAccount under strsel: FBookType 1 rows go to c1fgysk and type
    ''' 2 rows to c1fg2, each laid out as number, date, cheque no., summary, debit, credit,
    ''' check-off flag, fgxh and fid. It then locks reconciled rows and fills the two total labels.
    ''' Every write in the form calls it afterwards so the grids match the database.
    ''' </summary>
    Private Sub initdatagx()
        Dim dbconn As New OleDbConnection(strsysdata)
        Dim dbcom As New OleDbCommand
        dbcom.Connection = dbconn
        Dim dT1, dt2 As New DataTable
        Dim da As New OleDbDataAdapter
        Dim strselstring As String = ""
        ' For example, "5,<date>,0" loads book 5 from that date on, unreconciled rows only, while
        ' a third part of 2 drops the check-off condition.
        Dim strarrsel() As String = strsel.Split(",")
        strselstring = "FAccountBookID=? and fdate >=? "
        ' The string part is converted to a number for this comparison, so a non-numeric third
        ' part throws here, before the Try.
        If strarrsel(2) <> 2 Then
            strselstring = strselstring & " and FCheckOffFlag =?"

        End If
        Try
            ' OleDb placeholders are positional, so parameters must be added in the order their ?
            ' marks appear: book id, date, then flag.
            dbcom.Parameters.AddWithValue("@FAccountBookID", CLng(strarrsel(0)))
            dbcom.Parameters.Add("@fdate", OleDbType.Date).Value = CDate(strarrsel(1))
            If strarrsel(2) <> 2 Then
                dbcom.Parameters.AddWithValue("@FCheckOffFlag", CInt(strarrsel(2)))
            End If
            dbconn.Open()
            dbcom.CommandText = "SELECT BookOfAccount.FID, BookOfAccount.FAccountBookID, " & _
                              "BookOfAccount.FDate, BookOfAccount.FChequeID," & _
                              "BookOfAccount.FSummary, BookOfAccount.FMoney, BookOfAccount.FCheckOffFlag, " & _
                              "BookOfAccount.FBookType, BookOfAccount.FMoneyDirect,fgxh " & _
                              "FROM BookOfAccount where fbooktype =1 and " & strselstring
            da.SelectCommand = dbcom
            ' Both queries reuse the same command and its parameters; only the text and the target
            ' table change.
            da.Fill(dT1)
            dbcom.CommandText = "SELECT BookOfAccount.FID, BookOfAccount.FAccountBookID, " & _
                               "BookOfAccount.FDate, BookOfAccount.FChequeID," & _
                               "BookOfAccount.FSummary, BookOfAccount.FMoney, BookOfAccount.FCheckOffFlag, " & _
                               "BookOfAccount.FBookType, BookOfAccount.FMoneyDirect,fgxh " & _
                               "FROM BookOfAccount where fbooktype =2 and " & strselstring

            da.SelectCommand = dbcom
            da.Fill(dt2)
            dbconn.Close()

            '加载银行日记账
            c1fgysk.Rows.Count = dT1.Rows.Count + 1
            ' Short counters cap each load at 32,767 rows; more would overflow.
            Dim m As Short
            Dim n As Short
            For m = 0 To dT1.Rows.Count - 1
                n = m + 1
                ' Column 0 shows a 1-based running number, not the fid.
                c1fgysk.SetData(n, 0, n)
                c1fgysk.SetData(n, 1, dT1.Rows(m)("fdate"))
                ' A null cheque number becomes "", so two rows without one compare equal in the
                ' cheque test of sdzdzzjsh.
                If IsDBNull(dT1.Rows(m)("FChequeID")) Then
                    c1fgysk.SetData(n, 2, "")
                Else
                    c1fgysk.SetData(n, 2, dT1.Rows(m)("FChequeID"))
                End If
                c1fgysk.SetData(n, 3, dT1.Rows(m)("FSummary"))
                ' FMoneyDirect 0 puts the amount in column 4; any other value puts its negation in
                ' column 5. For example, FMoney 100 with direction 1 gives column 5 = -100, which
                ' the sums below count as 0 - (-100) = 100.
                If dT1.Rows(m)("FMoneyDirect") = 0 Then
                    c1fgysk.SetData(n, 4, dT1.Rows(m)("FMoney"))
                    c1fgysk.SetData(n, 5, 0)
                Else
                    c1fgysk.SetData(n, 4, 0)
                    c1fgysk.SetData(n, 5, 0 - dT1.Rows(m)("FMoney"))
                End If
                ' Column 6 drives row locking, the reconcile routines and the row-change sync.
                c1fgysk.SetData(n, 6, dT1.Rows(m)("FCheckOffFlag"))
                If IsDBNull(dT1.Rows(m)("fgxh")) Then
                    c1fgysk.SetData(n, 7, 0)
                Else
                    c1fgysk.SetData(n, 7, dT1.Rows(m)("fgxh"))
                End If
                c1fgysk.SetData(n, 8, dT1.Rows(m)("fid"))
            Next
            ' Same layout for the type 2 rows in c1fg2.
            c1fg2.Rows.Count = dt2.Rows.Count + 1
            For m = 0 To dt2.Rows.Count - 1
                n = m + 1
                c1fg2.SetData(n, 0, n)
                c1fg2.SetData(n, 1, dt2.Rows(m)("fdate"))
                If IsDBNull(dt2.Rows(m)("FChequeID")) Then
                    c1fg2.SetData(n, 2, "")
                Else
                    c1fg2.SetData(n, 2, dt2.Rows(m)("FChequeID"))
                End If
                c1fg2.SetData(n, 3, dt2.Rows(m)("FSummary"))
                If dt2.Rows(m)("FMoneyDirect") = 0 Then
                    c1fg2.SetData(n, 4, dt2.Rows(m)("FMoney"))
                    c1fg2.SetData(n, 5, 0)
                Else
                    c1fg2.SetData(n, 4, 0)
                    c1fg2.SetData(n, 5, 0 - dt2.Rows(m)("FMoney"))
                End If

                c1fg2.SetData(n, 6, dt2.Rows(m)("FCheckOffFlag"))
                If IsDBNull(dt2.Rows(m)("fgxh")) Then
                    c1fg2.SetData(n, 7, 0)
                Else
                    c1fg2.SetData(n, 7, dt2.Rows(m)("fgxh"))
                End If
                c1fg2.SetData(n, 8, dt2.Rows(m)("fid"))
            Next
            ' hj holds four sums (indices 0 to 3): all rows and reconciled rows of c1fgysk, then
            ' the same two for c1fg2.
            Dim hj(3) As Double
            For m = 1 To c1fgysk.Rows.Count - 1
                hj(0) += c1fgysk(m, 4) - c1fgysk(m, 5)
                If c1fgysk(m, 6) Then
                    hj(1) += c1fgysk(m, 4) - c1fgysk(m, 5)
                    ' Reconciled rows are made read-only and have column 9 set to False;
                    ' unreconciled rows stay editable.
                    c1fgysk.Rows(m).AllowEditing = False
                    c1fgysk.SetData(m, 9, False)

                Else
                    c1fgysk.Rows(m).AllowEditing = True

                End If

            Next
            For m = 1 To c1fg2.Rows.Count - 1
                hj(2) += c1fg2(m, 4) - c1fg2(m, 5)
                If c1fg2(m, 6) Then
                    hj(3) += c1fg2(m, 4) - c1fg2(m, 5)
                    c1fg2.Rows(m).AllowEditing = False
                    c1fg2.SetData(m, 9, False)
                Else
                    c1fg2.Rows(m).AllowEditing = True

                End If

            Next
            ' Totals (debit - credit) of each grid and of its reconciled rows.
            label4.Text = "      金额合计：" & Format(hj(0), "###,##0.00") & "                                            对账合计：" & Format(hj(1), "###,##0.00")
            label5.Text = "金额合计：" & Format(hj(2), "###,##0.00") & "                                            对账合计：" & Format(hj(3), "###,##0.00")

        Catch ex As Exception
            ' The grids keep whatever rows were filled before the error.
            If dbconn.State = ConnectionState.Open Then
                dbconn.Close()

            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")

        Finally
            If dbconn.State = ConnectionState.Open Then
                dbconn.Close()

            End If
            dbconn.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Automatic matching by amount: each unreconciled c1fgysk row pairs with the first
    ''' unreconciled c1fg2 row whose debit and credit columns are equal. Each pair gets its own
    ''' jobid and cbrelate row, and FCheckOffFlag 1 on both records, all in one transaction. For
    ''' example, c1fgysk rows of 100 and 100 against one c1fg2 row of 100: the first pairs, and the
    ''' second finds no free partner and stays open.
    ''' </summary>
    Private Sub sdzdzzje()
        Dim dbconn As New OleDbConnection(strsysdata)
        Dim dbcom As New OleDbCommand
        dbcom.Connection = dbconn
        Dim jobid As Integer
        ' ihide is the last column, so ihide - 1 is the second-last column, whose value is written
        ' as cashid/bankid and matched against fid.
        Dim ihide As Short = c1fgysk.Cols.Count - 1
        Try
            ' Errors from here up to the transaction start reach the outer Catch, which ignores
            ' them: no message and no reload.
            dbconn.Open()
            ' New job ids continue after the largest stored one, and an empty table (a null max)
            ' starts at 1; for example, a max of 41 gives the first pair 42.
            dbcom.CommandText = "select max(jobid) from cbrelate"
            Dim rd As OleDbDataReader
            rd = dbcom.ExecuteReader
            rd.Read()
            If IsDBNull(rd(0)) Then
                jobid = 1
            Else
                jobid = rd(0) + 1
            End If

            rd.Close()
            Dim mytrans As OleDbTransaction
            mytrans = dbconn.BeginTransaction
            Try
                Dim arrstrsel() As String = strsel.Split(",")
                dbcom.Transaction = mytrans
                For icgx As Short = 1 To c1fgysk.Rows.Count - 1
                    If c1fgysk(icgx, 6) = False Then
                        For icgx2 As Short = 1 To c1fg2.Rows.Count - 1
                            If c1fg2(icgx2, 6) = False Then
                                If c1fgysk(icgx, 4) = c1fg2(icgx2, 4) Then
                                    If c1fgysk(icgx, 5) = c1fg2(icgx2, 5) Then
                                        dbcom.CommandText = "insert into cbrelate(bookid,cashid,bankid,jobid) values(" & CLng(arrstrsel(0)) & "," & c1fgysk(icgx, ihide - 1) & "," & c1fg2(icgx2, ihide - 1) & "," & jobid & ")"
                                        dbcom.ExecuteNonQuery()
                                        dbcom.CommandText = ("update bookofaccount set fCheckOffFlag =1 where fid =" & c1fgysk(icgx, ihide - 1))
                                        dbcom.ExecuteNonQuery()
                                        dbcom.CommandText = ("update bookofaccount set fCheckOffFlag =1 where fid =" & c1fg2(icgx2, ihide - 1))
                                        dbcom.ExecuteNonQuery()
                                        ' Marking column 6 during the loop keeps a c1fg2 row from
                                        ' being paired twice, and Exit For moves on to the next
                                        ' c1fgysk row.
                                        c1fg2.SetData(icgx2, 6, True)
                                        c1fgysk.SetData(icgx, 6, True)
                                        jobid = jobid + 1
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
                mytrans.Commit()
                dbconn.Close()
                ' The reload replaces the in-memory marks with the stored flags.
                initdatagx()
            Catch ex As Exception
                ' Nothing was stored: the grids are reloaded to drop the rows marked in this run.
                mytrans.Rollback()
                MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                initdatagx()
            End Try
        Catch ex As Exception
        Finally
            If dbconn.State = ConnectionState.Open Then
                dbconn.Close()
            End If
            dbconn.Dispose()

        End Try


    End Sub
    ''' <summary>
    ''' Same as sdzdzzje, except that a pair also needs equal cheque numbers (column 2) besides
    ''' equal debit and credit.
    ''' </summary>
    Private Sub sdzdzzjsh()
        Dim dbconn As New OleDbConnection(strsysdata)
        Dim dbcom As New OleDbCommand
        dbcom.Connection = dbconn
        Dim jobid As Integer
        Dim ihide As Short = c1fgysk.Cols.Count - 1
        Try
            dbconn.Open()
            dbcom.CommandText = "select max(jobid) from cbrelate"
            Dim rd As OleDbDataReader
            rd = dbcom.ExecuteReader
            rd.Read()
            If IsDBNull(rd(0)) Then
                jobid = 1
            Else
                jobid = rd(0) + 1
            End If

            rd.Close()
            Dim mytrans As OleDbTransaction
            mytrans = dbconn.BeginTransaction
            Try
                Dim arrstrsel() As String = strsel.Split(",")
                dbcom.Transaction = mytrans
                For icgx As Short = 1 To c1fgysk.Rows.Count - 1
                    If c1fgysk(icgx, 6) = False Then
                        For icgx2 As Short = 1 To c1fg2.Rows.Count - 1
                            If c1fg2(icgx2, 6) = False Then
                                ' Two rows that both had a null cheque number hold "" here and
                                ' pass this test.
                                If c1fgysk(icgx, 2) = c1fg2(icgx2, 2) Then
                                    If c1fgysk(icgx, 4) = c1fg2(icgx2, 4) Then
                                        If c1fgysk(icgx, 5) = c1fg2(icgx2, 5) Then
                                            dbcom.CommandText = "insert into cbrelate(bookid,cashid,bankid,jobid) values(" & CLng(arrstrsel(0)) & "," & c1fgysk(icgx, ihide - 1) & "," & c1fg2(icgx2, ihide - 1) & "," & jobid & ")"
                                            dbcom.ExecuteNonQuery()
                                            dbcom.CommandText = ("update bookofaccount set fCheckOffFlag =1 where fid =" & c1fgysk(icgx, ihide - 1))
                                            dbcom.ExecuteNonQuery()
                                            dbcom.CommandText = ("update bookofaccount set fCheckOffFlag =1 where fid =" & c1fg2(icgx2, ihide - 1))
                                            dbcom.ExecuteNonQuery()
                                            c1fg2.SetData(icgx2, 6, True)
                                            c1fgysk.SetData(icgx, 6, True)
                                            jobid = jobid + 1
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
                mytrans.Commit()
                dbconn.Close()
                initdatagx()
            Catch ex As Exception
                ' Nothing was stored: the grids are reloaded to drop the rows marked in this run.
                mytrans.Rollback()
                MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                initdatagx()
            End Try
        Catch ex As Exception
        Finally
            If dbconn.State = ConnectionState.Open Then
                dbconn.Close()
            End If
            dbconn.Dispose()

        End Try


    End Sub
    ''' <summary>
    ''' Dispatches on the clicked button's Tag text.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case e.Button.Tag
            ' "选择" (select) opens Frmzysel with the current filter. On OK, its strreturn becomes
            ' strsel and the grids reload.
            Case "选择"
                Dim frm As New Frmzysel(strsel)
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.strsel = frm.strreturn
                    initdatagx()
                End If
            Case "刷新"
                initdatagx()
            ' "自动对账" (automatic reconciliation): a shortreturn of 0 from FRMzydzyj chooses
            ' matching by cheque number and amount, and any other value chooses amount alone.
            Case "自动对账"
                Dim frm As New FRMzydzyj
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If frm.shortreturn = 0 Then
                        sdzdzzjsh()
                    Else
                        sdzdzzje()
                    End If
                End If
            ' "手工对账" (manual reconciliation): the rows whose last column is True in each grid form
            ' one group. The group is rejected with the unequal-amount message if either side has
            ' no such row or if the debit-minus-credit sums differ.
            Case "手工对账"
                Dim jehz1, jehz2 As Double
                jehz1 = 0
                jehz2 = 0
                Dim flagsame1, flagsame2 As Boolean
                flagsame1 = True
                flagsame2 = True
                Dim ihide As Short = c1fgysk.Cols.Count - 1
                Dim i As Short
                For i = 1 To c1fgysk.Rows.Count - 1
                    If c1fgysk(i, ihide) Then
                        jehz1 = jehz1 + (c1fgysk(i, 4) - c1fgysk(i, 5))
                        flagsame1 = False
                    End If


                Next
                For i = 1 To c1fg2.Rows.Count - 1
                    If c1fg2(i, ihide) Then
                        jehz2 = jehz2 + (c1fg2(i, 4) - c1fg2(i, 5))
                        flagsame2 = False
                    End If
                Next
                ' Rounding to 2 decimals keeps floating-point residue from blocking equal sums;
                ' for example, 100 and 50 against 150 gives 0 and is accepted.
                If Math.Round(jehz1 - jehz2, 2) <> 0 Or flagsame1 Or flagsame2 Then
                    MsgBox("发生金额不相等。", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                Dim dbconn As New OleDbConnection(strsysdata)
                Dim dbcom As New OleDbCommand
                dbcom.Connection = dbconn
                ' One jobid covers the whole group, so cancelling any member later undoes all of
                ' it.
                Dim jobid As Integer
                Try
                    dbconn.Open()
                    dbcom.CommandText = "select max(jobid) from cbrelate"
                    Dim rd As OleDbDataReader
                    rd = dbcom.ExecuteReader
                    rd.Read()
                    If IsDBNull(rd(0)) Then
                        jobid = 1
                    Else
                        jobid = rd(0) + 1
                    End If

                    rd.Close()
                    Dim mytrans As OleDbTransaction
                    mytrans = dbconn.BeginTransaction
                    Try
                        Dim arrstrsel() As String = strsel.Split(",")
                        dbcom.Transaction = mytrans
                        ' One cbrelate row is inserted per pair of flagged rows; for example, 2
                        ' rows against 3 gives 6 rows, all with the same jobid.
                        For icgx As Short = 1 To c1fgysk.Rows.Count - 1
                            If c1fgysk(icgx, ihide) Then
                                For icgx2 As Short = 1 To c1fg2.Rows.Count - 1
                                    If c1fg2(icgx2, ihide) Then
                                        dbcom.CommandText = "insert into cbrelate(bookid,cashid,bankid,jobid) values(" & CLng(arrstrsel(0)) & "," & c1fgysk(icgx, ihide - 1) & "," & c1fg2(icgx2, ihide - 1) & "," & jobid & ")"
                                        dbcom.ExecuteNonQuery()

                                    End If

                                Next

                                ' Each flagged c1fgysk record is updated once, after its inserts.
                                ' The c1fg2 records are updated in the loop below, so no record is
                                ' updated once per partner.
                                dbcom.CommandText = ("update bookofaccount set fCheckOffFlag =1 where fid =" & c1fgysk(icgx, ihide - 1))
                                dbcom.ExecuteNonQuery()
                            End If


                        Next
                        For icgx2 As Short = 1 To c1fg2.Rows.Count - 1
                            If c1fg2(icgx2, ihide) Then
                                dbcom.CommandText = ("update bookofaccount set fCheckOffFlag =1 where fid =" & c1fg2(icgx2, ihide - 1))
                                dbcom.ExecuteNonQuery()
                            End If


                        Next

                        mytrans.Commit()
                        dbconn.Close()
                        initdatagx()
                    Catch ex As Exception
                        ' Unlike the automatic routines, a failure here does not reload the grids.
                        mytrans.Rollback()
                        MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                    End Try
                Catch ex As Exception
                Finally
                    If dbconn.State = ConnectionState.Open Then
                        dbconn.Close()

                    End If
                    dbconn.Dispose()

                End Try
            ' "取消对账" (cancel reconciliation) works from the current c1fgysk row.
            Case "取消对账"
                Dim index As Integer = c1fgysk.Row
                ' Passes when the current row is a reconciled data row, and also when the index is
                ' below 1.
                If (index >= 1 AndAlso Not c1fgysk(index, 6)) = False Then
                    Dim ihide As Short = c1fgysk.Cols.Count - 1
                    Dim dbconn As New OleDbConnection(strsysdata)
                    Dim dbcom As New OleDbCommand
                    dbcom.Connection = dbconn
                    Dim arrstrsel() As String = strsel.Split(",")
                    Dim jobid As Integer
                    Try
                        dbconn.Open()
                        ' Only the first cbrelate row found is read. If none matches, jobid stays
                        ' 0 and the statements below target jobid 0.
                        dbcom.CommandText = "select jobid from cbrelate where BookID =" & CLng(arrstrsel(0)) & " and CashID =" & c1fgysk(index, ihide - 1)

                        Dim rd As OleDbDataReader
                        rd = dbcom.ExecuteReader
                        If rd.Read() Then
                            jobid = rd(0)

                        End If
                        rd.Close()
                        Dim mytrans As OleDbTransaction
                        mytrans = dbconn.BeginTransaction()
                        Try
                            dbcom.Transaction = mytrans
                            ' The flags are reset through subqueries on cbrelate, so deleting the
                            ' job's rows must come last. Every record sharing the jobid is reset,
                            ' which includes the other members of a manual group.
                            dbcom.CommandText = "update bookofaccount set fCheckOffFlag =0 where fid in ( select CashID from cbrelate  where jobid =" & jobid & ")"
                            dbcom.ExecuteNonQuery()

                            dbcom.CommandText = "update bookofaccount set fCheckOffFlag =0 where fid in ( select BankID from cbrelate where jobid =" & jobid & ")"
                            dbcom.ExecuteNonQuery()
                            dbcom.CommandText = "delete from cbrelate where jobid =" & jobid
                            dbcom.ExecuteNonQuery()
                            mytrans.Commit()
                            dbconn.Close()
                            ' ihide is reused to hold the selected row so it can be restored after
                            ' the reload.
                            ihide = c1fgysk.Row
                            initdatagx()
                            c1fgysk.Row = ihide

                        Catch ex As Exception
                            mytrans.Rollback()
                            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                        End Try

                    Catch ex As Exception
                        MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                    Finally
                        If dbconn.State = ConnectionState.Open Then
                            dbconn.Close()

                        End If
                        dbconn.Dispose()

                    End Try

                End If

            ' Deletes the cbrelate rows of every journal and statement row that fits the current
            ' filter, then clears their match state (the deletes select by that state).
            Case "取消全部"
                ' "取消全部" (cancel all) runs only after the user confirms.
                If MsgBox("确定要取消全部对账状态吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                    Dim dbconn As New OleDbConnection(strsysdata)
                    Dim dbcom As New OleDbCommand
                    dbcom.Connection = dbconn
                    Dim strselstring As String = ""
                    Dim strarrsel() As String = strsel.Split(",")
                    strselstring = "FAccountBookID=? and fdate >=? "
                    If strarrsel(2) <> 2 Then
                        strselstring = strselstring & " and FCheckOffFlag =?"

                    End If
                    Try
                        ' The three statements below each carry the same ? marks in the same
                        ' order, so this single parameter set fits all of them.
                        dbcom.Parameters.AddWithValue("@FAccountBookID", CLng(strarrsel(0)))
                        dbcom.Parameters.Add("@fdate", OleDbType.Date).Value = CDate(strarrsel(1))
                        If strarrsel(2) <> 2 Then
                            dbcom.Parameters.AddWithValue("@FCheckOffFlag", CInt(strarrsel(2)))
                        End If
                        dbconn.Open()
                        Dim mystran As OleDbTransaction
                        mystran = dbconn.BeginTransaction
                        Try
                            dbcom.Transaction = mystran
                            dbcom.CommandText = "delete from cbrelate where CashID in (select fid from bookofaccount  where fbooktype =1  AND   " & strselstring & ")"
                            dbcom.ExecuteNonQuery()
                            dbcom.CommandText = ("delete from cbrelate where BankID in (select fid from bookofaccount  where fbooktype =2  AND   " & strselstring & ")")
                            dbcom.ExecuteNonQuery()
                            dbcom.CommandText = "update bookofaccount set fCheckOffFlag =0 where (fbooktype =1 OR fbooktype =2) AND   " & strselstring
                            dbcom.ExecuteNonQuery()
                            mystran.Commit()
                            dbconn.Close()
                            initdatagx()
                        Catch ex As Exception
                            mystran.Rollback()
                            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                        End Try
                    Catch ex As Exception
                        MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                    Finally
                        If dbconn.State = ConnectionState.Open Then
                            dbconn.Close()

                        End If
                        dbconn.Dispose()

                    End Try


                End If
            ' "关闭" closes the form.
            Case "关闭"
                Me.Close()

        End Select

    End Sub
End Class
