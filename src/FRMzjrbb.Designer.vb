<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMzjrbb
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMzjrbb))
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.toolbarnew = New System.Windows.Forms.ToolBarButton()
        Me.toolbarmod = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton16 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.toolsave = New System.Windows.Forms.ToolBarButton()
        Me.btnzddz = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton17 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.c1fgysk = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.c1fgysk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BackColor = System.Drawing.Color.White
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.toolbarnew, Me.toolbarmod, Me.ToolBarButton16, Me.ToolBarButton2, Me.toolsave, Me.btnzddz, Me.ToolBarButton1, Me.ToolBarButton17})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList2
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(605, 41)
        Me.ToolBar1.TabIndex = 22
        '
        'toolbarnew
        '
        Me.toolbarnew.ImageIndex = 12
        Me.toolbarnew.Name = "toolbarnew"
        Me.toolbarnew.Tag = "选择"
        Me.toolbarnew.Text = "选择"
        Me.toolbarnew.ToolTipText = "选择"
        '
        'toolbarmod
        '
        Me.toolbarmod.ImageIndex = 17
        Me.toolbarmod.Name = "toolbarmod"
        Me.toolbarmod.Tag = "刷新"
        Me.toolbarmod.Text = "刷新"
        Me.toolbarmod.ToolTipText = "刷新"
        '
        'ToolBarButton16
        '
        Me.ToolBarButton16.Name = "ToolBarButton16"
        Me.ToolBarButton16.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Tag = "引出"
        Me.ToolBarButton2.Text = "引出"
        Me.ToolBarButton2.ToolTipText = "引出"
        '
        'toolsave
        '
        Me.toolsave.ImageIndex = 13
        Me.toolsave.Name = "toolsave"
        Me.toolsave.Tag = "打印"
        Me.toolsave.Text = "打印"
        Me.toolsave.ToolTipText = "打印"
        '
        'btnzddz
        '
        Me.btnzddz.ImageIndex = 25
        Me.btnzddz.Name = "btnzddz"
        Me.btnzddz.Tag = "预览"
        Me.btnzddz.Text = "预览"
        Me.btnzddz.ToolTipText = "预览"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton17
        '
        Me.ToolBarButton17.ImageIndex = 18
        Me.ToolBarButton17.Name = "ToolBarButton17"
        Me.ToolBarButton17.Tag = "关闭"
        Me.ToolBarButton17.Text = "关闭"
        Me.ToolBarButton17.ToolTipText = "关闭"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "CALC1.ICO")
        Me.ImageList2.Images.SetKeyName(1, "connection.ico")
        Me.ImageList2.Images.SetKeyName(2, "controls.ico")
        Me.ImageList2.Images.SetKeyName(3, "cross.ico")
        Me.ImageList2.Images.SetKeyName(4, "Delete1.ico")
        Me.ImageList2.Images.SetKeyName(5, "Delete2.ico")
        Me.ImageList2.Images.SetKeyName(6, "folder open.ico")
        Me.ImageList2.Images.SetKeyName(7, "folder.ico")
        Me.ImageList2.Images.SetKeyName(8, "FONTS.ICO")
        Me.ImageList2.Images.SetKeyName(9, "FORMATDO.ICO")
        Me.ImageList2.Images.SetKeyName(10, "FORMATED.ICO")
        Me.ImageList2.Images.SetKeyName(11, "mag glass2.ico")
        Me.ImageList2.Images.SetKeyName(12, "MYBOOK.ICO")
        Me.ImageList2.Images.SetKeyName(13, "printer.ico")
        Me.ImageList2.Images.SetKeyName(14, "Printers2.ico")
        Me.ImageList2.Images.SetKeyName(15, "Printers.ico")
        Me.ImageList2.Images.SetKeyName(16, "REDTICK.ICO")
        Me.ImageList2.Images.SetKeyName(17, "refresh.ico")
        Me.ImageList2.Images.SetKeyName(18, "SAFEEM~1.ICO")
        Me.ImageList2.Images.SetKeyName(19, "tick.ico")
        Me.ImageList2.Images.SetKeyName(20, "TIME1.ICO")
        Me.ImageList2.Images.SetKeyName(21, "保存.ico")
        Me.ImageList2.Images.SetKeyName(22, "撤销.ico")
        Me.ImageList2.Images.SetKeyName(23, "打印.ico")
        Me.ImageList2.Images.SetKeyName(24, "新建.ico")
        Me.ImageList2.Images.SetKeyName(25, "预览.ico")
        Me.ImageList2.Images.SetKeyName(26, "粘贴.ico")
        '
        'c1fgysk
        '
        Me.c1fgysk.AllowEditing = False
        Me.c1fgysk.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
        Me.c1fgysk.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.c1fgysk.BackColor = System.Drawing.SystemColors.Info
        Me.c1fgysk.ColumnInfo = resources.GetString("c1fgysk.ColumnInfo")
        Me.c1fgysk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1fgysk.Location = New System.Drawing.Point(0, 41)
        Me.c1fgysk.Name = "c1fgysk"
        Me.c1fgysk.Rows.Count = 6
        Me.c1fgysk.Rows.DefaultSize = 20
        Me.c1fgysk.Rows.MinSize = 25
        Me.c1fgysk.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.c1fgysk.Size = New System.Drawing.Size(605, 308)
        Me.c1fgysk.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("c1fgysk.Styles"))
        Me.c1fgysk.TabIndex = 23
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'FRMzjrbb
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(605, 349)
        Me.Controls.Add(Me.c1fgysk)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MinimizeBox = False
        Me.Name = "FRMzjrbb"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "资金日报表"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.c1fgysk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnclose As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnzd As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnzddz As System.Windows.Forms.ToolBarButton
    Private WithEvents c1fgysk As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton16 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton17 As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolbarmod As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolbarnew As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolsave As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
End Class
