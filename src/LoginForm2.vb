Imports System.IO
Imports System.Data.OleDb
Public Class LoginForm2
    Inherits System.Windows.Forms.Form 
   ''' <summary>
   ''' Set True when Timer1_Tick starts loading the account-set list, and set False only after both
   ''' system-database reads finish without an exception.
   ''' </summary>
   Private flaginitdata As Boolean = True
    ''' <summary>
    ''' Application.Exit ends the whole program, so cancelling the login never returns control to a
    ''' caller.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Application.Exit()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each selection rebuilds the user list from that account set's own database, e.g. choosing
    ''' "A" opens StartupPath\data\A\data.mdb, and overwrites the shared strsysdata with that path.
    ''' </summary>
    Private Sub combozt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combozt.SelectedIndexChanged
        combouser.Items.Clear()
        ' The list is cleared first, so when nothing is selected (index -1, as when Timer1_Tick
        ' calls this with no set chosen) the user list simply stays empty.
        If combozt.SelectedIndex < 0 Then Exit Sub
        Dim strsyszddir2 As String = Application.StartupPath & "\data\" & combozt.Text & "\data.mdb"
        strsysdata = "Provider=Microsoft.jet.oledb.4.0;Data Source=""" + strsyszddir2 + """"
        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        Dim dr As OleDbDataReader
        cm.Connection = cn
        Try
            cn.Open()
            ' Only the first column, the user name, is added, in fuserid order.
            cm.CommandText = "select Fusename,Fgroupname , Fuserid from fzuse  order by fuserid"
            dr = cm.ExecuteReader()
            While dr.Read()
                combouser.Items.Add(dr(0))
            End While
            dr.Close()
            ' XIN_SYSINFO row fid 1 holds the user name that OK_Click last wrote, so the last
            ' successful user is preselected.
            cm.CommandText = "select fvalue from XIN_SYSINFO where fid =1"
            dr = cm.ExecuteReader()
            If dr.Read() Then
                If Not (IsDBNull(dr(0))) Then
                    Me.combouser.Text = dr(0)
                End If

            End If
            dr.Close()
            cn.Close()
        Catch ex As System.Exception
            ' Exit Sub still runs the Finally block, which repeats the close check and then
            ' disposes the connection.
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "帐套管理")
            Exit Sub
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Records the chosen set's path and name, checks user name and password, and saves the user as
    ''' the default for next time. It then reads registration data and stores the set name in the
    ''' system database.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        If Me.combozt.SelectedIndex < 0 Then
            MsgBox("请先选择帐套。", MsgBoxStyle.Information, "系统提示")
            Exit Sub
        End If
        Dim strsyszddir2 As String = Application.StartupPath & "\data\" & combozt.Text & "\data.mdb"
        strsysdata = "Provider=Microsoft.jet.oledb.4.0;Data Source=""" + strsyszddir2 + """"
        strsyszddir = strsyszddir2
        strsyszdname = combozt.Text
        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        Dim dr As OleDbDataReader
        cm.Connection = cn
        Dim bolfound As Boolean = False
        Try
            cn.Open()
            ' OleDb binds ? markers by position, so the parameters must be added in the same order
            ' as the markers; their names are not used for matching.
            cm.CommandText = "select Fusename,Fgroupname , Fuserid from fzuse  where " & "fusename =? and fkey =?"
            cm.Parameters.AddWithValue("@fusename", Me.combouser.Text)
            cm.Parameters.AddWithValue("@fkey", PasswordTextBox.Text)
            dr = cm.ExecuteReader()
            If dr.Read() Then
                bolfound = True
                ' Index 2 is Fuserid, following the select column order.
                curuserid = dr(2)
            End If
            dr.Close()
            ' The same command object is reused, so the old parameters must be removed before the
            ' next statement adds its own.
            cm.Parameters.Clear()
            If bolfound = False Then
                cn.Close()
                MsgBox("用户名或者密码错误。", MsgBoxStyle.Information, "系统提示")
                Exit Sub
            End If
            ' Saves the successful user name so the selection handler preselects it on the next
            ' visit to this set.
            cm.CommandText = "update XIN_SYSINFO set   fvalue =?  where fid =1"
            cm.Parameters.AddWithValue("@fvalue", Me.combouser.Text)
            dr = cm.ExecuteReader()
            If dr.Read() Then
                Me.combouser.Text = dr(0)
            End If
            dr.Close()
            cm.Parameters.Clear()
            ' sysparam row fid 12 supplies the registration user and code; the code is read only
            ' when the user value is not null.
            cm.CommandText = "select fvalue,fdescription from  sysparam  where fid =12"
            dr = cm.ExecuteReader()
            If dr.Read() Then
                If Not (IsDBNull(dr(0))) Then
                    strsysreguser = dr(0)
                    If Not (IsDBNull(dr(1))) Then
                        strsysregcode = dr(1)
                    End If
                End If

            End If
            dr.Close()
            cn.Close()
            curusername = Me.combouser.Text
            ' The connection is closed first so its ConnectionString can be switched to the system
            ' database.
            cn.ConnectionString = strsysdatasys
            cn.Open()
            ' The update has no WHERE clause, so every sysdb row gets this name; Timer1_Tick reads
            ' the row with the lowest sid as the default set.
            cm.CommandText = "update sysdb set  sname =?"
            cm.Parameters.AddWithValue("@sname", combozt.Text)
            cm.ExecuteNonQuery()
            cm.Parameters.Clear()
            cn.Close()
            ' This flag is set only on this path; Cancel or an exception leaves it unchanged.
            bolsysLOGINSUCCESS = True
            Me.Close()
            Exit Sub
        Catch ex As System.Exception
            Dim ex2 As System.Exception
            ex2 = ex
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox("程序运行出错。" & ex2.Message, MsgBoxStyle.Information, "帐套管理")
            Exit Sub
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Disabling the timer first keeps it from ticking again while message boxes or the modal
    ''' dialog below are open.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Timer1.Enabled = False
        flaginitdata = True
        Dim strdir As New DirectoryInfo(Application.StartupPath & "\data")
        ' Starting from an empty array makes GetUpperBound(0) return -1 when the data folder is
        ' missing, so the loop body never runs.
        Dim dirInfo As DirectoryInfo() = New DirectoryInfo() {}
        If strdir.Exists Then dirInfo = strdir.GetDirectories()
        Dim j As Integer = dirInfo.GetUpperBound(0)
        Dim i As Integer = 0
        For i = 0 To j
            combozt.Items.Add(dirInfo(i).Name)
        Next
        Dim cn As New OleDbConnection(strsysdatasys)
        Dim cm As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim da As New OleDbDataAdapter
        cm.Connection = cn
        cn.ConnectionString = strsysdatasys
        Try
            cn.Open()
            cm.CommandText = "select fname,fcode from T_SYSINFO"
            dr = cm.ExecuteReader()
            ' Only the first T_SYSINFO row is used, and the registration user is cleared whenever
            ' a row exists.
            If dr.Read() Then
                strsysreguser = ""
                If Not (IsDBNull(dr(1))) Then
                    strsysregcode = dr(1)
                End If
            End If
            dr.Close()

            cm.CommandText = "select sname,sdbname,sdefault  from sysdb order by sid"
            Dim strzt As String = ""
            dr = cm.ExecuteReader()
            ' The default set is the name saved by the last successful login.
            If dr.Read() Then
                strzt = dr(0)
            End If
            dr.Close()
            If strzt <> "" Then
                Me.combozt.Text = strzt

            End If
            flaginitdata = False
            Me.Text = Me.Text & "  " & strsysreguser

            cn.Close()
        Catch ex As System.Exception
            Dim ex2 As System.Exception
            ex2 = ex
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox("程序运行出错。" & ex2.Message, MsgBoxStyle.Information, "帐套管理")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
        ' With no account sets found, frmztgl is shown modally and the timer is re-enabled, so the
        ' next tick scans the data folder again.
        If combozt.Items.Count = 0 Then
            MsgBox("系统缺少帐套，请先建立帐套", MsgBoxStyle.Information, "帐套管理")
            Dim frm As New frmztgl
            frm.ShowDialog()
            Me.Timer1.Enabled = True
        End If

        ' Called directly so the user list matches whichever set is now preselected; with no
        ' selection it only clears the list.
        combozt_SelectedIndexChanged(Nothing, Nothing)

    End Sub

    Private Sub LoginForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
