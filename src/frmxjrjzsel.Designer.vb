<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMxjrjzsel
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
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.combolx = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.daterq2 = New System.Windows.Forms.DateTimePicker()
        Me.numd = New System.Windows.Forms.NumericUpDown()
        Me.numj = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtjsh = New System.Windows.Forms.TextBox()
        Me.comboxmmc = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.combobxr = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.combozy = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.combodw = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.combobm = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.combojsfs = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtend = New System.Windows.Forms.TextBox()
        Me.txtbegin = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.comboperiod2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.comboperiod = New System.Windows.Forms.ComboBox()
        Me.daterq = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.radiorq = New System.Windows.Forms.RadioButton()
        Me.radioperiod = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkprint = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.numd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(349, 351)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(443, 351)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "账户名称："
        '
        'combolx
        '
        Me.combolx.FormattingEnabled = True
        Me.combolx.Location = New System.Drawing.Point(90, 20)
        Me.combolx.Name = "combolx"
        Me.combolx.Size = New System.Drawing.Size(175, 20)
        Me.combolx.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.daterq2)
        Me.GroupBox1.Controls.Add(Me.numd)
        Me.GroupBox1.Controls.Add(Me.numj)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtjsh)
        Me.GroupBox1.Controls.Add(Me.comboxmmc)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.combobxr)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.combozy)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.combodw)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.combobm)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.combojsfs)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtend)
        Me.GroupBox1.Controls.Add(Me.txtbegin)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.comboperiod2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.comboperiod)
        Me.GroupBox1.Controls.Add(Me.daterq)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.radiorq)
        Me.GroupBox1.Controls.Add(Me.radioperiod)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.combolx)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(510, 310)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'daterq2
        '
        Me.daterq2.Location = New System.Drawing.Point(304, 81)
        Me.daterq2.Name = "daterq2"
        Me.daterq2.Size = New System.Drawing.Size(155, 21)
        Me.daterq2.TabIndex = 4
        Me.daterq2.Visible = False
        '
        'numd
        '
        Me.numd.DecimalPlaces = 2
        Me.numd.Location = New System.Drawing.Point(354, 176)
        Me.numd.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.numd.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.numd.Name = "numd"
        Me.numd.Size = New System.Drawing.Size(149, 21)
        Me.numd.TabIndex = 10
        '
        'numj
        '
        Me.numj.DecimalPlaces = 2
        Me.numj.Location = New System.Drawing.Point(89, 177)
        Me.numj.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.numj.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.numj.Name = "numj"
        Me.numj.Size = New System.Drawing.Size(159, 21)
        Me.numj.TabIndex = 9
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(282, 180)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 12)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "贷方金额："
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 180)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 12)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "借方金额："
        '
        'txtjsh
        '
        Me.txtjsh.Location = New System.Drawing.Point(355, 143)
        Me.txtjsh.Name = "txtjsh"
        Me.txtjsh.Size = New System.Drawing.Size(148, 21)
        Me.txtjsh.TabIndex = 8
        '
        'comboxmmc
        '
        Me.comboxmmc.FormattingEnabled = True
        Me.comboxmmc.Location = New System.Drawing.Point(89, 277)
        Me.comboxmmc.Name = "comboxmmc"
        Me.comboxmmc.Size = New System.Drawing.Size(158, 20)
        Me.comboxmmc.TabIndex = 15
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 279)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 12)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "项目名称："
        '
        'combobxr
        '
        Me.combobxr.FormattingEnabled = True
        Me.combobxr.Location = New System.Drawing.Point(356, 241)
        Me.combobxr.Name = "combobxr"
        Me.combobxr.Size = New System.Drawing.Size(148, 20)
        Me.combobxr.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(282, 246)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "报销人："
        '
        'combozy
        '
        Me.combozy.FormattingEnabled = True
        Me.combozy.Location = New System.Drawing.Point(90, 244)
        Me.combozy.Name = "combozy"
        Me.combozy.Size = New System.Drawing.Size(158, 20)
        Me.combozy.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 246)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "摘要内容："
        '
        'combodw
        '
        Me.combodw.FormattingEnabled = True
        Me.combodw.Location = New System.Drawing.Point(355, 209)
        Me.combodw.Name = "combodw"
        Me.combodw.Size = New System.Drawing.Size(148, 20)
        Me.combodw.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(281, 213)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "往来单位："
        '
        'combobm
        '
        Me.combobm.FormattingEnabled = True
        Me.combobm.Location = New System.Drawing.Point(89, 211)
        Me.combobm.Name = "combobm"
        Me.combobm.Size = New System.Drawing.Size(158, 20)
        Me.combobm.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 213)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "记账部门："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(282, 147)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "结算号："
        '
        'combojsfs
        '
        Me.combojsfs.FormattingEnabled = True
        Me.combojsfs.Location = New System.Drawing.Point(90, 144)
        Me.combojsfs.Name = "combojsfs"
        Me.combojsfs.Size = New System.Drawing.Size(158, 20)
        Me.combojsfs.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 147)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "结算方式："
        '
        'txtend
        '
        Me.txtend.Location = New System.Drawing.Point(305, 110)
        Me.txtend.Name = "txtend"
        Me.txtend.Size = New System.Drawing.Size(154, 21)
        Me.txtend.TabIndex = 6
        '
        'txtbegin
        '
        Me.txtbegin.Location = New System.Drawing.Point(111, 109)
        Me.txtbegin.Name = "txtbegin"
        Me.txtbegin.Size = New System.Drawing.Size(154, 21)
        Me.txtbegin.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(281, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "至"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(87, 114)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "自"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "凭证号："
        '
        'comboperiod2
        '
        Me.comboperiod2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.comboperiod2.FormattingEnabled = True
        Me.comboperiod2.Items.AddRange(New Object() {"第1期", "第2期", "第3期", "第4期", "第5期", "第6期", "第7期", "第8期", "第9期", "第10期", "第11期", "第12期"})
        Me.comboperiod2.Location = New System.Drawing.Point(305, 81)
        Me.comboperiod2.Name = "comboperiod2"
        Me.comboperiod2.Size = New System.Drawing.Size(154, 20)
        Me.comboperiod2.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(282, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "至"
        '
        'comboperiod
        '
        Me.comboperiod.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.comboperiod.FormattingEnabled = True
        Me.comboperiod.Items.AddRange(New Object() {"第1期", "第2期", "第3期", "第4期", "第5期", "第6期", "第7期", "第8期", "第9期", "第10期", "第11期", "第12期"})
        Me.comboperiod.Location = New System.Drawing.Point(111, 80)
        Me.comboperiod.Name = "comboperiod"
        Me.comboperiod.Size = New System.Drawing.Size(154, 20)
        Me.comboperiod.TabIndex = 3
        Me.comboperiod.Visible = False
        '
        'daterq
        '
        Me.daterq.Location = New System.Drawing.Point(111, 79)
        Me.daterq.Name = "daterq"
        Me.daterq.Size = New System.Drawing.Size(155, 21)
        Me.daterq.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(88, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "自"
        '
        'radiorq
        '
        Me.radiorq.AutoSize = True
        Me.radiorq.Location = New System.Drawing.Point(206, 57)
        Me.radiorq.Name = "radiorq"
        Me.radiorq.Size = New System.Drawing.Size(59, 16)
        Me.radiorq.TabIndex = 2
        Me.radiorq.Text = "按日期"
        Me.radiorq.UseVisualStyleBackColor = True
        '
        'radioperiod
        '
        Me.radioperiod.AutoSize = True
        Me.radioperiod.Checked = True
        Me.radioperiod.Location = New System.Drawing.Point(90, 55)
        Me.radioperiod.Name = "radioperiod"
        Me.radioperiod.Size = New System.Drawing.Size(59, 16)
        Me.radioperiod.TabIndex = 1
        Me.radioperiod.TabStop = True
        Me.radioperiod.Text = "按期间"
        Me.radioperiod.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "日期范围："
        '
        'chkprint
        '
        Me.chkprint.AutoSize = True
        Me.chkprint.Location = New System.Drawing.Point(29, 339)
        Me.chkprint.Name = "chkprint"
        Me.chkprint.Size = New System.Drawing.Size(120, 16)
        Me.chkprint.TabIndex = 1
        Me.chkprint.Text = "打印标准账薄样式"
        Me.chkprint.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'FRMxjrjzsel
        '
        Me.AcceptButton = Me.Button1
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(532, 381)
        Me.Controls.Add(Me.chkprint)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMxjrjzsel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选择"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chkprint As System.Windows.Forms.CheckBox
    Friend WithEvents combobm As System.Windows.Forms.ComboBox
    Friend WithEvents combobxr As System.Windows.Forms.ComboBox
    Friend WithEvents combodw As System.Windows.Forms.ComboBox
    Friend WithEvents combojsfs As System.Windows.Forms.ComboBox
    Friend WithEvents combolx As System.Windows.Forms.ComboBox
    Friend WithEvents comboperiod As System.Windows.Forms.ComboBox
    Friend WithEvents comboperiod2 As System.Windows.Forms.ComboBox
    Friend WithEvents comboxmmc As System.Windows.Forms.ComboBox
    Friend WithEvents combozy As System.Windows.Forms.ComboBox
    Friend WithEvents daterq As System.Windows.Forms.DateTimePicker
    Friend WithEvents daterq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents numd As System.Windows.Forms.NumericUpDown
    Friend WithEvents numj As System.Windows.Forms.NumericUpDown
    Friend WithEvents radioperiod As System.Windows.Forms.RadioButton
    Friend WithEvents radiorq As System.Windows.Forms.RadioButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtbegin As System.Windows.Forms.TextBox
    Friend WithEvents txtend As System.Windows.Forms.TextBox
    Friend WithEvents txtjsh As System.Windows.Forms.TextBox
End Class
