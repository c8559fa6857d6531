' Routes the main window's shortcut panels, link labels, pictures, menu items and section buttons
' to the forms they open, and recolours the links on hover. Most report entries follow one path: a
' selector dialog built with an empty string is shown modally, and only when it returns OK is its
' strreturn value passed to the report form's constructor. The section buttons use inint to reset
' their colours, switch TabControl1 to a fixed page and enable or disable that page's panel by a
' checkright result, where True means the right is missing. Timer1 and Timer2 turn themselves off
' on their first tick, and the login and parameter handlers turn them back on to reload the server
' link from the sysparam table and to refresh the title and updates.
Partial Public Class Formmain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The panel, its label and its picture are all listed, so a click on any of the three opens
    ''' the same modal form, and a new instance is built on each click.
    ''' </summary>
    Private Sub Panel37_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel37.Click, LinkLabel33.Click, PictureBox40.Click
        Dim frm As New FRMcnzy
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only the label and the picture are listed here, not the panel, so hovering over the panel's
    ''' bare background leaves the link colour unchanged; the matching MouseLeave handler restores
    ''' black, and every hover pair below follows this pattern.
    ''' </summary>
    Private Sub Panel37_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel33.MouseEnter, PictureBox40.MouseEnter
        LinkLabel33.LinkColor = Color.Blue
    End Sub

    Private Sub Panel37_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel33.MouseLeave, PictureBox40.MouseLeave
        LinkLabel33.LinkColor = Color.Black
    End Sub

    Private Sub Panel38_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel38.Click, LinkLabel34.Click, PictureBox41.Click
        Dim frm As New FRMcnzpyt
        frm.ShowDialog()

    End Sub

    Private Sub Panel38_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel34.MouseEnter, PictureBox41.MouseEnter
        LinkLabel34.LinkColor = Color.Blue

    End Sub

    Private Sub Panel38_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel34.MouseLeave, PictureBox41.MouseLeave
        LinkLabel34.LinkColor = Color.Black

    End Sub

    Private Sub Panel39_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel39.Click, LinkLabel35.Click, PictureBox42.Click
        Dim frm As New FRMSYSPAR
        frm.ShowDialog()
    End Sub

    Private Sub Panel39_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel35.MouseEnter, PictureBox42.MouseEnter
        LinkLabel35.LinkColor = Color.Blue
    End Sub

    Private Sub Panel39_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel35.MouseLeave, PictureBox42.MouseLeave
        LinkLabel35.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Show is modeless, so the main window stays usable and each click opens a further independent
    ''' window instead of reusing an open one.
    ''' </summary>
    Private Sub Panel5_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel5.Click, LinkLabel1.Click, PictureBox7.Click
        Dim frm As New FRMYHZ
        frm.Show()
    End Sub

    Private Sub Panel5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel5.DoubleClick, LinkLabel1.DoubleClick, PictureBox7.DoubleClick
        Dim frm As New FRMYHZ
        frm.Show()
    End Sub


    Private Sub Panel5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel1.MouseEnter, PictureBox7.MouseEnter
        LinkLabel1.LinkColor = Color.Blue
    End Sub

    Private Sub Panel5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel1.MouseLeave, PictureBox7.MouseLeave
        LinkLabel1.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Selector then report: if the selector closes with any result other than OK, no report form
    ''' is created. The 账账对账 menu item runs the identical pair.
    ''' </summary>
    Private Sub Panel6_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel6.Click, LinkLabel2.Click, PictureBox8.Click
        Dim selfrm As New FRMzzsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then

            Dim frm As New FRMZzDZ(selfrm.strreturn)
            frm.ShowDialog()
        End If
    End Sub



    Private Sub Panel6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel2.MouseEnter, PictureBox8.MouseEnter
        LinkLabel2.LinkColor = Color.Blue

    End Sub

    Private Sub Panel6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel2.MouseLeave, PictureBox8.MouseLeave
        LinkLabel2.LinkColor = Color.Black
    End Sub
    ''' <summary>
    ''' Hover pair for the controls that Panel41_click handles further down; it lists the label and
    ''' picture but not Panel41 itself.
    ''' </summary>
    Private Sub Panel41_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel41.MouseEnter, PictureBox37.MouseEnter
        LinkLabel41.LinkColor = Color.Blue
    End Sub

    Private Sub Panel40_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel40.MouseLeave, PictureBox33.MouseLeave
        LinkLabel40.LinkColor = Color.Black
    End Sub

    Private Sub Panel40_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel40.MouseEnter, PictureBox33.MouseEnter
        LinkLabel40.LinkColor = Color.Blue
    End Sub

    Private Sub Panel41_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel41.MouseLeave, PictureBox37.MouseLeave
        LinkLabel41.LinkColor = Color.Black
    End Sub
    ''' <summary>
    ''' Panel4's hover pair; Panel4_click further down also lists Panel4 for clicks, but this pair
    ''' covers only the label and picture.
    ''' </summary>
    Private Sub Panel4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel39.MouseEnter, PictureBox6.MouseEnter
        LinkLabel39.LinkColor = Color.Blue
    End Sub

    Private Sub Panel4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel39.MouseLeave, PictureBox6.MouseLeave
        LinkLabel39.LinkColor = Color.Black
    End Sub


    ''' <summary>
    ''' Modal form that the 月结 menu item also opens.
    ''' </summary>
    Private Sub Panel7_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel7.Click, LinkLabel3.Click, PictureBox9.Click
        Dim frm As New Frmyj
        frm.ShowDialog()
    End Sub


    Private Sub Panel7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel3.MouseEnter, PictureBox9.MouseEnter
        LinkLabel3.LinkColor = Color.Blue

    End Sub

    Private Sub Panel7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel3.MouseLeave, PictureBox9.MouseLeave
        LinkLabel3.LinkColor = Color.Black

    End Sub

    Private Sub Panel8_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel8.Click, LinkLabel4.Click, PictureBox10.Click
        Dim frm As New FRMzy
        frm.ShowDialog()
    End Sub


    Private Sub Panel8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel4.MouseEnter, PictureBox10.MouseEnter
        LinkLabel4.LinkColor = Color.Blue

    End Sub

    Private Sub Panel8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel4.MouseLeave, PictureBox10.MouseLeave
        LinkLabel4.LinkColor = Color.Black

    End Sub
    ''' <summary>
    ''' FRMrbsel's strreturn goes unchanged into FRMzjrbb's constructor; the 资金日报表 menu item runs
    ''' the same sequence.
    ''' </summary>
    Private Sub Panel9_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel9.Click, LinkLabel5.Click, PictureBox11.Click
        Dim selfrm As New FRMrbsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then

            Dim frm As New FRMzjrbb(selfrm.strreturn)
            frm.ShowDialog()
        End If
    End Sub

    Private Sub Panel9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel5.MouseEnter, PictureBox11.MouseEnter
        LinkLabel5.LinkColor = Color.Blue

    End Sub

    Private Sub Panel9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel5.MouseLeave, PictureBox11.MouseLeave
        LinkLabel5.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Reads the UpLink settings from sysparam through the OleDb connection in strsysdata. When
    ''' linking is on, it builds a SQL Server connection string and test-opens it, and success
    ''' stores the string in strsysserver and sets flaglinksuccess.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling first makes the timer fire once per enabling; 更换帐套AToolStripMenuItem_Click
        ' turns it back on after a login so the link is read for the newly chosen set of books.
        Timer1.Enabled = False


        Dim msconnect As New OleDb.OleDbConnection(strsysdata)
        Dim ocmd As New OleDb.OleDbCommand


        ' Any exception from the OleDb part, such as a failed Open or query, is caught by the
        ' outer Catch and ignored, so the link globals keep the values they had when the failure
        ' occurred and no message is shown.
        Try
            msconnect.ConnectionString = strsysdata
            msconnect.Open()
            ocmd.Connection = msconnect

            ' Each setting is a separate sysparam row keyed by fname and is read with its own
            ' query on the same command object.
            ocmd.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkSys')"
            Dim mdatar As OleDb.OleDbDataReader = ocmd.ExecuteReader

            ' Linking is off when the row exists and its value is non-numeric or numeric but not
            ' 0; OrElse makes sure the comparison with 0 runs only on numeric values. Example:
            ' fvalue 0 gives Not (0 = 0) = False, so the Else branch builds the connection; fvalue
            ' 1 or any text takes this branch; a missing row makes Read False and also leads to
            ' the Else branch.
            If mdatar.Read() AndAlso (Not IsNumeric(mdatar.Item(0)) OrElse Not (mdatar.Item(0) = 0)) Then

                ' With linking off, none of the UpLink connection settings are read, and the link
                ' of a set of books logged into before is dropped.
                flaglinksuccess = False
                strsysserver = ""
                ' A numeric value is kept as the server type (2 turns FRMZzDZ's downloads off).
                If IsNumeric(mdatar.Item(0)) Then strsysservertype = mdatar.Item(0)
                ' The outer Try has no Finally, so each branch closes the reader and the
                ' connection itself.
                mdatar.Close()
                msconnect.Close()

            Else
                ' The reader has to be closed before the same command runs ExecuteReader again,
                ' because only one open reader per OleDb connection is allowed.
                mdatar.Close()

                ' The string grows one setting at a time, and each step appends the value followed
                ' by the label of the next setting. With server S, database D, user U and password
                ' P the result is Persist Security Info=False;Server=S;database =D;User
                ' ID=U;Password=P; and a missing row leaves out both its value and the label that
                ' would follow it.
                Dim strconnect As String = "Persist Security Info=False;Server="

                ocmd.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkDBServer')"
                mdatar = ocmd.ExecuteReader
                If mdatar.Read() Then
                    strconnect = strconnect & mdatar.Item(0) & ";database ="
                End If
                mdatar.Close()

                ocmd.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkDBname')"
                mdatar = ocmd.ExecuteReader
                If mdatar.Read() Then
                    strconnect = strconnect & mdatar.Item(0) & ";User ID="
                End If
                mdatar.Close()

                ocmd.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkDBUser')"
                mdatar = ocmd.ExecuteReader
                If mdatar.Read() Then
                    strconnect = strconnect & mdatar.Item(0) & ";Password="
                End If
                mdatar.Close()

                ocmd.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkDBPW')"
                mdatar = ocmd.ExecuteReader
                If mdatar.Read() Then
                    strconnect = strconnect & mdatar.Item(0) & ";"


                End If
                mdatar.Close()

                ' The OleDb connection is closed before the SQL Server attempt, so it is not held
                ' open while the connect runs or fails.
                msconnect.Close()

                ' The SQL connection is opened only to prove that the settings work; Finally
                ' closes and disposes it, and only the connection string is kept.
                Dim sqlconn As New SqlClient.SqlConnection
                Dim sqlcmd As New SqlClient.SqlCommand
                Try
                    sqlconn.ConnectionString = strconnect
                    sqlconn.Open()
                    ' Both globals are set only after Open succeeds; on failure they keep whatever
                    ' values they had before this tick.
                    flaglinksuccess = True
                    strsysserver = strconnect


                Catch ex As Exception
                    sqlconn.Close()
                    ' The message puts the exception text after a fixed prefix, and the tick then
                    ' ends without setting the link globals.
                    MsgBox("挂接参数错误。" & ex.Message, vbInformation, "提示")
                    '服务器挂接失败
                Finally
                    ' On failure Close has already run in Catch; the State check handles the
                    ' success path, and Dispose runs on both paths.
                    If sqlconn.State = ConnectionState.Open Then
                        sqlconn.Close()
                    End If
                    sqlconn.Dispose()
                End Try
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the same modal form as the 登陆权限 menu item.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        Dim sfrm As New Frmuser
        sfrm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        ' A True result from checkright(4) blocks the action: a message is shown and the form is
        ' never created. The 账套管理 menu item applies the same check before the same form.
        If checkright(4) Then
            MsgBox("没有此操作的权限，请联系管理员。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim sfrm As New frmztgl
        sfrm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        ' Closing the main form from the menu; LinkLabel38 does the same.
        Me.Close()
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ToolStripMenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sfrm As New Dialog1
        sfrm.ShowDialog()
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Same modal form that LinkLabel37 opens.
    ''' </summary>
    Private Sub ToolStripMenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem31.Click
        Dim sfrm As New AboutBox1
        sfrm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sfrm As New LoginForm2
        sfrm.ShowDialog()
        If bolsysLOGINSUCCESS Then
            initstatusbar()

        End If
    End Sub

    ''' <summary>
    ''' Same modal form that LinkLabel31 and the 修改密码 menu item open.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Dim sfrm As New FRMMP
        sfrm.ShowDialog()
    End Sub

    Private Sub 部门设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Here the status bar is refreshed whatever the login dialog returned. Timer1 then reads the
    ''' chosen set of books' server link, and Timer2 re-runs the title and update refresh.
    ''' </summary>
    Private Sub 更换帐套AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 更换帐套AToolStripMenuItem.Click
        Dim sfrm As New LoginForm2
        sfrm.ShowDialog()
        Timer1.Enabled = True
        Timer2.Enabled = True
        initstatusbar()
        Me.Button2_Click(Nothing, Nothing)
    End Sub

    Private Sub 使用说明HToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 使用说明HToolStripMenuItem.Click
        ' The help file is looked for beside the executable. If it is absent the click does
        ' nothing; if it is present, Process.Start passes the path to the shell, which opens it
        ' with the program registered for .chm files.
        Dim help As String = Application.StartupPath & "\help.chm"
        If System.IO.File.Exists(help) Then
            System.Diagnostics.Process.Start(help)
        End If
    End Sub

    ''' <summary>
    ''' Section button for page 0. It is also called directly with Nothing arguments after each
    ''' login, which works because it reads neither argument; it resets the highlight and reapplies
    ''' the rights check for the first page.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' inint has to run first so that only this button is left blue once it recolours itself.
        inint()
        TabControl1.SelectedIndex = 0
        Button2.ForeColor = Color.Blue
        ' checkright(1) True disables the panel rather than hiding it, so its controls stay
        ' visible but cannot be used.
        If checkright(1) Then
            panrjz.Enabled = False
        Else
            panrjz.Enabled = True
        End If


    End Sub
    ''' <summary>
    ''' Resets all eight section buttons to black, and each section handler then recolours only its
    ''' own button. A new section button must be added here too, or its blue highlight stays on
    ''' after another section is chosen.
    ''' </summary>
    Private Sub inint()
        Button2.ForeColor = Color.Black
        Button3.ForeColor = Color.Black
        Button4.ForeColor = Color.Black
        Button5.ForeColor = Color.Black
        Button6.ForeColor = Color.Black
        btnxj.ForeColor = Color.Black
        btnhp.ForeColor = Color.Black
        btnjk.ForeColor = Color.Black

    End Sub


    ''' <summary>
    ''' Page 1. The panel's enabled state follows checkright(2) and is checked again on every click,
    ''' so a change of user takes effect the next time the button is pressed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        inint()
        TabControl1.SelectedIndex = 1
        Button3.ForeColor = Color.Blue
        If checkright(2) Then
            panbb.Enabled = False
        Else
            Panbb.Enabled = True
        End If



    End Sub

    ''' <summary>
    ''' Page 2, controlled by checkright(6), the same right number that btnxj uses for page 3.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        inint()
        TabControl1.SelectedIndex = 2
        Button4.ForeColor = Color.Blue
        If checkright(6) Then
            panzp.Enabled = False
        Else
            panzp.Enabled = True
        End If


    End Sub
    ''' <summary>
    ''' Page 3; here the whole TabPage4 is enabled or disabled rather than a panel inside it.
    ''' </summary>
    Private Sub btnxj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxj.Click
        inint()
        TabControl1.SelectedIndex = 3
        btnxj.ForeColor = Color.Blue
        If checkright(6) Then
            TabPage4.Enabled = False
        Else
            TabPage4.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Page 4, with TabPage5 controlled by checkright(8).
    ''' </summary>
    Private Sub btnhp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhp.Click
        inint()
        TabControl1.SelectedIndex = 4
        btnhp.ForeColor = Color.Blue
        If checkright(8) Then
            TabPage5.Enabled = False
        Else
            TabPage5.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Page 5, with TabPage8 controlled by checkright(7); the page shown comes from SelectedIndex,
    ''' and the control that is enabled or disabled is named separately.
    ''' </summary>
    Private Sub btnjk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnjk.Click
        inint()
        TabControl1.SelectedIndex = 5
        btnjk.ForeColor = Color.Blue
        If checkright(7) Then
            TabPage8.Enabled = False
        Else
            TabPage8.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Page 6, with panjcsj controlled by checkright(3).
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        inint()
        TabControl1.SelectedIndex = 6
        Button5.ForeColor = Color.Blue
        If checkright(3) Then
            panjcsj.Enabled = False
        Else
            panjcsj.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Page 7, controlled by checkright(4), the number that also guards ToolStripMenuItem11, 账套管理
    ''' and 年度结转.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        inint()
        TabControl1.SelectedIndex = 7
        Button6.ForeColor = Color.Blue
        If checkright(4) Then
            panxtsz.Enabled = False
        Else
            panxtsz.Enabled = True
        End If
    End Sub

    Private Sub 年度结转YToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 年度结转YToolStripMenuItem.Click

        ' The same checkright(4) check runs before FRMnjz is created; the form's dialog result is
        ' not checked.
        If checkright(4) Then
            MsgBox("没有此操作的权限，请联系管理员。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim selfrm As New FRMnjz("")
        selfrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Turns itself off on its first tick, like Timer1. saverk runs before the title is set and
    ''' updatesoft runs after it.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        saverk()
        ' A True xinsysdata selects the first title, and any other value selects the second.
        If xinsysdata = True Then
            Me.Text = "安易王出纳通(标准版)"
        Else
            Me.Text = "安易王出纳通(普及版)"
        End If


        updatesoft()
    End Sub

    Private Sub LinkLabel30_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel30.LinkClicked
        ' The status bar and the rights are refreshed after the login dialog closes, whether or not
        ' a new login took place.
        Dim sfrm As New LoginForm2
        sfrm.ShowDialog()
        initstatusbar()
        Me.Button2_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Same sequence as LinkLabel30_LinkClicked. Unlike 更换帐套AToolStripMenuItem_Click, it restarts
    ''' neither timer, so the server link and the title are not reloaded on this path.
    ''' </summary>
    Private Sub LinkLabel36_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel36.LinkClicked
        Dim sfrm As New LoginForm2
        sfrm.ShowDialog()
        initstatusbar()
        Me.Button2_Click(Nothing, Nothing)
    End Sub

    Private Sub LinkLabel38_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel38.LinkClicked
        Me.Close()

    End Sub

    Private Sub LinkLabel31_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel31.LinkClicked
        Dim sfrm As New FRMMP
        sfrm.ShowDialog()
    End Sub

    Private Sub LinkLabel37_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel37.LinkClicked
        Dim sfrm As New AboutBox1
        sfrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opening an address through the shell can throw, for example when no program is registered
    ''' for it; the exception text is then shown in a message box and the error goes no further.
    ''' </summary>
    Private Sub LinkLabel10_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.cashier-forum.example/")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Same modal form as the 现金流量科目 menu item.
    ''' </summary>
    Private Sub Panel43_click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel43.Click, LinkLabel43.Click, PictureBox43.Click
        Dim selfrm As New FRMCNXJLL
        selfrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Same modal form as the 会计科目 menu item.
    ''' </summary>
    Private Sub Panel42_click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel42.Click, LinkLabel42.Click, PictureBox38.Click
        Dim selfrm As New FRMCNKM
        selfrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' The selector's OK result controls whether the report form opens; the 借款统计 menu item runs the
    ''' same pair.
    ''' </summary>
    Private Sub Panel44_click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel44.Click, LinkLabel44.Click, PictureBox44.Click
        Dim selfrm As New FRMjksel("")
        If selfrm.ShowDialog() = DialogResult.OK Then
            Dim frm As New Frmjk(selfrm.strreturn)
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same selector and report pair as the 分借款人统计 menu item.
    ''' </summary>
    Private Sub Panel41_click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel41.Click, LinkLabel41.Click, PictureBox37.Click
        Dim selfrm As New FRMjkfrsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then
            Dim frm As New Frmjkfr(selfrm.strreturn)
            frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Opened modeless with an empty string, like the 承兑汇票 menu item; Panel45_click and the 到期提醒
    ''' menu item open the same form with the string 提醒 instead.
    ''' </summary>
    Private Sub Panel40_click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Panel40.Click, LinkLabel40.Click, PictureBox33.Click
        Dim selfrm As New frmcdhp("")
        selfrm.Show()

    End Sub

    Private Sub Panel45_click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel45.Click, LinkLabel45.Click, PictureBox45.Click
        Dim selfrm As New frmcdhp("提醒")
        selfrm.Show()
    End Sub
    ''' <summary>
    ''' Same selector and report pair as the 现金流量表 menu item.
    ''' </summary>
    Private Sub Panel4_click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel4.Click, LinkLabel39.Click, PictureBox6.Click
        Dim selfrm As New FRMxjllsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then

            Dim frm As New Frmxjll(selfrm.strreturn)
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Modeless; each click adds another window.
    ''' </summary>
    Private Sub 现金账ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 现金账ToolStripMenuItem.Click
        Dim selfrm As New frmxjz
        selfrm.Show()
    End Sub

    ''' <summary>
    ''' Frmxjsel's strreturn is passed to FRMxjpddz only when the selector returns OK.
    ''' </summary>
    Private Sub 现金盘点对账ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 现金盘点对账ToolStripMenuItem.Click

        Dim selfrm As New Frmxjsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then
            Dim frm As New FRMxjpddz(selfrm.strreturn)
            frm.ShowDialog()
        End If


    End Sub
    ''' <summary>
    ''' The same modeless form that Panel5's click and double-click handlers open.
    ''' </summary>
    Private Sub 银行账ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 银行账ToolStripMenuItem.Click
        Dim selfrm As New FRMYHZ
        selfrm.Show()

    End Sub

    ''' <summary>
    ''' Modeless; a new window on each click.
    ''' </summary>
    Private Sub 银行对账单ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 银行对账单ToolStripMenuItem.Click
        Dim selfrm As New frmyhdzd
        selfrm.Show()

    End Sub

    ''' <summary>
    ''' Frmzysel's strreturn is passed to FRMZYDZ only when the selector returns OK.
    ''' </summary>
    Private Sub 账银对账ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 账银对账ToolStripMenuItem.Click
        Dim selfrm As New Frmzysel("")
        If selfrm.ShowDialog() = DialogResult.OK Then

            Dim frm As New FRMZYDZ(selfrm.strreturn)
            frm.ShowDialog()
        End If
    End Sub

    Private Sub 账账对账ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 账账对账ToolStripMenuItem.Click
        Dim selfrm As New FRMzzsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then

            Dim frm As New FRMZzDZ(selfrm.strreturn)
            frm.ShowDialog()
        End If
    End Sub

    Private Sub 月结ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 月结ToolStripMenuItem.Click
        Dim sfrm As New Frmyj
        sfrm.ShowDialog()

    End Sub

    Private Sub 资金日报表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 资金日报表ToolStripMenuItem.Click
        Dim selfrm As New FRMrbsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then

            Dim frm As New FRMzjrbb(selfrm.strreturn)
            frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' This entry has its own selector, FRMybsel, before FRMzjYbb; a cancelled selector opens
    ''' nothing.
    ''' </summary>
    Private Sub 资金月报表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 资金月报表ToolStripMenuItem.Click
        Dim selfrm As New FRMybsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then


            Dim frm As New FRMzjYbb(selfrm.strreturn)
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The selector is named sfr and the report sfrm here, but the OK check is the same.
    ''' </summary>
    Private Sub 余额调节表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 余额调节表ToolStripMenuItem.Click
        Dim sfr As New FRMyetjsel("")
        If sfr.ShowDialog() = DialogResult.OK Then


            Dim sfrm As New FRMyetjb(sfr.strreturn)
            sfrm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Frmxjrjz receives FRMxjrjzsel's strreturn only on OK.
    ''' </summary>
    Private Sub 现金日记账ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 现金日记账ToolStripMenuItem.Click
        Dim selfrm As New FRMxjrjzsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then

            Dim frm As New Frmxjrjz(selfrm.strreturn)
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Frmyhrjz receives FRMyhrjzsel's strreturn only on OK.
    ''' </summary>
    Private Sub 银行日记账ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 银行日记账ToolStripMenuItem.Click
        Dim selfrm As New FRMyhrjzsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then

            Dim frm As New Frmyhrjz(selfrm.strreturn)
            frm.ShowDialog()
        End If
    End Sub

    Private Sub 购买ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 购买ToolStripMenuItem.Click
        Dim sfrm As New FRMzpgm
        sfrm.ShowDialog()

    End Sub

    Private Sub 领用ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 领用ToolStripMenuItem.Click
        ' FRMzply, like FRMzphx below, is built directly with an empty string; no selector runs
        ' first and its dialog result is ignored.
        Dim sfrm As New FRMzply("")
        sfrm.ShowDialog()

    End Sub

    Private Sub 核销ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 核销ToolStripMenuItem.Click
        Dim sfrm As New FRMzphx("")
        sfrm.ShowDialog()

    End Sub

    Private Sub 支票管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 支票管理ToolStripMenuItem.Click

        ' Modeless, unlike most forms opened from the menus.
        Dim sfrm As New Frmzpgl2
        sfrm.Show()

    End Sub

    Private Sub 现金流量表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 现金流量表ToolStripMenuItem.Click
        Dim selfrm As New FRMxjllsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then

            Dim frm As New Frmxjll(selfrm.strreturn)
            frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Matches Panel40_click: the same form with an empty string.
    ''' </summary>
    Private Sub 承兑汇票ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 承兑汇票ToolStripMenuItem1.Click
        Dim selfrm As New frmcdhp("")
        selfrm.Show()

    End Sub

    ''' <summary>
    ''' Matches Panel45_click: the same form with the string 提醒.
    ''' </summary>
    Private Sub 到期提醒ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 到期提醒ToolStripMenuItem.Click
        Dim selfrm As New frmcdhp("提醒")
        selfrm.Show()

    End Sub

    Private Sub 借款统计ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 借款统计ToolStripMenuItem.Click
        Dim selfrm As New FRMjksel("")
        If selfrm.ShowDialog() = DialogResult.OK Then
            Dim frm As New Frmjk(selfrm.strreturn)
            frm.ShowDialog()
        End If

    End Sub

    Private Sub 分借款人统计ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 分借款人统计ToolStripMenuItem.Click
        Dim selfrm As New FRMjkfrsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then
            Dim frm As New Frmjkfr(selfrm.strreturn)
            frm.ShowDialog()
        End If

    End Sub

    Private Sub 账户管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 账户管理ToolStripMenuItem.Click
        Dim sfrm As New FRMzh
        sfrm.ShowDialog()
    End Sub

    Private Sub 组织结构ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 组织结构ToolStripMenuItem.Click
        Dim sfrm As New FRMDEPT
        sfrm.ShowDialog()

    End Sub

    Private Sub 员工管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 员工管理ToolStripMenuItem.Click
        Dim sfrm As New FRMzy
        sfrm.ShowDialog()

    End Sub

    Private Sub 常用摘要ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 常用摘要ToolStripMenuItem.Click
        Dim sfrm As New FRMcnzy
        sfrm.ShowDialog()

    End Sub

    Private Sub 结算方式ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 结算方式ToolStripMenuItem.Click
        Dim selfrm As New FRmjsfs
        selfrm.ShowDialog()

    End Sub

    Private Sub 支票用途ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 支票用途ToolStripMenuItem.Click
        Dim sfrm As New FRMcnzpyt
        sfrm.ShowDialog()

    End Sub

    Private Sub 币种ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 币种ToolStripMenuItem.Click
        Dim sfrm As New Frmbz
        sfrm.ShowDialog()

    End Sub

    Private Sub 往来单位ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 往来单位ToolStripMenuItem.Click
        Dim selfrm As New FRMCUST
        selfrm.ShowDialog()

    End Sub

    Private Sub 核算项目ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 核算项目ToolStripMenuItem.Click
        Dim selfrm As New FRMcnhsxm
        selfrm.ShowDialog()

    End Sub

    Private Sub 会计科目ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会计科目ToolStripMenuItem1.Click
        Dim sfrm As New FRMCNKM
        sfrm.ShowDialog()

    End Sub

    Private Sub 现金流量科目ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 现金流量科目ToolStripMenuItem.Click
        Dim selfrm As New FRMCNXJLL
        selfrm.ShowDialog()

    End Sub

    Private Sub 账套参数ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 账套参数ToolStripMenuItem.Click
        Dim sfrm As New FRMSYSPAR
        sfrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Same check and the same form as ToolStripMenuItem11_Click.
    ''' </summary>
    Private Sub 账套管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 账套管理ToolStripMenuItem.Click
        If checkright(4) Then
            MsgBox("没有此操作的权限，请联系管理员。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim sfrm As New frmztgl
        sfrm.ShowDialog()

    End Sub

    Private Sub 挂接参数设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 挂接参数设置ToolStripMenuItem.Click
        Dim sfrm As New FRMGJCSSZ
        sfrm.ShowDialog()

    End Sub

    Private Sub 登陆权限ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登陆权限ToolStripMenuItem.Click
        Dim sfrm As New Frmuser
        sfrm.ShowDialog()

    End Sub
    Private Sub 修改密码ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改密码ToolStripMenuItem.Click
        Dim sfrm As New FRMMP
        sfrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Calls Panel23_click with Nothing for sender and e, so that handler runs here without any
    ''' control as its sender.
    ''' </summary>
    Private Sub 恢复ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 恢复ToolStripMenuItem.Click
        Panel23_click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Calls Panel24_click with Nothing for sender and e, the same way as the 恢复 menu item.
    ''' </summary>
    Private Sub 备份ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 备份ToolStripMenuItem.Click
        Panel24_click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' LinkLabel10 has no panel or picture, so only the label itself is listed for hovering.
    ''' </summary>
    Private Sub LinkLabel10_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel10.MouseEnter
        LinkLabel10.LinkColor = Color.Blue
    End Sub

    Private Sub LinkLabel10_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel10.MouseLeave
        LinkLabel10.LinkColor = Color.Black

    End Sub

    Private Sub LinkLabel30_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel30.MouseEnter
        LinkLabel30.LinkColor = Color.Blue

    End Sub

    Private Sub LinkLabel30_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel30.MouseLeave
        LinkLabel30.LinkColor = Color.Black

    End Sub

    Private Sub LinkLabel31_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel31.MouseEnter
        LinkLabel31.LinkColor = Color.Blue

    End Sub

    Private Sub LinkLabel31_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel31.MouseLeave
        LinkLabel31.LinkColor = Color.Black

    End Sub

    Private Sub LinkLabel36_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel36.MouseEnter
        LinkLabel36.LinkColor = Color.Blue

    End Sub

    Private Sub LinkLabel36_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel36.MouseLeave
        LinkLabel36.LinkColor = Color.Black

    End Sub

    Private Sub LinkLabel37_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel37.MouseEnter
        LinkLabel37.LinkColor = Color.Blue

    End Sub

    Private Sub LinkLabel37_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel37.MouseLeave
        LinkLabel37.LinkColor = Color.Black
    End Sub

    Private Sub LinkLabel38_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel31.MouseEnter
        LinkLabel38.LinkColor = Color.Blue

    End Sub

    Private Sub LinkLabel38_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel31.MouseLeave
        LinkLabel38.LinkColor = Color.Black

    End Sub
    ''' <summary>
    ''' Modal form opened from the panel, its label or its picture.
    ''' </summary>
    Private Sub Panel46_click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel46.Click, LinkLabel46.Click, PictureBox46.Click
        Dim selfrm As New FRMINITdata2
        selfrm.ShowDialog()

    End Sub

    Private Sub Panel47_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel47.MouseEnter, PictureBox47.MouseEnter
        LinkLabel47.LinkColor = Color.Blue

    End Sub

    Private Sub Panel47_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel47.MouseLeave, PictureBox47.MouseLeave
        LinkLabel47.LinkColor = Color.Black

    End Sub

    Private Sub Panel48_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel48.MouseEnter, PictureBox48.MouseEnter
        LinkLabel48.LinkColor = Color.Blue

    End Sub

    Private Sub Panel48_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel48.MouseLeave, PictureBox48.MouseLeave
        LinkLabel48.LinkColor = Color.Black

    End Sub

    Private Sub Panel49_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel49.MouseEnter, PictureBox49.MouseEnter
        LinkLabel49.LinkColor = Color.Blue

    End Sub

    Private Sub Panel49_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel49.MouseLeave, PictureBox49.MouseLeave
        LinkLabel49.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Panels 47, 48 and 49 share FRMxmbbsel and FrmXMBB and differ only in the number passed as
    ''' FrmXMBB's second argument: 15 here, 17 for Panel48 and 16 for Panel49.
    ''' </summary>
    Private Sub Panel47_click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel47.Click, LinkLabel47.Click, PictureBox47.Click
        Dim selfrm As New FRMxmbbsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then
            Dim frm As New FrmXMBB(selfrm.strreturn, 15)
            frm.ShowDialog()
        End If

    End Sub

    Private Sub Panel48_click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel48.Click, LinkLabel48.Click, PictureBox48.Click
        Dim selfrm As New FRMxmbbsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then
            Dim frm As New FrmXMBB(selfrm.strreturn, 17)
            frm.ShowDialog()
        End If

    End Sub

    Private Sub Panel49_click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel49.Click, LinkLabel49.Click, PictureBox49.Click
        Dim selfrm As New FRMxmbbsel("")
        If selfrm.ShowDialog() = DialogResult.OK Then
            Dim frm As New FrmXMBB(selfrm.strreturn, 16)
            frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Timer2 starts again only when Dialog1 returns OK, so cancelling skips the title and update
    ''' refresh.
    ''' </summary>
    Private Sub ToolStripMenuItem16_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        Dim selfrm As New Dialog1
        If selfrm.ShowDialog() = DialogResult.OK Then
            Timer2.Enabled = True
        End If

    End Sub
End Class
