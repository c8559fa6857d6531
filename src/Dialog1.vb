Imports System.Data.OleDb

Public Class Dialog1

    ''' <summary>
    ''' Stores the registered unit and code in T_SYSINFO of sysdb.dll, where the start reads them,
    ''' and in strsysreguser/strsysregcode. Only saverk (run by the caller's Timer2) decides whether
    ''' the code is valid.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Both fields are tested after Trim, so input of spaces only counts as empty, and the
        ' trimmed text is what gets stored.
        If Trim(txtunit.Text) = "" Then
            MsgBox("请输入注册单位。", MsgBoxStyle.Information, "注册")
            Exit Sub
        End If
        If Trim(txtcode.Text) = "" Then
            MsgBox("请输入注册码。", MsgBoxStyle.Information, "注册")
            Exit Sub
        End If

        Dim conn As New OleDbConnection(strsysdatasys)
        Dim cmd As New OleDbCommand
        Dim dataedr As OleDbDataReader
        Dim blnexist As Boolean = False
        cmd.Connection = conn
        Try
            conn.Open()
            ' T_SYSINFO is read only to learn whether any row exists: the update has no where
            ' clause and rewrites every row, while the insert runs only on an empty table.
            cmd.CommandText = "select fname from T_SYSINFO"
            dataedr = cmd.ExecuteReader()
            If dataedr.Read = True Then
                blnexist = True
            End If
            dataedr.Close()

            If blnexist = True Then
                cmd.CommandText = "update T_SYSINFO set fname =?,fcode =?"
            Else
                cmd.CommandText = "insert into T_SYSINFO(fname,fcode) values(?,?)"
            End If
            ' OleDb binds ? placeholders by position, so these names are ignored and the unit must
            ' be added before the code.
            cmd.Parameters.AddWithValue("@fname", Trim(txtunit.Text))
            cmd.Parameters.AddWithValue("@fcode", Trim(txtcode.Text))
            cmd.ExecuteNonQuery()
            conn.Close()

            ' The globals change only after the write succeeded; an error jumps to Catch and
            ' leaves them as they were.
            strsysreguser = Trim(txtunit.Text)
            strsysregcode = Trim(txtcode.Text)
            MsgBox("注册信息已保存。", MsgBoxStyle.Information, "注册")
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "注册")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Cancel writes nothing, so the stored registration and the globals stay unchanged.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
