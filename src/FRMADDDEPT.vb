' Adds or edits one department row in the xin_dept table over OLE DB, using the connection string
' in strsysdata. The id passed to the constructor picks the mode: 0 means add, any other value is
' the fid of the row to edit, and Load fills the text boxes from that row. Saving checks that both
' fields are filled, rejects a code or name already used by another row, and then inserts with the
' next free fid or updates the existing row.
Imports System.Data.OleDb

Public Class FRMADDDEPT
    ''' <summary>
    ''' Holds the mode for the whole form: 0 means add, otherwise the fid of the row being edited.
    ''' It is set only in the constructor.
    ''' </summary>
    Dim intdeptid As Integer

    Public Sub New(ByVal parfid As Integer)

        '主窗体中用 InitializeComponent() 调用是必需的。
        InitializeComponent()

        intdeptid = parfid
        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim conn As OleDbConnection
        Dim strSQL As String
        Dim cmd As OleDbCommand
        Dim dataedr As OleDbDataReader
        Dim blnexist As Boolean

        ' Both fields must be filled before any database work starts.
        If txtcode.Text = "" Then
            MsgBox("请输入部门代码。", MsgBoxStyle.Information, "应收应付")
            Exit Sub
        End If
        If txtname.Text = "" Then
            MsgBox("请输入部门名称。", MsgBoxStyle.Information, "应收应付")
            Exit Sub
        End If


        conn = New OleDbConnection(strsysdata)
        cmd = New OleDbCommand
        blnexist = False
        cmd.Connection = conn
        Try
            conn.Open()
            ' Excluding the row's own fid lets an edit keep its current code. When adding,
            ' intdeptid is 0, so every row whose fid is not 0 is checked.
            strSQL = "select fid from xin_dept where  fid <> " & intdeptid & " and fcode =?"
            cmd.CommandText = strSQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@fcode", txtcode.Text)
            dataedr = cmd.ExecuteReader()
            ' One matching row is enough to block the save.
            If dataedr.Read = True Then
                blnexist = True
            End If
            dataedr.Close()

            If blnexist = True Then
                ' The Finally block still runs after this Exit Sub. It disposes the connection,
                ' and its state check avoids closing twice.
                conn.Close()
                MsgBox("已经存在部门代码为 " & txtcode.Text & " 的部门，请输入一个新的代码。", MsgBoxStyle.Information, "应收应付")
                Exit Sub
            End If

            ' blnexist is still False here, because a True result from the code check has already
            ' left the method.
            strSQL = "select fid from xin_dept where  fid <> " & intdeptid & " and fname =?"
            cmd.CommandText = strSQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@fname", txtname.Text)
            dataedr = cmd.ExecuteReader()
            If dataedr.Read = True Then
                blnexist = True
            End If
            dataedr.Close()
            If blnexist = True Then
                conn.Close()
                MsgBox("已经存在部门名称为 " & txtname.Text & " 的部门，请输入一个新的名称。", MsgBoxStyle.Information, "应收应付")
                Exit Sub
            End If


            ' The new id is the current maximum plus one. For example, a maximum fid of 7 gives 8,
            ' and an empty table returns DBNull, which gives 1. The value is computed in both
            ' modes but used only by the insert.
            strSQL = "select max(fid) from xin_dept"
            cmd.CommandText = strSQL
            cmd.Parameters.Clear()
            dataedr = cmd.ExecuteReader()
            dataedr.Read()
            Dim int As Integer
            If IsDBNull(dataedr(0)) = True Then
                int = 1
            Else
                int = dataedr(0) + 1
            End If
            dataedr.Close()

            If intdeptid = 0 Then
                strSQL = "insert into xin_dept(fid,fcode,fname,fdeleted) values(" & int & ",?,?,0)"
            Else
                strSQL = "update  xin_dept set fcode =?,fname =? where  fid =" & intdeptid
            End If
            cmd.CommandText = strSQL
            cmd.Parameters.Clear()
            ' OLE DB binds parameters by position, not by name, so they must be added in the order
            ' of the ? marks: code first, then name.
            cmd.Parameters.AddWithValue("@fcode", txtcode.Text)
            cmd.Parameters.AddWithValue("@fname", txtname.Text)
            cmd.ExecuteNonQuery()

            conn.Close()
            MsgBox("保存成功。", MsgBoxStyle.Information, "应收应付")

            ' After an add, the boxes are cleared so another department can be entered. After an
            ' edit, the values stay, and the form stays open in both cases.
            If intdeptid = 0 Then
                txtcode.Text = ""
                txtname.Text = ""
            End If
        Catch ex As Exception
            Dim exp As Exception
            exp = ex

            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

            MsgBox("程序运行出错。" & exp.Message, MsgBoxStyle.Information, "应收应付")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Returning Cancel tells the caller that the form was closed through this button.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only edit mode has an existing row to load.
        If intdeptid <> 0 Then
            initdate()
        End If
    End Sub
    Private Sub initdate()
        Dim conn As OleDbConnection
        Dim strSQL As String
        Dim cmd As OleDbCommand
        Dim dataedr As OleDbDataReader

        conn = New OleDbConnection(strsysdata)
        cmd = New OleDbCommand
        cmd.Connection = conn
        Try
            conn.Open()
            ' The columns come back as fname, then fcode, so index 1 is the code and index 0 is
            ' the name.
            strSQL = "select fname,fcode ,fid from xin_dept where fid =" & intdeptid
            cmd.CommandText = strSQL
            dataedr = cmd.ExecuteReader()
            ' If no row has this fid, both boxes stay empty.
            If dataedr.Read = True Then
                txtcode.Text = dataedr(1)
                txtname.Text = dataedr(0)
            End If
            dataedr.Close()
            conn.Close()
        Catch ex As Exception
            Dim exp As Exception
            exp = ex

            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

            MsgBox("程序运行出错。" & exp.Message, MsgBoxStyle.Information, "应收应付")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
    End Sub
End Class
