<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMSYSPAR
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.num3 = New System.Windows.Forms.NumericUpDown
        Me.num2 = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.num1 = New System.Windows.Forms.NumericUpDown
        Me.chkxjlu = New System.Windows.Forms.CheckBox
        Me.radiof = New System.Windows.Forms.RadioButton
        Me.radiot = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.combojzrq = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkzpb = New System.Windows.Forms.CheckBox
        Me.chkxm = New System.Windows.Forms.CheckBox
        Me.chksh = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.num3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(188, 282)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.num3)
        Me.GroupBox1.Controls.Add(Me.num2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.num1)
        Me.GroupBox1.Controls.Add(Me.chkxjlu)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 26)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(312, 61)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "现金流量"
        '
        'num3
        '
        Me.num3.Location = New System.Drawing.Point(270, 24)
        Me.num3.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.num3.Name = "num3"
        Me.num3.Size = New System.Drawing.Size(37, 21)
        Me.num3.TabIndex = 6
        Me.num3.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'num2
        '
        Me.num2.Location = New System.Drawing.Point(234, 24)
        Me.num2.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.num2.Name = "num2"
        Me.num2.Size = New System.Drawing.Size(37, 21)
        Me.num2.TabIndex = 5
        Me.num2.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(141, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "级别设置"
        '
        'num1
        '
        Me.num1.Location = New System.Drawing.Point(196, 24)
        Me.num1.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.num1.Name = "num1"
        Me.num1.Size = New System.Drawing.Size(37, 21)
        Me.num1.TabIndex = 3
        Me.num1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'chkxjlu
        '
        Me.chkxjlu.AutoSize = True
        Me.chkxjlu.Location = New System.Drawing.Point(17, 29)
        Me.chkxjlu.Name = "chkxjlu"
        Me.chkxjlu.Size = New System.Drawing.Size(96, 16)
        Me.chkxjlu.TabIndex = 2
        Me.chkxjlu.Text = "统计现金流量"
        Me.chkxjlu.UseVisualStyleBackColor = True
        '
        'radiof
        '
        Me.radiof.AutoSize = True
        Me.radiof.Location = New System.Drawing.Point(108, 5)
        Me.radiof.Name = "radiof"
        Me.radiof.Size = New System.Drawing.Size(107, 16)
        Me.radiof.TabIndex = 1
        Me.radiof.TabStop = True
        Me.radiof.Text = "与日记账反方向"
        Me.radiof.UseVisualStyleBackColor = True
        Me.radiof.Visible = False
        '
        'radiot
        '
        Me.radiot.AutoSize = True
        Me.radiot.Checked = True
        Me.radiot.Location = New System.Drawing.Point(221, 5)
        Me.radiot.Name = "radiot"
        Me.radiot.Size = New System.Drawing.Size(107, 16)
        Me.radiot.TabIndex = 0
        Me.radiot.TabStop = True
        Me.radiot.Text = "与日记账通方向"
        Me.radiot.UseVisualStyleBackColor = True
        Me.radiot.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.combojzrq)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 97)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(312, 66)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "会计期间"
        '
        'combojzrq
        '
        Me.combojzrq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combojzrq.FormattingEnabled = True
        Me.combojzrq.Items.AddRange(New Object() {"月末结账", "每月20号", "每月21号", "每月22号", "每月23号", "每月24号", "每月25号", "每月26号", "每月27号", "每月28号"})
        Me.combojzrq.Location = New System.Drawing.Point(74, 27)
        Me.combojzrq.Name = "combojzrq"
        Me.combojzrq.Size = New System.Drawing.Size(209, 20)
        Me.combojzrq.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "结账日期"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkzpb)
        Me.GroupBox3.Location = New System.Drawing.Point(19, 173)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(312, 61)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "支票薄"
        '
        'chkzpb
        '
        Me.chkzpb.AutoSize = True
        Me.chkzpb.Location = New System.Drawing.Point(17, 30)
        Me.chkzpb.Name = "chkzpb"
        Me.chkzpb.Size = New System.Drawing.Size(180, 16)
        Me.chkzpb.TabIndex = 0
        Me.chkzpb.Text = "领用、核销、审批可为同一人"
        Me.chkzpb.UseVisualStyleBackColor = True
        '
        'chkxm
        '
        Me.chkxm.AutoSize = True
        Me.chkxm.Location = New System.Drawing.Point(36, 249)
        Me.chkxm.Name = "chkxm"
        Me.chkxm.Size = New System.Drawing.Size(72, 16)
        Me.chkxm.TabIndex = 4
        Me.chkxm.Text = "统计项目"
        Me.chkxm.UseVisualStyleBackColor = True
        '
        'chksh
        '
        Me.chksh.AutoSize = True
        Me.chksh.Location = New System.Drawing.Point(141, 249)
        Me.chksh.Name = "chksh"
        Me.chksh.Size = New System.Drawing.Size(72, 16)
        Me.chksh.TabIndex = 5
        Me.chksh.Text = "启用审核"
        Me.chksh.UseVisualStyleBackColor = True
        Me.chksh.Visible = False
        '
        'FRMSYSPAR
        '
        Me.AcceptButton = Me.OK_Button
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(346, 320)
        Me.Controls.Add(Me.chksh)
        Me.Controls.Add(Me.chkxm)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.radiot)
        Me.Controls.Add(Me.radiof)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMSYSPAR"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "账套参数"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.num3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents chkzpb As System.Windows.Forms.CheckBox
    Friend WithEvents combojzrq As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents radiof As System.Windows.Forms.RadioButton
    Friend WithEvents radiot As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkxjlu As System.Windows.Forms.CheckBox
    Friend WithEvents num2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents num1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkxm As System.Windows.Forms.CheckBox
    Friend WithEvents chksh As System.Windows.Forms.CheckBox
End Class
