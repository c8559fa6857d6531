<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmXMBB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmXMBB))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.toolbarnew = New System.Windows.Forms.ToolBarButton
        Me.toolbarmod = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton16 = New System.Windows.Forms.ToolBarButton
        Me.toolsave = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.btnzddz = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton17 = New System.Windows.Forms.ToolBarButton
        Me.c1fgcust = New C1.Win.C1FlexGrid.C1FlexGrid
        CType(Me.c1fgcust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BackColor = System.Drawing.Color.White
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.toolbarnew, Me.toolbarmod, Me.ToolBarButton16, Me.toolsave, Me.ToolBarButton2, Me.btnzddz, Me.ToolBarButton3, Me.ToolBarButton1, Me.ToolBarButton17})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(824, 44)
        Me.ToolBar1.TabIndex = 23
        '
        'toolbarnew
        '
        Me.toolbarnew.Name = "toolbarnew"
        Me.toolbarnew.Tag = "选择"
        Me.toolbarnew.Text = "选择"
        Me.toolbarnew.ToolTipText = "选择"
        '
        'toolbarmod
        '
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
        Me.toolsave.Name = "toolsave"
        Me.toolsave.Tag = "引出"
        Me.toolsave.Text = "引出"
        Me.toolsave.ToolTipText = "引出"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ToolTipText = "打印"
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Tag = "打印"
        Me.ToolBarButton2.Text = "打印"
        '
        'btnzddz
        '
        Me.btnzddz.Name = "btnzddz"
        Me.btnzddz.Tag = "预览"
        Me.btnzddz.Text = "预览"
        Me.btnzddz.ToolTipText = "预览"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Tag = "保存格式"
        Me.ToolBarButton3.Text = "保存格式"
        Me.ToolBarButton3.ToolTipText = "保存格式"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton17
        '
        Me.ToolBarButton17.Name = "ToolBarButton17"
        Me.ToolBarButton17.Tag = "关闭"
        Me.ToolBarButton17.Text = "关闭"
        Me.ToolBarButton17.ToolTipText = "关闭"
        '
        'c1fgcust
        '
        Me.c1fgcust.AllowEditing = False
        Me.c1fgcust.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.c1fgcust.BackColor = System.Drawing.Color.Gainsboro
        Me.c1fgcust.ColumnInfo = resources.GetString("c1fgcust.ColumnInfo")
        Me.c1fgcust.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1fgcust.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.c1fgcust.Location = New System.Drawing.Point(0, 44)
        Me.c1fgcust.Name = "c1fgcust"
        Me.c1fgcust.Rows.Count = 1
        Me.c1fgcust.Rows.DefaultSize = 18
        Me.c1fgcust.Rows.MinSize = 20
        Me.c1fgcust.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.c1fgcust.Size = New System.Drawing.Size(824, 422)
        Me.c1fgcust.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("c1fgcust.Styles"))
        Me.c1fgcust.TabIndex = 24
        '
        'FrmXMBB
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(824, 466)
        Me.Controls.Add(Me.c1fgcust)
        Me.Controls.Add(Me.ToolBar1)
        Me.Name = "FrmXMBB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "项目资金收支报表"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.c1fgcust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnzddz As System.Windows.Forms.ToolBarButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton16 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton17 As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolbarmod As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolbarnew As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolsave As System.Windows.Forms.ToolBarButton
    Friend WithEvents c1fgcust As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
End Class
