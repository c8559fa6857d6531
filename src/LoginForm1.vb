Imports System.IO
Imports System.Data
Imports System.Data.OleDb

Public Class LoginForm1

    ''' <summary>
    ''' Set to True at the start of each Timer1_Tick run and cleared only once the system database
    ''' reads there finish without an exception.
    ''' </summary>
    Private flaginitdata As Boolean = True

    ''' <summary>
    ''' 取消登录
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Application.Exit()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the user list for the chosen account set, whose database sits at
    ''' StartupPath\data\&lt;set name&gt;\data.mdb; for a set named "demo" that is
    ''' ...\data\demo\data.mdb.
    ''' </summary>
    Private Sub combozt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combozt.SelectedIndexChanged
        combouser.Items.Clear()
        Dim strconnection As String
        ' With no selection (index -1) the user list stays empty and strsysdata keeps its previous
        ' value.
        If combozt.SelectedIndex >= 0 Then
            strconnection = Application.StartupPath & "\data\" & combozt.Text & "\data.mdb"
            ' The path is wrapped in double quotes (Chr(34)) inside the connection string and
            ' stored in the shared strsysdata.
            strsysdata = "Provider=Microsoft.jet.oledb.4.0;Data Source=" & Chr(34) & strconnection & Chr(34)
            Dim conn As New OleDbConnection(strsysdata)
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            Try
                conn.Open()
                cmd.CommandText = "select Fusename,Fgroupname , Fuserid from fzuse  order by fuserid"
                Dim reader As OleDbDataReader = cmd.ExecuteReader()
                While reader.Read()
                    combouser.Items.Add(reader(0))
                End While
                reader.Close()

                ' Row fid=1 of XIN_SYSINFO holds the user name that OK_Click writes after a
                ' successful login, so the last user is preselected here.
                cmd.CommandText = "select fvalue from XIN_SYSINFO where fid =1"
                reader = cmd.ExecuteReader()
                If reader.Read Then
                    If Not IsDBNull(reader(0)) Then combouser.Text = CStr(reader(0))
                End If
                reader.Close()
                conn.Close()
            Catch ex As Exception
                If conn.State = ConnectionState.Open Then conn.Close()
                MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "帐套管理")
            Finally
                ' The Finally block runs on both the success and the error path, so the connection
                ' is always disposed.
                If conn.State = ConnectionState.Open Then conn.Close()
                conn.Dispose()
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Checks the user against the selected set, records that user in the set's XIN_SYSINFO and the
    ''' set name in the system database's sysdb, then opens Formmain.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        If combozt.SelectedIndex < 0 Then
            MsgBox("请先选择帐套。", MsgBoxStyle.Information, "系统提示")
            Exit Sub
        End If
        Dim strconnection As String = ""
        strconnection = Application.StartupPath & "\data\" & combozt.Text & "\data.mdb"
        strsysdata = "Provider=Microsoft.jet.oledb.4.0;Data Source=" & Chr(34) & strconnection & Chr(34)
        strsyszddir = strconnection
        strsyszdname = combozt.Text
        Dim conn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = conn
        Dim bolsuccess As Boolean = False
        Dim reader As OleDbDataReader
        Try
            conn.Open()
            ' OleDb binds ? placeholders by position, so the parameters must be added in this
            ' order; their names are not used for matching.
            cmd.CommandText = "select Fusename,Fgroupname , Fuserid from fzuse  where fusename =? and fkey =?"
            cmd.Parameters.AddWithValue("@fusename", combouser.Text)
            cmd.Parameters.AddWithValue("@fkey", PasswordTextBox.Text)
            reader = cmd.ExecuteReader()
            If reader.Read Then
                bolsuccess = True
                ' Fuserid is the third selected column, hence index 2.
                curuserid = CStr(reader(2))
            End If
            reader.Close()

            ' On a failed match the method returns here, and Finally still disposes the
            ' connection.
            If bolsuccess = False Then
                conn.Close()
                MsgBox("用户名或者密码错误。", MsgBoxStyle.Information, "系统提示")
                Exit Sub
            End If

            ' The earlier two parameters would otherwise stay bound to this statement's
            ' placeholder.
            cmd.Parameters.Clear()
            cmd.CommandText = "update XIN_SYSINFO set   fvalue =?  where fid =1"
            cmd.Parameters.AddWithValue("@fvalue", combouser.Text)
            reader = cmd.ExecuteReader()
            If reader.Read Then
                combouser.Text = CStr(reader(0))
            End If
            reader.Close()

            conn.Close()

            curusername = combouser.Text
            ' The same connection object is reused for the system database; it was closed just
            ' above because its ConnectionString cannot be changed while it is open.
            conn.ConnectionString = strsysdatasys
            conn.Open()
            cmd.Parameters.Clear()
            ' With no WHERE clause every sysdb row gets this name, and Timer1_Tick reads the first
            ' row's sname to preselect the set next time.
            cmd.CommandText = "update sysdb set  sname =?"
            cmd.Parameters.AddWithValue("@sname", combozt.Text)
            cmd.ExecuteNonQuery()
            conn.Close()
            ' This flag is reached only after the credential check and both updates succeed.
            bolsysLOGINSUCCESS = True

            ' Only the date part of the picker value is kept.
            nowdate = DateTimePicker1.Value.Date
            Dim form = New Formmain
            form.Show()
            Me.Close()

        Catch ex As Exception
            If conn.State = ConnectionState.Open Then conn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "帐套管理")
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Startup work runs here rather than in Load; the timer is disabled first so each enable gives
    ''' exactly one run.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Me.Timer1.Enabled = False
        flaginitdata = True

        Dim srcPath As String = Application.StartupPath & "\data"
        Dim fileindex As Integer = 1

        If System.IO.Directory.Exists(srcPath) Then
            Dim fileinfo As DirectoryInfo = New DirectoryInfo(srcPath)
            ' Every subfolder of StartupPath\data is treated as one account set, listed by folder
            ' name.
            Dim files() As DirectoryInfo = fileinfo.GetDirectories()
            ' For an empty folder GetUpperBound returns -1, so the loop adds nothing.
            Dim u As Integer = files.GetUpperBound(0)
            For fileindex = 0 To u
                combozt.Items.Add(files(fileindex).Name)
            Next fileindex
        End If

        Dim connsyszt As New OleDbConnection(strsysdatasys)
        Dim cmd As New OleDbCommand
        Dim sysadp As New OleDbDataAdapter
        cmd.Connection = connsyszt
        connsyszt.ConnectionString = strsysdatasys
        Try
            connsyszt.Open()
            ''检查系统盘是否正常
            cmd.CommandText = "select fname,fcode from T_SYSINFO"
            Dim syszdreader As OleDbDataReader = cmd.ExecuteReader()

            If syszdreader.Read Then
                strsysreguser = CStr(syszdreader(0))
                If Not IsDBNull(syszdreader(1)) Then
                    strsysregcode = CStr(syszdreader(1))
                End If
            End If
            syszdreader.Close()

            ' Only the first row in sid order is read; its sname is the set name stored by
            ' OK_Click.
            cmd.CommandText = "select sname,sdbname,sdefault  from sysdb order by sid"
            Dim lastdbname As String = ""
            syszdreader = cmd.ExecuteReader()
            If syszdreader.Read Then
                lastdbname = CStr(syszdreader(0))
            End If
            syszdreader.Close()

            If lastdbname <> "" Then
                ' Setting Text to a listed name selects that set in the combo box.
                combozt.Text = lastdbname
            End If

            flaginitdata = False
            strsysreguser = ""
            Me.Text = Me.Text & "  " & strsysreguser
        Catch ex As Exception
            If connsyszt.State = ConnectionState.Open Then connsyszt.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "帐套管理")
        Finally
            If connsyszt.State = ConnectionState.Open Then connsyszt.Close()
            connsyszt.Dispose()
        End Try

        ' When no account set folder exists, frmztgl is shown modally and the timer is re-enabled
        ' so this routine runs again to rescan the folders.
        If combozt.Items.Count = 0 Then
            MsgBox("系统缺少帐套，请先建立帐套", MsgBoxStyle.Information, "帐套管理")
            Dim myform As New frmztgl
            myform.ShowDialog()
            Me.Timer1.Enabled = True
        End If

        ' Called directly so the user list loads for whatever set is now selected; the handler
        ' does not use sender or e.
        combozt_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub LoginForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Timer1_Tick later appends to this title.
        Me.Text = strsyssoftname & "出纳通"
    End Sub
End Class
