<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMZYDZ
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMZYDZ))
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.toolbarnew = New System.Windows.Forms.ToolBarButton
        Me.toolbarmod = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton16 = New System.Windows.Forms.ToolBarButton
        Me.toolsave = New System.Windows.Forms.ToolBarButton
        Me.btnzddz = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnqx = New System.Windows.Forms.ToolBarButton
        Me.btnqxall = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton17 = New System.Windows.Forms.ToolBarButton
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.groupBox4 = New System.Windows.Forms.GroupBox
        Me.c1fgysk = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.label4 = New System.Windows.Forms.Label
        Me.groupBox3 = New System.Windows.Forms.GroupBox
        Me.c1fg2 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.label5 = New System.Windows.Forms.Label
        Me.StatusStrip1.SuspendLayout()
        Me.groupBox4.SuspendLayout()
        CType(Me.c1fgysk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox3.SuspendLayout()
        CType(Me.c1fg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BackColor = System.Drawing.Color.White
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.toolbarnew, Me.toolbarmod, Me.ToolBarButton16, Me.toolsave, Me.btnzddz, Me.ToolBarButton1, Me.btnqx, Me.btnqxall, Me.ToolBarButton3, Me.ToolBarButton17})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList2
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(1028, 51)
        Me.ToolBar1.TabIndex = 22
        '
        'toolbarnew
        '
        Me.toolbarnew.ImageIndex = 11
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
        'toolsave
        '
        Me.toolsave.ImageIndex = 19
        Me.toolsave.Name = "toolsave"
        Me.toolsave.Tag = "手工对账"
        Me.toolsave.Text = "手工对账"
        Me.toolsave.ToolTipText = "手工对账"
        '
        'btnzddz
        '
        Me.btnzddz.ImageIndex = 1
        Me.btnzddz.Name = "btnzddz"
        Me.btnzddz.Tag = "自动对账"
        Me.btnzddz.Text = "自动对账"
        Me.btnzddz.ToolTipText = "自动对账"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnqx
        '
        Me.btnqx.ImageIndex = 22
        Me.btnqx.Name = "btnqx"
        Me.btnqx.Tag = "取消对账"
        Me.btnqx.Text = "取消对账"
        Me.btnqx.ToolTipText = "取消对账"
        '
        'btnqxall
        '
        Me.btnqxall.ImageIndex = 2
        Me.btnqxall.Name = "btnqxall"
        Me.btnqxall.Tag = "取消全部"
        Me.btnqxall.Text = "取消全部"
        Me.btnqxall.ToolTipText = "取消全部"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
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
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 415)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1028, 22)
        Me.StatusStrip1.TabIndex = 25
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(131, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(131, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(131, 17)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'groupBox4
        '
        Me.groupBox4.Controls.Add(Me.c1fgysk)
        Me.groupBox4.Controls.Add(Me.label4)
        Me.groupBox4.Dock = System.Windows.Forms.DockStyle.Left
        Me.groupBox4.Location = New System.Drawing.Point(0, 51)
        Me.groupBox4.Name = "groupBox4"
        Me.groupBox4.Size = New System.Drawing.Size(506, 364)
        Me.groupBox4.TabIndex = 28
        Me.groupBox4.TabStop = False
        Me.groupBox4.Text = "银行日记账"
        '
        'c1fgysk
        '
        Me.c1fgysk.AutoResize = False
        Me.c1fgysk.ColumnInfo = resources.GetString("c1fgysk.ColumnInfo")
        Me.c1fgysk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1fgysk.Location = New System.Drawing.Point(3, 29)
        Me.c1fgysk.Name = "c1fgysk"
        Me.c1fgysk.Rows.DefaultSize = 20
        Me.c1fgysk.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ByRow
        Me.c1fgysk.Size = New System.Drawing.Size(500, 332)
        Me.c1fgysk.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("c1fgysk.Styles"))
        Me.c1fgysk.TabIndex = 1
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.label4.Location = New System.Drawing.Point(3, 17)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(473, 12)
        Me.label4.TabIndex = 0
        Me.label4.Text = "      金额合计：0.00                                            对账合计：0.00"
        Me.label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'groupBox3
        '
        Me.groupBox3.Controls.Add(Me.c1fg2)
        Me.groupBox3.Controls.Add(Me.label5)
        Me.groupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupBox3.Location = New System.Drawing.Point(506, 51)
        Me.groupBox3.Name = "groupBox3"
        Me.groupBox3.Size = New System.Drawing.Size(522, 364)
        Me.groupBox3.TabIndex = 29
        Me.groupBox3.TabStop = False
        Me.groupBox3.Text = "银行对账单"
        '
        'c1fg2
        '
        Me.c1fg2.AutoResize = False
        Me.c1fg2.ColumnInfo = resources.GetString("c1fg2.ColumnInfo")
        Me.c1fg2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1fg2.Location = New System.Drawing.Point(3, 29)
        Me.c1fg2.Name = "c1fg2"
        Me.c1fg2.Rows.DefaultSize = 20
        Me.c1fg2.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ByRow
        Me.c1fg2.Size = New System.Drawing.Size(516, 332)
        Me.c1fg2.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("c1fg2.Styles"))
        Me.c1fg2.TabIndex = 4
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.label5.Location = New System.Drawing.Point(3, 17)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(437, 12)
        Me.label5.TabIndex = 2
        Me.label5.Text = "金额合计：0.00                                            对账合计：0.00"
        '
        'FRMZYDZ
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1028, 437)
        Me.Controls.Add(Me.groupBox3)
        Me.Controls.Add(Me.groupBox4)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolBar1)
        Me.MinimizeBox = False
        Me.Name = "FRMZYDZ"
        Me.ShowInTaskbar = False
        Me.Text = strsyssoftname & "出纳通-[账银对账]"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.groupBox4.ResumeLayout(False)
        Me.groupBox4.PerformLayout()
        CType(Me.c1fgysk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox3.ResumeLayout(False)
        Me.groupBox3.PerformLayout()
        CType(Me.c1fg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnclose As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnqx As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnqxall As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnzd As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnzddz As System.Windows.Forms.ToolBarButton
    Private WithEvents c1fg2 As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents c1fgysk As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents groupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents groupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton16 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton17 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolbarmod As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolbarnew As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolsave As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
End Class
