Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class FRMGJCSSZ
    ''' <summary>
    ''' Requires a server and user name, then connects to the Master database and fills combodbname
    ''' with every database name from sysdatabases except the listed system and sample names. The
    ''' names come back sorted, so the first one selected afterwards is the alphabetically lowest.
    ''' The Password key is added only when txtpw is not empty, so a blank password sends no
    ''' Password entry at all.
    ''' </summary>
    Private Sub btnlink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlink.Click
        If txtserver.Text = "" Then
            MsgBox("请输入服务器的名称或者IP地址。", MsgBoxStyle.Information, "提示")
            Return
        End If
        If txtuser.Text = "" Then
            MsgBox("请输入用户名。", MsgBoxStyle.Information, "提示")
            Return
        End If

        ' The list is cleared before connecting, so a failed connection leaves it empty instead of
        ' showing databases from an earlier server.
        combodbname.Items.Clear()
        combodbname.Text = ""
        Dim objconn As New SqlConnection
        Dim objcomm As New SqlCommand
        Dim strconn As String
        strconn = "Persist Security Info=False;Server=" & txtserver.Text & ";database =Master;User ID=" & txtuser.Text & ";"
        If txtpw.Text <> "" Then
            strconn = strconn & "Password=" & txtpw.Text & ";"
        End If
        Try
            objconn.ConnectionString = strconn
            objconn.Open()
            objcomm.Connection = objconn
            objcomm.CommandText = "SELECT name FROM sysdatabases WHERE (name NOT IN ('master', 'model', 'msdb', 'northwind', 'pubs', 'tempdb')) ORDER BY name"
            Dim dataread As SqlDataReader = objcomm.ExecuteReader
            Do While dataread.Read
                combodbname.Items.Add(dataread.Item(0))
            Loop
            dataread.Close()
            objconn.Close()
        Catch ex As Exception
            ' Return inside Catch still runs Finally, and Finally closes the connection only if it
            ' is still open.
            objconn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Information, "提示")
            Return
        Finally
            If objconn.State = ConnectionState.Open Then objconn.Close()
        End Try
        ' A name is selected only if at least one came back; with none, combodbname stays blank.
        If combodbname.Items.Count >= 1 Then
            combodbname.SelectedIndex = 0
        End If
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Index 0 is the default, kept whenever the UpLinkSys row is missing or not numeric. Five
    ''' sysparam rows are then read by fname over the strsysdata connection, each reader closed
    ''' before the next query runs on the same command. A missing row leaves its control unchanged.
    ''' </summary>
    Private Sub FRMGJCSSZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        comboxx.SelectedIndex = 0
        Dim objconn As New OleDbConnection(strsysdata)
        Dim objcomm As New OleDbCommand

        Try
            objconn.ConnectionString = strsysdata
            objconn.Open()
            objcomm.Connection = objconn

            objcomm.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkSys')"
            Dim objread As OleDbDataReader = objcomm.ExecuteReader
            If objread.Read Then
                ' OK_Button_Click writes this value as CStr of the selected index, so a stored "1"
                ' selects the second option again here.
                If IsNumeric(objread.Item(0)) Then
                    comboxx.SelectedIndex = objread.Item(0)
                End If
            End If
            objread.Close()

            objcomm.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkDBServer')"
            objread = objcomm.ExecuteReader
            If objread.Read Then
                txtserver.Text = objread.Item(0)
            End If
            objread.Close()

            objcomm.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkDBname')"
            objread = objcomm.ExecuteReader
            If objread.Read Then
                ' The saved name is added as the only item so it shows without contacting the
                ' server; btnlink_Click clears it and replaces the list.
                combodbname.Items.Add(objread.Item(0))
                combodbname.Text = objread.Item(0)
            End If
            objread.Close()

            objcomm.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkDBUser')"
            objread = objcomm.ExecuteReader
            If objread.Read Then
                txtuser.Text = objread.Item(0)
            End If
            objread.Close()
            objcomm.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkDBPW')"
            objread = objcomm.ExecuteReader
            If objread.Read Then
                txtpw.Text = objread.Item(0)
            End If
            objread.Close()
            objconn.Close()
        Catch ex As Exception
            objconn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Information, "提示")
            Return
        Finally
            If objconn.State = ConnectionState.Open Then objconn.Close()
            objconn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Only a nonzero comboxx index triggers a test connection to the chosen database; index 0
    ''' saves the settings without reaching the server. The five values are written only after that
    ''' check passes.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If comboxx.SelectedIndex < 0 Then
            MsgBox("请选择挂接选项。", MsgBoxStyle.Information, "提示")
            Return
        End If
        If txtserver.Text = "" Then
            MsgBox("请输入服务器的名称或者IP地址。", MsgBoxStyle.Information, "提示")
            Return
        End If
        If txtuser.Text = "" Then
            MsgBox("请输入用户名。", MsgBoxStyle.Information, "提示")
            Return
        End If

        If comboxx.SelectedIndex <> 0 Then
            Dim strconn As String
            Dim objconn As New SqlConnection
            Dim objcomm As New SqlCommand

            strconn = "Persist Security Info=False;Server=" & txtserver.Text & ";database =" & combodbname.Text & ";User ID=" & txtuser.Text & ";"
            If txtpw.Text <> "" Then
                strconn = strconn & "Password=" & txtpw.Text & ";"
            End If
            ' The connection is only a reachability test and is disposed straight away. A failure
            ' returns before any setting is written.
            Try
                objconn.ConnectionString = strconn
                objconn.Open()
            Catch ex As Exception
                objconn.Close()
                MsgBox(ex.Message, MsgBoxStyle.Information, "提示")
                Return
            Finally
                If objconn.State = ConnectionState.Open Then objconn.Close()
                objconn.Dispose()
            End Try

        End If
        Dim objconn2 As New OleDbConnection
        Dim objcomm2 As New OleDbCommand
        Try
            objconn2.ConnectionString = strsysdata
            objcomm2.Connection = objconn2
            objconn2.Open()
            ' One parameter is reused for all five updates, with its value replaced before each
            ' command text runs. OleDb binds the ? marker by position, so it always fills fvalue.
            Dim parvalue As OleDbParameter = objcomm2.Parameters.Add("@fvalue", OleDbType.VarWChar)

            objcomm2.CommandText = "update sysparam set fvalue=? where fname ='UpLinkSys'"
            parvalue.Value = CStr(comboxx.SelectedIndex)
            objcomm2.ExecuteNonQuery()

            objcomm2.CommandText = "update sysparam set fvalue=? where fname ='UpLinkDBServer'"
            parvalue.Value = txtserver.Text
            objcomm2.ExecuteNonQuery()

            objcomm2.CommandText = "update sysparam set fvalue=? where fname ='UpLinkDBUser'"
            parvalue.Value = txtuser.Text
            objcomm2.ExecuteNonQuery()

            objcomm2.CommandText = "update sysparam set fvalue=? where fname ='UpLinkDBPW'"
            parvalue.Value = txtpw.Text
            objcomm2.ExecuteNonQuery()

            ' Each update changes only an existing row with that fname; a missing row is not
            ' created, and Load then keeps its default.
            objcomm2.CommandText = "update sysparam set fvalue=? where fname ='UpLinkDBname'"
            parvalue.Value = combodbname.Text
            objcomm2.ExecuteNonQuery()
            objconn2.Close()
        Catch ex As Exception
            ' The updates run one at a time, so those that finished before an exception stay
            ' written.
            MsgBox(ex.Message, MsgBoxStyle.Information, "提示")
            Return
        Finally
            If objconn2.State = ConnectionState.Open Then objconn2.Close()
            objconn2.Dispose()
        End Try
        ' OK is set only after all five updates have run without an exception.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
