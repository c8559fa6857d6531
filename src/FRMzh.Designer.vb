<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMzh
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMzh))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.toolbarnew = New System.Windows.Forms.ToolBarButton
        Me.toolbarmod = New System.Windows.Forms.ToolBarButton
        Me.toolbardel = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton16 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.TOOLQY = New System.Windows.Forms.ToolBarButton
        Me.ToolYH = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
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
        Me.Panel1.Size = New System.Drawing.Size(562, 42)
        Me.Panel1.TabIndex = 0
        '
        'ToolBar1
        '
        Me.ToolBar1.BackColor = System.Drawing.Color.White
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.toolbarnew, Me.toolbarmod, Me.toolbardel, Me.ToolBarButton16, Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.TOOLQY, Me.ToolYH, Me.ToolBarButton6, Me.ToolBarButton17})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList2
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(562, 42)
        Me.ToolBar1.TabIndex = 21
        '
        'toolbarnew
        '
        Me.toolbarnew.ImageIndex = 9
        Me.toolbarnew.Name = "toolbarnew"
        Me.toolbarnew.Tag = "新建账户"
        Me.toolbarnew.Text = "新建账户"
        Me.toolbarnew.ToolTipText = "新建账户"
        '
        'toolbarmod
        '
        Me.toolbarmod.ImageIndex = 12
        Me.toolbarmod.Name = "toolbarmod"
        Me.toolbarmod.Tag = "修改账户"
        Me.toolbarmod.Text = "修改账户"
        Me.toolbarmod.ToolTipText = "修改账户"
        '
        'toolbardel
        '
        Me.toolbardel.ImageIndex = 4
        Me.toolbardel.Name = "toolbardel"
        Me.toolbardel.Tag = "删除账户"
        Me.toolbardel.Text = "删除账户"
        Me.toolbardel.ToolTipText = "删除账户"
        '
        'ToolBarButton16
        '
        Me.ToolBarButton16.Name = "ToolBarButton16"
        Me.ToolBarButton16.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 16
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Tag = "启用"
        Me.ToolBarButton1.Text = "启用"
        Me.ToolBarButton1.ToolTipText = "启用"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 2
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Tag = "停用"
        Me.ToolBarButton2.Text = "停用"
        Me.ToolBarButton2.ToolTipText = "停用"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TOOLQY
        '
        Me.TOOLQY.ImageIndex = 0
        Me.TOOLQY.Name = "TOOLQY"
        Me.TOOLQY.Tag = "企业未达"
        Me.TOOLQY.Text = "企业未达"
        Me.TOOLQY.ToolTipText = "企业未达"
        '
        'ToolYH
        '
        Me.ToolYH.ImageIndex = 10
        Me.ToolYH.Name = "ToolYH"
        Me.ToolYH.Tag = "银行未达"
        Me.ToolYH.Text = "银行未达"
        Me.ToolYH.ToolTipText = "银行未达"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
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
        Me.c1fgcust.Rows.Count = 20
        Me.c1fgcust.Rows.DefaultSize = 18
        Me.c1fgcust.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.c1fgcust.Size = New System.Drawing.Size(562, 365)
        Me.c1fgcust.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("c1fgcust.Styles"))
        Me.c1fgcust.TabIndex = 7
        '
        'FRMzh
        '
        Me.ClientSize = New System.Drawing.Size(562, 407)
        Me.Controls.Add(Me.c1fgcust)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FRMzh"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "账户管理"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.c1fgcust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents c1fgcust As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents toolbegin As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton16 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton17 As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolend As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolbardel As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolbarmod As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolbarnew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TOOLQY As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolYH As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
End Class
