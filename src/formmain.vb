' Serves as the application's main window: a dashboard of tiles, most made of a panel, a picture
' box and a link label wired to the same handlers, which open the program's other forms, plus a
' date label, a status bar, and backup and restore of the data file. Most click handlers either
' open a form modally, or first show a selector dialog and, only when it returns OK, pass its
' strreturn string to a report form. Hover handlers turn a tile's link blue and set it back to
' black. The globals nowdate, strsyszdname, curusername and strsyszddir are read here but set
' elsewhere. Closing the window asks for confirmation and then ends the whole application.
Partial Public Class Formmain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so handlers can bind to it with Handles clauses; assigning a new object
    ''' to the field moves those bindings to that object.
    ''' </summary>
    Private WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Builds a year-month-day string in Label1 from nowdate and pads month and day below 10 with a
    ''' leading zero, so both always take two digits; month 3 and day 5 give the suffix "-03-05",
    ''' while month 11 and day 20 give "-11-20".
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Label1.Text = nowdate.Year.ToString


        If nowdate.Date.Month < 10 Then
            Me.Label1.Text &= "-0" & nowdate.Month
        Else
            Me.Label1.Text &= "-" & nowdate.Month
        End If

        If nowdate.Date.Day < 10 Then
            Me.Label1.Text &= "-0" & nowdate.Day
        Else
            Me.Label1.Text &= "-" & nowdate.Day
        End If
        ' Calls the Button2 handler directly, so it runs once at startup with a null sender and
        ' null event args and must not depend on either.
        Me.Button2_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Every resize recomputes the status bar widths and rebuilds its texts, so the panels scale
    ''' with the window.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        initstatusbar()
    End Sub

    ''' <summary>
    ''' Runs for every close request on this form, including the title bar close button. Cancel
    ''' keeps the form open; OK shuts down the whole application rather than only this window.
    ''' </summary>
    Private Sub frmmain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If MsgBox("确认要退出安易出纳通吗？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "安易资金出纳通") = MsgBoxResult.Ok Then

            ' Application.Exit closes every open form, including the modeless windows opened from
            ' the tiles, and ends the message loop. It raises Closing here again, so the handler goes first.
            RemoveHandler MyBase.Closing, AddressOf frmmain_Closing
            Application.Exit()
        Else

            ' Setting Cancel keeps the main window alive; without it the form would close even
            ' after the user chose Cancel.
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Sizes the three status labels at 20%, 40% and 30% of the bar, which leaves the last 10%
    ''' unassigned; a form 1000 pixels wide gives 200, 400 and 300. The Double products are
    ''' converted implicitly to the Integer Width, so a width of 1001 gives 200.2 for the first
    ''' label, which is stored as 200.
    ''' </summary>
    Private Sub initstatusbar()
        ' The bar is stretched to the form's outer width, borders included, before the ratios are
        ' applied.
        sbar1.Width = Me.Width
        Me.ToolStripStatusLabel1.Width = sbar1.Width * 0.2
        Me.ToolStripStatusLabel2.Width = sbar1.Width * 0.4
        Me.ToolStripStatusLabel3.Width = sbar1.Width * 0.3
        ' Rebuilt on each call, so a change to the account set name or the operator appears at the
        ' next resize.
        Me.ToolStripStatusLabel2.Text = "当前帐套：" & strsyszdname & "          当前操作员：" & curusername
        ' Reads the system clock through Now, not nowdate, and formats it with the current
        ' culture's short date pattern. This label and Label1 can therefore differ in both value
        ' and format.
        Me.ToolStripStatusLabel1.Text = "当前日期：" & Now.Date.ToShortDateString
        ' The third panel is cleared on every call, so text that other code places there is lost
        ' at the next resize.
        Me.ToolStripStatusLabel3.Text = ""
    End Sub

    ''' <summary>
    ''' Works on any LinkLabel through sender instead of one named control; the cast throws if the
    ''' handler is attached to a control of another type.
    ''' </summary>
    Private Sub LinkLabel1__MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(sender, LinkLabel).LinkColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Counterpart of the enter handler above, restoring the default black through the same sender
    ''' cast.
    ''' </summary>
    Private Sub LinkLabel1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(sender, LinkLabel).LinkColor = Color.Black
    End Sub

    Private Sub LinkLabel11_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel15_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel17_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel18_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Double-clicking this link runs the restore routine; passing Nothing is safe only because
    ''' Panel23_click never reads its arguments.
    ''' </summary>
    Private Sub LinkLabel19_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel23_click(Nothing, Nothing)
    End Sub

    Private Sub LinkLabel2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(sender, LinkLabel).LinkColor = Color.Blue
    End Sub

    Private Sub LinkLabel2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(sender, LinkLabel).LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Runs the backup routine in the same way; Panel24_click also ignores both arguments.
    ''' </summary>
    Private Sub LinkLabel20_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel24_click(Nothing, Nothing)

    End Sub

    Private Sub LinkLabel23_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel23_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel24_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub


    Private Sub LinkLabel24_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel26_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Handles single clicks on tile 27 and opens frmxjz with Show, so the main window stays usable
    ''' and each click creates a separate instance.
    ''' </summary>
    Private Sub LinkLabel27_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel27.Click, PictureBox30.Click, Panel27.Click
        Dim ffrm As New frmxjz
        ffrm.Show()
    End Sub

    Private Sub LinkLabel3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel32_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel33_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel34_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel35_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Two-step flow: FRMybsel is shown modally as a selector, and only when it closes with OK is
    ''' its strreturn passed to the FRMzjYbb constructor. Cancel, or closing the selector, opens
    ''' nothing. The tiles for Panel11, Panel12, Panel28, Panel29 and Panel32 follow the same
    ''' pattern.
    ''' </summary>
    Private Sub Panel10_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel10.Click, PictureBox12.Click, LinkLabel6.Click
        Dim ffrm As New FRMybsel("")
        If ffrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A form closed from ShowDialog is hidden, not disposed, so strreturn can still be
            ' read after the dialog returns.
            Dim dtsel As New FRMzjYbb(ffrm.strreturn)
            dtsel.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Any of the tile's three controls tints the same link, LinkLabel6, so the tile highlights as
    ''' one unit.
    ''' </summary>
    Private Sub Panel10_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel6.MouseEnter, PictureBox12.MouseEnter, Panel10.MouseEnter
        LinkLabel6.LinkColor = Color.Blue
    End Sub

    Private Sub Panel10_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel10.MouseLeave, PictureBox12.MouseLeave, LinkLabel6.MouseLeave
        LinkLabel6.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Same selector-then-report flow as Panel10_click, with FRMyetjsel supplying the string for
    ''' FRMyetjb.
    ''' </summary>
    Private Sub Panel11_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel11.Click, PictureBox13.Click, LinkLabel7.Click
        Dim ffrm As New FRMyetjsel("")
        If ffrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dtsel As New FRMyetjb(ffrm.strreturn)
            dtsel.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Highlights LinkLabel46 for its panel, its picture box and the link itself.
    ''' </summary>
    Private Sub Panel46_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel46.MouseEnter, PictureBox46.MouseEnter, LinkLabel46.MouseEnter
        LinkLabel46.LinkColor = Color.Blue
    End Sub

    Private Sub Panel46_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel46.MouseLeave, PictureBox46.MouseLeave, LinkLabel46.MouseLeave
        LinkLabel46.LinkColor = Color.Black
    End Sub
    Private Sub Panel11_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel11.MouseEnter, PictureBox13.MouseEnter, LinkLabel7.MouseEnter
        LinkLabel7.LinkColor = Color.Blue
    End Sub

    Private Sub Panel11_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel11.MouseLeave, PictureBox13.MouseLeave, LinkLabel7.MouseLeave
        LinkLabel7.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Same selector-then-report flow, with FRMxjrjzsel choosing what Frmxjrjz shows.
    ''' </summary>
    Private Sub Panel12_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel12.Click, PictureBox14.Click, LinkLabel8.Click
        Dim ffrm As New FRMxjrjzsel("")
        If ffrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dtsel As New Frmxjrjz(ffrm.strreturn)
            dtsel.ShowDialog()
        End If
    End Sub

    Private Sub Panel12_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Panel12 itself is not in this list, unlike Panel10 and Panel11, so hovering the panel's
    ''' empty area leaves the link black, although clicking there still opens the selector.
    ''' </summary>
    Private Sub Panel12_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.MouseEnter, LinkLabel8.MouseEnter
        LinkLabel8.LinkColor = Color.Blue
    End Sub

    Private Sub Panel12_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.MouseLeave, LinkLabel8.MouseLeave
        LinkLabel8.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Opens FRMzpgm modally, which blocks the main window until it closes.
    ''' </summary>
    Private Sub Panel13_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel13.Click, PictureBox17.Click, LinkLabel9.Click
        Dim ffrm As New FRMzpgm
        ffrm.ShowDialog()
    End Sub

    Private Sub Panel13_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel9.MouseEnter, PictureBox17.MouseEnter
        LinkLabel9.LinkColor = Color.Blue
    End Sub

    Private Sub Panel13_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel9.MouseLeave, PictureBox17.MouseLeave
        LinkLabel9.LinkColor = Color.Black
    End Sub

    Private Sub Panel14_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel14_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Tiles like this one open their form with ShowDialog, so the user must close it before
    ''' returning to the dashboard, and only one instance can be open at a time.
    ''' </summary>
    Private Sub Panel15_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel15.Click, PictureBox18.Click, LinkLabel11.Click
        Dim ffrm As New FRMDEPT
        ffrm.ShowDialog()
    End Sub

    Private Sub Panel15_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel11.MouseEnter, PictureBox18.MouseEnter
        LinkLabel11.LinkColor = Color.Blue
    End Sub

    Private Sub Panel15_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel11.MouseLeave, PictureBox18.MouseLeave
        LinkLabel11.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' FRMCUST opens with Show, not ShowDialog, so several instances can be open next to the main
    ''' window.
    ''' </summary>
    Private Sub Panel16_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel16.Click, PictureBox19.Click, LinkLabel12.Click
        Dim ffrm As New FRMCUST
        ffrm.Show()
    End Sub

    Private Sub Panel16_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel12.MouseEnter, PictureBox19.MouseEnter
        LinkLabel12.LinkColor = Color.Blue
    End Sub

    Private Sub Panel16_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel12.MouseLeave, PictureBox19.MouseLeave
        LinkLabel12.LinkColor = Color.Black
    End Sub

    Private Sub Panel17_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel17.Click, PictureBox20.Click, LinkLabel13.Click
        Dim ffrm As New Frmbz
        ffrm.ShowDialog()
    End Sub

    Private Sub Panel17_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel13.MouseEnter, PictureBox20.MouseEnter
        LinkLabel13.LinkColor = Color.Blue
    End Sub

    Private Sub Panel17_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel13.MouseLeave, PictureBox20.MouseLeave
        LinkLabel13.LinkColor = Color.Black
    End Sub

    Private Sub Panel18_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel18.Click, PictureBox21.Click, LinkLabel14.Click
        Dim ffrm As New FRMzh
        ffrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Panel45 itself is not listed, so only its picture box and link change the color.
    ''' </summary>
    Private Sub Panel45_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox45.MouseEnter, LinkLabel45.MouseEnter
        LinkLabel45.LinkColor = Color.Blue
    End Sub

    Private Sub Panel45_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox45.MouseLeave, LinkLabel45.MouseLeave
        LinkLabel45.LinkColor = Color.Black
    End Sub
    ''' <summary>
    ''' Here the panel and the link are listed but PictureBox21 is not, so hovering the icon leaves
    ''' the link black even though clicking it opens FRMzh.
    ''' </summary>
    Private Sub Panel18_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel18.MouseEnter, LinkLabel14.MouseEnter
        LinkLabel14.LinkColor = Color.Blue
    End Sub

    Private Sub Panel18_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel18.MouseLeave, LinkLabel14.MouseLeave
        LinkLabel14.LinkColor = Color.Black
    End Sub

    Private Sub Panel19_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel19.Click, PictureBox22.Click, LinkLabel15.Click
        Dim ffrm As New FRmjsfs
        ffrm.ShowDialog()
    End Sub

    Private Sub Panel19_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel15.MouseEnter, PictureBox22.MouseEnter
        LinkLabel15.LinkColor = Color.Blue
    End Sub

    Private Sub Panel19_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel15.MouseLeave, PictureBox22.MouseLeave
        LinkLabel15.LinkColor = Color.Black
    End Sub

    Private Sub Panel20_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel20.Click, PictureBox23.Click, LinkLabel16.Click
        Dim ffrm As New frmztgl
        ffrm.ShowDialog()
    End Sub

    Private Sub Panel20_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel16.MouseEnter, PictureBox23.MouseEnter
        LinkLabel16.LinkColor = Color.Blue
    End Sub

    Private Sub Panel20_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel16.MouseLeave, PictureBox23.MouseLeave
        LinkLabel16.LinkColor = Color.Black
    End Sub

    Private Sub Panel21_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel21.Click, PictureBox24.Click, LinkLabel17.Click
        Dim ffrm As New Frmuser
        ffrm.ShowDialog()

    End Sub

    Private Sub Panel21_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel17.MouseEnter, PictureBox24.MouseEnter
        LinkLabel17.LinkColor = Color.Blue
    End Sub

    Private Sub Panel21_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel17.MouseLeave, PictureBox24.MouseLeave
        LinkLabel17.LinkColor = Color.Black

    End Sub

    Private Sub Panel22_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel22.Click, PictureBox25.Click, LinkLabel18.Click
        Dim ffrm As New FRMMP
        ffrm.ShowDialog()
    End Sub

    Private Sub Panel22_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel18.MouseEnter, PictureBox25.MouseEnter
        LinkLabel18.LinkColor = Color.Blue
    End Sub

    Private Sub Panel22_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel18.MouseLeave, PictureBox25.MouseLeave
        LinkLabel18.LinkColor = Color.Black
    End Sub
    ''' <summary>
    ''' Tile 42 pairs PictureBox38 with LinkLabel42; picture box numbers do not always match link
    ''' numbers, so match controls by these Handles lists rather than by name.
    ''' </summary>
    Private Sub Panel42_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox38.MouseEnter, LinkLabel42.MouseEnter
        LinkLabel42.LinkColor = Color.Blue
    End Sub
    Private Sub Panel42_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox38.MouseLeave, LinkLabel42.MouseLeave
        LinkLabel42.LinkColor = Color.Black
    End Sub
    Private Sub Panel43_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox43.MouseEnter, LinkLabel43.MouseEnter
        LinkLabel43.LinkColor = Color.Blue
    End Sub
    Private Sub Panel43_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox43.MouseLeave, LinkLabel43.MouseLeave
        LinkLabel43.LinkColor = Color.Black
    End Sub
    Private Sub Panel44_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox44.MouseEnter, LinkLabel44.MouseEnter
        LinkLabel44.LinkColor = Color.Blue
    End Sub
    Private Sub Panel44_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox44.MouseLeave, LinkLabel44.MouseLeave
        LinkLabel44.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Restores a backup by copying the chosen .AYBACK file over the path held in strsyszddir,
    ''' which replaces the current data file in place. Cancelling the dialog, or an empty file name,
    ''' leaves everything untouched. Any exception is caught and shown with its message, and in that
    ''' case no success message appears.
    ''' </summary>
    Private Sub Panel23_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel23.Click, PictureBox26.Click, LinkLabel19.Click

        Try

            Dim strbackupfilepath As String = ""
            Dim fdialog As New OpenFileDialog
            fdialog.Title = "恢复帐套"
            ' CheckFileExists makes the dialog refuse a name that does not exist; the File.Exists
            ' check below also covers a file removed after the dialog closed.
            fdialog.CheckFileExists = True
            fdialog.Filter = ("帐套备份格式(*.AYBACK)|*.AYBACK")
            If fdialog.ShowDialog = Windows.Forms.DialogResult.OK AndAlso fdialog.FileName <> "" Then
                strbackupfilepath = fdialog.FileName
                If Not System.IO.File.Exists(strbackupfilepath) Then
                    MsgBox("没有找到备份文件。", MsgBoxStyle.Information, "帐套管理")
                    Exit Sub
                End If
                ' Overwrite is True because the target normally exists. strsyszddir is used as a
                ' full file path here, not a folder; if it named a directory or the target were in
                ' use, the copy would throw and the catch below would report it.
                System.IO.File.Copy(strbackupfilepath, strsyszddir, True)
                MsgBox("已经成功恢复帐套。", MsgBoxStyle.Information, "帐套管理")
            End If

        Catch ex As Exception
            MsgBox("恢复帐套过程中出现错误。" & ex.Message, MsgBoxStyle.Information, "帐套管理")
        End Try

    End Sub

    Private Sub Panel23_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel19.MouseEnter, PictureBox26.MouseEnter
        LinkLabel19.LinkColor = Color.Blue
    End Sub

    Private Sub Panel23_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel19.MouseLeave, PictureBox26.MouseLeave
        LinkLabel19.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Writes a copy of the file at strsyszddir to a path chosen in a save dialog. The whole
    ''' routine is inside Try, so failures such as an unwritable target or a source in use are shown
    ''' to the user instead of ending the program.
    ''' </summary>
    Private Sub Panel24_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel24.Click, PictureBox27.Click, LinkLabel20.Click
        Try


            Dim strfilepath As String = ""
            Dim msavedia As New SaveFileDialog
            msavedia.Title = "备份帐套"
            ' Lets the user type a new file name; the save dialog's default overwrite prompt
            ' already asks before an existing file is chosen.
            msavedia.CheckFileExists = False
            msavedia.Filter = "帐套备份格式(*.AYBACK)|*.AYBACK"
            If msavedia.ShowDialog = Windows.Forms.DialogResult.OK AndAlso msavedia.FileName <> "" Then
                strfilepath = msavedia.FileName
                ' File.Copy without an overwrite flag throws if the destination exists, so a file
                ' the user agreed to replace is deleted first. If the copy then fails, that old
                ' backup is already gone.
                If System.IO.File.Exists(strfilepath) Then
                    System.IO.File.Delete(strfilepath)
                End If
                System.IO.File.Copy(strsyszddir, strfilepath)
                MsgBox("已经成功备份帐套。", MsgBoxStyle.Information, "帐套管理")
            End If
        Catch ex As Exception
            MsgBox("备份帐套过程中出现错误。" & ex.Message, MsgBoxStyle.Information, "帐套管理")
        End Try
    End Sub

    Private Sub Panel24_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel20.MouseEnter, PictureBox27.MouseEnter
        LinkLabel20.LinkColor = Color.Blue
    End Sub

    Private Sub Panel24_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel20.MouseLeave, PictureBox27.MouseLeave
        LinkLabel20.LinkColor = Color.Black
    End Sub

    Private Sub Panel25_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel25.Click, PictureBox28.Click, LinkLabel25.Click
        Dim ffrm As New FRMGJCSSZ
        ffrm.ShowDialog()
    End Sub

    Private Sub Panel25_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel25.MouseEnter, PictureBox28.MouseEnter
        LinkLabel25.LinkColor = Color.Blue
    End Sub

    Private Sub Panel25_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel25.MouseLeave, PictureBox28.MouseLeave
        LinkLabel25.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Each single click opens a new modeless frmyhdzd; the handler below does the same for double
    ''' clicks on the same three controls.
    ''' </summary>
    Private Sub Panel26_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel26.Click, PictureBox29.Click, LinkLabel26.Click
        Dim ffrm As New frmyhdzd
        ffrm.Show()

    End Sub
    Private Sub Panel26_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel26.DoubleClick, PictureBox29.DoubleClick, LinkLabel26.DoubleClick
        Dim ffrm As New frmyhdzd
        ffrm.Show()

    End Sub
    Private Sub Panel26_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel26.MouseEnter, PictureBox29.MouseEnter
        LinkLabel26.LinkColor = Color.Blue
    End Sub

    Private Sub Panel26_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel26.MouseLeave, PictureBox29.MouseLeave
        LinkLabel26.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired only to the double-click events of tile 27; single
    ''' clicks go to LinkLabel27_click.
    ''' </summary>
    Private Sub Panel27_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox30.DoubleClick, LinkLabel27.DoubleClick, Panel27.DoubleClick
        Dim ffrm As New frmxjz
        ffrm.Show()
    End Sub
    ''' <summary>
    ''' Panel27 is left out of this list, although it appears in both click lists.
    ''' </summary>
    Private Sub Panel27_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel27.MouseEnter, PictureBox30.MouseEnter
        LinkLabel27.LinkColor = Color.Blue
    End Sub

    Private Sub Panel27_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel27.MouseLeave, PictureBox30.MouseLeave
        LinkLabel27.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Same selector-then-report flow, with Frmzysel choosing what FRMZYDZ shows.
    ''' </summary>
    Private Sub Panel28_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel28.Click, PictureBox31.Click, LinkLabel21.Click
        Dim ffrm As New Frmzysel("")
        If ffrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dtsel As New FRMZYDZ(ffrm.strreturn)
            dtsel.ShowDialog()
        End If
    End Sub

    Private Sub Panel28_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel21.MouseEnter, PictureBox31.MouseEnter
        LinkLabel21.LinkColor = Color.Blue
    End Sub

    Private Sub Panel28_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel21.MouseLeave, PictureBox31.MouseLeave
        LinkLabel21.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Same selector-then-report flow, with Frmxjsel supplying the string for FRMxjpddz.
    ''' </summary>
    Private Sub Panel29_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel29.Click, PictureBox32.Click, LinkLabel22.Click

        Dim ffrm As New Frmxjsel("")
        If ffrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dtsel As New FRMxjpddz(ffrm.strreturn)
            dtsel.ShowDialog()
        End If

    End Sub

    Private Sub Panel29_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel22.MouseEnter, PictureBox32.MouseEnter
        LinkLabel22.LinkColor = Color.Blue
    End Sub

    Private Sub Panel29_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel22.MouseLeave, PictureBox32.MouseLeave
        LinkLabel22.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' FRMzply is built with an empty string and shown directly, with no selector step;
    ''' Panel31_click does the same with FRMzphx.
    ''' </summary>
    Private Sub Panel30_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel30.Click, PictureBox34.Click, LinkLabel28.Click
        Dim ffrm As New FRMzply("")
        ffrm.ShowDialog()
    End Sub

    Private Sub Panel30_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel28.MouseEnter, PictureBox34.MouseEnter
        LinkLabel28.LinkColor = Color.Blue
    End Sub

    Private Sub Panel30_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel28.MouseLeave, PictureBox34.MouseLeave
        LinkLabel28.LinkColor = Color.Black
    End Sub

    Private Sub Panel31_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel31.Click, PictureBox35.Click, LinkLabel29.Click
        Dim ffrm As New FRMzphx("")
        ffrm.ShowDialog()
    End Sub

    Private Sub Panel31_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel29.MouseEnter, PictureBox35.MouseEnter
        LinkLabel29.LinkColor = Color.Blue
    End Sub

    Private Sub Panel31_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel29.MouseLeave, PictureBox35.MouseLeave
        LinkLabel29.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Tile 32 uses PictureBox15 and LinkLabel23. FRMyhrjzsel chooses, and Frmyhrjz shows the
    ''' result only after an OK.
    ''' </summary>
    Private Sub Panel32_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel32.Click, PictureBox15.Click, LinkLabel23.Click

        Dim ffrm As New FRMyhrjzsel("")
        If ffrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dtsel As New Frmyhrjz(ffrm.strreturn)
            dtsel.ShowDialog()
        End If

    End Sub

    Private Sub Panel32_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel23.MouseEnter, PictureBox15.MouseEnter
        LinkLabel23.LinkColor = Color.Blue
    End Sub

    Private Sub Panel32_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel23.MouseLeave, PictureBox15.MouseLeave
        LinkLabel23.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Frmzpgl2 opens modelessly with Show, so each click adds another window that does not block
    ''' the dashboard.
    ''' </summary>
    Private Sub Panel33_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel33.Click, PictureBox36.Click, LinkLabel24.Click
        Dim ffrm As New Frmzpgl2
        ffrm.Show()
    End Sub

    Private Sub Panel33_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel24.MouseEnter, PictureBox36.MouseEnter
        LinkLabel24.LinkColor = Color.Blue
    End Sub

    Private Sub Panel33_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel24.MouseLeave, PictureBox36.MouseLeave
        LinkLabel24.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Opens FRMcnhsxm modally. As with most tiles, the hover handlers below leave out the panel
    ''' itself.
    ''' </summary>
    Private Sub Panel36_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel36.Click, PictureBox39.Click, LinkLabel32.Click
        Dim ffrm As New FRMcnhsxm
        ffrm.ShowDialog()
    End Sub

    Private Sub Panel36_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel32.MouseEnter, PictureBox39.MouseEnter
        LinkLabel32.LinkColor = Color.Blue
    End Sub

    Private Sub Panel36_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel32.MouseLeave, PictureBox39.MouseLeave
        LinkLabel32.LinkColor = Color.Black
    End Sub

End Class
