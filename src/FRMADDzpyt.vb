' A dialog that adds or renames a cheque-use entry in the ChequeUse table, using the shared
' connection string strsysdata. The id passed to the constructor picks the mode: 0 adds a new
' entry, and any other value edits that row. In edit mode, Load first reads the current UseName
' into txtcode. Save rejects a name already used by another row, then inserts or updates and
' closes the form.
Imports System.Data.OleDb
Public Class FRMADDzpyt
    Dim dtbz As New DataTable
    Dim dtkm As New DataTable

    ''' <summary>
    ''' The fid of the row being edited, or 0 when adding. It is used both to choose insert or
    ''' update and to exclude the row itself from the duplicate check.
    ''' </summary>
    Dim intdeptid As Integer

    Public Sub New(ByVal parfid As Integer)
        MyBase.New()
        '此调用是必需的。
        InitializeComponent()
        '在 InitializeComponent() 调用之后添加任何初始化。
        intdeptid = parfid
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If txtcode.Text = "" Then
            MsgBox("请输入名称。", MsgBoxStyle.Information, "支票用途")
            Exit Sub
        End If

        Dim DBConn As OleDbConnection = New OleDbConnection(strsysdata)
        '2）。创建OleDbCommand对象
        Dim dbComm As OleDbCommand = New OleDbCommand()
        Dim bl As Boolean = False
        dbComm.Connection = DBConn
        Try
            DBConn.Open()

            ' The fid <> intdeptid filter skips the edited row itself, so saving a row under its
            ' own current name is not reported as a duplicate.
            dbComm.CommandText = "select fid from  ChequeUse where " & " fid <> " & intdeptid & " and UseName =?"
            ' OleDb binds ? placeholders by position and ignores parameter names, so @UseName is
            ' only a label.
            dbComm.Parameters.AddWithValue("@UseName", txtcode.Text)
            Dim dbread As OleDbDataReader = dbComm.ExecuteReader()
            If dbread.Read Then
                bl = True
            End If
            dbread.Close()
            If bl Then
                DBConn.Close()

                MsgBox("已经存在名称为 " & txtcode.Text & " 的支票用途，请输入一个新的名称。", MsgBoxStyle.Information, "支票用途")
                Exit Sub
            End If
            ' The parameter added for the duplicate check stays on dbComm and fills the ? in the
            ' insert or update, so it must not be cleared first.
            If intdeptid = 0 Then
                dbComm.CommandText = "insert into  ChequeUse(UseName) values(?)"
            Else
                dbComm.CommandText = "update  ChequeUse set UseName =? "
                dbComm.CommandText = dbComm.CommandText & " where fid =" & intdeptid
            End If
            dbComm.ExecuteNonQuery()

            DBConn.Close()
            MsgBox("保存成功。", MsgBoxStyle.Information, "支票用途")
            Me.Close()
        Catch dbEx As Exception
            If DBConn.State = ConnectionState.Open Then DBConn.Close()
            MsgBox("程序运行出错。" & dbEx.Message, MsgBoxStyle.Information, "支票用途")
        Finally
            ' Runs on every path, including the early exit after the duplicate message, so the
            ' connection is always disposed.
            If DBConn.State = ConnectionState.Open Then DBConn.Close()
            DBConn.Dispose()
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only an existing row has a name to load; a new entry starts with an empty text box.
        If intdeptid <> 0 Then initdate()
    End Sub
    Private Sub initdate()
        Dim DBConn As OleDbConnection = New OleDbConnection(strsysdata)
        '2）。创建OleDbCommand对象
        Dim dbComm As OleDbCommand = New OleDbCommand()
        dbComm.Connection = DBConn
        Try
            DBConn.Open()
            dbComm.CommandText = "select UseName FROM ChequeUse where fid =" & intdeptid
            Dim dbread As OleDbDataReader = dbComm.ExecuteReader()
            If dbread.Read Then
                ' If no row has this fid, the text box keeps whatever it held before.
                txtcode.Text = CStr(dbread(0))
            End If
            dbread.Close()
            DBConn.Close()
        Catch dbEx As Exception
            If DBConn.State = ConnectionState.Open Then DBConn.Close()
            MsgBox("程序运行出错。" & dbEx.Message, MsgBoxStyle.Information, "支票用途")
        Finally
            If DBConn.State = ConnectionState.Open Then DBConn.Close()
            DBConn.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' The save button is enabled only while the name is non-empty; the save handler still checks
    ''' for an empty name as well.
    ''' </summary>
    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged
        If txtcode.Text = "" Then
            btnsave.Enabled = False
        Else
            btnsave.Enabled = True
        End If
    End Sub
End Class
