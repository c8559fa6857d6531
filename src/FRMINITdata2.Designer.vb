<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMINITdata2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMINITdata2))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.修改EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.toolbarnew = New System.Windows.Forms.ToolBarButton()
        Me.toolbarmod = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton16 = New System.Windows.Forms.ToolBarButton()
        Me.toolsave = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.btnzddz = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton17 = New System.Windows.Forms.ToolBarButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.chkbh = New System.Windows.Forms.CheckBox()
        Me.chkname = New System.Windows.Forms.CheckBox()
        Me.c1fgcust = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.c1fgcust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.修改EToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(113, 26)
        '
        '修改EToolStripMenuItem
        '
        Me.修改EToolStripMenuItem.Name = "修改EToolStripMenuItem"
        Me.修改EToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.修改EToolStripMenuItem.Text = "修改(&E)"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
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
        'ToolBar1
        '
        Me.ToolBar1.BackColor = System.Drawing.Color.White
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.toolbarnew, Me.toolbarmod, Me.ToolBarButton16, Me.toolsave, Me.ToolBarButton2, Me.btnzddz, Me.ToolBarButton1, Me.ToolBarButton17})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList2
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(853, 41)
        Me.ToolBar1.TabIndex = 25
        '
        'toolbarnew
        '
        Me.toolbarnew.ImageIndex = 21
        Me.toolbarnew.Name = "toolbarnew"
        Me.toolbarnew.Tag = "保存"
        Me.toolbarnew.Text = "保存"
        Me.toolbarnew.ToolTipText = "保存"
        '
        'toolbarmod
        '
        Me.toolbarmod.ImageIndex = 17
        Me.toolbarmod.Name = "toolbarmod"
        Me.toolbarmod.Tag = "刷新"
        Me.toolbarmod.Text = "刷新"
        Me.toolbarmod.ToolTipText = "刷新"
        Me.toolbarmod.Visible = False
        '
        'ToolBarButton16
        '
        Me.ToolBarButton16.Name = "ToolBarButton16"
        Me.ToolBarButton16.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'toolsave
        '
        Me.toolsave.ImageIndex = 1
        Me.toolsave.Name = "toolsave"
        Me.toolsave.Tag = "引出"
        Me.toolsave.Text = "引出"
        Me.toolsave.ToolTipText = "引出"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 13
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Tag = "打印"
        Me.ToolBarButton2.Text = "打印"
        Me.ToolBarButton2.ToolTipText = "打印"
        Me.ToolBarButton2.Visible = False
        '
        'btnzddz
        '
        Me.btnzddz.ImageIndex = 25
        Me.btnzddz.Name = "btnzddz"
        Me.btnzddz.Tag = "预览"
        Me.btnzddz.Text = "预览"
        Me.btnzddz.ToolTipText = "预览"
        Me.btnzddz.Visible = False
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtcode)
        Me.GroupBox1.Controls.Add(Me.chkbh)
        Me.GroupBox1.Controls.Add(Me.chkname)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(853, 48)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(658, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "备注：期初数记借方"
        '
        'txtcode
        '
        Me.txtcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.txtcode.Location = New System.Drawing.Point(132, 16)
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(445, 21)
        Me.txtcode.TabIndex = 9
        '
        'chkbh
        '
        Me.chkbh.AutoSize = True
        Me.chkbh.Checked = True
        Me.chkbh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkbh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.chkbh.Location = New System.Drawing.Point(66, 19)
        Me.chkbh.Name = "chkbh"
        Me.chkbh.Size = New System.Drawing.Size(48, 16)
        Me.chkbh.TabIndex = 6
        Me.chkbh.Text = "编号"
        Me.chkbh.UseVisualStyleBackColor = True
        '
        'chkname
        '
        Me.chkname.AutoSize = True
        Me.chkname.Checked = True
        Me.chkname.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkname.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.chkname.Location = New System.Drawing.Point(12, 19)
        Me.chkname.Name = "chkname"
        Me.chkname.Size = New System.Drawing.Size(48, 16)
        Me.chkname.TabIndex = 5
        Me.chkname.Text = "名称"
        Me.chkname.UseVisualStyleBackColor = True
        '
        'c1fgcust
        '
        Me.c1fgcust.ColumnInfo = resources.GetString("c1fgcust.ColumnInfo")
        Me.c1fgcust.ContextMenuStrip = Me.ContextMenuStrip1
        Me.c1fgcust.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1fgcust.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.c1fgcust.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.c1fgcust.Location = New System.Drawing.Point(0, 89)
        Me.c1fgcust.Name = "c1fgcust"
        Me.c1fgcust.Rows.DefaultSize = 18
        Me.c1fgcust.Size = New System.Drawing.Size(853, 388)
        Me.c1fgcust.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("c1fgcust.Styles"))
        Me.c1fgcust.TabIndex = 27
        '
        'FRMINITdata2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 477)
        Me.Controls.Add(Me.c1fgcust)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Name = "FRMINITdata2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "欠款管理期初数据"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.c1fgcust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 修改EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents toolbarnew As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolbarmod As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton16 As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolsave As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnzddz As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton17 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents chkbh As System.Windows.Forms.CheckBox
    Friend WithEvents chkname As System.Windows.Forms.CheckBox
    Friend WithEvents c1fgcust As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
