<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMzy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMzy))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkgg = New System.Windows.Forms.CheckBox
        Me.chklb = New System.Windows.Forms.CheckBox
        Me.chkname = New System.Windows.Forms.CheckBox
        Me.chkbh = New System.Windows.Forms.CheckBox
        Me.txtcode = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.btndc = New System.Windows.Forms.Button
        Me.btndel = New System.Windows.Forms.Button
        Me.btnmod = New System.Windows.Forms.Button
        Me.btnadd = New System.Windows.Forms.Button
        Me.c1fgcust = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.c1fgcust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkgg)
        Me.Panel1.Controls.Add(Me.chklb)
        Me.Panel1.Controls.Add(Me.chkname)
        Me.Panel1.Controls.Add(Me.chkbh)
        Me.Panel1.Controls.Add(Me.txtcode)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(955, 86)
        Me.Panel1.TabIndex = 0
        '
        'chkgg
        '
        Me.chkgg.AutoSize = True
        Me.chkgg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.chkgg.Location = New System.Drawing.Point(212, 35)
        Me.chkgg.Name = "chkgg"
        Me.chkgg.Size = New System.Drawing.Size(48, 16)
        Me.chkgg.TabIndex = 5
        Me.chkgg.Text = "电话"
        Me.chkgg.UseVisualStyleBackColor = True
        '
        'chklb
        '
        Me.chklb.AutoSize = True
        Me.chklb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.chklb.Location = New System.Drawing.Point(158, 35)
        Me.chklb.Name = "chklb"
        Me.chklb.Size = New System.Drawing.Size(48, 16)
        Me.chklb.TabIndex = 4
        Me.chklb.Text = "地址"
        Me.chklb.UseVisualStyleBackColor = True
        '
        'chkname
        '
        Me.chkname.AutoSize = True
        Me.chkname.Checked = True
        Me.chkname.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkname.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.chkname.Location = New System.Drawing.Point(104, 35)
        Me.chkname.Name = "chkname"
        Me.chkname.Size = New System.Drawing.Size(48, 16)
        Me.chkname.TabIndex = 3
        Me.chkname.Text = "名称"
        Me.chkname.UseVisualStyleBackColor = True
        '
        'chkbh
        '
        Me.chkbh.AutoSize = True
        Me.chkbh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.chkbh.Location = New System.Drawing.Point(50, 35)
        Me.chkbh.Name = "chkbh"
        Me.chkbh.Size = New System.Drawing.Size(48, 16)
        Me.chkbh.TabIndex = 2
        Me.chkbh.Text = "编号"
        Me.chkbh.UseVisualStyleBackColor = True
        '
        'txtcode
        '
        Me.txtcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.txtcode.Location = New System.Drawing.Point(270, 30)
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(516, 21)
        Me.txtcode.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.btndc)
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
        Me.Button1.Location = New System.Drawing.Point(431, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "刷新"
        Me.Button1.UseVisualStyleBackColor = True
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
        'btndel
        '
        Me.btndel.Location = New System.Drawing.Point(335, 24)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(75, 23)
        Me.btndel.TabIndex = 2
        Me.btndel.Text = "删除"
        Me.btndel.UseVisualStyleBackColor = True
        '
        'btnmod
        '
        Me.btnmod.Location = New System.Drawing.Point(241, 24)
        Me.btnmod.Name = "btnmod"
        Me.btnmod.Size = New System.Drawing.Size(75, 23)
        Me.btnmod.TabIndex = 1
        Me.btnmod.Text = "修改"
        Me.btnmod.UseVisualStyleBackColor = True
        '
        'btnadd
        '
        Me.btnadd.Location = New System.Drawing.Point(147, 24)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(75, 23)
        Me.btnadd.TabIndex = 0
        Me.btnadd.Text = "增加"
        Me.btnadd.UseVisualStyleBackColor = True
        '
        'c1fgcust
        '
        Me.c1fgcust.AllowEditing = False
        Me.c1fgcust.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.c1fgcust.ColumnInfo = resources.GetString("c1fgcust.ColumnInfo")
        Me.c1fgcust.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1fgcust.Location = New System.Drawing.Point(0, 86)
        Me.c1fgcust.Name = "c1fgcust"
        Me.c1fgcust.Rows.DefaultSize = 18
        Me.c1fgcust.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.c1fgcust.Size = New System.Drawing.Size(955, 358)
        Me.c1fgcust.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("c1fgcust.Styles"))
        Me.c1fgcust.TabIndex = 7
        '
        'FRMzy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(955, 503)
        Me.Controls.Add(Me.c1fgcust)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FRMzy"
        Me.ShowInTaskbar = False
        Me.Text = "职员管理"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.c1fgcust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents chkgg As System.Windows.Forms.CheckBox
    Friend WithEvents chklb As System.Windows.Forms.CheckBox
    Friend WithEvents chkname As System.Windows.Forms.CheckBox
    Friend WithEvents chkbh As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btndc As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents btnmod As System.Windows.Forms.Button
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents c1fgcust As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
