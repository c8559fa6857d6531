' A dialog that adds one entry to a bank journal for one account book, with the amount, cheque
' number and date prefilled by its constructor. On load, initdata limits the date picker to the
' earliest open date, derived from the book's closing date and the Period2 setting, and fills the
' lookup combo boxes from the database. The OK handler reads the book's currency exchange rate,
' then inserts a BookOfAccount row built partly by string concatenation and partly from positional
' OleDb parameters, and closes the form on success. Each handler opens its own connection from
' strsysdata and releases it in Finally.
Imports System.Data.OleDb
Public Class FRMADDYHRJZhx

    ''' <summary>
    ''' Account book ID given to the constructor; it keys the exchange-rate lookup, the date-limit
    ''' queries and the inserted row's FAccountBookID.
    ''' </summary>
    Private intzh As Integer


    Public Sub New(ByVal parzh As Integer, ByVal parjsh As String, ByVal parje As Double, ByVal parrq As System.DateTime)
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        intzh = parzh
        ' The passed amount goes into numd, which btnok_Click treats as a direction-1 amount when
        ' it is nonzero.
        numd.Value = parje
        txtjsh.Text = parjsh
        daterq.Value = parrq
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Close()
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' Rejects the entry only when both amount boxes are zero; if both are nonzero, the numd
        ' branch below wins.
        If numj.Value = 0 And numd.Value = 0 Then
            MsgBox("请输入金额。", MsgBoxStyle.Information, "")
            Exit Sub
        End If

        Dim connection As OleDbConnection = New OleDbConnection(strsysdata)
        Dim command As OleDbCommand = New OleDbCommand()
        command.Connection = connection

        Try
            connection.Open()
            command.CommandText = "SELECT CurrencyType.ExchangeRate FROM AccountBookInfo INNER JOIN CurrencyType ON AccountBookInfo.FCurrency = CurrencyType.FID WHERE (((AccountBookInfo.FID)=" & intzh & "))"
            ' Stays 0 when the book has no matching currency row, and that 0 is then written as
            ' FExchangeRate.
            Dim rate As Single = 0.0
            Dim rs As OleDbDataReader = command.ExecuteReader
            If rs.Read Then
                rate = rs(0)
            End If
            ' The reader is closed before the same command and connection run the insert.
            rs.Close()
            command.CommandText = "insert into  BookOfAccount(FAccountBookID, FDate, FVoucherID, FSettleStyle, FChequeID, FSummary, FMoneyDirect," & _
                "FMoney, FExchangeRate, FCheckOffFlag, FCheckOffAccFlag, FBookType,  FDept, FOppCo, FPayee, FItem, FCFItem, FOperator, FAudited, FAuditor, FRegGLVouch, FVoucherInt) values(" _
                    & intzh & ",#" & daterq.Value.Date & "#,?,?,?,?,"
            ' OleDb matches ? placeholders by position, not by name, so these AddWithValue calls
            ' must keep the order of the ? marks across the CommandText pieces: four here, four
            ' for FDept to FItem, then FOperator.
            command.Parameters.AddWithValue("FVoucherID", txtpzh.Text)
            command.Parameters.AddWithValue("FSettleStyle", combojsfs.Text)
            command.Parameters.AddWithValue("FChequeID", txtjsh.Text)
            command.Parameters.AddWithValue("FSummary", combozy.Text)
            ' With numd = 0, direction is 0 and numj is written as is, so numj 200 appends
            ' "0,200,"; otherwise numd 150 appends "1,-150,", storing the amount negated.
            If numd.Value = 0 Then
                command.CommandText &= "0," & numj.Value & ","
            Else
                command.CommandText &= "1," & -numd.Value & ","
            End If
            ' The literals fill FCheckOffFlag, FCheckOffAccFlag and FBookType with 0, 0 and 1; the
            ' '' and zeros after the parameters fill FCFItem, FAudited, FAuditor, FRegGLVouch and
            ' FVoucherInt.
            command.CommandText &= rate & ",0,0,1,?,?,?,?,'',?,0,'',0,0)"
            command.Parameters.AddWithValue("FDept", combobm.Text)
            command.Parameters.AddWithValue("FOppCo", combodw.Text)
            command.Parameters.AddWithValue("FPayee", combobxr.Text)
            command.Parameters.AddWithValue("FItem", comboxm.Text)
            ' Appending "" turns a Nothing user name into an empty string.
            command.Parameters.AddWithValue("FOperator", curusername & "")
            command.ExecuteNonQuery()
            connection.Close()
            Me.Close()
            ' Exit Sub still runs the Finally block, which disposes the connection.
            Exit Sub
        Catch ex As Exception
            If connection.State = ConnectionState.Open Then connection.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "银行日记账")
        Finally
            If connection.State = ConnectionState.Open Then connection.Close()
            connection.Dispose()
        End Try
    End Sub

    Private Sub FRMADDYHRJZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initdata()
    End Sub
    Private Sub initdata()
        Dim connection As OleDbConnection = New OleDbConnection(strsysdata)
        Dim command As OleDbCommand = New OleDbCommand()
        command.Connection = connection

        Try
            connection.Open()

            command.CommandText = "select CreateDate from AccountBookInfo where fid =" & intzh
            Dim rq As DateTime
            Dim rs As OleDbDataReader = command.ExecuteReader
            rs.Read()
            rq = rs(0)
            rs.Close()
            ' Only raises the minimum to the creation date; the assignment from the closing-date
            ' calculation below then replaces it unconditionally.
            If daterq.MinDate < rq Then daterq.MinDate = rq
            command.CommandText = "select closeoffdate from  accountbookinfo  where fid =" & intzh
            rs = command.ExecuteReader
            ' When no row comes back, rq keeps the creation date and the limit below is computed
            ' from that.
            If rs.Read Then rq = rs(0)
            rs.Close()

            Dim period1, period As Short
            period1 = 0 : period = 0
            command.CommandText = "select fvalue from sysparam where fname ='Period2'"
            rs = command.ExecuteReader
            If rs.Read Then
                ' period is Period2 plus one and serves as the day of December when the closing
                ' month is January; both stay 0 without a Period2 row.
                period1 = rs(0)
                period = period1 + 1
            End If
            rs.Close()

            ' Earliest allowed date comes from the closing date. With Period2 = 0 it is day 1 of
            ' the closing month; otherwise it is day Period2+1 of the month before, or day 1 of the
            ' closing month when the month before has only Period2 days or fewer. Example:
            ' closing month 5 with Period2 = 25 gives month 4, day 26, and closing month 1 gives
            ' month 12 of the previous year.
            If period1 = 0 Then
                ' Built as a year-month-day string that Visual Basic converts implicitly to
                ' DateTime.
                rq = rq.Year & "-" & rq.Month & "-01"
            Else
                If rq.Month = 1 Then
                    rq = rq.Year - 1 & "-12" & "-" & period
                Else
                    rq = New DateTime(rq.Year, rq.Month - 1, 1).AddDays(Math.Min(period1, DateTime.DaysInMonth(rq.Year, rq.Month - 1)))
                End If
            End If

            daterq.MinDate = rq

            ' Each lookup list uses a fresh reader on the same command, closed before the next
            ' ExecuteReader on the same connection.
            command.CommandText = "select fmc from xin_wldw order by fmc"
            rs = command.ExecuteReader

            While rs.Read
                combodw.Items.Add(rs(0))
            End While
            rs.Close()

            ' Departments and settlement types skip rows whose fdeleted is nonzero; the other
            ' lists take every row.
            command.CommandText = "select fname from xin_dept where fdeleted =0  order by fname"
            rs = command.ExecuteReader
            While rs.Read
                combobm.Items.Add(rs(0))
            End While
            rs.Close()

            command.CommandText = "select fmc from xin_user order by fmc "
            rs = command.ExecuteReader
            While rs.Read
                combobxr.Items.Add(rs(0))
            End While
            rs.Close()

            command.CommandText = "select itemname from itemtable order by itemname"
            rs = command.ExecuteReader
            While rs.Read
                comboxm.Items.Add(rs(0))
            End While

            rs.Close()

            command.CommandText = "select fname from xin_settletype where fdeleted =0  order by fname"
            rs = command.ExecuteReader
            While rs.Read
                combojsfs.Items.Add(rs(0))
            End While
            rs.Close()

            command.CommandText = "select summary from summarytable order by summary"
            rs = command.ExecuteReader
            While rs.Read
                combozy.Items.Add(rs(0))
            End While
            rs.Close()
            connection.Close()
            Exit Sub
        Catch ex As Exception
            If connection.State = ConnectionState.Open Then connection.Close()
            ' Load errors go to a message box instead of being raised, so the form still opens
            ' with whatever lists were filled before the failure.
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "产品管理")
        Finally
            If connection.State = ConnectionState.Open Then connection.Close()
            connection.Dispose()
        End Try
    End Sub

End Class
