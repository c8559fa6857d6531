' Lets the user pick an active account book, a start date and one of three options, and returns
' them as one comma-separated string. On load, initdata fills dtzh and the combo box from
' accountbookinfo and restores any selection string passed to the constructor. Changing the book
' preloads the date picker with that book's earliest unchecked entry date. flaginitdata stops that
' lookup while initdata is setting the controls.
Option Strict Off
Option Explicit On


Public Class Frmzysel


    '** 功能描述: 账户对帐选择窗体
    Private strsel As String = ""
    ''' <summary>
    ''' Holds bookname and fid pairs; the combo box lists names only, so fid is found again by
    ''' filtering this table on the displayed text.
    ''' </summary>
    Private dtzh As New DataTable
    Private flaginitdata As Boolean
    ''' <summary>
    ''' Filled by Button1 as "fid,date,option", e.g. "12,&lt;date text&gt;,1"; option is 0 for
    ''' radiow, 1 for radioy, 2 otherwise.
    ''' </summary>
    Public strreturn As String

    Public Sub New(ByVal parstrsel As String)
        InitializeComponent()
        strsel = parstrsel
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        strreturn = ""
        Dim dv As DataView = dtzh.DefaultView
        ' Quotes are doubled so a book name with an apostrophe does not break the filter
        ' expression.
        dv.RowFilter = "bookname ='" & combolx.Text.Replace("'", "''") & "'"
        If dv.Count = 0 Then Exit Sub
        strreturn = dv(0)("fid")
        ' Only the date part is kept; initdata later parses this same text back with CDate.
        strreturn = strreturn & "," & daterq.Value.Date.ToString
        If radiow.Checked = True Then
            strreturn = strreturn & ",0"
        Else
            If radioy.Checked = True Then
                strreturn = strreturn & ",1"
            Else
                strreturn = strreturn & ",2"
            End If
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub combolx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combolx.SelectedIndexChanged
        ' Returns early while initdata runs, so a restored date is not overwritten by the computed
        ' one.
        If flaginitdata = True Then Exit Sub
        Dim conn As New OleDb.OleDbConnection(main.strsysdata)
        Dim cmd As New OleDb.OleDbCommand
        cmd.Connection = conn
        Dim fid As Integer

        Try
            Dim strarr() As String = strsel.Split(",")
            Dim dv As DataView = dtzh.DefaultView
            dv.RowFilter = "bookname ='" & combolx.Text.Replace("'", "''") & "'"
            If dv.Count > 0 Then
                ' With no matching book, fid stays 0 and the query runs for book ID 0.
                fid = dv(0)("fid")
            End If

            conn.Open()
            cmd.CommandText = "select min(fdate) from bookofaccount where  FCheckOffFlag =0 and FAccountBookID = " & fid
            Dim drr As OleDb.OleDbDataReader = cmd.ExecuteReader
            drr.Read()
            ' MIN over no unchecked rows returns NULL, which IsDate rejects, so the picker keeps
            ' its current value.
            If IsDate(drr(0)) Then
                Me.daterq.Value = CDate(drr(0))
            End If
            drr.Close()
            conn.Close()
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then conn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "提示")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initdata()
    End Sub

    Private Sub initdata()
        Dim conn As New OleDb.OleDbConnection(main.strsysdata)
        Dim cmd As New OleDb.OleDbCommand
        cmd.Connection = conn
        Dim da As New OleDb.OleDbDataAdapter

        Try
            flaginitdata = True
            conn.Open()

            cmd.CommandText = "select bookname,fid from accountbookinfo where booktype =1 and UsedFlag = -1 order by bookname"
            da.SelectCommand = cmd
            da.Fill(dtzh)

            For i As Int16 = 0 To dtzh.Rows.Count - 1
                combolx.Items.Add(dtzh.Rows(i)("bookname"))
            Next
            conn.Close()

            If strsel = "" Then
                ' Cleared before selecting the first item so that selection does run the date
                ' lookup.
                flaginitdata = False
                If combolx.Items.Count > 0 Then
                    combolx.SelectedIndex = 0
                End If
                Exit Sub
            End If

            Dim StrSum() As String = strsel.Split(",")
            Dim dv As DataView = dtzh.DefaultView
            ' StrSum(0) goes in unquoted as a number; e.g. "5,<date>,1" filters fid = 5, sets the
            ' date from the second field and checks radioy.
            dv.RowFilter = "fid =" & StrSum(0)
            If dv.Count > 0 Then
                combolx.Text = dv(0)("bookname")
                daterq.Value = CDate(StrSum(1))
                Select Case StrSum(2)
                    Case "0"
                        radiow.Checked = True
                    Case "1"
                        radioy.Checked = True
                    Case "2"
                        radioall.Checked = True
                End Select
            End If
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then conn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "提示")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
            ' Cleared on every path, including errors, so later user selections trigger the date
            ' lookup.
            flaginitdata = False
        End Try
    End Sub


End Class
