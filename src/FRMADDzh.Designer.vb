<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMADDzh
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
        Me.btnsave = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.txtname = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtcode = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.combozb = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.combobz = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.combokm = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.numdf = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.numjf = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.numbegin = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.numdz = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtwz = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtyhzh = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtkhh = New System.Windows.Forms.TextBox
        Me.daterq = New System.Windows.Forms.DateTimePicker
        Me.GroupBox2.SuspendLayout()
        CType(Me.numdf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numjf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numbegin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numdz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(386, 345)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(75, 23)
        Me.btnsave.TabIndex = 12
        Me.btnsave.Text = "确定"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(467, 345)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(71, 45)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(167, 21)
        Me.txtname.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "账户描述"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "账户名称"
        '
        'txtcode
        '
        Me.txtcode.Location = New System.Drawing.Point(71, 17)
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(167, 21)
        Me.txtcode.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(294, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "启用日期"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 48)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "日记账期初数据"
        '
        'combozb
        '
        Me.combozb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combozb.FormattingEnabled = True
        Me.combozb.Items.AddRange(New Object() {"现金账薄", "银行账薄"})
        Me.combozb.Location = New System.Drawing.Point(353, 46)
        Me.combozb.Name = "combozb"
        Me.combozb.Size = New System.Drawing.Size(197, 20)
        Me.combozb.TabIndex = 29
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(294, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "帐薄类型"
        '
        'combobz
        '
        Me.combobz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combobz.FormattingEnabled = True
        Me.combobz.Location = New System.Drawing.Point(71, 73)
        Me.combobz.Name = "combobz"
        Me.combobz.Size = New System.Drawing.Size(167, 20)
        Me.combobz.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "币种"
        '
        'combokm
        '
        Me.combokm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combokm.FormattingEnabled = True
        Me.combokm.Location = New System.Drawing.Point(353, 74)
        Me.combokm.Name = "combokm"
        Me.combokm.Size = New System.Drawing.Size(196, 20)
        Me.combokm.TabIndex = 33
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(294, 76)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "对应科目"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.numdf)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.numjf)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.numbegin)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(71, 96)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(478, 67)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        '
        'numdf
        '
        Me.numdf.DecimalPlaces = 2
        Me.numdf.Location = New System.Drawing.Point(375, 27)
        Me.numdf.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numdf.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numdf.Name = "numdf"
        Me.numdf.Size = New System.Drawing.Size(98, 21)
        Me.numdf.TabIndex = 38
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(312, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "贷方年累计"
        '
        'numjf
        '
        Me.numjf.DecimalPlaces = 2
        Me.numjf.Location = New System.Drawing.Point(208, 27)
        Me.numjf.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numjf.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numjf.Name = "numjf"
        Me.numjf.Size = New System.Drawing.Size(98, 21)
        Me.numjf.TabIndex = 36
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(142, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "借方年累计"
        '
        'numbegin
        '
        Me.numbegin.DecimalPlaces = 2
        Me.numbegin.Location = New System.Drawing.Point(38, 27)
        Me.numbegin.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numbegin.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numbegin.Name = "numbegin"
        Me.numbegin.Size = New System.Drawing.Size(98, 21)
        Me.numbegin.TabIndex = 34
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "余额"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 179)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 48)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "对账单期初数据"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.numdz)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Location = New System.Drawing.Point(71, 168)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(478, 56)
        Me.GroupBox3.TabIndex = 37
        Me.GroupBox3.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(158, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 12)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "余额方向在借方"
        '
        'numdz
        '
        Me.numdz.DecimalPlaces = 2
        Me.numdz.Location = New System.Drawing.Point(42, 26)
        Me.numdz.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numdz.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numdz.Name = "numdz"
        Me.numdz.Size = New System.Drawing.Size(77, 21)
        Me.numdz.TabIndex = 34
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "余额"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 295)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "公司名称"
        '
        'txtwz
        '
        Me.txtwz.Location = New System.Drawing.Point(71, 290)
        Me.txtwz.Name = "txtwz"
        Me.txtwz.Size = New System.Drawing.Size(478, 21)
        Me.txtwz.TabIndex = 40
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 237)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "银行账号"
        '
        'txtyhzh
        '
        Me.txtyhzh.Location = New System.Drawing.Point(71, 234)
        Me.txtyhzh.Name = "txtyhzh"
        Me.txtyhzh.Size = New System.Drawing.Size(478, 21)
        Me.txtyhzh.TabIndex = 39
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 266)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "开户行"
        '
        'txtkhh
        '
        Me.txtkhh.Location = New System.Drawing.Point(71, 262)
        Me.txtkhh.Name = "txtkhh"
        Me.txtkhh.Size = New System.Drawing.Size(477, 21)
        Me.txtkhh.TabIndex = 38
        '
        'daterq
        '
        Me.daterq.Location = New System.Drawing.Point(350, 17)
        Me.daterq.Name = "daterq"
        Me.daterq.Size = New System.Drawing.Size(200, 21)
        Me.daterq.TabIndex = 44
        '
        'FRMADDzh
        '
        Me.AcceptButton = Me.btnsave
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(562, 376)
        Me.Controls.Add(Me.daterq)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtwz)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtyhzh)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtkhh)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.combokm)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.combobz)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.combozb)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtcode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtname)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnsave)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMADDzh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "账户编辑"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.numdf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numjf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numbegin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.numdz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents combobz As System.Windows.Forms.ComboBox
    Friend WithEvents combokm As System.Windows.Forms.ComboBox
    Friend WithEvents combozb As System.Windows.Forms.ComboBox
    Friend WithEvents daterq As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents numbegin As System.Windows.Forms.NumericUpDown
    Friend WithEvents numdf As System.Windows.Forms.NumericUpDown
    Friend WithEvents numdz As System.Windows.Forms.NumericUpDown
    Friend WithEvents numjf As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents txtkhh As System.Windows.Forms.TextBox
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents txtwz As System.Windows.Forms.TextBox
    Friend WithEvents txtyhzh As System.Windows.Forms.TextBox
End Class
