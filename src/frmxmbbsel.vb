' Dialog for choosing a book (or 全部 for all books), a period range, a date range or neither,
' optional department, counterparty and item texts, and one of three type radio buttons. The
' result is returned as one tab-separated string in strreturn. A timer tick calls initdata, which
' loads the active books into dtzh and fills the book list. When the constructor was given an
' earlier result string, initdata also restores every control from it. Choosing a book reloads the
' three filter lists from bookofaccount, Button1 builds the string and closes with OK, and Button2
' closes with Cancel.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class FRMxmbbsel
    ''' <summary>
    ''' Active books loaded by initdata. Three methods share its DefaultView, and each one sets
    ''' RowFilter before reading, because the filter left by the previous caller stays on the view.
    ''' </summary>
    Private dtzh As New DataTable
    Private flaginitdata As Boolean          '防止在下拉列表更改时，控件enable还未设置正确而错误点击button
    Private shortperiod As Short '0表示无余额
    ''' <summary>
    ''' Result string, set only by Button1_Click. It stays empty when the chosen book name matches
    ''' no row.
    ''' </summary>
    Public strreturn As String
    ''' <summary>
    ''' Earlier result string passed to the constructor. Empty means start on 全部 with the default
    ''' controls.
    ''' </summary>
    Private strsel As String = ""
    Public Sub New(ByVal parstrsel As String)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        strsel = parstrsel
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        strreturn = ""

        '如果全部，则为0
        If combolx.Text = "全部" Then

            strreturn = "0"

        Else

            Dim dvzh As DataView

            dvzh = dtzh.DefaultView
            dvzh.RowFilter = "bookname ='" & combolx.Text.Replace("'", "''") & "'"
            ' When no book matches, strreturn is left empty and the dialog stays open.
            If dvzh.Count = 0 Then Exit Sub
            strreturn = dvzh(0).Item("fid")

        End If
        '账户,帐单标识, 标识(如果按期间=0，按日期=1,不按则=2)，年（如果按期间=期间或者无所谓，按日期=日期)，月（如果按期间=期间，按日期=日期）,年2，月2
        If radioperiod.Checked Then
            ' Period indexes are zero-based, hence +1 to store periods 1 to 12. For example, book
            ' fid 5, periods 3 to 4, no filters and both types gives the fields 5, 0, 3, 4, "", "", "", 3.
            strreturn = strreturn & vbTab & "0" & vbTab & comboperiod.SelectedIndex + 1 & vbTab & comboperiod2.SelectedIndex + 1 & vbTab

        ElseIf radiorq.Checked Then
            ' The dates are appended as text by implicit conversion, and initdata reads them back
            ' with the same conversion. Using .Date drops the time of day.
            strreturn = strreturn & vbTab & "1" & vbTab & daterq.Value.Date & vbTab & daterq2.Value.Date & vbTab
        Else
            ' Zero placeholders keep later fields at fixed positions, since initdata reads them by
            ' index after splitting on tabs.
            strreturn = strreturn & vbTab & "2" & vbTab & "0" & vbTab & "0" & vbTab
        End If
        ' Tabs separate the fields, so a comma inside these texts stays in its field.
        strreturn &= combobm.Text & vbTab & combodw.Text & vbTab & comboxmmc.Text

        ' Code 3 stands for the third type button, and initdata maps any code other than 1 or 2
        ' back to radiosz.
        If radiosr.Checked = True Then
            strreturn &= vbTab & "1"
        ElseIf radiozc.Checked = True Then
            strreturn &= vbTab & "2"
        Else
            strreturn &= vbTab & "3"
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs whenever the book selection changes, including when initdata sets it. It rebuilds the
    ''' department, counterparty and item lists, each starting with an empty entry that means no
    ''' filter. When the text matches a book, only that book's rows in bookofaccount are listed.
    ''' Otherwise, as with 全部 at index 0, distinct values across all books are listed.
    ''' </summary>
    Private Sub combolx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combolx.SelectedIndexChanged
        '如果是关闭，则
        If Me.combolx.SelectedIndex < 0 Then
            ' With no selection, OK is disabled; 全部 at index 0 still counts as a selection and
            ' enables it.
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If


        Dim cnn As New OleDb.OleDbConnection(main.strsysdata)
        Dim comm As New OleDbCommand
        comm.Connection = cnn
        Dim dta As New OleDbDataAdapter()


        Try
            flaginitdata = True
            cnn.Open()
            Dim dvzh As DataView
            '科目过滤
            dvzh = dtzh.DefaultView
            dvzh.RowFilter = "bookname ='" & combolx.Text.Replace("'", "''") & "'"

            If dvzh.Count > 0 Then
                Dim intzhid As Integer = dvzh(0).Item("fid")
                combobm.Items.Clear()
                combobm.Items.Add("")
                comm.CommandText = "select distinct fdept from bookofaccount where faccountbookid =" & intzhid & " order by fdept"
                Dim dr As OleDbDataReader = comm.ExecuteReader
                Do While dr.Read
                    combobm.Items.Add(dr(0))
                Loop
                dr.Close()
                combodw.Items.Clear()
                combodw.Items.Add("")
                comm.CommandText = "select distinct FOppCo from bookofaccount where faccountbookid =" & intzhid & " order by FOppCo"
                dr = comm.ExecuteReader
                Do While dr.Read
                    combodw.Items.Add(dr(0))
                Loop
                dr.Close()
                comboxmmc.Items.Clear()
                comboxmmc.Items.Add("")
                comm.CommandText = "select distinct FItem from bookofaccount where faccountbookid =" & intzhid & " order by FItem"
                dr = comm.ExecuteReader
                Do While dr.Read
                    comboxmmc.Items.Add(dr(0))
                Loop
                dr.Close()
            Else
                combobm.Items.Clear()
                combobm.Items.Add("")
                comm.CommandText = "select distinct fdept from bookofaccount  order by fdept"
                Dim dr As OleDbDataReader = comm.ExecuteReader
                Do While dr.Read
                    combobm.Items.Add(dr(0))
                Loop
                dr.Close()
                combodw.Items.Clear()
                combodw.Items.Add("")
                comm.CommandText = "select distinct FOppCo from bookofaccount  order by FOppCo"
                dr = comm.ExecuteReader
                Do While dr.Read
                    combodw.Items.Add(dr(0))
                Loop
                dr.Close()
                comboxmmc.Items.Clear()
                comboxmmc.Items.Add("")
                comm.CommandText = "select distinct FItem from bookofaccount  order by FItem"
                dr = comm.ExecuteReader
                Do While dr.Read
                    comboxmmc.Items.Add(dr(0))
                Loop
                dr.Close()
            End If
            cnn.Close()
        Catch ex As Exception
            Dim mye As Exception = ex
            If cnn.State = ConnectionState.Open Then cnn.Close()
            MsgBox("程序运行出错。" & mye.Message, MsgBoxStyle.Information, "提示")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
            cnn.Dispose()
            flaginitdata = False

        End Try
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults both period lists to the current month, so in March index 2 is selected and
        ' Button1_Click stores it as period 3. A restored string in initdata replaces these
        ' values.
        comboperiod.SelectedIndex = Now.Date.Month - 1
        comboperiod2.SelectedIndex = Now.Date.Month - 1
    End Sub
    ''' <summary>
    ''' Loads books with UsedFlag = -1, ordered by booktype and then name, and puts 全部 first in
    ''' combolx so each list index is the table row index plus one. It then either selects 全部 or
    ''' parses strsel. The book is restored before the filter texts because selecting it fires
    ''' combolx_SelectedIndexChanged, which clears and refills those three lists.
    ''' </summary>
    Private Sub initdata()
        Dim cnn As New OleDb.OleDbConnection(main.strsysdata)
        Dim comm As New OleDbCommand
        comm.Connection = cnn
        Dim dta As New OleDbDataAdapter()


        Try

            flaginitdata = True
            cnn.Open()
            comm.CommandText = "select bookname,fid,CloseOffDate,SubjectCode from accountbookinfo where    UsedFlag = -1 order by booktype,   bookname"
            dta.SelectCommand = comm
            dta.Fill(dtzh)

            Dim shorti As Short = dtzh.Rows.Count - 1
            Dim shortj As Short = 0
            combolx.Items.Add("全部")
            Do While shortj <= shorti
                combolx.Items.Add(dtzh.Rows(shortj).Item("bookname"))
                shortj = shortj + 1
            Loop
            cnn.Close()
            If strsel = "" Then
                If combolx.Items.Count > 0 Then
                    combolx.SelectedIndex = 0
                End If
            Else
                Dim arr() As String
                ' Fields are read by fixed index 0 to 7, so the string must hold all eight
                ' tab-separated fields in the order Button1_Click writes them.
                arr = strsel.Split(vbTab)
                Dim dvzh As DataView
                '科目过滤
                dvzh = dtzh.DefaultView
                ' Restores a string previously built by Button1_Click. If the fid matches no book
                ' (0 is 全部), 全部 is selected.
                dvzh.RowFilter = "fid =" & arr(0)
                If dvzh.Count > 0 Then
                    combolx.Text = dvzh(0).Item("bookname")
                Else
                    combolx.SelectedIndex = 0
                End If
                ' Mode 0 restores the period indexes (each stored period minus one), and mode 1
                ' restores the two dates. Any other mode selects the option with no range.
                If arr(1) = 0 Then
                    radioperiod.Checked = True
                    comboperiod.SelectedIndex = arr(2) - 1
                    comboperiod2.SelectedIndex = arr(3) - 1
                ElseIf arr(1) = 1 Then
                    radiorq.Checked = True
                    daterq.Value = arr(2)
                    daterq2.Value = arr(3)
                Else
                    RadioButton1.Checked = True
                End If
                combobm.Text = arr(4)
                combodw.Text = arr(5)
                comboxmmc.Text = arr(6)
                If arr(7) = 1 Then
                    radiosr.Checked = True
                ElseIf arr(7) = 2 Then
                    radiozc.Checked = True
                Else
                    radiosz.Checked = True
                End If

            End If

        Catch ex As Exception
            Dim mye As Exception = ex
            If cnn.State = ConnectionState.Open Then cnn.Close()
            MsgBox("程序运行出错。" & mye.Message, MsgBoxStyle.Information, "提示")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
            cnn.Dispose()

        End Try
    End Sub


    ''' <summary>
    ''' Shared by the period and date radio buttons. Period mode shows the two period lists and
    ''' hides the date pickers, and date mode does the reverse. While RadioButton1 is checked
    ''' nothing is changed, so the controls keep whatever visibility they had.
    ''' </summary>
    Private Sub radioperiod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioperiod.CheckedChanged, radiorq.CheckedChanged
        If RadioButton1.Checked = False Then
            comboperiod.Visible = radioperiod.Checked

            comboperiod2.Visible = radioperiod.Checked


            daterq.Visible = Not radioperiod.Checked
            daterq2.Visible = Not radioperiod.Checked
        End If

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled before loading so later ticks do not call initdata again, which would append
        ' the books to dtzh and combolx a second time.
        Timer1.Enabled = False
        initdata()
    End Sub
End Class
