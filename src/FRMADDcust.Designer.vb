<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMADDcust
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.txtname = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtcode = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.combolx = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtaddress = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtyb = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtcz = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txttel = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtlxr = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtsj = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtnote = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtyx = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtwz = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtyhzh = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtkhh = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.numxye = New System.Windows.Forms.NumericUpDown
        Me.numqcje = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtjm = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.numxye, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numqcje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(384, 416)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(465, 416)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "返回"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(60, 47)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(480, 21)
        Me.txtname.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "名称"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "编号"
        '
        'txtcode
        '
        Me.txtcode.Location = New System.Drawing.Point(60, 17)
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(189, 21)
        Me.txtcode.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(294, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "类型"
        '
        'combolx
        '
        Me.combolx.FormattingEnabled = True
        Me.combolx.Items.AddRange(New Object() {"客户", "供应商", "个人"})
        Me.combolx.Location = New System.Drawing.Point(339, 17)
        Me.combolx.Name = "combolx"
        Me.combolx.Size = New System.Drawing.Size(201, 20)
        Me.combolx.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "地址"
        '
        'txtaddress
        '
        Me.txtaddress.Location = New System.Drawing.Point(60, 79)
        Me.txtaddress.Name = "txtaddress"
        Me.txtaddress.Size = New System.Drawing.Size(480, 21)
        Me.txtaddress.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "邮编"
        '
        'txtyb
        '
        Me.txtyb.Location = New System.Drawing.Point(60, 109)
        Me.txtyb.Name = "txtyb"
        Me.txtyb.Size = New System.Drawing.Size(189, 21)
        Me.txtyb.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(294, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "传真"
        '
        'txtcz
        '
        Me.txtcz.Location = New System.Drawing.Point(339, 109)
        Me.txtcz.Name = "txtcz"
        Me.txtcz.Size = New System.Drawing.Size(201, 21)
        Me.txtcz.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(294, 146)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "电话"
        '
        'txttel
        '
        Me.txttel.Location = New System.Drawing.Point(339, 143)
        Me.txttel.Name = "txttel"
        Me.txttel.Size = New System.Drawing.Size(201, 21)
        Me.txttel.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 146)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "联系人"
        '
        'txtlxr
        '
        Me.txtlxr.Location = New System.Drawing.Point(60, 143)
        Me.txtlxr.Name = "txtlxr"
        Me.txtlxr.Size = New System.Drawing.Size(189, 21)
        Me.txtlxr.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(19, 181)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "手机"
        '
        'txtsj
        '
        Me.txtsj.Location = New System.Drawing.Point(60, 178)
        Me.txtsj.Name = "txtsj"
        Me.txtsj.Size = New System.Drawing.Size(189, 21)
        Me.txtsj.TabIndex = 8
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtnote)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtyx)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtwz)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtyhzh)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtkhh)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 205)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(546, 145)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "备注"
        '
        'txtnote
        '
        Me.txtnote.Location = New System.Drawing.Point(52, 72)
        Me.txtnote.Multiline = True
        Me.txtnote.Name = "txtnote"
        Me.txtnote.Size = New System.Drawing.Size(480, 68)
        Me.txtnote.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(274, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "电子邮箱"
        '
        'txtyx
        '
        Me.txtyx.Location = New System.Drawing.Point(331, 44)
        Me.txtyx.Name = "txtyx"
        Me.txtyx.Size = New System.Drawing.Size(201, 21)
        Me.txtyx.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 47)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "网址"
        '
        'txtwz
        '
        Me.txtwz.Location = New System.Drawing.Point(52, 44)
        Me.txtwz.Name = "txtwz"
        Me.txtwz.Size = New System.Drawing.Size(189, 21)
        Me.txtwz.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(274, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "银行账号"
        '
        'txtyhzh
        '
        Me.txtyhzh.Location = New System.Drawing.Point(331, 14)
        Me.txtyhzh.Name = "txtyhzh"
        Me.txtyhzh.Size = New System.Drawing.Size(201, 21)
        Me.txtyhzh.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "开户行"
        '
        'txtkhh
        '
        Me.txtkhh.Location = New System.Drawing.Point(52, 14)
        Me.txtkhh.Name = "txtkhh"
        Me.txtkhh.Size = New System.Drawing.Size(189, 21)
        Me.txtkhh.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 365)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 12)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "信用额"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(276, 365)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "期初金额"
        Me.Label16.Visible = False
        '
        'numxye
        '
        Me.numxye.Location = New System.Drawing.Point(59, 363)
        Me.numxye.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numxye.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numxye.Name = "numxye"
        Me.numxye.Size = New System.Drawing.Size(168, 21)
        Me.numxye.TabIndex = 10
        '
        'numqcje
        '
        Me.numqcje.Location = New System.Drawing.Point(339, 363)
        Me.numqcje.Maximum = New Decimal(New Integer() {-727379968, 232, 0, 0})
        Me.numqcje.Minimum = New Decimal(New Integer() {-727379968, 232, 0, -2147483648})
        Me.numqcje.Name = "numqcje"
        Me.numqcje.Size = New System.Drawing.Size(168, 21)
        Me.numqcje.TabIndex = 11
        Me.numqcje.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(337, 391)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(197, 12)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "应收金额为正数，应付金额为负数。"
        Me.Label17.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(283, 175)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "拼音简码"
        '
        'txtjm
        '
        Me.txtjm.Location = New System.Drawing.Point(339, 172)
        Me.txtjm.Name = "txtjm"
        Me.txtjm.Size = New System.Drawing.Size(201, 21)
        Me.txtjm.TabIndex = 9
        '
        'FRMADDcust
        '
        Me.AcceptButton = Me.Button1
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(562, 451)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtjm)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.numqcje)
        Me.Controls.Add(Me.numxye)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtsj)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txttel)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtlxr)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtcz)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtyb)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtaddress)
        Me.Controls.Add(Me.combolx)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtcode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtname)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMADDcust"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "往来单位资料"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numxye, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numqcje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents combolx As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents numqcje As System.Windows.Forms.NumericUpDown
    Friend WithEvents numxye As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtaddress As System.Windows.Forms.TextBox
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents txtcz As System.Windows.Forms.TextBox
    Friend WithEvents txtjm As System.Windows.Forms.TextBox
    Friend WithEvents txtkhh As System.Windows.Forms.TextBox
    Friend WithEvents txtlxr As System.Windows.Forms.TextBox
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents txtnote As System.Windows.Forms.TextBox
    Friend WithEvents txtsj As System.Windows.Forms.TextBox
    Friend WithEvents txttel As System.Windows.Forms.TextBox
    Friend WithEvents txtwz As System.Windows.Forms.TextBox
    Friend WithEvents txtyb As System.Windows.Forms.TextBox
    Friend WithEvents txtyhzh As System.Windows.Forms.TextBox
    Friend WithEvents txtyx As System.Windows.Forms.TextBox
End Class
