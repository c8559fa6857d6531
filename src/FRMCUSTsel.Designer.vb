<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMCUSTsel
    Inherits System.Windows.Forms.Form

    '窗体重写 dispose 以清理组件列表。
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
    '可以使用 Windows 窗体设计器修改它。  不要
    '使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("供应商")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("客户")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("个人")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("类型", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMCUSTsel))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkpyjm = New System.Windows.Forms.CheckBox
        Me.chktel = New System.Windows.Forms.CheckBox
        Me.chkaddress = New System.Windows.Forms.CheckBox
        Me.chkname = New System.Windows.Forms.CheckBox
        Me.txtcode = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.btndel = New System.Windows.Forms.Button
        Me.btnmod = New System.Windows.Forms.Button
        Me.btnadd = New System.Windows.Forms.Button
        Me.tvtype = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.c1fgcust = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.c1fgcust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkpyjm)
        Me.Panel1.Controls.Add(Me.chktel)
        Me.Panel1.Controls.Add(Me.chkaddress)
        Me.Panel1.Controls.Add(Me.chkname)
        Me.Panel1.Controls.Add(Me.txtcode)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(955, 86)
        Me.Panel1.TabIndex = 0
        '
        'chkpyjm
        '
        Me.chkpyjm.AutoSize = True
        Me.chkpyjm.Checked = True
        Me.chkpyjm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkpyjm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.chkpyjm.Location = New System.Drawing.Point(387, 37)
        Me.chkpyjm.Name = "chkpyjm"
        Me.chkpyjm.Size = New System.Drawing.Size(72, 16)
        Me.chkpyjm.TabIndex = 5
        Me.chkpyjm.Text = "拼音简码"
        Me.chkpyjm.UseVisualStyleBackColor = True
        '
        'chktel
        '
        Me.chktel.AutoSize = True
        Me.chktel.Checked = True
        Me.chktel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chktel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.chktel.Location = New System.Drawing.Point(333, 37)
        Me.chktel.Name = "chktel"
        Me.chktel.Size = New System.Drawing.Size(48, 16)
        Me.chktel.TabIndex = 4
        Me.chktel.Text = "电话"
        Me.chktel.UseVisualStyleBackColor = True
        '
        'chkaddress
        '
        Me.chkaddress.AutoSize = True
        Me.chkaddress.Checked = True
        Me.chkaddress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkaddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.chkaddress.Location = New System.Drawing.Point(279, 37)
        Me.chkaddress.Name = "chkaddress"
        Me.chkaddress.Size = New System.Drawing.Size(48, 16)
        Me.chkaddress.TabIndex = 3
        Me.chkaddress.Text = "地址"
        Me.chkaddress.UseVisualStyleBackColor = True
        '
        'chkname
        '
        Me.chkname.AutoSize = True
        Me.chkname.Checked = True
        Me.chkname.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkname.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.chkname.Location = New System.Drawing.Point(225, 37)
        Me.chkname.Name = "chkname"
        Me.chkname.Size = New System.Drawing.Size(48, 16)
        Me.chkname.TabIndex = 2
        Me.chkname.Text = "名称"
        Me.chkname.UseVisualStyleBackColor = True
        '
        'txtcode
        '
        Me.txtcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.txtcode.Location = New System.Drawing.Point(465, 35)
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(516, 21)
        Me.txtcode.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.btndel)
        Me.Panel2.Controls.Add(Me.btnmod)
        Me.Panel2.Controls.Add(Me.btnadd)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 444)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(955, 59)
        Me.Panel2.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(796, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(134, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btndel
        '
        Me.btndel.Location = New System.Drawing.Point(424, 24)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(75, 23)
        Me.btndel.TabIndex = 2
        Me.btndel.Text = "删除"
        Me.btndel.UseVisualStyleBackColor = True
        '
        'btnmod
        '
        Me.btnmod.Location = New System.Drawing.Point(330, 24)
        Me.btnmod.Name = "btnmod"
        Me.btnmod.Size = New System.Drawing.Size(75, 23)
        Me.btnmod.TabIndex = 1
        Me.btnmod.Text = "修改"
        Me.btnmod.UseVisualStyleBackColor = True
        '
        'btnadd
        '
        Me.btnadd.Location = New System.Drawing.Point(236, 24)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(75, 23)
        Me.btnadd.TabIndex = 0
        Me.btnadd.Text = "增加"
        Me.btnadd.UseVisualStyleBackColor = True
        '
        'tvtype
        '
        Me.tvtype.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvtype.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tvtype.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.tvtype.ImageIndex = 0
        Me.tvtype.ImageList = Me.ImageList1
        Me.tvtype.Location = New System.Drawing.Point(0, 86)
        Me.tvtype.Name = "tvtype"
        TreeNode1.Name = "节点1"
        TreeNode1.Text = "供应商"
        TreeNode2.Name = "节点2"
        TreeNode2.Text = "客户"
        TreeNode3.Name = "节点0"
        TreeNode3.Tag = "个人"
        TreeNode3.Text = "个人"
        TreeNode3.ToolTipText = "个人"
        TreeNode4.Name = "节点0"
        TreeNode4.Text = "类型"
        Me.tvtype.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4})
        Me.tvtype.SelectedImageIndex = 0
        Me.tvtype.Size = New System.Drawing.Size(218, 358)
        Me.tvtype.TabIndex = 6
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "51.ico")
        '
        'c1fgcust
        '
        Me.c1fgcust.AllowEditing = False
        Me.c1fgcust.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.c1fgcust.ColumnInfo = resources.GetString("c1fgcust.ColumnInfo")
        Me.c1fgcust.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1fgcust.Location = New System.Drawing.Point(218, 86)
        Me.c1fgcust.Name = "c1fgcust"
        Me.c1fgcust.Rows.DefaultSize = 18
        Me.c1fgcust.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.c1fgcust.Size = New System.Drawing.Size(737, 358)
        Me.c1fgcust.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("c1fgcust.Styles"))
        Me.c1fgcust.TabIndex = 7
        '
        'FRMCUSTsel
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(955, 503)
        Me.Controls.Add(Me.c1fgcust)
        Me.Controls.Add(Me.tvtype)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FRMCUSTsel"
        Me.ShowInTaskbar = False
        Me.Text = "往来单位管理"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.c1fgcust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents btnmod As System.Windows.Forms.Button
    Friend WithEvents c1fgcust As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkaddress As System.Windows.Forms.CheckBox
    Friend WithEvents chkname As System.Windows.Forms.CheckBox
    Friend WithEvents chkpyjm As System.Windows.Forms.CheckBox
    Friend WithEvents chktel As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tvtype As System.Windows.Forms.TreeView
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
