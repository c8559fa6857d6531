' Adds or renames a settlement type in XIN_SETTLETYPE, a table whose rows carry an fdeleted flag.
' A constructor id of 0 adds a row; any other id renames that row, and Load fills the text box
' from it. The duplicate check and the rename only consider rows with fdeleted = 0. New ids come
' from max(fid) + 1. After an add, the dialog stays open with an empty box, ready for the next
' entry.
Imports System.Data.OleDb
Public Class FRMADDjsfs
    Dim intdeptid As Integer
    Public Sub New(ByVal parfid As Integer)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        intdeptid = parfid
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If txtname.Text = "" Then
            MsgBox("请输入结算方式。", MsgBoxStyle.Information, "结算方式")
            Exit Sub
        End If
        Dim cn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        Dim isExists As Boolean = False
        cmd.Connection = cn
        Try
            cn.Open()
            ' Deleted rows and the row itself are ignored, so a name held only by a deleted row
            ' can be used again.
            cmd.CommandText = "select fid from XIN_SETTLETYPE where  fid <> " & intdeptid & " and fname = ? and fdeleted =0"
            cmd.Parameters.AddWithValue("@fname", txtname.Text)
            Dim myreader As OleDbDataReader
            myreader = cmd.ExecuteReader
            If myreader.Read Then
                isExists = True
            End If
            myreader.Close()
            ' Cleared so the insert or update below binds only its own single name parameter.
            cmd.Parameters.Clear()
            If isExists Then
                cn.Close()
                MsgBox("已经存在名称为 " & txtname.Text & " 的结算方式，请输入一个新的名称。", MsgBoxStyle.Information, "结算方式")
                Exit Sub
            Else

                ' The maximum is taken over all rows, deleted ones included, so a deleted row's
                ' fid is never handed out again; for example, max 7 gives 8, and an empty table
                ' returns NULL, which gives 1. Only the insert uses this value.
                cmd.CommandText = "select max(fid) from XIN_SETTLETYPE"
                myreader = cmd.ExecuteReader
                myreader.Read()
                Dim strcode As Integer
                If IsDBNull(myreader.Item(0)) Then
                    strcode = 1
                Else
                    strcode = myreader.Item(0) + 1
                End If

                myreader.Close()
                If intdeptid = 0 Then
                    cmd.CommandText = "insert into XIN_SETTLETYPE(fid,fname,fdeleted) values(" & strcode & ",?,0)"
                Else
                    ' The fdeleted = 0 condition means renaming a row that has been flagged
                    ' deleted changes nothing.
                    cmd.CommandText = "update  XIN_SETTLETYPE set fname =? where fdeleted=0 and fid =" & intdeptid
                End If
                cmd.Parameters.AddWithValue("@fname", txtname.Text)

                cmd.ExecuteNonQuery()
                cn.Close()
                MsgBox("保存成功。", MsgBoxStyle.Information, "结算方式")
                ' Clearing the box only after an add prepares for another entry; a rename keeps
                ' the saved name on screen.
                If intdeptid = 0 Then txtname.Text = ""
            End If
        Catch ex As Exception
            Dim myex As Exception = ex
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            MsgBox("程序运行出错。" & myex.Message, MsgBoxStyle.Information, "结算方式")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cn.Dispose()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If intdeptid <> 0 Then
            initdate()
        End If
    End Sub


    Private Sub initdate()
        Dim cn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = cn
        Try
            cn.Open()
            ' This read does not filter on fdeleted, so the name of a deleted row still appears in
            ' the box.
            cmd.CommandText = "select fname,fid from XIN_SETTLETYPE where fid =" & intdeptid
            Dim myreader As OleDbDataReader
            myreader = cmd.ExecuteReader
            If myreader.Read Then
                txtname.Text = myreader.Item(0)
            End If
            myreader.Close()
            cn.Close()
        Catch ex As Exception
            Dim myex As Exception = ex
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            MsgBox("程序运行出错。" & myex.Message, MsgBoxStyle.Information, "应收应付")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cn.Dispose()
        End Try
    End Sub
End Class
