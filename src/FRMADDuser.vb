Imports System.Data.OleDb

Public Class FRMADDuser
    ''' <summary>
    ''' The Fuserid being edited, or 0 when adding; with 0 the name check below compares against
    ''' every user.
    ''' </summary>
    Dim intuserid As Integer
    ''' <summary>
    ''' ModuleTable rows in FID order, filled in Load. Row i matches item i of clbmodule, which is
    ''' how ticks become ModuleIDs on save and how acl rows become ticks on load.
    ''' </summary>
    Dim dtmodule As New DataTable

    ''' <summary>
    ''' paruserid 0 opens the dialog to add a user; any other value is the Fuserid of the user to
    ''' edit.
    ''' </summary>
    Public Sub New(ByVal paruserid As Integer)

        '主窗体中用 InitializeComponent() 调用是必需的。
        InitializeComponent()

        intuserid = paruserid
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim conn As OleDbConnection
        Dim cmd As OleDbCommand
        Dim dataedr As OleDbDataReader
        Dim blnexist As Boolean

        If txtname.Text = "" Then
            MsgBox("请输入用户名。", MsgBoxStyle.Information, "用户管理")
            Exit Sub
        End If
        ' Only the two boxes are compared with each other; an empty password is accepted.
        If txtkey.Text <> txtkey2.Text Then
            MsgBox("两次输入的口令不一致。", MsgBoxStyle.Information, "用户管理")
            Exit Sub
        End If

        conn = New OleDbConnection(strsysdata)
        cmd = New OleDbCommand
        blnexist = False
        cmd.Connection = conn
        Try
            conn.Open()
            ' Login matches name and password, so a name may belong to one user only.
            cmd.CommandText = "select Fuserid from fzuse where Fuserid <> ? and Fusename =?"
            cmd.Parameters.AddWithValue("@Fuserid", intuserid)
            cmd.Parameters.AddWithValue("@Fusename", txtname.Text)
            dataedr = cmd.ExecuteReader()
            If dataedr.Read = True Then
                blnexist = True
            End If
            dataedr.Close()
            If blnexist = True Then
                conn.Close()
                MsgBox("已经存在用户名为 " & txtname.Text & " 的用户，请输入一个新的用户名。", MsgBoxStyle.Information, "用户管理")
                Exit Sub
            End If

            ' intid is the id written everywhere below: the edited user's own id, or max(Fuserid)
            ' + 1 for a new user.
            Dim intid As Integer = intuserid
            cmd.Parameters.Clear()
            If intuserid = 0 Then
                cmd.CommandText = "select max(Fuserid) from fzuse"
                dataedr = cmd.ExecuteReader()
                dataedr.Read()
                ' An empty table gives Null, so the first user gets 1; with ids 1, 2 and 7 the
                ' next is 8.
                If IsDBNull(dataedr(0)) = True Then
                    intid = 1
                Else
                    intid = dataedr(0) + 1
                End If
                dataedr.Close()
                cmd.CommandText = "insert into fzuse(Fusename,fkey,Fgroupname,Fuserid) values(?,?,?,?)"
            Else
                cmd.CommandText = "update fzuse set Fusename =?,fkey =?,Fgroupname =? where Fuserid =?"
            End If
            ' Both statements take name, password, group, then the id.
            cmd.Parameters.AddWithValue("@Fusename", txtname.Text)
            cmd.Parameters.AddWithValue("@fkey", txtkey.Text)
            cmd.Parameters.AddWithValue("@Fgroupname", txtgroup.Text)
            cmd.Parameters.AddWithValue("@Fuserid", intid)
            cmd.ExecuteNonQuery()

            ' The rights are rewritten: one acl row with AccCtrl = 1 per ticked module.
            cmd.CommandText = "delete from acl where UserName =?"
            cmd.Parameters.Clear()
            ' acl.UserName holds the numeric user id, not the name, both here and when Load reads
            ' the rights back.
            cmd.Parameters.AddWithValue("@UserName", intid)
            cmd.ExecuteNonQuery()
            ' The insert text is set once and only the parameters change per ticked item; with
            ' nothing ticked the user is left with no acl rows.
            cmd.CommandText = "insert into acl(UserName,ModuleID,AccCtrl) values(?,?,1)"
            ' CheckedIndices lists the ticked positions in ascending order.
            For Each i As Integer In clbmodule.CheckedIndices
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@UserName", intid)
                ' Position i picks the FID from dtmodule because the list items were added in the
                ' same order.
                cmd.Parameters.AddWithValue("@ModuleID", dtmodule.Rows(i)("FID"))
                cmd.ExecuteNonQuery()
            Next

            conn.Close()
            MsgBox("保存成功。", MsgBoxStyle.Information, "用户管理")

            ' After an add the form is cleared for the next user and intuserid stays 0, so each
            ' save is another insert; in edit mode the form stays filled and open.
            If intuserid = 0 Then
                txtname.Text = ""
                txtkey.Text = ""
                txtkey2.Text = ""
                txtgroup.Text = ""
                For i As Integer = 0 To clbmodule.Items.Count - 1
                    clbmodule.SetItemChecked(i, False)
                Next
            End If
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "用户管理")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMADDuser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim conn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim dataedr As OleDbDataReader
        cmd.Connection = conn
        ' Only the caption changes for an edit; the save decides by intuserid.
        If intuserid <> 0 Then Me.Text = "修改用户"
        Try
            conn.Open()
            cmd.CommandText = "select ModuleTable.FID, ModuleTable.Desc from ModuleTable order by ModuleTable.FID"
            da.SelectCommand = cmd
            da.Fill(dtmodule)
            For i As Integer = 0 To dtmodule.Rows.Count - 1
                ' Column 1 is Desc: the list shows descriptions, while the FIDs stay in dtmodule.
                clbmodule.Items.Add(dtmodule.Rows(i)(1).ToString)
            Next

            If intuserid <> 0 Then
                cmd.CommandText = "select Fusename,fkey,Fgroupname from fzuse where Fuserid =?"
                ' The adapter's query bound no parameters, so this is the only one on the command.
                cmd.Parameters.AddWithValue("@Fuserid", intuserid)
                dataedr = cmd.ExecuteReader()
                If dataedr.Read = True Then
                    txtname.Text = dataedr(0).ToString
                    txtkey.Text = dataedr(1).ToString
                    ' The confirm box gets the stored password too, so saving an unchanged user
                    ' passes the match check.
                    txtkey2.Text = txtkey.Text
                    txtgroup.Text = dataedr(2).ToString
                End If
                dataedr.Close()

                ' The Fuserid parameter is still bound and now fills UserName =?, so the rights of
                ' the same user are read.
                cmd.CommandText = "select ModuleID from acl where UserName =? and AccCtrl =1"
                dataedr = cmd.ExecuteReader()
                While dataedr.Read
                    For i As Integer = 0 To dtmodule.Rows.Count - 1
                        ' Each ModuleID is compared with every FID; an id missing from ModuleTable
                        ' ticks nothing.
                        If dtmodule.Rows(i)("FID") = dataedr(0) Then clbmodule.SetItemChecked(i, True)
                    Next
                End While
                dataedr.Close()
            End If
            conn.Close()
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "用户管理")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
    End Sub
End Class
