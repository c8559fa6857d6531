<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMCUST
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMCUST))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("供应商")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("客户")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("个人")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("类型", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.chkpyjm = New System.Windows.Forms.CheckBox
        Me.chktel = New System.Windows.Forms.CheckBox
        Me.chkaddress = New System.Windows.Forms.CheckBox
        Me.chkname = New System.Windows.Forms.CheckBox
        Me.txtcode = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btndc = New System.Windows.Forms.Button
        Me.btnyr = New System.Windows.Forms.Button
        Me.btndel = New System.Windows.Forms.Button
        Me.btnmod = New System.Windows.Forms.Button
        Me.btnadd = New System.Windows.Forms.Button
        Me.tvtype = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.c1fgcust = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.c1fgcust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox1)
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
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(214, 80)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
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
        Me.Panel2.Controls.Add(Me.btndc)
        Me.Panel2.Controls.Add(Me.btnyr)
        Me.Panel2.Controls.Add(Me.btndel)
        Me.Panel2.Controls.Add(Me.btnmod)
        Me.Panel2.Controls.Add(Me.btnadd)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 444)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(955, 59)
        Me.Panel2.TabIndex = 6
        '
        'btndc
        '
        Me.btndc.Location = New System.Drawing.Point(868, 24)
        Me.btndc.Name = "btndc"
        Me.btndc.Size = New System.Drawing.Size(75, 23)
        Me.btndc.TabIndex = 4
        Me.btndc.Text = "导出数据"
        Me.btndc.UseVisualStyleBackColor = True
        '
        'btnyr
        '
        Me.btnyr.Location = New System.Drawing.Point(787, 24)
        Me.btnyr.Name = "btnyr"
        Me.btnyr.Size = New System.Drawing.Size(75, 23)
        Me.btnyr.TabIndex = 3
        Me.btnyr.Text = "导入数据"
        Me.btnyr.UseVisualStyleBackColor = True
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
        Me.tvtype.Font = New System.Drawing.Font("楷体_GB2312", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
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
        'FRMCUST
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(955, 503)
        Me.Controls.Add(Me.c1fgcust)
        Me.Controls.Add(Me.tvtype)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FRMCUST"
        Me.Text = "往来单位管理"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.c1fgcust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents btndc As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents btnmod As System.Windows.Forms.Button
    Friend WithEvents btnyr As System.Windows.Forms.Button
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
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
