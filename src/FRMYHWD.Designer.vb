<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMYHWD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMYHWD))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.toolbarnew = New System.Windows.Forms.ToolBarButton
        Me.toolbarmod = New System.Windows.Forms.ToolBarButton
        Me.toolbardel = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton16 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton17 = New System.Windows.Forms.ToolBarButton
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.c1fgcust = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Panel1.SuspendLayout()
        CType(Me.c1fgcust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(532, 42)
        Me.Panel1.TabIndex = 0
        '
        'ToolBar1
        '
        Me.ToolBar1.BackColor = System.Drawing.Color.White
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.toolbarnew, Me.toolbarmod, Me.toolbardel, Me.ToolBarButton16, Me.ToolBarButton17})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList2
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(532, 41)
        Me.ToolBar1.TabIndex = 21
        '
        'toolbarnew
        '
        Me.toolbarnew.ImageIndex = 9
        Me.toolbarnew.Name = "toolbarnew"
        Me.toolbarnew.Tag = "添加"
        Me.toolbarnew.Text = "添加"
        Me.toolbarnew.ToolTipText = "添加"
        '
        'toolbarmod
        '
        Me.toolbarmod.ImageIndex = 12
        Me.toolbarmod.Name = "toolbarmod"
        Me.toolbarmod.Tag = "修改"
        Me.toolbarmod.Text = "修改"
        Me.toolbarmod.ToolTipText = "修改"
        '
        'toolbardel
        '
        Me.toolbardel.ImageIndex = 4
        Me.toolbardel.Name = "toolbardel"
        Me.toolbardel.Tag = "删除"
        Me.toolbardel.Text = "删除"
        Me.toolbardel.ToolTipText = "删除"
        '
        'ToolBarButton16
        '
        Me.ToolBarButton16.Name = "ToolBarButton16"
        Me.ToolBarButton16.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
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
        'c1fgcust
        '
        Me.c1fgcust.AllowEditing = False
        Me.c1fgcust.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.c1fgcust.ColumnInfo = resources.GetString("c1fgcust.ColumnInfo")
        Me.c1fgcust.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1fgcust.Location = New System.Drawing.Point(0, 42)
        Me.c1fgcust.Name = "c1fgcust"
        Me.c1fgcust.Rows.Count = 10
        Me.c1fgcust.Rows.DefaultSize = 18
        Me.c1fgcust.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.c1fgcust.Size = New System.Drawing.Size(532, 352)
        Me.c1fgcust.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("c1fgcust.Styles"))
        Me.c1fgcust.TabIndex = 7
        '
        'FRMYHWD
        '
        Me.ClientSize = New System.Drawing.Size(532, 394)
        Me.Controls.Add(Me.c1fgcust)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FRMYHWD"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "银行未达账"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.c1fgcust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents c1fgcust As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton16 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton17 As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolbardel As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolbarmod As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolbarnew As System.Windows.Forms.ToolBarButton
End Class
