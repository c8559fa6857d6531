''' <summary>
''' Lets the user pick one active account book and an option, then returns them as a comma-joined
''' string in strreturn. On load, initdata fills dtzh and the combo box from accountbookinfo.
''' Picking a book fills the subject code and period from its row, and OK joins them with the chosen
''' radio. A non-empty constructor string in the same format preloads the controls. Each handler
''' refilters dtzh's default view, so its RowFilter is shared state.
''' </summary>
Public Class FRMzzsel
    Dim dtzh As New DataTable()
    ''' <summary>
    ''' Stays True while initdata adds combo items, so SelectedIndexChanged ignores those changes.
    ''' </summary>
    Dim flaginitdata As Boolean
    ''' <summary>
    ''' Holds the month number of the selected book's CloseOffDate and becomes the third field of
    ''' strreturn.
    ''' </summary>
    Dim shortperiod As Short
    Public strreturn As String = ""
    Dim strsel As String = ""

    Public Sub New(ByVal parstrsel As String)
        ' 此调用被窗体设计器所必需。
        InitializeComponent()
        strsel = parstrsel
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        strreturn = ""
        Dim dvselbook As DataView = dtzh.DefaultView
        ' Doubling quotes keeps the filter valid for book names that contain an apostrophe.
        dvselbook.RowFilter = "bookname ='" & combolx.Text.Replace("'", "''") & "'"
        ' When combolx.Text names no loaded book the view is empty and the dialog stays open.
        If dvselbook.Count = 0 Then Exit Sub
        strreturn = dvselbook(0)("fid")
        ' For example, fid 5, code 1001, period 3 and radioy checked give "5,1001,3,1".
        strreturn = strreturn & "," & txtkm.Text & "," & shortperiod

        If radiow.Checked = True Then
            strreturn = strreturn & ",0"
        ElseIf radioy.Checked = True Then
            strreturn = strreturn & ",1"
        Else
            strreturn = strreturn & ",2"
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub combolx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combolx.SelectedIndexChanged
        If flaginitdata = True Then
            Exit Sub
        End If
        Try
            Dim strarr() As String = strsel.Split(",")

            Dim dvselbook As DataView = dtzh.DefaultView
            ' Only the first matching row is used if several books share a name.
            dvselbook.RowFilter = "bookname ='" & combolx.Text.Replace("'", "''") & "'"
            If dvselbook.Count > 0 Then
                Dim shortaccountb As Int32
                shortaccountb = dvselbook(0)("fid")
                Dim dtclosedate As Date = dvselbook(0)("CloseOffDate")
                txtkm.Text = dvselbook(0)("SubjectCode")
                ' A CloseOffDate in March gives period 3, displayed as 第3期.
                shortperiod = Month(dtclosedate)
                txtqj.Text = "第" & shortperiod & "期"

            End If

        Catch ex As Exception
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
        End Try


    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initdata()

    End Sub

    Private Sub initdata()
        Dim dbconn As New System.Data.OleDb.OleDbConnection(main.strsysdata)
        Dim dbcmm As New System.Data.OleDb.OleDbCommand
        dbcmm.Connection = dbconn
        Dim dbada As New System.Data.OleDb.OleDbDataAdapter
        Try
            flaginitdata = True
            dbconn.Open()
            ' UsedFlag = -1 is the boolean True value, so only books in use are listed, ordered by
            ' type and then name.
            dbcmm.CommandText = "select bookname,fid,CloseOffDate,SubjectCode from accountbookinfo where UsedFlag = -1 order by  booktype, bookname"
            dbada.SelectCommand = dbcmm
            dbada.Fill(dtzh)

            For shortindex As Short = 0 To dtzh.Rows.Count - 1
                combolx.Items.Add(dtzh.Rows(shortindex)("bookname"))
            Next
            dbconn.Close()
            ' The flag is cleared before SelectedIndex is set, so that selection runs the handler
            ' and fills the code and period for the first book.
            flaginitdata = False
            If strsel = "" Then
                flaginitdata = False
                If combolx.Items.Count > 0 Then
                    combolx.SelectedIndex = 0
                End If
            Else
                ' strsel is read as fid, subject code, period and option; the period field is not
                ' read here.
                Dim strarr() As String = strsel.Split(",")
                Dim dvselbook As DataView = dtzh.DefaultView
                ' The fid is placed unquoted, so the filter compares it as a number.
                dvselbook.RowFilter = "fid =" & strarr(0)
                If dvselbook.Count > 0 Then
                    combolx.Text = dvselbook(0)("bookname")
                    ' The subject code is taken from strsel rather than from the book's row.
                    txtkm.Text = strarr(1)
                    txtqj.Text = "第" & shortperiod & "期"
                    ' Any option value other than 0, 1 or 2 leaves the radios as the designer set
                    ' them.
                    Dim strkmstyle As String = strarr(3)
                    If strkmstyle = "0" Then
                        radiow.Checked = True
                    ElseIf strkmstyle = "1" Then
                        radioy.Checked = True
                    ElseIf strkmstyle = "2" Then
                        radioall.Checked = True
                    End If
                End If
            End If

        Catch ex As Exception
            If dbconn.State = ConnectionState.Open Then
                dbconn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
        Finally
            If dbconn.State = ConnectionState.Open Then
                dbconn.Close()
            End If
            ' The connection is disposed on every path, whether or not an error occurred.
            dbconn.Dispose()
        End Try


    End Sub
End Class
