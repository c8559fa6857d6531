' Shows a dialog where the user picks an account book of type 0, a date and a subject code, and
' returns them to the caller as one comma-separated string. On load, initdata fills a table and
' the combo box with the books. If a selection string was passed in, initdata splits it as
' "fid,date,code" to preselect those values. Choosing a book fills in its subject code and moves
' the date to the latest fdate recorded for it.
Imports System.Data.OleDb

Public Class Frmxjsel
    ''' <summary>
    ''' Holds bookname, fid and SubjectCode for each loaded book; both handlers look rows up by
    ''' filtering its DefaultView.
    ''' </summary>
    Dim dtzh As New DataTable
    ''' <summary>
    ''' Stays True while initdata fills and preselects the combo, so the selection-changed handler
    ''' skips its lookup and query.
    ''' </summary>
    Dim flaginitdata As Boolean = False
    ''' <summary>
    ''' The caller reads this after DialogResult.OK, in the form "fid,date,code".
    ''' </summary>
    Public strreturn As String
    Dim strsel As String = ""

    Public Sub New(ByVal parstrsel As String)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        strsel = parstrsel

    End Sub

    Private Sub Frmxjsel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call initdata()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If txtkm.Text = "" Then
            MsgBox("请输入对应会计科目。", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        strreturn = ""
        With dtzh.DefaultView
            .RowFilter = "bookname ='" & combolx.Text.Replace("'", "''") & "'"
            ' The text must match a loaded book name. Doubled quotes keep names that contain
            ' an apostrophe valid in the filter.
            If .Count = 0 Then Exit Sub
            strreturn = .Item(0).Item("fid")
            ' For example, fid 12 with code 1002 gives "12,<date>,1002". The date text uses the
            ' current culture, which the CDate call in initdata parses back.
            Me.strreturn = strreturn & "," & daterq.Value.Date.ToString & "," & txtkm.Text
        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub combolx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combolx.SelectedIndexChanged
        If flaginitdata = True Then Exit Sub
        Dim myconn As New OleDbConnection(main.strsysdata)
        Dim mycmd As New OleDbCommand
        Dim parid As Integer
        Dim strtemp() As String
        mycmd.Connection = myconn
        Try
            strtemp = strsel.Split(",")
            With dtzh.DefaultView
                .RowFilter = "bookname ='" & combolx.Text.Replace("'", "''") & "'"
                If .Count > 0 Then
                    ' If no row matches, parid stays 0 and the query below runs for book id 0.
                    parid = .Item(0).Item("fid")
                    txtkm.Text = .Item(0).Item("SubjectCode")
                End If
            End With
            myconn.Open()
            mycmd.CommandText = "select max(fdate) from bookofaccount where   FAccountBookID = " & parid
            Dim myread As OleDbDataReader = mycmd.ExecuteReader
            myread.Read()
            ' A book with no records yields NULL from max, so IsDate fails and the date is left as
            ' it was.
            If IsDate(myread(0)) Then
                Me.daterq.Value = myread(0)
            End If
            myread.Close()
            myconn.Close()
        Catch ex As Exception
            If myconn.State = ConnectionState.Open Then myconn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "提示")
        Finally
            If myconn.State = ConnectionState.Open Then myconn.Close()
            myconn.Dispose()
        End Try


    End Sub
    Private Sub initdata()
        Dim myconn As New OleDbConnection(main.strsysdata)
        Dim mycmd As New OleDbCommand
        mycmd.Connection = myconn
        Dim mydadp As New OleDbDataAdapter
        Try
            flaginitdata = True
            myconn.Open()
            mycmd.CommandText = "select bookname,fid,SubjectCode from accountbookinfo where booktype =0 order by bookname"
            mydadp.SelectCommand = mycmd
            mydadp.Fill(dtzh)
            For i As Int16 = 0 To dtzh.Rows.Count - 1
                combolx.Items.Add(dtzh.Rows(i).Item("bookname"))
            Next
            myconn.Close()
            If strsel = "" Then
                ' The flag is cleared before choosing the first item, so that selection does run
                ' the handler and fills in the code and date.
                flaginitdata = False
                If combolx.Items.Count > 0 Then combolx.SelectedIndex = 0
            Else
                Dim strtemp() As String = strsel.Split(",")
                With dtzh.DefaultView
                    ' The stored fid is inserted unquoted, as a number.
                    .RowFilter = "fid =" & strtemp(0)
                    If .Count > 0 Then
                        ' The flag is still True here, so this change does not overwrite the
                        ' passed date and code with database values.
                        combolx.Text = .Item(0).Item("bookname")
                        daterq.Value = CDate(strtemp(1))
                        txtkm.Text = strtemp(2)
                    End If
                End With
            End If
        Catch ex As Exception
            If myconn.State = ConnectionState.Open Then myconn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "提示")
        Finally
            If myconn.State = ConnectionState.Open Then myconn.Close()
            myconn.Dispose()
            ' Reset even after an error, so later user selections still trigger the lookup.
            flaginitdata = False
        End Try


    End Sub

End Class
