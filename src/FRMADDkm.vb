Imports System.Data.OleDb
''' <summary>
''' Dialog that adds (parfid 0) or edits a subject of the local CODE table. Entries store a copy of
''' "Fcode_Fname", so a code is fixed once saved.
''' </summary>
Public Class FRMADDkm
    ''' <summary>
    ''' The fid of the CODE row being edited, or 0 for a new subject; Load and the save both branch
    ''' on it.
    ''' </summary>
    Dim intdeptid As Integer
    Sub New(ByVal parfid As Integer)
        InitializeComponent()
        intdeptid = parfid
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Both fields are compared untrimmed, so only a truly empty box is refused.
        If txtcode.Text = "" Then
            MsgBox("代码不能为空。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If txtname.Text = "" Then
            MsgBox("名称不能为空。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim fenrelor1 As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        Dim isexit As Boolean = False
        cmd.Connection = fenrelor1
        Try
            fenrelor1.Open()
            ' Only Fcode must be unique among the other rows; two subjects may share a name.
            ' Leaving out the own fid lets an edit pass its own code.
            cmd.CommandText = "select FID from CODE where fid <> ? and Fcode =?"
            cmd.Parameters.AddWithValue("@fid", intdeptid)
            cmd.Parameters.AddWithValue("@fcode", txtcode.Text)
            Dim myread As OleDbDataReader = cmd.ExecuteReader
            If myread.Read Then isexit = True
            myread.Close()
            ' Cleared because the command is reused and placeholders bind by position.
            cmd.Parameters.Clear()
            If isexit = True Then
                fenrelor1.Close()
                MsgBox("已经存在此科目。", MsgBoxStyle.OkOnly, "提示")
                Exit Sub
            End If
            If intdeptid = 0 Then
                ' The fid is max(fid) + 1, 1 for an empty table.
                cmd.CommandText = "select max(fid) from CODE"
                myread = cmd.ExecuteReader
                myread.Read()
                Dim intid As Integer = 1
                ' An empty table gives Null and the first fid is 1; with fids 1, 2 and 4 the next
                ' is 5.
                If Not IsDBNull(myread.Item(0)) Then intid = myread.Item(0) + 1
                myread.Close()
                cmd.CommandText = "insert into CODE(FID,Fcode,Fname) values(?,?,?)"
                cmd.Parameters.AddWithValue("@fid", intid)
                cmd.Parameters.AddWithValue("@fcode", txtcode.Text)
                cmd.Parameters.AddWithValue("@fname", txtname.Text)
            Else
                ' The update writes only Fname, so txtcode is never saved on an edit.
                cmd.CommandText = "update CODE set Fname =? where fid =?"
                cmd.Parameters.AddWithValue("@fname", txtname.Text)
                cmd.Parameters.AddWithValue("@fid", intdeptid)
            End If
            cmd.ExecuteNonQuery()
            fenrelor1.Close()
            ' Success closes the form without a message; an error leaves it open with the text
            ' entered.
            Me.Close()
        Catch ex As Exception
            If fenrelor1.State = ConnectionState.Open Then fenrelor1.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        Finally
            If fenrelor1.State = ConnectionState.Open Then fenrelor1.Close()
            fenrelor1.Dispose()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMADDkm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If intdeptid <> 0 Then
            initdate()
            ' The box still shows the loaded code but cannot be edited, which matches the update
            ' touching only the name.
            txtcode.Enabled = False
        End If
    End Sub

    Private Sub initdate()
        Dim fenrelor1 As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = fenrelor1
        Try
            fenrelor1.Open()
            ' If no row has this fid the boxes stay empty and a later save updates no row.
            cmd.CommandText = "select Fcode,Fname from CODE where fid =?"
            cmd.Parameters.AddWithValue("@fid", intdeptid)
            Dim myread As OleDbDataReader = cmd.ExecuteReader
            If myread.Read Then
                txtcode.Text = myread(0).ToString
                txtname.Text = myread(1).ToString
            End If
            myread.Close()
            fenrelor1.Close()
        Catch ex As Exception
            If fenrelor1.State = ConnectionState.Open Then fenrelor1.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        Finally
            If fenrelor1.State = ConnectionState.Open Then fenrelor1.Close()
            fenrelor1.Dispose()
        End Try
    End Sub
End Class
