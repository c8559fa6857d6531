' Runs the main window of the cashier program: clicking one of five group boxes switches the tab
' page and highlights that box's label, and the status bar is re-laid out and refilled from the
' shared `main` fields on every resize. Two routines move the account-set file at
' `main.strsyszddir`. Restore copies a chosen `.AYBACK` file over it, and backup copies it out to
' a chosen name. A timer routine reads link settings from the `sysparam` table through the OLE DB
' connection string in `main.strsysdata`. It assembles a SQL Server connection string from them,
' test-opens it, and records the outcome in `main.flaglinksuccess` and `main.strsysserver`.
' Closing the form goes through a confirmation box that either cancels the close or ends the whole
' application.
Imports System.ComponentModel  '在关闭窗体时需要使用
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the designer-declared controls before anything else runs, so every handler below that
    ''' touches a label, panel, tab or status bar item depends on this call coming first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reads the clock once and keeps only the date part, so a load in the afternoon stores
        ' midnight of the same day in `main.nowdate` for other code to use as the working date.
        Dim dtnow As DateTime = Now()
        main.nowdate = dtnow.Date
    End Sub


    ''' <summary>
    ''' Fires on every size change, including minimise and restore, so the status bar widths and
    ''' texts are recomputed each time rather than once at start-up.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        initstatusbar()
    End Sub

    Private Sub frmmain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The two flags are added together to get a dialog with OK and Cancel buttons and a
        ' question icon; any answer other than OK, including closing the box itself, is treated as
        ' "stay open".
        If MsgBox("确认要退出安易出纳通吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "安易资金出纳通") <> MsgBoxResult.Ok Then
            ' Setting Cancel stops the close, so the form and the application keep running
            ' unchanged.
            e.Cancel = True
        Else
            ' Exit ends the message loop for every open form, not just this one, so confirming
            ' here quits the whole program; the menu item that calls `Me.Close` also reaches this
            ' prompt.
            Application.Exit()
        End If
    End Sub

    Private Sub GroupBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Click
        ' Each group box click follows the same order: pick the tab by zero-based index, reset all
        ' five labels to white through `inint`, then paint this box's own label blue. Reversing
        ' the last two steps would wipe out the highlight straight away.
        TabControl1.SelectedIndex = 0
        Call inint()
        Label11.ForeColor = Color.Blue
    End Sub

    Private Sub GroupBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Click
        ' Group box 2 maps to tab index 1 and Label10. The labels run downward while the boxes run
        ' upward, so GroupBox1 goes with Label11 and GroupBox5 with Label7.
        TabControl1.SelectedIndex = 1
        Call inint()
        Label10.ForeColor = Color.Blue
    End Sub

    Private Sub GroupBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Click
        TabControl1.SelectedIndex = 2
        Call inint()
        Label9.ForeColor = Color.Blue
    End Sub

    Private Sub GroupBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Click
        TabControl1.SelectedIndex = 3
        Call inint()
        Label8.ForeColor = Color.Blue
    End Sub

    Private Sub GroupBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox5.Click
        ' The last tab index is 4. If a tab page is removed, this index would fall outside the tab
        ' collection when the box is clicked.
        TabControl1.SelectedIndex = 4
        Call inint()
        Label7.ForeColor = Color.Blue
    End Sub


    ''' <summary>
    ''' Clears the highlight from all five navigation labels so that only the one coloured
    ''' afterwards by the calling click handler shows as selected. Any new navigation label must be
    ''' added here too, or it would stay blue after another box is picked.
    ''' </summary>
    Private Sub inint()
        Label11.ForeColor = Color.White
        Label10.ForeColor = Color.White
        Label9.ForeColor = Color.White
        Label8.ForeColor = Color.White
        Label7.ForeColor = Color.White
    End Sub

    Private Sub initstatusbar()
        ' The bar is stretched to the form's full width first, because the three label widths
        ' below are computed as fractions of the bar, not of the form.
        sbar1.Width = Me.Width
        ' Widths are 20%, 40% and 30% of the bar, leaving about a tenth unassigned. For a bar 1000
        ' pixels wide the labels get 200, 400 and 300. Math.Round uses round-half-to-even and its
        ' Double result is narrowed to an integer width, so a width of 1002 gives 200, 401 and
        ' 301.
        ToolStripStatusLabel1.Width = Math.Round(sbar1.Width * 0.2)
        ToolStripStatusLabel2.Width = Math.Round(sbar1.Width * 0.4)
        ToolStripStatusLabel3.Width = Math.Round(sbar1.Width * 0.3)
        ' The account-set name and operator name are read from `main` on every resize. A change to
        ' those fields shows up only after the next resize.
        ToolStripStatusLabel2.Text = "当前帐套：" & main.strsyszdname & "          当前操作员：" & main.curusername
        ' The date is taken from the clock each time rather than from `main.nowdate`, so after
        ' midnight the bar shows the new day on the next resize while `main.nowdate` keeps the
        ' load-time date.
        ToolStripStatusLabel1.Text = "当前日期：" & Now.Date.ToShortDateString
        ToolStripStatusLabel3.Text = "注册单位：" & main.strsysreguser

    End Sub

    Private Sub LinkLabel1__MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel1.MouseEnter
        ' Casting `sender` lets the same hover logic serve any LinkLabel wired to it. A sender of
        ' another type would raise an invalid cast error here.
        CType(sender, LinkLabel).LinkColor = Color.Blue
    End Sub
    Private Sub LinkLabel1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel1.MouseLeave
        ' Black is the resting colour that every MouseLeave handler in this form restores,
        ' matching the blue set on MouseEnter.
        CType(sender, LinkLabel).LinkColor = Color.Black
    End Sub

    Private Sub LinkLabel11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel11.DoubleClick
    End Sub


    Private Sub LinkLabel15_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel15.DoubleClick
    End Sub
   
    Private Sub LinkLabel17_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel17.DoubleClick

    End Sub
    Private Sub LinkLabel18_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel18.DoubleClick

    End Sub
    Private Sub LinkLabel19_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel19.DoubleClick
        ' Reuses the restore routine by calling the panel's click handler directly. Passing
        ' Nothing for both arguments works because that routine never reads `sender` or `e`.
        Call Panel23_click(Nothing, Nothing)

    End Sub

    Private Sub LinkLabel2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel2.MouseEnter
        CType(sender, LinkLabel).LinkColor = Color.Blue
    End Sub
    Private Sub LinkLabel2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel2.MouseLeave
        CType(sender, LinkLabel).LinkColor = Color.Black
    End Sub

    Private Sub LinkLabel20_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel20.DoubleClick
        ' Double-clicking this link runs the same backup routine as clicking its panel, again with
        ' Nothing arguments that the routine ignores.
        Call Panel24_click(Nothing, Nothing)
    End Sub

    Private Sub LinkLabel21_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel21.DoubleClick
    End Sub

    Private Sub LinkLabel21_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel21.LinkClicked

    End Sub
    Private Sub LinkLabel22_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel22.DoubleClick

    End Sub
  
    Private Sub LinkLabel22_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel23_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel23_LinkClicked_1(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel24_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel24_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel24_LinkClicked_1(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub
    Private Sub LinkLabel26_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LinkLabel27_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

   
    Private Sub LinkLabel32_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LinkLabel33_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LinkLabel34_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub LinkLabel35_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub LinkLabel4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LinkLabel4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel10_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel10_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel10_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel11_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Each panel's MouseEnter/MouseLeave pair recolours one link label so the panel and its label
    ''' light up together. The pairing is fixed per handler, so moving a label to another panel
    ''' means editing both handlers.
    ''' </summary>
    Private Sub Panel11_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel7.LinkColor = Color.Blue
    End Sub

    Private Sub Panel11_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel7.LinkColor = Color.Black
    End Sub

    Private Sub Panel12_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel12_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel8.LinkColor = Color.Blue
    End Sub

    Private Sub Panel12_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel8.LinkColor = Color.Black
    End Sub

    Private Sub Panel13_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel13_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel13_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel9.LinkColor = Color.Blue
    End Sub

    Private Sub Panel13_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel9.LinkColor = Color.Black
    End Sub

    Private Sub Panel14_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel14_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel15_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel15_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel11.LinkColor = Color.Blue
    End Sub

    Private Sub Panel15_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel11.LinkColor = Color.Black
    End Sub

    Private Sub Panel16_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel16_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel16_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel12.LinkColor = Color.Blue
    End Sub

    Private Sub Panel16_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel12.LinkColor = Color.Black
    End Sub

    Private Sub Panel17_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel17_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel17_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel13.LinkColor = Color.Blue
    End Sub

    Private Sub Panel17_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel13.LinkColor = Color.Black
    End Sub

    Private Sub Panel18_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel18_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel18_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel14.LinkColor = Color.Blue
    End Sub

    Private Sub Panel18_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel14.LinkColor = Color.Black
    End Sub

    Private Sub Panel19_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel19_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel15.LinkColor = Color.Blue
    End Sub

    Private Sub Panel19_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel15.LinkColor = Color.Black
    End Sub

    Private Sub Panel20_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel20_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel20_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel16.LinkColor = Color.Blue
    End Sub

    Private Sub Panel20_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel16.LinkColor = Color.Black
    End Sub

    Private Sub Panel21_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel21_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel17.LinkColor = Color.Blue
    End Sub

    Private Sub Panel21_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel17.LinkColor = Color.Black
    End Sub

    Private Sub Panel22_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel22_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel18.LinkColor = Color.Blue
    End Sub

    Private Sub Panel22_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel18.LinkColor = Color.Black
    End Sub
    Private Sub Panel23_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Restores the account set by overwriting the live file at `main.strsyszddir` with a
        ' user-picked backup. Choosing Cancel or an empty name does nothing, and any I/O error is
        ' caught and shown with its message instead of escaping the handler.
        Try
            Dim acctFileName As String = ""
            Dim dfile As New OpenFileDialog
            dfile.Title = "恢复帐套"
            ' With CheckFileExists on, the dialog itself refuses names that do not exist. The
            ' File.Exists test further down repeats the check just before the copy, in case the
            ' file vanished after it was chosen.
            dfile.CheckFileExists = True
            ' The filter limits the dialog's list to files ending in `.AYBACK`, the same extension
            ' the backup routine offers when saving.
            dfile.Filter = "帐套备份格式(*.AYBACK)|*.AYBACK"

            If (dfile.ShowDialog = DialogResult.OK) Then
                If dfile.FileName <> "" Then
                    acctFileName = dfile.FileName
                    If Not System.IO.File.Exists(acctFileName) Then
                        MsgBox("没有找到备份文件。", MsgBoxStyle.Information, "帐套管理")
                        Exit Sub
                    End If
                    ' File.Copy treats `main.strsyszddir` as the full destination file name and
                    ' replaces it because overwrite is True. A missing folder, a locked file or a
                    ' directory path raises an exception that the Catch below reports.
                    System.IO.File.Copy(acctFileName, main.strsyszddir, True)
                    MsgBox("已经成功恢复帐套。", MsgBoxStyle.Information, "帐套管理")
                End If
            End If
        Catch ex As Exception
            ' The error box shows the fixed prefix plus the exception text, and the method then
            ' returns normally, so the caller cannot tell whether the restore succeeded.
            MsgBox("恢复帐套过程中出现错误。" + ex.Message, MsgBoxStyle.Information, "帐套管理")
        End Try

    End Sub

    ''' <summary>
    ''' Same body as `Panel23_click` line for line; a change to the restore steps has to be made in
    ''' both places to keep click and double-click in step.
    ''' </summary>
    Private Sub Panel23_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim acctFileName As String = ""
            Dim dfile As New OpenFileDialog
            dfile.Title = "恢复帐套"
            dfile.CheckFileExists = True
            dfile.Filter = "帐套备份格式(*.AYBACK)|*.AYBACK"

            If (dfile.ShowDialog = DialogResult.OK) Then
                If dfile.FileName <> "" Then
                    acctFileName = dfile.FileName
                    If Not System.IO.File.Exists(acctFileName) Then
                        MsgBox("没有找到备份文件。", MsgBoxStyle.Information, "帐套管理")
                        Exit Sub
                    End If
                    System.IO.File.Copy(acctFileName, main.strsyszddir, True)
                    MsgBox("已经成功恢复帐套。", MsgBoxStyle.Information, "帐套管理")
                End If
            End If
        Catch ex As Exception
            MsgBox("恢复帐套过程中出现错误。" + ex.Message, MsgBoxStyle.Information, "帐套管理")
        End Try

    End Sub
    Private Sub Panel23_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Hovering over the restore panel highlights LinkLabel19, the link whose double-click also
        ' runs the restore.
        LinkLabel19.LinkColor = Color.Blue
    End Sub

    Private Sub Panel23_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel19.LinkColor = Color.Black
    End Sub

    Private Sub Panel24_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Backs up the account set by copying the file at `main.strsyszddir` to a user-chosen
        ' `.AYBACK` path. Cancel or an empty name does nothing, and errors are caught and shown.
        Try
            Dim acctFileName As String = ""
            Dim dfile As New SaveFileDialog

            dfile.Title = "备份帐套"
            ' CheckFileExists is off so that a new, not yet existing file name can be typed as the
            ' backup target.
            dfile.CheckFileExists = False
            dfile.Filter = "帐套备份格式(*.AYBACK)|*.AYBACK"
            If (dfile.ShowDialog = DialogResult.OK) Then
                If dfile.FileName <> "" Then
                    acctFileName = dfile.FileName
                    ' An existing file at the target is deleted first because the copy below is
                    ' called without the overwrite flag. Without the delete, picking an existing
                    ' name would make the copy throw.
                    If System.IO.File.Exists(acctFileName) Then
                        System.IO.File.Delete(acctFileName)
                    End If
                    ' The copy goes from the live account-set file to the chosen path. If the
                    ' source is missing or in use, the exception lands in the Catch and the user
                    ' sees the error text.
                    System.IO.File.Copy(main.strsyszddir, acctFileName)
                    MsgBox("已经成功备份帐套。", MsgBoxStyle.Information, "帐套管理")
                End If
            End If
        Catch ex As Exception
            MsgBox("备份帐套过程中出现错误。" + ex.Message, MsgBoxStyle.Information, "帐套管理")
        End Try
    End Sub

    ''' <summary>
    ''' Duplicate of `Panel24_click`; both must be edited together when the backup steps change.
    ''' </summary>
    Private Sub Panel24_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim acctFileName As String = ""
            Dim dfile As New SaveFileDialog

            dfile.Title = "备份帐套"
            dfile.CheckFileExists = False
            dfile.Filter = "帐套备份格式(*.AYBACK)|*.AYBACK"
            If (dfile.ShowDialog = DialogResult.OK) Then
                If dfile.FileName <> "" Then
                    acctFileName = dfile.FileName
                    If System.IO.File.Exists(acctFileName) Then
                        System.IO.File.Delete(acctFileName)
                    End If
                    System.IO.File.Copy(main.strsyszddir, acctFileName)
                    MsgBox("已经成功备份帐套。", MsgBoxStyle.Information, "帐套管理")
                End If
            End If
        Catch ex As Exception
            MsgBox("备份帐套过程中出现错误。" + ex.Message, MsgBoxStyle.Information, "帐套管理")
        End Try

    End Sub

    Private Sub Panel24_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Hovering over the backup panel highlights LinkLabel20, whose double-click also runs the
        ' backup.
        LinkLabel20.LinkColor = Color.Blue
    End Sub

    Private Sub Panel24_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel20.LinkColor = Color.Black
    End Sub

    Private Sub Panel25_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel25_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel25_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' From here on the panel numbers and label numbers do not line up one-to-one: Panel25
        ' drives LinkLabel25, but Panel28 drives LinkLabel21 and Panel30 drives LinkLabel28, so
        ' check the handler before assuming a pair.
        LinkLabel25.LinkColor = Color.Blue
    End Sub

    Private Sub Panel25_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel25.LinkColor = Color.Black
    End Sub

    Private Sub Panel26_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel26_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel26.LinkColor = Color.Blue
    End Sub

    Private Sub Panel26_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel26.LinkColor = Color.Black
    End Sub

    Private Sub Panel27_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel27_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel27.LinkColor = Color.Blue
    End Sub

    Private Sub Panel27_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel27.LinkColor = Color.Black
    End Sub

    Private Sub Panel28_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel28_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel21.LinkColor = Color.Blue
    End Sub

    Private Sub Panel28_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel21.LinkColor = Color.Black
    End Sub

    Private Sub Panel29_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel29_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel22.LinkColor = Color.Blue
    End Sub

    Private Sub Panel29_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel22.LinkColor = Color.Black
    End Sub

    Private Sub Panel30_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel30_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel30_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel28.LinkColor = Color.Blue
    End Sub

    Private Sub Panel30_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel28.LinkColor = Color.Black
    End Sub

    Private Sub Panel31_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel31_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel31_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel29.LinkColor = Color.Blue
    End Sub

    Private Sub Panel31_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel29.LinkColor = Color.Black
    End Sub

    Private Sub Panel32_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel32_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel32_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel23.LinkColor = Color.Blue
    End Sub

    Private Sub Panel32_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel23.LinkColor = Color.Black
    End Sub

    Private Sub Panel33_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel33_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel24.LinkColor = Color.Blue
    End Sub

    Private Sub Panel33_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel24.LinkColor = Color.Black
    End Sub

    Private Sub Panel36_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel36_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel32.LinkColor = Color.Blue
    End Sub

    Private Sub Panel36_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel32.LinkColor = Color.Black
    End Sub

    Private Sub Panel37_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel37_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel33.LinkColor = Color.Blue
    End Sub

    Private Sub Panel37_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel33.LinkColor = Color.Black
    End Sub

    Private Sub Panel38_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel38_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel34.LinkColor = Color.Blue
    End Sub

    Private Sub Panel38_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel34.LinkColor = Color.Black
    End Sub

    Private Sub Panel39_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel39_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel35.LinkColor = Color.Blue
    End Sub

    Private Sub Panel39_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel35.LinkColor = Color.Black
    End Sub

    Private Sub Panel5_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Panel5 pairs with LinkLabel1, which also has its own hover handlers using the same blue
        ' and black colours, so the effect is the same whether the pointer is over the panel or
        ' the link.
        LinkLabel1.LinkColor = Color.Blue
    End Sub

    Private Sub Panel5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel1.LinkColor = Color.Black
    End Sub

    Private Sub Panel6_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel2.LinkColor = Color.Blue
    End Sub

    Private Sub Panel6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel2.LinkColor = Color.Black
    End Sub

    Private Sub Panel7_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel7_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel3.LinkColor = Color.Blue
    End Sub

    Private Sub Panel7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel3.LinkColor = Color.Black
    End Sub

    Private Sub Panel8_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

   
    Private Sub Panel8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel4.LinkColor = Color.Blue
    End Sub

    Private Sub Panel8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel4.LinkColor = Color.Black
    End Sub

    Private Sub Panel9_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel9_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel5.LinkColor = Color.Blue
    End Sub

    Private Sub Panel9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel5.LinkColor = Color.Black
    End Sub

    ''' <summary>
    ''' Checks once whether the program should link to a SQL Server database, using settings stored
    ''' in the local `sysparam` table. The timer switches itself off first so the check runs once
    ''' per enable, and a slow database call cannot cause a second tick to start it again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Timer1.Enabled = False
        ' The connection string is passed to the constructor and set again inside the Try. The
        ' second assignment is what the open below actually uses.
        Dim moleConnection As New System.Data.OleDb.OleDbConnection(main.strsysdata)
        Dim moleCmd As New System.Data.OleDb.OleDbCommand
        Dim moleDR As System.Data.OleDb.OleDbDataReader
        Try
            moleConnection.ConnectionString = main.strsysdata
            moleConnection.Open()
            moleCmd.Connection = moleConnection

            moleCmd.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkSys')"
            moleDR = moleCmd.ExecuteReader
            ' With no `UpLinkSys` row, the code falls through and still tries to build the SQL
            ' link from the other parameters.
            If moleDR.Read Then
                ' OrElse matters here: a non-numeric value stops the test before it is compared
                ' with 0, which could otherwise throw. For example, "0" continues to the link
                ' setup, "1" clears the link flag, stores 1 in `main.strsysservertype` and
                ' returns, and "abc" clears the flag and returns without touching the server type.
                If Not IsNumeric(moleDR.Item(0)) OrElse Not moleDR.Item(0) = 0 Then
                    main.flaglinksuccess = False
                    If IsNumeric(moleDR.Item(0)) Then
                        main.strsysservertype = moleDR.Item(0)
                    End If
                    ' The reader and connection are closed by hand before the early exit because
                    ' nothing else on this path closes them.
                    moleDR.Close()
                    moleConnection.Close()
                    Exit Sub
                End If
            End If
            moleDR.Close()


            ' The string is built in steps, and each step appends a parameter value followed by
            ' the next key's prefix. Values srv, cash, u1 and p1 give `Persist Security
            ' Info=False;Server=srv;database =cash;User ID=u1;Password=p1;`. If a row is missing,
            ' its value and the next key name are both left out.
            Dim SqlConnstr As String = "Persist Security Info=False;Server="
            moleCmd.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkDBServer')"
            ' The same command object is reused for each query. Each reader is closed before the
            ' next ExecuteReader because one connection can have only one open reader.
            moleDR = moleCmd.ExecuteReader
            If moleDR.Read Then
                SqlConnstr = SqlConnstr & moleDR.Item(0) & ";database ="
            End If
            moleDR.Close()

            moleCmd.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkDBname')"
            moleDR = moleCmd.ExecuteReader
            If moleDR.Read Then
                SqlConnstr = SqlConnstr & moleDR.Item(0) & ";User ID="
            End If
            moleDR.Close()

            moleCmd.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkDBUser')"
            moleDR = moleCmd.ExecuteReader
            If moleDR.Read Then
                SqlConnstr = SqlConnstr & moleDR.Item(0) & ";Password="
            End If
            moleDR.Close()

            moleCmd.CommandText = "SELECT fvalue FROM sysparam WHERE (fname = 'UpLinkDBPW')"
            moleDR = moleCmd.ExecuteReader
            ' The password value is appended as read, with no quoting. A value that contains a
            ' semicolon would split into extra connection-string parts.
            If moleDR.Read Then
                SqlConnstr = SqlConnstr & moleDR.Item(0) & ";"
            End If
            moleDR.Close()

            ' The local OLE DB connection is closed before the SQL Server test, so the slow
            ' network open does not hold the local database open.
            moleConnection.Close()

            Dim moleSqlConn As New SqlClient.SqlConnection
            Dim moleSqlcmd As New SqlClient.SqlCommand
            Try
                ' A successful open is the only test of the settings. No query is run on the SQL
                ' connection.
                moleSqlConn.ConnectionString = SqlConnstr
                moleSqlConn.Open()
                ' On success the flag goes True and the connection string itself is kept in
                ' `main.strsysserver`. The connection is closed in Finally, so later code has to
                ' open its own connection from this string.
                main.flaglinksuccess = True
                main.strsysserver = SqlConnstr
            Catch ex As Exception
                moleSqlConn.Close()
                MsgBox("挂接参数错误。" + ex.Message, MsgBoxStyle.Information, "提示")
            Finally
                ' Finally runs on both paths, so the connection is closed if the open succeeded
                ' and disposed in every case.
                If moleSqlConn.State = ConnectionState.Open Then
                    moleSqlConn.Close()
                End If
                moleSqlConn.Dispose()
            End Try

        Catch ex As Exception
        End Try
    End Sub

#Region "没有用处的代码"
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Closing through this menu item raises the form's Closing event, so the exit confirmation
        ' above still applies.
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

    End Sub
#End Region

End Class
