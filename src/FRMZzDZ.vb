Imports System.Data.OleDb

Public Class FRMZzDZ

#Region "变量定义"
    ''' <summary>
    ''' Start and end of the accounting period that initdatagx last computed for the journal query.
    ''' The cancel-all action reuses them to choose which journal rows to reset, so they only hold
    ''' meaningful values after initdatagx has run once; the Load handler ensures that.
    ''' </summary>
    Private datebegin As DateTime
    Private dateend As DateTime
    ''' <summary>
    ''' Raised while one grid's row-change handler moves the other grid's cursor. Both
    ''' AfterRowColChange handlers do nothing while it is True, so a row change made by code does
    ''' not fire the mirror handler and bounce the selection back.
    ''' </summary>
    Private flagdatachanged As Boolean
    ''' <summary>
    ''' Comma-separated selection. Part 0 is the account book id. Part 1 is a subject code and name
    ''' joined by "_", and only the text before the first "_" is used. Part 2 is the period number,
    ''' also used as the month. Part 3 is a check-flag filter, where 2 means no filter. For example
    ''' "3,1002_X,5,0" gives book 3, code 1002, period 5 and unmatched lines only.
    ''' </summary>
    Private strsel As String = ""
#End Region

#Region "窗体初始化及销毁"
    ''' <summary>
    ''' The selection is stored before the form loads because the Load handler and every toolbar
    ''' action split it. Every reader indexes parts 0 to 3, so the string must carry at least four
    ''' comma-separated parts.
    ''' </summary>
    Public Sub New(ByVal parstrsel As String)
        InitializeComponent()
        strsel = parstrsel
    End Sub

    Private Sub FRMZYDZ_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        ' Fills both grids for the current selection and sets datebegin/dateend. The balance
        ' labels are filled by Timer1_Tick, not here.
        Call initdatagx()
    End Sub

#End Region

    ''' <summary>
    ''' Keeps the ledger grid in step with the journal grid. When the user lands on a different
    ''' journal row that is already checked off, the linked ledger line is found through the zzdz
    ''' link table and selected.
    ''' </summary>
    Private Sub c1fg2_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles c1fg2.AfterRowColChange
        If flagdatachanged = False Then
            ' Only a real row move counts. A column move within the same row is ignored, and while
            ' flagdatachanged is set the move came from the other handler and is skipped.
            If e.NewRange.r1 <> e.OldRange.r1 Then
                ' fing first holds the grid row index; after the lookup it is reused for the
                ' linked ledger id.
                Dim fing As Integer = c1fg2.Row
                ' Row 0 is the header. Column 8 holds the journal row's check-off flag, so
                ' unmatched rows never trigger a lookup.
                If fing >= 1 AndAlso Not c1fg2(fing, 8) = False Then
                    Dim cn1 As New OleDbConnection(strsysdata)
                    Dim cm1 As New OleDbCommand
                    cm1.Connection = cn1
                    Try
                        cn1.Open()
                        ' The journal row id sits in the second-to-last column (10). The first
                        ' zzdz link for that cash id supplies the ledger line id.
                        cm1.CommandText = "select faccountid from zzdz where fcashid =" & c1fg2(fing, c1fg2.Cols.Count - 2)
                        Dim thisreader As OleDbDataReader = cm1.ExecuteReader()
                        If thisreader.Read Then
                            fing = thisreader(0)
                        End If
                        thisreader.Close()
                        cn1.Close()
                        ' Ledger ids are in the second-to-last column of c1fgysk (14). The scan
                        ' stops at the first row carrying the id, starting below the header row.
                        Dim colfind As Integer = c1fgysk.Cols.Count - 2
                        Dim icount As Integer
                        For icount = 1 To c1fgysk.Rows.Count - 1
                            If c1fgysk(icount, colfind) = fing Then
                                ' The flag is raised around the assignment because setting Row
                                ' fires c1fgysk_AfterRowColChange, which must return without
                                ' querying.
                                flagdatachanged = True
                                c1fgysk.Row = icount
                                flagdatachanged = False
                                Exit For
                            End If
                        Next
                    Catch ex As Exception
                    Finally
                        ' Finally closes the lookup connection whether or not the reader or the
                        ' scan threw; on a failure the ledger cursor stays where it was.
                        If cn1.State = ConnectionState.Open Then cn1.Close()
                        cn1.Dispose()
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors c1fg2_AfterRowColChange in the other direction. A checked-off ledger row (column 12)
    ''' is resolved to its journal id through zzdz, and the journal grid cursor is moved there.
    ''' </summary>
    Private Sub c1fgysk_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles c1fgysk.AfterRowColChange
        If flagdatachanged = False Then
            If e.NewRange.r1 <> e.OldRange.r1 Then
                Dim fing As Integer = c1fgysk.Row
                If fing >= 1 AndAlso Not c1fgysk(fing, 12) = False Then
                    Dim cn1 As New OleDbConnection(strsysdata)
                    Dim cm1 As New OleDbCommand
                    cm1.Connection = cn1
                    Try
                        cn1.Open()
                        ' The ledger fid from column 14 (second-to-last) selects the linked
                        ' FCashID. When a job links several journal rows, only the first row the
                        ' reader returns is used.
                        cm1.CommandText = "select FCashID from zzdz  where faccountid =" & c1fgysk(fing, c1fgysk.Cols.Count - 2)
                        Dim thisreader As OleDbDataReader = cm1.ExecuteReader()
                        If thisreader.Read Then
                            fing = thisreader(0)
                        End If
                        thisreader.Close()
                        cn1.Close()
                        ' Journal ids are in column 10 of c1fg2, its second-to-last column. The
                        ' loop starts at 1 to skip the header.
                        Dim colfind As Integer = c1fg2.Cols.Count - 2
                        Dim icount As Integer
                        For icount = 1 To c1fg2.Rows.Count - 1
                            If c1fg2(icount, colfind) = fing Then
                                ' Same guard as in the other handler: setting c1fg2.Row fires
                                ' c1fg2_AfterRowColChange, which must see the flag and do nothing.
                                flagdatachanged = True
                                c1fg2.Row = icount
                                flagdatachanged = False
                                Exit For
                            End If
                        Next
                    Catch ex As Exception
                    Finally
                        If cn1.State = ConnectionState.Open Then cn1.Close()
                        cn1.Dispose()
                    End Try
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Loads the ledger lines (AccVouch) and the journal entries (BookOfAccount) for the selected
    ''' book, subject code and period into the two grids, and recomputes datebegin/dateend. Every
    ''' action that changes stored data calls it afterwards to redraw from the database. That also
    ''' discards any grid marks that were not saved.
    ''' </summary>
    Private Sub initdatagx()
        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        Dim da As New OleDbDataAdapter
        cm.Connection = cn
        Dim strwhere As String = ""
        Dim strwhere2 As String = ""
        Dim arrselstr() As String = strsel.Split(",")
        Dim subandname() As String = arrselstr(1).Split("_")
        ' strwhere collects the journal filter. It starts with the book id, gains the check-flag
        ' filter if one applies, and finally gets the period date range.
        strwhere = "FAccountBookID=" & arrselstr(0)
        Try
            cn.Open()
            Dim i As Short
            ' Ledger query for one period, one book and one subject code. Single quotes in the
            ' code part are doubled so the value stays inside its literal.
            cm.CommandText = "SELECT AccVouch.FID, AccVouch.Fdate, AccVouch.FVouchID, " & _
                "AccVouch.Frow, AccVouch.Fnote, AccVouch.FD, AccVouch.FC, AccVouch.Fsettle, " & _
                " AccVouch.Fcnid, AccVouch.FJSdate, AccVouch.Fmaker, AccVouch.Fchecker, " & _
                "AccVouch.FCheckFlag FROM AccVouch where fperiod = " & arrselstr(2) & " and fbookid =" _
                & arrselstr(0) & " and fcode ='" & Replace(subandname(0), "'", "''") & "'"
            ' When selection part 3 equals 2, both matched and unmatched lines are shown. Any
            ' other value filters the ledger on FCheckFlag and the journal on FCheckOffAccFlag
            ' with that same value.
            If arrselstr(3) <> 2 Then
                strwhere = strwhere & " and FCheckOffAccFlag =" & arrselstr(3)
                cm.CommandText = cm.CommandText & " and FCheckFlag =" & arrselstr(3)
            End If
            ' Ordering by voucher id sets the scan order for the auto-matching routines, since
            ' each ledger row takes the first eligible journal row below it.
            cm.CommandText = cm.CommandText & " order by fvouchid"
            da.SelectCommand = cm
            ' The adapter uses the connection already opened above, so it stays open for the
            ' readers that follow.
            da.Fill(dt)
            Dim closestartdate As Date
            Dim createdate As Date
            ' The book's close-off date supplies only the year of the period, and its creation
            ' date later sets a lower bound on journal dates. If the book row is missing, both
            ' keep Date's default value.
            cm.CommandText = "select closeoffdate,CreateDate from accountbookinfo where  fid =" & arrselstr(0)
            Dim thisreader As OleDbDataReader = cm.ExecuteReader()
            If thisreader.Read Then
                closestartdate = thisreader(0)
                createdate = thisreader(1)
            End If
            thisreader.Close()
            Dim day1 As Short = 0
            Dim day2 As Short = 0
            Dim startdate As Date
            ' Builds the first day of the period month from that year and selection part 2. For
            ' example, year Y with period 5 gives day 1 of month 5 of Y.
            startdate = CStr(closestartdate.Year) & "-" & arrselstr(2) & "-01"
            ' The Period2 system parameter is a cut-off day of the month. When it is missing or 0,
            ' the period is the calendar month.
            cm.CommandText = "select fvalue from sysparam where fname ='Period2'"
            thisreader = cm.ExecuteReader()
            If thisreader.Read Then
                day1 = CShort(thisreader(0))
                day2 = day1 + 1
            End If
            thisreader.Close()
            ' Calendar-month case: datebegin is the 1st, and dateend is the 1st of the next month
            ' minus one day (period 4 gives the 30th of month 4). December is set to the 31st
            ' directly, so the month never becomes 13.
            If day1 = 0 Then
                datebegin = CStr(startdate.Year) & "-" & CStr(startdate.Month) & "-01"
                If startdate.Month = 12 Then
                    dateend = CStr(startdate.Year) & "-" & CStr(startdate.Month) & "-31"
                Else
                    startdate = CStr(startdate.Year) & "-" & CStr(startdate.Month + 1) & "-01"
                    dateend = startdate.AddDays(-1)
                End If
            Else
                If startdate.Month = 1 Then
                    datebegin = CStr(startdate.Year - 1) & "-12-" & day2
                Else
                    datebegin = CDate(CStr(startdate.Year) & "-" & CStr(startdate.Month - 1) & "-01").AddDays(day1)
                End If
                dateend = CStr(startdate.Year) & "-" & CStr(startdate.Month) & "-" & day1
            End If
            ' Dates are written between # marks, the date literal form of the Access SQL that the
            ' OleDb queries here use. Only the date part of each boundary is kept.
            strwhere = strwhere & " and fdate >=#" & datebegin.Date & "# and fdate<=#" & dateend.Date & "#"
            ' Journal query. It excludes FBookType 2, keeps dates no earlier than the book's
            ' creation date, and applies the book, check-flag and period-range filters. Rows are
            ' ordered by date, then id, which is the order auto-matching scans them.
            cm.CommandText = "SELECT BookOfAccount.FID, BookOfAccount.FDate, " & _
            "BookOfAccount.FVoucherID,BookOfAccount.FSummary, " & _
            "BookOfAccount.FMoneyDirect, BookOfAccount.FMoney, " & _
            "BookOfAccount.FSettleStyle, BookOfAccount.FChequeID, " & _
            "BookOfAccount.FCheckOffAccFlag FROM BookOfAccount " & _
            "where  FBookType <> 2  and fdate >= #" & createdate & "# and " & _
             strwhere & " order by fdate,fid"
            da.SelectCommand = cm
            ' The second fill reuses the open connection, which is closed once both tables are
            ' loaded; the grids are then filled from memory.
            da.Fill(dt2)
            cn.Close()
            ' Row 0 is the header, so the grid gets one row per record plus one. Column 0 shows
            ' the 1-based row number.
            c1fgysk.Rows.Count = dt.Rows.Count + 1
            For i = 0 To CShort(dt.Rows.Count - 1)
                Dim row As Short = i + 1
                c1fgysk.SetData(row, 0, row)
                c1fgysk.SetData(row, 1, dt.Rows(i).Item("fdate"))
                c1fgysk.SetData(row, 2, dt.Rows(i).Item("FVouchID"))
                c1fgysk.SetData(row, 3, dt.Rows(i).Item("frow"))
                c1fgysk.SetData(row, 4, dt.Rows(i).Item("Fnote"))
                c1fgysk.SetData(row, 5, dt.Rows(i).Item("Fd"))
                c1fgysk.SetData(row, 6, dt.Rows(i).Item("Fc"))
                ' Nullable text columns are shown as empty strings. Later comparisons, such as the
                ' settlement number in column 8 used by the settlement-number matching, then
                ' compare strings rather than DBNull.
                If IsDBNull(dt.Rows(i).Item("Fsettle")) Then
                    c1fgysk.SetData(row, 7, "")
                Else
                    c1fgysk.SetData(row, 7, dt.Rows(i).Item("Fsettle"))
                End If
                If IsDBNull(dt.Rows(i).Item("Fcnid")) Then
                    c1fgysk.SetData(row, 8, "")
                Else
                    c1fgysk.SetData(row, 8, dt.Rows(i).Item("Fcnid"))
                End If
                If IsDBNull(dt.Rows(i).Item("FJSdate")) Then
                    c1fgysk.SetData(row, 9, "")
                Else
                    c1fgysk.SetData(row, 9, dt.Rows(i).Item("FJSdate"))
                End If
                If IsDBNull(dt.Rows(i).Item("Fmaker")) Then
                    c1fgysk.SetData(row, 10, "")
                Else
                    c1fgysk.SetData(row, 10, dt.Rows(i).Item("Fmaker"))
                End If
                If IsDBNull(dt.Rows(i).Item("Fchecker")) Then
                    c1fgysk.SetData(row, 11, "")
                Else
                    c1fgysk.SetData(row, 11, dt.Rows(i).Item("Fchecker"))
                End If
                ' Column 12 holds the check flag that the auto-match routines test and set. Column
                ' 14, the second-to-last, holds the record id that every database update reads.
                ' Column 15, the last, is left for the manual-selection tick.
                c1fgysk.SetData(row, 12, dt.Rows(i).Item("FCheckFlag"))
                c1fgysk.SetData(row, 14, dt.Rows(i).Item("fid"))
            Next
            c1fg2.Rows.Count = dt2.Rows.Count + 1
            For i = 0 To CShort(dt2.Rows.Count - 1)
                Dim row As Short = i + 1
                c1fg2.SetData(row, 0, row)
                c1fg2.SetData(row, 1, dt2.Rows(i).Item("fdate"))
                If IsDBNull(dt2.Rows(i).Item("FVoucherID")) Then
                    c1fg2.SetData(row, 2, "")
                Else
                    c1fg2.SetData(row, 2, dt2.Rows(i).Item("FVoucherID"))
                End If

                c1fg2.SetData(row, 3, dt2.Rows(i).Item("FSummary"))
                ' With FMoneyDirect 0, FMoney goes to column 4 and 0 to column 5. Any other
                ' direction puts 0 in column 4 and the negated FMoney in column 5. These columns
                ' are compared with ledger columns 5 and 6 (FD and FC), so FMoney of -200 with
                ' direction 1 shows 200 in column 5 and can pair with a ledger line FD 0, FC 200.
                If dt2.Rows(i).Item("FMoneyDirect") = 0 Then
                    c1fg2.SetData(row, 4, dt2.Rows(i).Item("FMoney"))
                    c1fg2.SetData(row, 5, 0)
                Else
                    c1fg2.SetData(row, 4, 0)
                    c1fg2.SetData(row, 5, 0 - dt2.Rows(i).Item("FMoney"))
                End If
                If IsDBNull(dt2.Rows(i).Item("FSettleStyle")) Then
                    c1fg2.SetData(row, 6, "")
                Else
                    c1fg2.SetData(row, 6, dt2.Rows(i).Item("FSettleStyle"))
                End If
                If IsDBNull(dt2.Rows(i).Item("FChequeID")) Then
                    c1fg2.SetData(row, 7, "")
                Else
                    c1fg2.SetData(row, 7, dt2.Rows(i).Item("FChequeID"))
                End If
                c1fg2.SetData(row, 8, dt2.Rows(i).Item("FCheckOffAccFlag"))
                ' The journal id goes in column 10, the second-to-last column, matching the
                ' Cols.Count - 2 lookups in the row-change handlers.
                c1fg2.SetData(row, 10, dt2.Rows(i).Item("fid"))
            Next
            ' Matched ledger rows are locked and their selection tick (column 15) is cleared, so
            ' manual matching only ever sees ticks on unmatched rows. Unmatched rows stay editable
            ' so the tick can be set.
            For i = 1 To CShort(c1fgysk.Rows.Count - 1)
                If c1fgysk(i, 12) Then
                    c1fgysk.Rows(i).AllowEditing = False
                    c1fgysk.SetData(i, 15, False)
                Else
                    c1fgysk.Rows(i).AllowEditing = True
                End If
            Next
            ' The same locking for journal rows, using flag column 8 and selection column 11.
            For i = 1 To CShort(c1fg2.Rows.Count - 1)
                If c1fg2(i, 8) Then
                    c1fg2.Rows(i).AllowEditing = False
                    c1fg2.SetData(i, 11, False)
                Else
                    c1fg2.Rows(i).AllowEditing = True
                End If
            Next
        Catch myerror As Exception
            Dim strerr As String = myerror.Message
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox("程序运行出错。" & strerr, MsgBoxStyle.Information, "账银对账")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Full download: replaces the period's ledger lines for the selected book with the remote
    ''' GL_accvouch rows for the period and subject code. The remote read finishes first. Only then
    ''' are the old matches, their journal flags and the old ledger lines removed and the new lines
    ''' inserted, all in one local transaction, so a failed insert undoes the whole replacement.
    ''' </summary>
    Private Sub qbdownload()
        Dim cn As New SqlClient.SqlConnection(strsysserver)
        Dim da As New SqlClient.SqlDataAdapter
        Dim dt As New DataTable
        Dim cm As New SqlClient.SqlCommand
        cm.Connection = cn
        da.SelectCommand = cm
        Dim arrselstr() As String = strsel.Split(",")
        Dim subandname() As String = arrselstr(1).Split("_")
        Try
            cm.CommandText = "SELECT i_id, ino_id, inid, iperiod, csign, dbill_date, cdigest, ccode, md, mc, " & _
            "cbill, ccheck,csettle, cn_id, dt_date FROM GL_accvouch WHERE (iperiod = " & arrselstr(2) & _
            ") AND (ccode = '" & Replace(subandname(0), "'", "''") & "')"
            ' The SqlDataAdapter opens and closes the SQL Server connection itself, which is why
            ' cn is never opened explicitly.
            da.Fill(dt)
        Catch ex As Exception
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
            Return ' nothing downloaded: the period's local lines and matches stay
        Finally
            cn.Dispose()
        End Try
        Dim fenrelor As New OleDbConnection(strsysdata)
        Dim cmt As New OleDbCommand
        cmt.Connection = fenrelor
        Try
            ' The local connection opens only after the remote rows are in memory, so the remote
            ' read never runs while the local transaction is open.
            fenrelor.Open()
            Dim strinsert As String = "insert into accvouch(FBookID, " & _
            "FGLAcciD, Fnum, Frow, Fperiod, Fsign, FVouchID, Fdate, Fnote, Fcode, FD, " & _
            "FC, Fmaker, Fchecker, Fsettle, Fcnid, FCheckFlag"
            Dim tran As OleDb.OleDbTransaction = fenrelor.BeginTransaction
            Try
                Dim i As Short
                Dim strsql As String
                Dim strdata As String = ""
                cmt.Transaction = tran
                ' One positional parameter (OleDb uses ? markers) supplies the book id to the
                ' three statements below. It is cleared before the inserts, whose text has no
                ' marker.
                cmt.Parameters.AddWithValue("@fbookid", CInt(arrselstr(0)))
                ' The order matters. Journal flags are reset and links deleted while the old
                ' ledger lines still exist, because both statements find their targets through
                ' accvouch. Deleting accvouch first would leave those subqueries empty.
                cmt.CommandText = "update bookofaccount set FCheckOffAccFlag =0 where fid in (select fcashid from zzdz where faccountid in (select fid from  accvouch where fperiod =" & arrselstr(2) & " and fbookid =?))"
                cmt.ExecuteNonQuery()
                cmt.CommandText = "delete  from zzdz where faccountid in (select fid from  accvouch where fperiod =" & arrselstr(2) & " and fbookid =?)"
                cmt.ExecuteNonQuery()
                cmt.CommandText = "delete from accvouch where fperiod =" & arrselstr(2) & " and fbookid =?"
                cmt.ExecuteNonQuery()
                cmt.Parameters.Clear()
                For i = 0 To CShort(dt.Rows.Count - 1)
                    ' Each VALUES list is built as text. It holds the book id, then remote i_id as
                    ' FGLAccID (the incremental download's high-water mark), ino_id as Fnum, inid
                    ' as Frow, the period and csign. FVouchID is csign followed by ino_id, so
                    ' csign "A" with ino_id 12 gives "A12". The bill date comes last.
                    strdata = " values(" & arrselstr(0) & "," & dt.Rows(i).Item("i_id") & "," & _
                    dt.Rows(i).Item("ino_id") & "," & dt.Rows(i).Item("inid") & "," & _
                    dt.Rows(i).Item("iperiod") & ",'" & dt.Rows(i).Item("csign") & "','" & _
                    dt.Rows(i).Item("csign") & dt.Rows(i).Item("ino_id") & "','" & _
                    dt.Rows(i).Item("dbill_date") & "','"
                    ' A NULL text field becomes an empty string; otherwise its single quotes are
                    ' doubled. The trailing "','" closes this field and opens the next quoted one.
                    If IsDBNull(dt.Rows(i).Item("cdigest")) Then
                        strdata = strdata & "','"
                    Else
                        strdata = strdata & Replace(dt.Rows(i).Item("cdigest"), "'", "''") & "','"
                    End If
                    ' ccode, then md and mc as the FD and FC numbers. These two are not quoted,
                    ' which is why a new quote is opened after them.
                    strdata = strdata & dt.Rows(i).Item("ccode") & "'," & dt.Rows(i).Item("md") & _
                    "," & dt.Rows(i).Item("mc") & ",'"
                    If IsDBNull(dt.Rows(i).Item("cbill")) Then
                        strdata = strdata & "','"
                    Else
                        strdata = strdata & Replace(dt.Rows(i).Item("cbill"), "'", "''") & "','"
                    End If
                    If IsDBNull(dt.Rows(i).Item("ccheck")) Then
                        strdata = strdata & "','"
                    Else
                        strdata = strdata & Replace(dt.Rows(i).Item("ccheck"), "'", "''") & "','"
                    End If
                    If IsDBNull(dt.Rows(i).Item("csettle")) Then
                        strdata = strdata & "','"
                    Else
                        strdata = strdata & Replace(dt.Rows(i).Item("csettle"), "'", "''") & "','"
                    End If
                    ' cn_id is the settlement number that the two settlement-number matchers
                    ' compare with the journal cheque id. Its literal ends with "'," because the
                    ' next value, FCheckFlag, is numeric.
                    If IsDBNull(dt.Rows(i).Item("cn_id")) Then
                        strdata = strdata & "',"
                    Else
                        strdata = strdata & Replace(dt.Rows(i).Item("cn_id"), "'", "''") & "',"
                    End If
                    ' FJSdate is listed only when dt_date is present, so a NULL settlement date
                    ' leaves that column unset. Either way FCheckFlag is inserted as 0, so every
                    ' downloaded line starts unmatched.
                    If Not IsDBNull(dt.Rows(i).Item("dt_date")) Then
                        strsql = strinsert & ",fjsdate) " & strdata & "0,'" & dt.Rows(i).Item("dt_date") & "')"
                    Else
                        strsql = strinsert & ") " & strdata & "0)"
                    End If
                    cmt.CommandText = strsql
                    cmt.ExecuteNonQuery()
                Next
                tran.Commit()
                fenrelor.Close()
                ' The grids are reloaded after commit so they show the new lines. On rollback they
                ' keep their previous contents.
                Call initdatagx()
            Catch ex As Exception
                tran.Rollback()
                MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
            End Try
        Catch ex As Exception
        Finally
            If fenrelor.State = ConnectionState.Open Then fenrelor.Close()
            fenrelor.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Auto-matching by amount only. Each unmatched ledger line pairs with the first unmatched
    ''' journal row whose column 4 equals its debit (column 5) and whose column 5 equals its credit
    ''' (column 6). Every pair gets its own job id, one zzdz link row and both stored flags set to
    ''' 1, all inside one transaction.
    ''' </summary>
    Private Sub sdzdzzje()
        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        cm.Connection = cn
        ' These are the last-column indexes. Ids are read from the column before them (colfind -
        ' 1), which is column 14 in the ledger grid and column 10 in the journal grid.
        Dim colfind As Short = c1fgysk.Cols.Count - 1
        Dim colfind2 As Short = c1fg2.Cols.Count - 1
        Dim dzcount As Short = 0
        Try
            cn.Open()
            Dim fingjobid As Integer
            ' Job ids continue from the highest one in zzdz. An empty table makes MAX return NULL,
            ' so numbering starts at 1.
            cm.CommandText = "select max(fjobid) from zzdz"
            Dim thisreader As OleDbDataReader = cm.ExecuteReader()
            thisreader.Read()
            If Not IsDBNull(thisreader(0)) Then
                fingjobid = thisreader(0) + 1
            Else
                fingjobid = 1
            End If
            thisreader.Close()
            ' All inserts and updates of this run go through this transaction, so a failure
            ' part-way rolls back every pair written before it.
            Dim tran As OleDb.OleDbTransaction = cn.BeginTransaction
            Try
                Dim arrselstr() As String = strsel.Split(",")
                Dim subandname() As String = arrselstr(1).Split("_")
                Dim i As Short
                Dim j As Short
                cm.Transaction = tran
                For i = 1 To CShort(c1fgysk.Rows.Count - 1)
                    ' Only rows not yet matched take part, in grid order. A journal row paired
                    ' earlier in this run is skipped because its flag is set in the grid as soon
                    ' as it pairs.
                    If c1fgysk(i, 12) = False Then
                        For j = 1 To CShort(c1fg2.Rows.Count - 1)
                            If c1fg2(j, 8) = False Then
                                ' Example: a ledger line with debit 100 and credit 0 pairs with a
                                ' journal row holding 100 in column 4 and 0 in column 5. If two
                                ' journal rows carry those figures, only the first in date/id
                                ' order is used.
                                If c1fgysk(i, 5) = c1fg2(j, 4) AndAlso c1fgysk(i, 6) = c1fg2(j, 5) Then
                                    cm.CommandText = "insert into zzdz(fbookid,fcashid,fsubjectcode," & _
                                    "faccountid,fjobid) values(" & arrselstr(0) & "," & c1fg2(j, colfind2 - 1) & _
                                    ",'" & Replace(subandname(0), "'", "''") & "'," & c1fgysk(i, colfind - 1) & "," & fingjobid & ")"
                                    cm.ExecuteNonQuery()
                                    cm.CommandText = "update accvouch set FCheckFlag =1 where fid =" & c1fgysk(i, colfind - 1)
                                    cm.ExecuteNonQuery()
                                    cm.CommandText = "update bookofaccount set FCheckOffAccFlag =1 where fid =" & c1fg2(j, colfind2 - 1)
                                    cm.ExecuteNonQuery()
                                    ' Setting the grid cells is what stops a row from pairing
                                    ' twice in this run; the stored flags only persist on commit.
                                    c1fg2.SetData(j, 8, True)
                                    c1fgysk.SetData(i, 12, True)
                                    fingjobid = fingjobid + 1
                                    dzcount = dzcount + 1
                                    ' Exit For ends the journal scan, so each ledger line gets at
                                    ' most one partner.
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                Next
                tran.Commit()
                cn.Close()
                ' initdatagx rebuilds both grids from the committed data before the count of pairs
                ' is shown.
                Call initdatagx()
                If dzcount = 0 Then
                    MsgBox("自动对账完成，没有找到匹配账目。", MsgBoxStyle.Information, "提示")
                Else
                    MsgBox("自动对账完成，共找到匹配账目" & CStr(dzcount) & "条。", MsgBoxStyle.Information, "提示")
                End If
            Catch ex As Exception
                ' Nothing was stored: the grids are reloaded to drop the rows marked in this run.
                tran.Rollback()
                MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                Call initdatagx()
            End Try
        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Auto-matching by settlement number and amount. A ledger line's settlement number (column 8)
    ''' must equal the journal row's cheque id (column 7), and both amount columns must agree.
    ''' Pairing order, job ids, storage and the reload afterwards work as in sdzdzzje.
    ''' </summary>
    Private Sub sdzdzzjsh()
        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        cm.Connection = cn
        Dim colfind As Short = c1fgysk.Cols.Count - 1
        Dim colfind2 As Short = c1fg2.Cols.Count - 1
        Dim dzcount As Short = 0
        Try
            cn.Open()
            Dim fingjobid As Integer
            cm.CommandText = "select max(fjobid) from zzdz"
            Dim thisreader As OleDbDataReader = cm.ExecuteReader()
            thisreader.Read()
            If Not IsDBNull(thisreader(0)) Then
                fingjobid = thisreader(0) + 1
            Else
                fingjobid = 1
            End If
            thisreader.Close()
            Dim tran As OleDb.OleDbTransaction = cn.BeginTransaction
            Try
                Dim arrselstr() As String = strsel.Split(",")
                Dim subandname() As String = arrselstr(1).Split("_")
                Dim i As Short
                Dim j As Short
                cm.Transaction = tran
                For i = 1 To CShort(c1fgysk.Rows.Count - 1)
                    If c1fgysk(i, 12) = False Then
                        For j = 1 To CShort(c1fg2.Rows.Count - 1)
                            If c1fg2(j, 8) = False Then
                                ' After initdatagx, a NULL cheque id shows as "" in column 7. The
                                ' empty-string test below is therefore what keeps such rows from
                                ' matching.
                                If Not IsDBNull(c1fg2(j, 7)) Then
                                    If c1fg2(j, 7) <> "" Then
                                        ' Three equalities must hold: settlement number to cheque
                                        ' id, ledger debit to journal column 4, and ledger credit
                                        ' to journal column 5.
                                        If c1fgysk(i, 8) = c1fg2(j, 7) AndAlso c1fgysk(i, 5) = c1fg2(j, 4) AndAlso c1fgysk(i, 6) = c1fg2(j, 5) Then
                                            cm.CommandText = "insert into zzdz(fbookid,fcashid,fsubjectcode," & _
                                            "faccountid,fjobid) values(" & arrselstr(0) & "," & c1fg2(j, colfind2 - 1) & _
                                            ",'" & Replace(subandname(0), "'", "''") & "'," & c1fgysk(i, colfind - 1) & "," & fingjobid & ")"
                                            cm.ExecuteNonQuery()
                                            cm.CommandText = "update accvouch set FCheckFlag =1 where fid =" & c1fgysk(i, colfind - 1)
                                            cm.ExecuteNonQuery()
                                            cm.CommandText = "update bookofaccount set FCheckOffAccFlag =1 where fid =" & c1fg2(j, colfind2 - 1)
                                            cm.ExecuteNonQuery()
                                            c1fg2.SetData(j, 8, True)
                                            c1fgysk.SetData(i, 12, True)
                                            fingjobid = fingjobid + 1
                                            dzcount = dzcount + 1
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
                tran.Commit()
                cn.Close()
                Call initdatagx()
                If dzcount = 0 Then
                    MsgBox("自动对账完成，没有找到匹配账目。", MsgBoxStyle.Information, "提示")
                Else
                    MsgBox("自动对账完成，共找到匹配账目" & CStr(dzcount) & "条。", MsgBoxStyle.Information, "提示")
                End If
            Catch ex As Exception
                ' Nothing was stored: the grids are reloaded to drop the rows marked in this run.
                tran.Rollback()
                MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                Call initdatagx()
            End Try
        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Works like sdzdzzjsh, but only the last four characters of the settlement number and cheque
    ''' id are compared.
    ''' </summary>
    Private Sub sdzdzzjsh4()
        '按照结算号比较，结算号需要去后4位进行对比，结算方式取消
        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        cm.Connection = cn
        Dim colfind As Short = c1fgysk.Cols.Count - 1
        Dim colfind2 As Short = c1fg2.Cols.Count - 1
        Dim strgysk As String = ""
        Dim strzzdz As String = ""
        Dim dzcount As Short = 0
        Try
            cn.Open()
            Dim fingjobid As Integer
            cm.CommandText = "select max(fjobid) from zzdz"
            Dim thisreader As OleDbDataReader = cm.ExecuteReader()
            thisreader.Read()
            If Not IsDBNull(thisreader(0)) Then
                fingjobid = thisreader(0) + 1
            Else
                fingjobid = 1
            End If
            thisreader.Close()
            Dim tran As OleDb.OleDbTransaction = cn.BeginTransaction
            Try
                Dim arrselstr() As String = strsel.Split(",")
                Dim subandname() As String = arrselstr(1).Split("_")
                Dim i As Short
                Dim j As Short
                cm.Transaction = tran
                For i = 1 To CShort(c1fgysk.Rows.Count - 1)
                    If c1fgysk(i, 12) = False Then
                        For j = 1 To CShort(c1fg2.Rows.Count - 1)
                            If c1fg2(j, 8) = False Then
                                If Not IsDBNull(c1fg2(j, 7)) Then
                                    If c1fg2(j, 7) <> "" Then
                                        ' Strings of four characters or fewer are compared whole.
                                        ' For example "00123456" and "9993456" both reduce to
                                        ' "3456" and match when the amounts agree, while "456"
                                        ' only matches "456".
                                        strgysk = c1fgysk(i, 8)
                                        strzzdz = c1fg2(j, 7)
                                        If strgysk.Length > 4 Then
                                            strgysk = strgysk.Substring(strgysk.Length - 4)
                                        End If
                                        If strzzdz.Length > 4 Then
                                            strzzdz = strzzdz.Substring(strzzdz.Length - 4)
                                        End If
                                        If strgysk = strzzdz AndAlso c1fgysk(i, 5) = c1fg2(j, 4) AndAlso c1fgysk(i, 6) = c1fg2(j, 5) Then
                                            cm.CommandText = "insert into zzdz(fbookid,fcashid,fsubjectcode," & _
                                            "faccountid,fjobid) values(" & arrselstr(0) & "," & c1fg2(j, colfind2 - 1) & _
                                            ",'" & Replace(subandname(0), "'", "''") & "'," & c1fgysk(i, colfind - 1) & "," & fingjobid & ")"
                                            cm.ExecuteNonQuery()
                                            cm.CommandText = "update accvouch set FCheckFlag =1 where fid =" & c1fgysk(i, colfind - 1)
                                            cm.ExecuteNonQuery()
                                            cm.CommandText = "update bookofaccount set FCheckOffAccFlag =1 where fid =" & c1fg2(j, colfind2 - 1)
                                            cm.ExecuteNonQuery()
                                            c1fg2.SetData(j, 8, True)
                                            c1fgysk.SetData(i, 12, True)
                                            fingjobid = fingjobid + 1
                                            dzcount = dzcount + 1
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
                tran.Commit()
                cn.Close()
                Call initdatagx()
                If dzcount = 0 Then
                    MsgBox("自动对账完成，没有找到匹配账目。", MsgBoxStyle.Information, "提示")
                Else
                    MsgBox("自动对账完成，共找到匹配账目" & CStr(dzcount) & "条。", MsgBoxStyle.Information, "提示")
                End If
            Catch ex As Exception
                ' Nothing was stored: the grids are reloaded to drop the rows marked in this run.
                tran.Rollback()
                MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                Call initdatagx()
            End Try
        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Auto-matching by voucher id and amount. Ledger column 2 (FVouchID) must equal a non-empty
    ''' journal column 2 (FVoucherID), and both amount columns must agree. The rest follows
    ''' sdzdzzje.
    ''' </summary>
    Private Sub sdzdzzpzh()
        Dim cn As New OleDb.OleDbConnection(strsysdata)
        Dim cm As New OleDb.OleDbCommand
        cm.Connection = cn
        Dim dzcount As Short = 0
        Dim colfind As Short = c1fgysk.Cols.Count - 1
        Dim colfind2 As Short = c1fg2.Cols.Count - 1
        Try
            cn.Open()
            Dim fingjobid As Integer
            cm.CommandText = "select max(fjobid) from zzdz"
            Dim thisreader As OleDbDataReader = cm.ExecuteReader()
            thisreader.Read()
            If Not IsDBNull(thisreader(0)) Then
                fingjobid = thisreader(0) + 1
            Else
                fingjobid = 1
            End If
            thisreader.Close()
            Dim tran As OleDb.OleDbTransaction = cn.BeginTransaction
            Try
                Dim arrselstr() As String = strsel.Split(",")
                Dim subandname() As String = arrselstr(1).Split("_")
                Dim i As Short
                Dim j As Short
                cm.Transaction = tran
                For i = 1 To CShort(c1fgysk.Rows.Count - 1)
                    If c1fgysk(i, 12) = False Then
                        For j = 1 To CShort(c1fg2.Rows.Count - 1)
                            If c1fg2(j, 8) = False Then
                                If Not IsDBNull(c1fg2(j, 2)) Then
                                    If c1fg2(j, 2) <> "" Then
                                        ' For example, a ledger FVouchID "A12", built from csign
                                        ' and ino_id at download, matches a journal row whose
                                        ' FVoucherID is "A12".
                                        If c1fgysk(i, 2) = c1fg2(j, 2) AndAlso c1fgysk(i, 5) = c1fg2(j, 4) AndAlso c1fgysk(i, 6) = c1fg2(j, 5) Then
                                            cm.CommandText = "insert into zzdz(fbookid,fcashid,fsubjectcode," & _
                                            "faccountid,fjobid) values(" & arrselstr(0) & "," & c1fg2(j, colfind2 - 1) & _
                                            ",'" & Replace(subandname(0), "'", "''") & "'," & c1fgysk(i, colfind - 1) & "," & fingjobid & ")"
                                            cm.ExecuteNonQuery()
                                            cm.CommandText = "update accvouch set FCheckFlag =1 where fid =" & c1fgysk(i, colfind - 1)
                                            cm.ExecuteNonQuery()
                                            cm.CommandText = "update bookofaccount set FCheckOffAccFlag =1 where fid =" & c1fg2(j, colfind2 - 1)
                                            cm.ExecuteNonQuery()
                                            dzcount = dzcount + 1
                                            c1fg2.SetData(j, 8, True)
                                            c1fgysk.SetData(i, 12, True)
                                            fingjobid = fingjobid + 1
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
                tran.Commit()
                cn.Close()
                Call initdatagx()
                If dzcount = 0 Then
                    MsgBox("自动对账完成，没有找到匹配账目。", MsgBoxStyle.Information, "提示")
                Else
                    MsgBox("自动对账完成，共找到匹配账目" & CStr(dzcount) & "条。", MsgBoxStyle.Information, "提示")
                End If
            Catch ex As Exception
                ' Nothing was stored: the grids are reloaded to drop the rows marked in this run.
                tran.Rollback()
                MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                Call initdatagx()
            End Try
        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the two balances once; the timer disables itself first and the selection action
    ''' re-enables it. The journal balance in label5 is the book's prebalance plus FMoney of its own
    ''' book type up to the period end. The ledger balance in label4 is read from the remote
    ''' GL_accsum for the period and subject code.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Dim arrselstr() As String = strsel.Split(",")
        Dim subandname() As String = arrselstr(1).Split("_")
        Dim cn As New OleDb.OleDbConnection(strsysdata)
        Dim cm As New OleDb.OleDbCommand
        cm.Connection = cn
        Dim balancedate As Date
        Dim periodbook As Short
        Dim closestartdate As Date
        Try
            cn.Open()
            Dim bookname As String = ""
            Dim subtotal As Double = 0
            cm.CommandText = "select closeoffdate,booktype,bookname,prebalance from accountbookinfo where  fid =" & arrselstr(0)
            Dim thisreader As OleDbDataReader = cm.ExecuteReader()
            If thisreader.Read Then
                closestartdate = thisreader(0)
                periodbook = thisreader(1)
                bookname = thisreader(2)
                subtotal = thisreader(3)
            End If
            thisreader.Close()
            Dim day1 As Short = 0
            Dim day2 As Short = 0
            ' The period is built as in initdatagx: the year from the close-off date and the month
            ' from selection part 2.
            closestartdate = CStr(closestartdate.Year) & "-" & arrselstr(2) & "-01"
            cm.CommandText = "select fvalue from sysparam where fname ='Period2'"
            thisreader = cm.ExecuteReader()
            If thisreader.Read Then
                day1 = CShort(thisreader(0))
                day2 = day1 + 1
            End If
            thisreader.Close()
            ' Only the period end, balancedate, is used here. Without a cut-off day it is the
            ' month's last day; otherwise it is day day1 of the period month, so day1 = 25 gives
            ' the 25th.
            If day1 = 0 Then
                Dim startdate As Date = CStr(closestartdate.Year) & "-" & CStr(closestartdate.Month) & "-01"
                If closestartdate.Month = 12 Then
                    balancedate = CStr(closestartdate.Year) & "-" & CStr(closestartdate.Month) & "-31"
                Else
                    balancedate = CStr(closestartdate.Year) & "-" & CStr(closestartdate.Month + 1) & "-01"
                    balancedate = balancedate.AddDays(-1)
                End If
            Else
                If closestartdate.Month = 1 Then
                    Dim startdate1 As Date = CStr(closestartdate.Year - 1) & "-12-" & day2
                Else
                    Dim startdate2 As Date = CDate(CStr(closestartdate.Year) & "-" & CStr(closestartdate.Month - 1) & "-01").AddDays(day1)
                End If
                balancedate = CStr(closestartdate.Year) & "-" & CStr(closestartdate.Month) & "-" & day1
            End If
            Dim strwhere As String = ""
            strwhere = "FAccountBookID=" & arrselstr(0)
            ' Sums every journal entry of the book up to the period end, with no lower date bound,
            ' restricted to the book's own type.
            strwhere = strwhere & " and fdate<=#" & balancedate.Date & "# and fbooktype = " & periodbook
            cm.CommandText = "select sum(fmoney) from bookofaccount where " & strwhere
            thisreader = cm.ExecuteReader()
            thisreader.Read()
            If Not IsDBNull(thisreader(0)) Then
                ' A NULL sum, when there are no entries, leaves the balance at prebalance.
                subtotal = subtotal + thisreader(0)
            End If
            thisreader.Close()
            cn.Close()
            ' Book type 0 selects the cash journal caption; any other value selects the bank
            ' journal caption.
            If periodbook = 0 Then
                label5.Text = "     现金日记账(" & bookname & ")       余额：" & Format(subtotal, "###,##0.00")
            Else
                label5.Text = "     银行日记账(" & bookname & ")       余额：" & Format(subtotal, "###,##0.00")
            End If
            Dim cns As New SqlClient.SqlConnection(strsysserver)
            Dim cms As New SqlClient.SqlCommand
            cms.Connection = cns
            ' Reset so that a missing GL_accsum row shows a balance of 0.
            subtotal = 0
            Try
                cns.Open()
                ' Reads me from GL_accsum for the period and subject code; only the first returned
                ' row is used.
                cms.CommandText = "SELECT me FROM GL_accsum WHERE (iperiod = " & arrselstr(2) & ")" & _
                " AND (ccode = '" & Replace(subandname(0), "'", "''") & "')"
                Dim thisreader2 As SqlClient.SqlDataReader = cms.ExecuteReader()
                If thisreader2.Read Then
                    subtotal = thisreader2(0)
                End If
                thisreader2.Close()
                cns.Close()
                If periodbook = 0 Then
                    label4.Text = "     现金明细账(" & arrselstr(1) & ")       余额：" & Format(subtotal, "###,##0.00")
                Else
                    label4.Text = "     银行存款明细账(" & arrselstr(1) & ")       余额：" & Format(subtotal, "###,##0.00")
                End If
            Catch ex As Exception
            Finally
                cns.Dispose()
            End Try

        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches toolbar actions by the button's Tag text.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal _
    e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles _
    ToolBar1.ButtonClick
        Select Case e.Button.Tag
            Case "选择"
                ' The dialog receives the current selection and returns a new one into strsel. The
                ' grids then reload and the timer is re-armed to refresh the balance labels.
                Dim frmsel As New FRMzzsel(strsel)
                If frmsel.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    strsel = frmsel.strreturn
                    Call initdatagx()
                    Timer1.Enabled = True
                End If

            Case "刷新"
                Call initdatagx()
            Case "自动对账"
                ' The dialog's shortreturn picks the matching rule. "0,0" matches by voucher id,
                ' "1,0" by settlement number, "1,1" by the last four characters of the settlement
                ' number, and "2,0" by amount only. Any other value does nothing.
                Dim frmzdzyj As New FRMzzdzyj
                If frmzdzyj.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Select Case frmzdzyj.shortreturn
                        Case "0,0"
                            sdzdzzpzh()
                        Case "1,0"
                            sdzdzzjsh()
                        Case "1,1"
                            sdzdzzjsh4()
                        Case "2,0"
                            sdzdzzje()
                    End Select
                End If
            ' Manual matching links every ticked ledger row with every ticked journal row under a
            ' single job id. The ticks live in the last column of each grid.
            Case "手工对账"
                Dim dx1, dx2 As Short
                Dim num1, num2 As Decimal
                Dim dd1 As Boolean = True
                Dim dd2 As Boolean = True
                Dim colfind As Short = c1fgysk.Cols.Count - 1
                Dim colfind2 As Short = c1fg2.Cols.Count - 1
                ' num1 is the net (debit minus credit) of ticked ledger rows, and num2 the net
                ' (column 4 minus column 5) of ticked journal rows. dd1/dd2 stay True when a side
                ' has no ticks.
                For dx1 = 1 To CShort(c1fgysk.Rows.Count - 1)
                    If c1fgysk(dx1, colfind) Then
                        num1 = num1 + c1fgysk(dx1, 5) - c1fgysk(dx1, 6)
                        dd1 = False
                    End If
                Next
                For dx2 = 1 To CShort(c1fg2.Rows.Count - 1)
                    If c1fg2(dx2, colfind2) Then
                        num2 = num2 + c1fg2(dx2, 4) - c1fg2(dx2, 5)
                        dd2 = False
                    End If
                Next
                ' The match is rejected unless both sides have ticks and the nets are equal. For
                ' example, ledger debits of 100 and 50 (net 150) against journal rows of 120 and
                ' 30 (net 150) pass and produce 2 × 2 = 4 link rows under one job id.
                If num1 <> num2 Or dd1 = True Or dd2 = True Then
                    MsgBox("发生金额不相等。", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                Dim cn As New OleDb.OleDbConnection(strsysdata)
                Dim cm As New OleDb.OleDbCommand
                cm.Connection = cn
                Try
                    cn.Open()
                    Dim fingjobid As Integer
                    cm.CommandText = "select max(fjobid) from zzdz"
                    Dim thisreader As OleDbDataReader = cm.ExecuteReader()
                    thisreader.Read()
                    If Not IsDBNull(thisreader(0)) Then
                        fingjobid = thisreader(0) + 1
                    Else
                        fingjobid = 1
                    End If
                    thisreader.Close()
                    Dim tran As OleDb.OleDbTransaction = cn.BeginTransaction
                    Try
                        Dim arrselstr() As String = strsel.Split(",")
                        Dim subandname() As String = arrselstr(1).Split("_")
                        Dim i As Short
                        Dim j As Short
                        cm.Transaction = tran
                        ' The links form a cross product: each ticked ledger line is linked to
                        ' each ticked journal row, and its own flag is set once after the inner
                        ' loop.
                        For i = 1 To CShort(c1fgysk.Rows.Count - 1)
                            If c1fgysk(i, colfind) Then
                                For j = 1 To CShort(c1fg2.Rows.Count - 1)
                                    If c1fg2(j, colfind2) Then
                                        cm.CommandText = "insert into zzdz(fbookid,fcashid,fsubjectcode," & _
                                        "faccountid,fjobid) values(" & arrselstr(0) & "," & c1fg2(j, colfind2 - 1) & _
                                        ",'" & Replace(subandname(0), "'", "''") & "'," & c1fgysk(i, colfind - 1) & "," & fingjobid & ")"
                                        cm.ExecuteNonQuery()
                                    End If
                                Next
                                cm.CommandText = "update accvouch set FCheckFlag =1 where fid =" & c1fgysk(i, colfind - 1)
                                cm.ExecuteNonQuery()
                            End If
                        Next

                        ' Journal flags are set in a separate pass, so each ticked journal row is
                        ' updated once rather than once per ledger row.
                        For j = 1 To CShort(c1fg2.Rows.Count - 1)
                            If c1fg2(j, colfind2) Then
                                cm.CommandText = "update bookofaccount set FCheckOffAccFlag =1 where fid =" & c1fg2(j, colfind2 - 1)
                                cm.ExecuteNonQuery()
                            End If
                        Next
                        tran.Commit()
                        cn.Close()
                        Call initdatagx()
                    Catch ex As Exception
                        tran.Rollback()
                        MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                    End Try
                Catch ex As Exception
                Finally
                    If cn.State = ConnectionState.Open Then cn.Close()
                    cn.Dispose()
                End Try
            Case "取消对账"
                ' Unmatching starts from the current ledger row, which must already be matched
                ' (column 12).
                Dim findrow As Integer = c1fgysk.Row
                If findrow >= 1 AndAlso Not c1fgysk(findrow, 12) = False Then
                    Dim colfind As Short = c1fgysk.Cols.Count - 1
                    Dim colfind2 As Short = c1fg2.Cols.Count - 1
                    Dim cn As New OleDb.OleDbConnection(strsysdata)
                    Dim cm As New OleDb.OleDbCommand
                    cm.Connection = cn
                    Dim arrselstr() As String = strsel.Split(",")
                    Try
                        cn.Open()
                        Dim jobid As Integer
                        ' The job id comes from the first zzdz link of that ledger id. Undoing the
                        ' job clears every line linked under it, which for a manual match includes
                        ' all the other ledger and journal rows of that match.
                        cm.CommandText = "select fjobid from zzdz where fBookID =" & arrselstr(0) & _
                        " and faccountid =" & c1fgysk(findrow, colfind - 1)
                        Dim thisreader As OleDbDataReader = cm.ExecuteReader()
                        If thisreader.Read Then
                            jobid = thisreader(0)
                        End If
                        thisreader.Close()
                        Dim tran As OleDb.OleDbTransaction = cn.BeginTransaction
                        Try
                            cm.Transaction = tran
                            ' Flags are cleared through the links before the links are deleted,
                            ' because both updates select their targets from zzdz.
                            cm.CommandText = "update bookofaccount set FCheckOffAccFlag =0 where fid in ( select fCashID from zzdz  where fjobid =" & jobid & ")"
                            cm.ExecuteNonQuery()
                            cm.CommandText = "update accvouch set FCheckFlag =0 where fid in ( select faccountid from zzdz where fjobid =" & jobid & ")"
                            cm.ExecuteNonQuery()
                            cm.CommandText = "delete from zzdz where fjobid =" & jobid
                            cm.ExecuteNonQuery()
                            tran.Commit()
                            cn.Close()
                            ' colfind is reused to remember the current row, so the cursor returns
                            ' to the same position after initdatagx rebuilds the grid.
                            colfind = c1fgysk.Row
                            Call initdatagx()
                            c1fgysk.Row = colfind
                        Catch ex As Exception
                            tran.Rollback()
                            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                        End Try
                    Catch ex As Exception
                        MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                    Finally
                        If cn.State = ConnectionState.Open Then cn.Close()
                        cn.Dispose()
                    End Try
                End If
            ' After confirmation, clears every match for the book and the current period.
            Case "取消全部"
                Dim uu As MsgBoxResult = MsgBox("确定要取消全部对账状态吗？", _
                 MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示")
                If uu = MsgBoxResult.Yes Then
                    Dim cn As New OleDb.OleDbConnection(strsysdata)
                    Dim cm As New OleDb.OleDbCommand
                    cm.Connection = cn
                    Dim arrselstr() As String = strsel.Split(",")
                    Dim strwheredate As String = ""
                    ' Journal rows are chosen by date between datebegin and dateend from the last
                    ' initdatagx, not by period number. Ledger rows are chosen by fbookid and
                    ' fperiod.
                    strwheredate = "FAccountBookID=" & arrselstr(0) & " and fdate >=#" & datebegin & _
                    "#  and fdate <=#" & dateend & "#"
                    Dim strwherequanbu As String = "fbookid =" & arrselstr(0) & _
                    " and fperiod =" & arrselstr(2)
                    Try
                        cn.Open()

                        Dim tran As OleDb.OleDbTransaction = cn.BeginTransaction
                        Try
                            cm.Transaction = tran
                            ' Flags are reset first and links deleted afterwards, each side
                            ' through its own filter. A link is removed when either its journal
                            ' row or its ledger line falls in range.
                            cm.CommandText = "update bookofaccount set FCheckOffAccFlag =0 where  fbooktype <> 2 AND   " & strwheredate
                            cm.ExecuteNonQuery()
                            cm.CommandText = "update accvouch set FCheckFlag =0 where    " & _
                            strwherequanbu
                            cm.ExecuteNonQuery()
                            cm.CommandText = "delete from zzdz where fCashID in (select fid from bookofaccount  where fbooktype <> 2  AND   " & strwheredate & ")"
                            cm.ExecuteNonQuery()
                            cm.CommandText = "delete from zzdz where faccountid in (select fid from accvouch  where    " & _
                                                       strwherequanbu & ")"
                            cm.ExecuteNonQuery()
                            tran.Commit()
                            cn.Close()
                            Call initdatagx()
                        Catch ex As Exception
                            tran.Rollback()
                            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                        End Try
                    Catch ex As Exception
                        MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
                    Finally
                        If cn.State = ConnectionState.Open Then cn.Close()
                        cn.Dispose()
                    End Try
                End If
            Case "增量下载"
                ' Both download actions run only when strsysservertype is not 2.
                If strsysservertype <> 2 Then
                    Call zedownload()
                End If
            Case "全部下载"
                If strsysservertype <> 2 Then
                    Call qbdownload()
                End If
            Case "关闭"
                Me.Close()


        End Select

    End Sub

    ''' <summary>
    ''' Incremental download. It appends remote GL_accvouch rows for the period and subject code
    ''' whose i_id is above the highest FGLAccID already stored for the book and period. Existing
    ''' lines and matches are left untouched.
    ''' </summary>
    Private Sub zedownload()
        '部分先从access中读出GL_ACCVOUCH表，AccVouch表最大I_ID ,再从远程SQL库中读出数据。
        Dim arrselstr() As String = strsel.Split(",")
        Dim subandname() As String = arrselstr(1).Split("_")
        Dim cn As New OleDb.OleDbConnection(strsysdata)
        Dim cm As New OleDb.OleDbCommand
        cm.Connection = cn
        Dim colfind As Short = c1fgysk.Cols.Count - 1
        Try
            cn.Open()
            Dim maxid As Integer
            ' With no stored lines the mark is 0, so every remote row qualifies. If ids 1 to 40
            ' are stored, rows from i_id 41 onward are fetched.
            cm.CommandText = "select max(fglaccid) from accvouch where fbookid =" & arrselstr(0) & " and fperiod =" & arrselstr(2)
            Dim thisrader As OleDb.OleDbDataReader = cm.ExecuteReader
            thisrader.Read()
            If Not IsDBNull(thisrader(0)) Then
                maxid = thisrader(0)
            Else
                maxid = 0
            End If
            thisrader.Close()
            Dim cns As New SqlClient.SqlConnection(strsysserver)
            Dim das As New SqlClient.SqlDataAdapter
            Dim dts As New DataTable
            Dim cms As New SqlClient.SqlCommand
            cms.Connection = cns
            das.SelectCommand = cms
            Try
                cms.CommandText = "SELECT i_id, ino_id, inid, iperiod, csign, dbill_date, cdigest, " & _
                "ccode, md, mc, cbill, ccheck,csettle, cn_id, dt_date FROM GL_accvouch WHERE (iperiod = " & _
                 arrselstr(2) & ") AND (ccode = '" & Replace(subandname(0), "'", "''") & "') and i_id > " & maxid
                ' If the remote read fails, an error is shown and dts stays empty. The transaction
                ' below then commits no rows and the grids are simply reloaded.
                das.Fill(dts)
            Catch ex As Exception
                MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
            Finally
                cns.Dispose()
            End Try
            ' The insert shape and value order match qbdownload, and new lines start with
            ' FCheckFlag 0.
            Dim strinsert As String = "insert into accvouch(FBookID, " & _
                     "FGLAcciD, Fnum, Frow, Fperiod, Fsign, FVouchID, Fdate, Fnote, Fcode, FD, " & _
                     "FC, Fmaker, Fchecker, Fsettle, Fcnid, FCheckFlag"
            Dim tran As OleDb.OleDbTransaction = cn.BeginTransaction
            Try

                Dim i As Short
                Dim insertstr As String = ""
                cm.Transaction = tran
                For i = 0 To dts.Rows.Count - 1
                    insertstr = " values(" & arrselstr(0) & "," & dts.Rows(i).Item("i_id") & "," & _
                                        dts.Rows(i).Item("ino_id") & "," & dts.Rows(i).Item("inid") & "," & _
                                        dts.Rows(i).Item("iperiod") & ",'" & dts.Rows(i).Item("csign") & "','" & _
                                        dts.Rows(i).Item("csign") & dts.Rows(i).Item("ino_id") & "','" & _
                                        dts.Rows(i).Item("dbill_date") & "','"
                    If IsDBNull(dts.Rows(i).Item("cdigest")) Then
                        insertstr = insertstr & "','"
                    Else
                        insertstr = insertstr & Replace(dts.Rows(i).Item("cdigest"), "'", "''") & "','"
                    End If
                    insertstr = insertstr & dts.Rows(i).Item("ccode") & "'," & dts.Rows(i).Item("md") & _
                                        "," & dts.Rows(i).Item("mc") & ",'"
                    If IsDBNull(dts.Rows(i).Item("cbill")) Then
                        insertstr = insertstr & "','"
                    Else
                        insertstr = insertstr & Replace(dts.Rows(i).Item("cbill"), "'", "''") & "','"
                    End If
                    If IsDBNull(dts.Rows(i).Item("ccheck")) Then
                        insertstr = insertstr & "','"
                    Else
                        insertstr = insertstr & Replace(dts.Rows(i).Item("ccheck"), "'", "''") & "','"
                    End If
                    If IsDBNull(dts.Rows(i).Item("csettle")) Then
                        insertstr = insertstr & "','"
                    Else
                        insertstr = insertstr & Replace(dts.Rows(i).Item("csettle"), "'", "''") & "','"
                    End If
                    If IsDBNull(dts.Rows(i).Item("cn_id")) Then
                        insertstr = insertstr & "',"
                    Else
                        insertstr = insertstr & Replace(dts.Rows(i).Item("cn_id"), "'", "''") & "',"
                    End If
                    If Not IsDBNull(dts.Rows(i).Item("dt_date")) Then
                        ' FJSdate is added to the column list only when the remote settlement date
                        ' is not NULL, as in qbdownload.
                        insertstr = strinsert & ",fjsdate) " & insertstr & "0,'" & dts.Rows(i).Item("dt_date") & "')"
                    Else
                        insertstr = strinsert & ") " & insertstr & "0)"
                    End If
                    cm.CommandText = insertstr
                    cm.ExecuteNonQuery()
                Next
                tran.Commit()
                cn.Close()
                Call initdatagx()
            Catch ex As Exception
                tran.Rollback()
                MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账银对账")
            End Try
        Catch ex As Exception

        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as zedownload, except that failures of the remote read or of the inserts show no
    ''' message.
    ''' </summary>
    Private Sub zedownloaday()
        Dim arrselstr() As String = strsel.Split(",")
        Dim subandname() As String = arrselstr(1).Split("_")
        Dim cn As New OleDb.OleDbConnection(strsysdata)
        Dim cm As New OleDb.OleDbCommand
        cm.Connection = cn
        Dim colfind As Short = c1fgysk.Cols.Count - 1
        Try
            cn.Open()
            Dim maxid As Integer
            cm.CommandText = "select max(fglaccid) from accvouch where fbookid =" & arrselstr(0) & " and fperiod =" & arrselstr(2)
            Dim thisrader As OleDb.OleDbDataReader = cm.ExecuteReader
            thisrader.Read()
            If Not IsDBNull(thisrader(0)) Then
                maxid = thisrader(0)
            Else
                maxid = 0
            End If
            thisrader.Close()
            Dim cns As New SqlClient.SqlConnection(strsysserver)
            Dim das As New SqlClient.SqlDataAdapter
            Dim dts As New DataTable
            Dim cms As New SqlClient.SqlCommand
            cms.Connection = cns
            das.SelectCommand = cms
            Try
                cms.CommandText = "SELECT i_id, ino_id, inid, iperiod, csign, dbill_date, cdigest, " & _
                "ccode, md, mc, cbill, ccheck,csettle, cn_id, dt_date FROM GL_accvouch WHERE (iperiod = " & _
                 arrselstr(2) & ") AND (ccode = '" & Replace(subandname(0), "'", "''") & "') and i_id > " & maxid
                das.Fill(dts)
            Catch ex As Exception

            Finally
                cns.Dispose()
            End Try
            Dim strinsert As String = "insert into accvouch(FBookID, " & _
                     "FGLAcciD, Fnum, Frow, Fperiod, Fsign, FVouchID, Fdate, Fnote, Fcode, FD, " & _
                     "FC, Fmaker, Fchecker, Fsettle, Fcnid, FCheckFlag"
            Dim tran As OleDb.OleDbTransaction = cn.BeginTransaction
            Try

                Dim i As Short
                Dim insertstr As String = ""
                cm.Transaction = tran
                For i = 0 To dts.Rows.Count - 1
                    insertstr = " values(" & arrselstr(0) & "," & dts.Rows(i).Item("i_id") & "," & _
                                        dts.Rows(i).Item("ino_id") & "," & dts.Rows(i).Item("inid") & "," & _
                                        dts.Rows(i).Item("iperiod") & ",'" & dts.Rows(i).Item("csign") & "','" & _
                                        dts.Rows(i).Item("csign") & dts.Rows(i).Item("ino_id") & "','" & _
                                        dts.Rows(i).Item("dbill_date") & "','"
                    If IsDBNull(dts.Rows(i).Item("cdigest")) Then
                        insertstr = insertstr & "','"
                    Else
                        insertstr = insertstr & Replace(dts.Rows(i).Item("cdigest"), "'", "''") & "','"
                    End If
                    insertstr = insertstr & dts.Rows(i).Item("ccode") & "'," & dts.Rows(i).Item("md") & _
                                        "," & dts.Rows(i).Item("mc") & ",'"
                    If IsDBNull(dts.Rows(i).Item("cbill")) Then
                        insertstr = insertstr & "','"
                    Else
                        insertstr = insertstr & Replace(dts.Rows(i).Item("cbill"), "'", "''") & "','"
                    End If
                    If IsDBNull(dts.Rows(i).Item("ccheck")) Then
                        insertstr = insertstr & "','"
                    Else
                        insertstr = insertstr & Replace(dts.Rows(i).Item("ccheck"), "'", "''") & "','"
                    End If
                    If IsDBNull(dts.Rows(i).Item("csettle")) Then
                        insertstr = insertstr & "','"
                    Else
                        insertstr = insertstr & Replace(dts.Rows(i).Item("csettle"), "'", "''") & "','"
                    End If
                    If IsDBNull(dts.Rows(i).Item("cn_id")) Then
                        insertstr = insertstr & "',"
                    Else
                        insertstr = insertstr & Replace(dts.Rows(i).Item("cn_id"), "'", "''") & "',"
                    End If
                    If Not IsDBNull(dts.Rows(i).Item("dt_date")) Then
                        insertstr = strinsert & ",fjsdate) " & insertstr & "0,'" & dts.Rows(i).Item("dt_date") & "')"
                    Else
                        insertstr = strinsert & ") " & insertstr & "0)"
                    End If
                    cm.CommandText = insertstr
                    cm.ExecuteNonQuery()
                Next
                tran.Commit()
                cn.Close()
                Call initdatagx()
            Catch ex As Exception
            End Try
        Catch ex As Exception

        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Stretches the status strip to the form width and refreshes its texts from module-level
    ''' values on every resize.
    ''' </summary>
    Private Sub FRMZYDZ_Resize(ByVal sender As Object, ByVal _
    e As System.EventArgs) Handles MyBase.Resize
        StatusStrip1.Width = Me.Width
        ' Panels take 20, 40 and 30 percent of the strip width, so a width of 1000 gives 200, 400
        ' and 300.
        ToolStripStatusLabel1.Width = StatusStrip1.Width * 0.2
        ToolStripStatusLabel2.Width = StatusStrip1.Width * 0.4
        ToolStripStatusLabel3.Width = StatusStrip1.Width * 0.3
        ToolStripStatusLabel2.Text = "当前帐套：" & strsyszdname & "          当前操作员：" & _
        curusername
        ToolStripStatusLabel1.Text = "当前日期：" & Now.Date.ToShortDateString
        ToolStripStatusLabel3.Text = "注册单位：" & strsysreguser
    End Sub
End Class
