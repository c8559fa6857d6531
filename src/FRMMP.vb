Imports System.Data.OleDb

Public Class FRMMP

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The new password is checked against its repeat before the database is opened; an empty
        ' new password is allowed.
        If txtnew.Text <> txtnew2.Text Then
            MsgBox("两次输入的新口令不一致。", MsgBoxStyle.Information, "修改口令")
            Exit Sub
        End If

        Dim conn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        Dim dataedr As OleDbDataReader
        Dim stroldkey As String = ""
        Dim blnexist As Boolean = False
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.CommandText = "select fkey from fzuse where Fuserid =?"
            ' curuserid selects the row both for this check and for the update below.
            cmd.Parameters.AddWithValue("@Fuserid", curuserid)
            dataedr = cmd.ExecuteReader()
            If dataedr.Read = True Then
                blnexist = True
                ' A Null password is read as an empty string, so such a user confirms with an
                ' empty box.
                If Not IsDBNull(dataedr(0)) Then stroldkey = CStr(dataedr(0))
            End If
            dataedr.Close()

            ' A missing user and a wrong old password get the same message and the same early
            ' exit.
            If blnexist = False OrElse stroldkey <> txtold.Text Then
                conn.Close()
                MsgBox("原口令错误。", MsgBoxStyle.Information, "修改口令")
                Exit Sub
            End If

            cmd.CommandText = "update fzuse set fkey =? where Fuserid =?"
            ' Cleared because the command is reused and placeholders bind by position: the new key
            ' first, then the id.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@fkey", txtnew.Text)
            cmd.Parameters.AddWithValue("@Fuserid", curuserid)
            cmd.ExecuteNonQuery()
            conn.Close()
            MsgBox("口令修改成功。", MsgBoxStyle.Information, "修改口令")
            ' OK is returned only after the update ran; every other path leaves the dialog open or
            ' returns Cancel.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "修改口令")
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

    Private Sub FRMMP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' curusername only labels the caption; the row is chosen by curuserid.
        Me.Text = "修改口令 - " & curusername
    End Sub
End Class
