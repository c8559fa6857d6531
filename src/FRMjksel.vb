' A dialog that lets the user pick an account book and then either a month range or a date range,
' and hands the choice back as a comma-separated string in strreturn. The first timer tick loads
' the active books into dtzh and the book list. If the constructor was given an earlier selection
' string, that tick also restores it. The OK handler looks the chosen name up in the same dtzh, so
' it depends on that load having run.
Imports System.Data.OleDb
Imports System.Data


Public Class FRMjksel
    Dim strsel As String = "" '传回的帐套期间的字串
    ''' <summary>
    ''' Format is fid, then 0 and two one-based month numbers, or 1 and two dates, each followed by
    ''' a comma; for example "5,0,3,6," means book 5, months 3 to 6.
    ''' </summary>
    Public strreturn As String
    Dim dtzh As New DataTable
    Dim shortperiod As Short
    Dim flaginitdata As Boolean

    Public Sub New(ByVal parstrsel As String)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()


        ' 在 InitializeComponent() 调用之后添加任何初始化。
        strsel = parstrsel

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim selview As DataView
        strreturn = ""

        selview = dtzh.DefaultView
        ' Single quotes are doubled so a book name containing an apostrophe cannot break the
        ' filter expression.
        selview.RowFilter = "bookname ='" + Me.combolx.Text.Replace("'", "''") + "'"
        ' With no matching row, strreturn stays empty and the dialog stays open.
        If selview.Count = 0 Then Exit Sub
        strreturn = selview(0)("fid")

        If radioperiod.Checked Then
            ' Adding 1 to each zero-based index gives the numbers that initdata later turns back
            ' into indexes by subtracting 1.
            strreturn = strreturn & ",0," & Me.comboperiod.SelectedIndex + 1 & "," & Me.comboperiod2.SelectedIndex + 1 & ","
        Else
            ' The dates become text through the default date-to-string conversion, and initdata
            ' parses them back the same way.
            strreturn = strreturn & ",1," & Me.daterq.Value.Date & "," & Me.daterq2.Value.Date & ","

        End If


        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub combolx_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combolx.SelectedIndexChanged
        If Me.combolx.SelectedIndex < 0 Then
            Me.Button1.Enabled = False
        Else
            Me.Button1.Enabled = True
        End If
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both month lists default to the current month; a restored selection from the timer tick
        ' overrides this later.
        comboperiod.SelectedIndex = Now.Date.Month - 1
        comboperiod2.SelectedIndex = Now.Date.Month - 1
    End Sub
    Private Sub initdata()
        '-----------------处理传入参数------------------------
        '帐套顺序1，期间类型1，起始期间2，止期间2，日期类型1，起始日期，止日期，.........
        Dim objcn As New OleDbConnection(main.strsysdata)
        Dim objcmd As New OleDbCommand
        objcmd.Connection = objcn
        Dim objadter As New OleDbDataAdapter


        Try
            flaginitdata = True
            objcn.Open()
            objcmd.CommandText = "select bookname,fid,CloseOffDate,SubjectCode from accountbookinfo where booktype =0 and  UsedFlag = -1 order by   bookname"
            objadter.SelectCommand = objcmd
            objadter.Fill(dtzh)
            For intzh As Short = 0 To dtzh.Rows.Count - 1
                combolx.Items.Add(dtzh.Rows(intzh)("bookname"))
            Next
            objcn.Close()
            Dim selview As DataView
            If strsel = "" Then
                If combolx.Items.Count > 0 Then combolx.SelectedIndex = 0
            Else '将传回来的账套值选择上
                Dim strzhval() As String
                strzhval = strsel.Split(",")


                selview = dtzh.DefaultView
                ' The fid is compared unquoted, as a numeric value.
                selview.RowFilter = "fid =" + strzhval(0)


                If selview.Count > 0 Then
                    combolx.Text = selview(0)("bookname")
                    ' The restore expects at least four fields; fewer raise an exception, which
                    ' the Catch reports in a message box.
                    If strzhval(1) = 0 Then
                        radioperiod.Checked = True
                        comboperiod.SelectedIndex = strzhval(2) - 1
                        comboperiod2.SelectedIndex = strzhval(3) - 1
                    Else
                        radiorq.Checked = True
                        daterq.Value = strzhval(2)
                        daterq2.Value = strzhval(3)
                    End If


                End If

            End If

        Catch ex As Exception
            ' A State of 1 is ConnectionState.Open.
            If objcn.State = 1 Then
                objcn.Close()

            End If
            MsgBox("程序运行出错。" + ex.Message, MsgBoxStyle.Information, "提示")
        Finally
            If objcn.State = 1 Then
                objcn.Close()
            End If
            objcn.Dispose()

        End Try

    End Sub


    ''' <summary>
    ''' One handler serves both radio buttons, showing the month lists or the date pickers.
    ''' </summary>
    Private Sub radioperiod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioperiod.CheckedChanged, radiorq.CheckedChanged
        comboperiod.Visible = radioperiod.Checked
        comboperiod2.Visible = radioperiod.Checked
        daterq.Visible = Not radioperiod.Checked
        daterq2.Visible = Not radioperiod.Checked

    End Sub



    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off first so that initdata runs only once.
        Timer1.Enabled = False
        initdata()

    End Sub
End Class
