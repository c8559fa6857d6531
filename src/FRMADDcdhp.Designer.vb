<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMADDcdhp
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
        Me.daterq = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtnum = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtzy = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtcprkhh = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcprzh = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtcprc = New System.Windows.Forms.TextBox()
        Me.combozt = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtdfdw = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtbsr = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.numje = New System.Windows.Forms.NumericUpDown()
        Me.txtdx = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtdz = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtfkhc = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtfkh = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtzh = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcpr = New System.Windows.Forms.TextBox()
        Me.datedqr = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.datecpr = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txthead2 = New System.Windows.Forms.TextBox()
        Me.txthead = New System.Windows.Forms.TextBox()
        Me.groupzr = New System.Windows.Forms.GroupBox()
        Me.datezrrq = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtzrr = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtsel = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnok = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.gropwt = New System.Windows.Forms.GroupBox()
        Me.datewt = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.grouptx = New System.Windows.Forms.GroupBox()
        Me.numtxje = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.datetxrq = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txttxl = New System.Windows.Forms.TextBox()
        Me.groupdz = New System.Windows.Forms.GroupBox()
        Me.datedz = New System.Windows.Forms.DateTimePicker()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chktx = New System.Windows.Forms.CheckBox()
        Me.datetx = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.numje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.groupzr.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gropwt.SuspendLayout()
        Me.grouptx.SuspendLayout()
        CType(Me.numtxje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupdz.SuspendLayout()
        Me.SuspendLayout()
        '
        'daterq
        '
        Me.daterq.Location = New System.Drawing.Point(80, 286)
        Me.daterq.Name = "daterq"
        Me.daterq.Size = New System.Drawing.Size(204, 21)
        Me.daterq.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 290)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "收票日期："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "票据号码："
        '
        'txtnum
        '
        Me.txtnum.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtnum.Location = New System.Drawing.Point(113, 27)
        Me.txtnum.Name = "txtnum"
        Me.txtnum.Size = New System.Drawing.Size(107, 26)
        Me.txtnum.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.datetx)
        Me.GroupBox1.Controls.Add(Me.chktx)
        Me.GroupBox1.Controls.Add(Me.txtzy)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.combozt)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtdfdw)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtbsr)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.datedqr)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.datecpr)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txthead2)
        Me.GroupBox1.Controls.Add(Me.txthead)
        Me.GroupBox1.Controls.Add(Me.txtnum)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.daterq)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(12, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(696, 364)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtzy
        '
        Me.txtzy.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtzy.Location = New System.Drawing.Point(80, 319)
        Me.txtzy.Multiline = True
        Me.txtzy.Name = "txtzy"
        Me.txtzy.Size = New System.Drawing.Size(204, 39)
        Me.txtzy.TabIndex = 50
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(9, 322)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 12)
        Me.Label24.TabIndex = 49
        Me.Label24.Text = "摘要："
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.txtcprkhh)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtcprzh)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtcprc)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(6, 152)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(684, 47)
        Me.GroupBox3.TabIndex = 48
        Me.GroupBox3.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(215, 16)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(19, 23)
        Me.Button2.TabIndex = 44
        Me.Button2.Text = "SEL"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtcprkhh
        '
        Me.txtcprkhh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtcprkhh.Location = New System.Drawing.Point(471, 16)
        Me.txtcprkhh.Name = "txtcprkhh"
        Me.txtcprkhh.Size = New System.Drawing.Size(206, 21)
        Me.txtcprkhh.TabIndex = 43
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(413, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "开户行："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "持票人："
        '
        'txtcprzh
        '
        Me.txtcprzh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtcprzh.Location = New System.Drawing.Point(286, 17)
        Me.txtcprzh.Name = "txtcprzh"
        Me.txtcprzh.Size = New System.Drawing.Size(118, 21)
        Me.txtcprzh.TabIndex = 40
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(242, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "账号："
        '
        'txtcprc
        '
        Me.txtcprc.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtcprc.Location = New System.Drawing.Point(67, 17)
        Me.txtcprc.Name = "txtcprc"
        Me.txtcprc.Size = New System.Drawing.Size(148, 21)
        Me.txtcprc.TabIndex = 38
        '
        'combozt
        '
        Me.combozt.FormattingEnabled = True
        Me.combozt.Items.AddRange(New Object() {"可用", "转让", "托收", "到账", "贴现"})
        Me.combozt.Location = New System.Drawing.Point(405, 286)
        Me.combozt.Name = "combozt"
        Me.combozt.Size = New System.Drawing.Size(231, 20)
        Me.combozt.TabIndex = 47
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(328, 290)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 12)
        Me.Label17.TabIndex = 46
        Me.Label17.Text = "状态："
        '
        'txtdfdw
        '
        Me.txtdfdw.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtdfdw.Location = New System.Drawing.Point(81, 254)
        Me.txtdfdw.Name = "txtdfdw"
        Me.txtdfdw.Size = New System.Drawing.Size(203, 21)
        Me.txtdfdw.TabIndex = 45
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 257)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 12)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "对方单位："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(328, 257)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 12)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "最后背书人："
        '
        'txtbsr
        '
        Me.txtbsr.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtbsr.Location = New System.Drawing.Point(405, 254)
        Me.txtbsr.Name = "txtbsr"
        Me.txtbsr.Size = New System.Drawing.Size(231, 21)
        Me.txtbsr.TabIndex = 42
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.numje)
        Me.GroupBox5.Controls.Add(Me.txtdx)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(6, 57)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(684, 49)
        Me.GroupBox5.TabIndex = 40
        Me.GroupBox5.TabStop = False
        '
        'numje
        '
        Me.numje.DecimalPlaces = 2
        Me.numje.Location = New System.Drawing.Point(67, 17)
        Me.numje.Maximum = New Decimal(New Integer() {-1530494976, 232830, 0, 0})
        Me.numje.Name = "numje"
        Me.numje.Size = New System.Drawing.Size(134, 21)
        Me.numje.TabIndex = 44
        '
        'txtdx
        '
        Me.txtdx.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtdx.Location = New System.Drawing.Point(272, 17)
        Me.txtdx.Name = "txtdx"
        Me.txtdx.Size = New System.Drawing.Size(296, 21)
        Me.txtdx.TabIndex = 43
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(225, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "大写："
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "票面金额："
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtdz)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtfkhc)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(6, 199)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(684, 49)
        Me.GroupBox4.TabIndex = 39
        Me.GroupBox4.TabStop = False
        '
        'txtdz
        '
        Me.txtdz.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtdz.Location = New System.Drawing.Point(397, 17)
        Me.txtdz.Name = "txtdz"
        Me.txtdz.Size = New System.Drawing.Size(233, 21)
        Me.txtdz.TabIndex = 43
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(322, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "地址："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "付款行："
        '
        'txtfkhc
        '
        Me.txtfkhc.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtfkhc.Location = New System.Drawing.Point(75, 20)
        Me.txtfkhc.Name = "txtfkhc"
        Me.txtfkhc.Size = New System.Drawing.Size(203, 21)
        Me.txtfkhc.TabIndex = 38
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.txtfkh)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtzh)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtcpr)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(6, 106)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(684, 47)
        Me.GroupBox2.TabIndex = 37
        Me.GroupBox2.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(215, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(19, 23)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "SEL"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtfkh
        '
        Me.txtfkh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtfkh.Location = New System.Drawing.Point(471, 16)
        Me.txtfkh.Name = "txtfkh"
        Me.txtfkh.Size = New System.Drawing.Size(206, 21)
        Me.txtfkh.TabIndex = 43
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(413, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "付款行："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "出票人："
        '
        'txtzh
        '
        Me.txtzh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtzh.Location = New System.Drawing.Point(286, 17)
        Me.txtzh.Name = "txtzh"
        Me.txtzh.Size = New System.Drawing.Size(118, 21)
        Me.txtzh.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(242, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "账号："
        '
        'txtcpr
        '
        Me.txtcpr.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtcpr.Location = New System.Drawing.Point(67, 17)
        Me.txtcpr.Name = "txtcpr"
        Me.txtcpr.Size = New System.Drawing.Size(148, 21)
        Me.txtcpr.TabIndex = 38
        '
        'datedqr
        '
        Me.datedqr.Location = New System.Drawing.Point(458, 27)
        Me.datedqr.Name = "datedqr"
        Me.datedqr.Size = New System.Drawing.Size(105, 21)
        Me.datedqr.TabIndex = 32
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(409, 31)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "到期日："
        '
        'datecpr
        '
        Me.datecpr.Location = New System.Drawing.Point(280, 27)
        Me.datecpr.Name = "datecpr"
        Me.datecpr.Size = New System.Drawing.Size(106, 21)
        Me.datecpr.TabIndex = 30
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(231, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "出票日："
        '
        'txthead2
        '
        Me.txthead2.Font = New System.Drawing.Font("宋体", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txthead2.Location = New System.Drawing.Point(72, 40)
        Me.txthead2.Name = "txthead2"
        Me.txthead2.Size = New System.Drawing.Size(40, 18)
        Me.txthead2.TabIndex = 28
        '
        'txthead
        '
        Me.txthead.Font = New System.Drawing.Font("宋体", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txthead.Location = New System.Drawing.Point(72, 20)
        Me.txthead.Name = "txthead"
        Me.txthead.Size = New System.Drawing.Size(40, 18)
        Me.txthead.TabIndex = 27
        '
        'groupzr
        '
        Me.groupzr.Controls.Add(Me.datezrrq)
        Me.groupzr.Controls.Add(Me.Label19)
        Me.groupzr.Controls.Add(Me.Label18)
        Me.groupzr.Controls.Add(Me.txtzrr)
        Me.groupzr.Location = New System.Drawing.Point(12, 381)
        Me.groupzr.Name = "groupzr"
        Me.groupzr.Size = New System.Drawing.Size(696, 63)
        Me.groupzr.TabIndex = 48
        Me.groupzr.TabStop = False
        '
        'datezrrq
        '
        Me.datezrrq.Location = New System.Drawing.Point(367, 20)
        Me.datezrrq.Name = "datezrrq"
        Me.datezrrq.Size = New System.Drawing.Size(207, 21)
        Me.datezrrq.TabIndex = 45
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(290, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 12)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "转让日期："
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 23)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "转让人："
        '
        'txtzrr
        '
        Me.txtzrr.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtzrr.Location = New System.Drawing.Point(76, 20)
        Me.txtzrr.Name = "txtzrr"
        Me.txtzrr.Size = New System.Drawing.Size(208, 21)
        Me.txtzrr.TabIndex = 42
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.txtsel)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.btnok)
        Me.Panel1.Controls.Add(Me.btncancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 452)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(720, 42)
        Me.Panel1.TabIndex = 49
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(169, 7)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(45, 23)
        Me.Button3.TabIndex = 14
        Me.Button3.Text = "查询"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtsel
        '
        Me.txtsel.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtsel.Location = New System.Drawing.Point(88, 7)
        Me.txtsel.Name = "txtsel"
        Me.txtsel.Size = New System.Drawing.Size(78, 23)
        Me.txtsel.TabIndex = 13
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(23, 12)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 12)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "票据号码："
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(489, 7)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(75, 23)
        Me.btnok.TabIndex = 2
        Me.btnok.Text = "确定"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Location = New System.Drawing.Point(600, 7)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(75, 23)
        Me.btncancel.TabIndex = 3
        Me.btncancel.Text = "取消"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'gropwt
        '
        Me.gropwt.Controls.Add(Me.datewt)
        Me.gropwt.Controls.Add(Me.Label20)
        Me.gropwt.Location = New System.Drawing.Point(11, 378)
        Me.gropwt.Name = "gropwt"
        Me.gropwt.Size = New System.Drawing.Size(597, 63)
        Me.gropwt.TabIndex = 50
        Me.gropwt.TabStop = False
        '
        'datewt
        '
        Me.datewt.Location = New System.Drawing.Point(81, 26)
        Me.datewt.Name = "datewt"
        Me.datewt.Size = New System.Drawing.Size(204, 21)
        Me.datewt.TabIndex = 45
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 29)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 12)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "委托日期："
        '
        'grouptx
        '
        Me.grouptx.Controls.Add(Me.numtxje)
        Me.grouptx.Controls.Add(Me.Label23)
        Me.grouptx.Controls.Add(Me.datetxrq)
        Me.grouptx.Controls.Add(Me.Label21)
        Me.grouptx.Controls.Add(Me.Label22)
        Me.grouptx.Controls.Add(Me.txttxl)
        Me.grouptx.Location = New System.Drawing.Point(12, 383)
        Me.grouptx.Name = "grouptx"
        Me.grouptx.Size = New System.Drawing.Size(696, 63)
        Me.grouptx.TabIndex = 49
        Me.grouptx.TabStop = False
        Me.grouptx.Visible = False
        '
        'numtxje
        '
        Me.numtxje.DecimalPlaces = 2
        Me.numtxje.Location = New System.Drawing.Point(221, 20)
        Me.numtxje.Maximum = New Decimal(New Integer() {-1530494976, 232830, 0, 0})
        Me.numtxje.Name = "numtxje"
        Me.numtxje.Size = New System.Drawing.Size(134, 21)
        Me.numtxje.TabIndex = 47
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(156, 23)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 12)
        Me.Label23.TabIndex = 46
        Me.Label23.Text = "贴现金额："
        '
        'datetxrq
        '
        Me.datetxrq.Location = New System.Drawing.Point(447, 20)
        Me.datetxrq.Name = "datetxrq"
        Me.datetxrq.Size = New System.Drawing.Size(127, 21)
        Me.datetxrq.TabIndex = 45
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(370, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 12)
        Me.Label21.TabIndex = 44
        Me.Label21.Text = "贴现日期："
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 23)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 12)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "贴现率："
        '
        'txttxl
        '
        Me.txttxl.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txttxl.Location = New System.Drawing.Point(76, 20)
        Me.txttxl.Name = "txttxl"
        Me.txttxl.Size = New System.Drawing.Size(56, 21)
        Me.txttxl.TabIndex = 42
        Me.txttxl.Text = "0"
        '
        'groupdz
        '
        Me.groupdz.Controls.Add(Me.datedz)
        Me.groupdz.Controls.Add(Me.Label27)
        Me.groupdz.Location = New System.Drawing.Point(13, 381)
        Me.groupdz.Name = "groupdz"
        Me.groupdz.Size = New System.Drawing.Size(695, 63)
        Me.groupdz.TabIndex = 51
        Me.groupdz.TabStop = False
        Me.groupdz.Visible = False
        '
        'datedz
        '
        Me.datedz.Location = New System.Drawing.Point(85, 22)
        Me.datedz.Name = "datedz"
        Me.datedz.Size = New System.Drawing.Size(127, 21)
        Me.datedz.TabIndex = 45
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8, 25)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 12)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "到账日期："
        '
        'chktx
        '
        Me.chktx.AutoSize = True
        Me.chktx.Location = New System.Drawing.Point(331, 318)
        Me.chktx.Name = "chktx"
        Me.chktx.Size = New System.Drawing.Size(96, 16)
        Me.chktx.TabIndex = 51
        Me.chktx.Text = "设定提醒日期"
        Me.chktx.UseVisualStyleBackColor = True
        '
        'datetx
        '
        Me.datetx.Location = New System.Drawing.Point(430, 318)
        Me.datetx.Name = "datetx"
        Me.datetx.Size = New System.Drawing.Size(206, 21)
        Me.datetx.TabIndex = 52
        '
        'FRMADDcdhp
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(720, 494)
        Me.Controls.Add(Me.groupdz)
        Me.Controls.Add(Me.grouptx)
        Me.Controls.Add(Me.gropwt)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.groupzr)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMADDcdhp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "编辑"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.numje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.groupzr.ResumeLayout(False)
        Me.groupzr.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gropwt.ResumeLayout(False)
        Me.gropwt.PerformLayout()
        Me.grouptx.ResumeLayout(False)
        Me.grouptx.PerformLayout()
        CType(Me.numtxje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupdz.ResumeLayout(False)
        Me.groupdz.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents daterq As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtnum As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txthead2 As System.Windows.Forms.TextBox
    Friend WithEvents txthead As System.Windows.Forms.TextBox
    Friend WithEvents datedqr As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents datecpr As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtfkh As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtzh As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcpr As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtdz As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtfkhc As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents numje As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtdx As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtbsr As System.Windows.Forms.TextBox
    Friend WithEvents combozt As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtdfdw As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents groupzr As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtzrr As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents datezrrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents gropwt As System.Windows.Forms.GroupBox
    Friend WithEvents datewt As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents grouptx As System.Windows.Forms.GroupBox
    Friend WithEvents datetxrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtzy As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtcprkhh As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtcprzh As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtcprc As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtsel As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents numtxje As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txttxl As System.Windows.Forms.TextBox
    Friend WithEvents groupdz As System.Windows.Forms.GroupBox
    Friend WithEvents datedz As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents datetx As System.Windows.Forms.DateTimePicker
    Friend WithEvents chktx As System.Windows.Forms.CheckBox
End Class
