Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.更换帐套AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem
        Me.使用说明HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem
        Me.panel2 = New System.Windows.Forms.Panel
        Me.label1 = New System.Windows.Forms.Label
        Me.panel3 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.Panel29 = New System.Windows.Forms.Panel
        Me.LinkLabel22 = New System.Windows.Forms.LinkLabel
        Me.PictureBox32 = New System.Windows.Forms.PictureBox
        Me.Panel28 = New System.Windows.Forms.Panel
        Me.LinkLabel21 = New System.Windows.Forms.LinkLabel
        Me.PictureBox31 = New System.Windows.Forms.PictureBox
        Me.Panel27 = New System.Windows.Forms.Panel
        Me.LinkLabel27 = New System.Windows.Forms.LinkLabel
        Me.PictureBox30 = New System.Windows.Forms.PictureBox
        Me.Panel26 = New System.Windows.Forms.Panel
        Me.LinkLabel26 = New System.Windows.Forms.LinkLabel
        Me.PictureBox29 = New System.Windows.Forms.PictureBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel32 = New System.Windows.Forms.Panel
        Me.LinkLabel23 = New System.Windows.Forms.LinkLabel
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel33 = New System.Windows.Forms.Panel
        Me.LinkLabel24 = New System.Windows.Forms.LinkLabel
        Me.PictureBox36 = New System.Windows.Forms.PictureBox
        Me.Panel31 = New System.Windows.Forms.Panel
        Me.LinkLabel29 = New System.Windows.Forms.LinkLabel
        Me.PictureBox35 = New System.Windows.Forms.PictureBox
        Me.Panel30 = New System.Windows.Forms.Panel
        Me.LinkLabel28 = New System.Windows.Forms.LinkLabel
        Me.PictureBox34 = New System.Windows.Forms.PictureBox
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.LinkLabel13 = New System.Windows.Forms.LinkLabel
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.Panel38 = New System.Windows.Forms.Panel
        Me.LinkLabel34 = New System.Windows.Forms.LinkLabel
        Me.PictureBox41 = New System.Windows.Forms.PictureBox
        Me.Panel37 = New System.Windows.Forms.Panel
        Me.LinkLabel33 = New System.Windows.Forms.LinkLabel
        Me.PictureBox40 = New System.Windows.Forms.PictureBox
        Me.Panel36 = New System.Windows.Forms.Panel
        Me.LinkLabel32 = New System.Windows.Forms.LinkLabel
        Me.PictureBox39 = New System.Windows.Forms.PictureBox
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.LinkLabel15 = New System.Windows.Forms.LinkLabel
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.LinkLabel14 = New System.Windows.Forms.LinkLabel
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Panel39 = New System.Windows.Forms.Panel
        Me.LinkLabel35 = New System.Windows.Forms.LinkLabel
        Me.PictureBox42 = New System.Windows.Forms.PictureBox
        Me.Panel25 = New System.Windows.Forms.Panel
        Me.LinkLabel25 = New System.Windows.Forms.LinkLabel
        Me.PictureBox28 = New System.Windows.Forms.PictureBox
        Me.Panel24 = New System.Windows.Forms.Panel
        Me.LinkLabel20 = New System.Windows.Forms.LinkLabel
        Me.PictureBox27 = New System.Windows.Forms.PictureBox
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.LinkLabel19 = New System.Windows.Forms.LinkLabel
        Me.PictureBox26 = New System.Windows.Forms.PictureBox
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.LinkLabel18 = New System.Windows.Forms.LinkLabel
        Me.PictureBox25 = New System.Windows.Forms.PictureBox
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.LinkLabel17 = New System.Windows.Forms.LinkLabel
        Me.PictureBox24 = New System.Windows.Forms.PictureBox
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.LinkLabel16 = New System.Windows.Forms.LinkLabel
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.PictureBox43 = New System.Windows.Forms.PictureBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.PictureBox44 = New System.Windows.Forms.PictureBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox45 = New System.Windows.Forms.PictureBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.PictureBox46 = New System.Windows.Forms.PictureBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox47 = New System.Windows.Forms.PictureBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.sbar1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.MenuStrip2.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel29.SuspendLayout()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel28.SuspendLayout()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel27.SuspendLayout()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel26.SuspendLayout()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel32.SuspendLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.Panel33.SuspendLayout()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel31.SuspendLayout()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel30.SuspendLayout()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel38.SuspendLayout()
        CType(Me.PictureBox41, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel37.SuspendLayout()
        CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel36.SuspendLayout()
        CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel18.SuspendLayout()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel16.SuspendLayout()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.Panel39.SuspendLayout()
        CType(Me.PictureBox42, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel25.SuspendLayout()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel24.SuspendLayout()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel23.SuspendLayout()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel22.SuspendLayout()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel21.SuspendLayout()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel20.SuspendLayout()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.PictureBox46, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.PictureBox47, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sbar1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'MenuStrip2
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripMenuItem29})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(997, 24)
        Me.MenuStrip2.TabIndex = 6
        Me.MenuStrip2.Text = "MenuStrip2"
        'ToolStripMenuItem7
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.更换帐套AToolStripMenuItem, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripSeparator1, Me.ToolStripMenuItem10, Me.ToolStripSeparator2, Me.ToolStripMenuItem11, Me.ToolStripSeparator3, Me.ToolStripMenuItem12})
        Me.ToolStripMenuItem7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(59, 20)
        Me.ToolStripMenuItem7.Text = "帐套(&Z)"
        '更换帐套AToolStripMenuItem
        Me.更换帐套AToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.更换帐套AToolStripMenuItem.Name = "更换帐套AToolStripMenuItem"
        Me.更换帐套AToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.更换帐套AToolStripMenuItem.Text = "更换帐套(&A)"
        'ToolStripMenuItem8
        Me.ToolStripMenuItem8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem8.Text = "更换操作员(&C)"
        'ToolStripMenuItem9
        Me.ToolStripMenuItem9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem9.Text = "修改密码(&M)"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(145, 6)
        'ToolStripMenuItem10
        Me.ToolStripMenuItem10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem10.Text = "用户管理(&U)"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(145, 6)
        'ToolStripMenuItem11
        Me.ToolStripMenuItem11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem11.Text = "帐套管理(&D)"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(145, 6)
        'ToolStripMenuItem12
        Me.ToolStripMenuItem12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem12.Text = "退出(&Q)"
        'ToolStripMenuItem29
        Me.ToolStripMenuItem29.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem30, Me.使用说明HToolStripMenuItem, Me.ToolStripSeparator6, Me.ToolStripMenuItem31})
        Me.ToolStripMenuItem29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(59, 20)
        Me.ToolStripMenuItem29.Text = "帮助(&H)"
        'ToolStripMenuItem30
        Me.ToolStripMenuItem30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(136, 22)
        Me.ToolStripMenuItem30.Text = "软件注册(&R)"
        '使用说明HToolStripMenuItem
        Me.使用说明HToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.使用说明HToolStripMenuItem.Name = "使用说明HToolStripMenuItem"
        Me.使用说明HToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.使用说明HToolStripMenuItem.Text = "使用说明(&H)"
        'ToolStripSeparator6
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(133, 6)
        'ToolStripMenuItem31
        Me.ToolStripMenuItem31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(136, 22)
        Me.ToolStripMenuItem31.Text = "关于(&A)"
        'panel2
        Me.panel2.Controls.Add(Me.label1)
        Me.panel2.Controls.Add(Me.panel3)
        Me.panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel2.Location = New System.Drawing.Point(0, 24)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(997, 65)
        Me.panel2.TabIndex = 7
        'label1
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.label1.Font = New System.Drawing.Font("华文行楷", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.label1.Location = New System.Drawing.Point(215, 20)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(223, 42)
        Me.label1.TabIndex = 1
        Me.label1.Text = main.strsyssoftname & "出纳通"
        'panel3
        Me.panel3.Location = New System.Drawing.Point(22, -13)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(187, 76)
        Me.panel3.TabIndex = 0
        'Panel4
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.TabControl1)
        Me.Panel4.Controls.Add(Me.Panel1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 89)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(997, 533)
        Me.Panel4.TabIndex = 6
        'TabControl1
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Right
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(1, 5)
        Me.TabControl1.Location = New System.Drawing.Point(222, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(775, 533)
        Me.TabControl1.TabIndex = 11
        'TabPage1
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.Panel7)
        Me.TabPage1.Controls.Add(Me.Panel29)
        Me.TabPage1.Controls.Add(Me.Panel28)
        Me.TabPage1.Controls.Add(Me.Panel27)
        Me.TabPage1.Controls.Add(Me.Panel26)
        Me.TabPage1.Controls.Add(Me.Panel5)
        Me.TabPage1.Controls.Add(Me.Panel6)
        Me.TabPage1.Controls.Add(Me.PictureBox6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(762, 525)
        Me.TabPage1.TabIndex = 0
        'Panel7
        Me.Panel7.Controls.Add(Me.LinkLabel3)
        Me.Panel7.Controls.Add(Me.PictureBox9)
        Me.Panel7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel7.Location = New System.Drawing.Point(119, 372)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(61, 67)
        Me.Panel7.TabIndex = 15
        'LinkLabel3
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel3.Location = New System.Drawing.Point(0, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel3.TabIndex = 2
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "月结"
        'PictureBox9
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox9.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox9.TabIndex = 1
        Me.PictureBox9.TabStop = False
        'Panel29
        Me.Panel29.Controls.Add(Me.LinkLabel22)
        Me.Panel29.Controls.Add(Me.PictureBox32)
        Me.Panel29.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel29.Location = New System.Drawing.Point(496, 227)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(81, 73)
        Me.Panel29.TabIndex = 14
        'LinkLabel22
        Me.LinkLabel22.AutoSize = True
        Me.LinkLabel22.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel22.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel22.Name = "LinkLabel22"
        Me.LinkLabel22.Size = New System.Drawing.Size(77, 12)
        Me.LinkLabel22.TabIndex = 2
        Me.LinkLabel22.TabStop = True
        Me.LinkLabel22.Text = "现金盘点对账"
        'PictureBox32
        Me.PictureBox32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox32.Location = New System.Drawing.Point(14, 7)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox32.TabIndex = 1
        Me.PictureBox32.TabStop = False
        'Panel28
        Me.Panel28.Controls.Add(Me.LinkLabel21)
        Me.Panel28.Controls.Add(Me.PictureBox31)
        Me.Panel28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel28.Location = New System.Drawing.Point(196, 222)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(71, 73)
        Me.Panel28.TabIndex = 13
        'LinkLabel21
        Me.LinkLabel21.AutoSize = True
        Me.LinkLabel21.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel21.Location = New System.Drawing.Point(10, 57)
        Me.LinkLabel21.Name = "LinkLabel21"
        Me.LinkLabel21.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel21.TabIndex = 2
        Me.LinkLabel21.TabStop = True
        Me.LinkLabel21.Text = "账银对账"
        'PictureBox31
        Me.PictureBox31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox31.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox31.TabIndex = 1
        Me.PictureBox31.TabStop = False
        'Panel27
        Me.Panel27.Controls.Add(Me.LinkLabel27)
        Me.Panel27.Controls.Add(Me.PictureBox30)
        Me.Panel27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel27.Location = New System.Drawing.Point(0, 0)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(71, 73)
        Me.Panel27.TabIndex = 12
        'LinkLabel27
        Me.LinkLabel27.AutoSize = True
        Me.LinkLabel27.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel27.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel27.Name = "LinkLabel27"
        Me.LinkLabel27.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel27.TabIndex = 2
        Me.LinkLabel27.TabStop = True
        Me.LinkLabel27.Text = "现金日记账"
        'PictureBox30
        Me.PictureBox30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox30.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox30.TabIndex = 1
        Me.PictureBox30.TabStop = False
        'Panel26
        Me.Panel26.Controls.Add(Me.LinkLabel26)
        Me.Panel26.Controls.Add(Me.PictureBox29)
        Me.Panel26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel26.Location = New System.Drawing.Point(261, 69)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(71, 73)
        Me.Panel26.TabIndex = 11
        'LinkLabel26
        Me.LinkLabel26.AutoSize = True
        Me.LinkLabel26.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel26.Location = New System.Drawing.Point(3, 56)
        Me.LinkLabel26.Name = "LinkLabel26"
        Me.LinkLabel26.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel26.TabIndex = 2
        Me.LinkLabel26.TabStop = True
        Me.LinkLabel26.Text = "银行对账单"
        'PictureBox29
        Me.PictureBox29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox29.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox29.TabIndex = 1
        Me.PictureBox29.TabStop = False
        'Panel5
        Me.Panel5.Controls.Add(Me.LinkLabel1)
        Me.Panel5.Controls.Add(Me.PictureBox7)
        Me.Panel5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel5.Location = New System.Drawing.Point(119, 69)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(71, 73)
        Me.Panel5.TabIndex = 6
        'LinkLabel1
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel1.Location = New System.Drawing.Point(4, 56)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "银行日志账"
        'PictureBox7
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox7.Location = New System.Drawing.Point(7, 4)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(55, 44)
        Me.PictureBox7.TabIndex = 1
        Me.PictureBox7.TabStop = False
        'Panel6
        Me.Panel6.Controls.Add(Me.LinkLabel2)
        Me.Panel6.Controls.Add(Me.PictureBox8)
        Me.Panel6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel6.Location = New System.Drawing.Point(353, 367)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(64, 72)
        Me.Panel6.TabIndex = 2
        'LinkLabel2
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel2.Location = New System.Drawing.Point(7, 53)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel2.TabIndex = 2
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "账账对账"
        'PictureBox8
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox8.Location = New System.Drawing.Point(3, 5)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox8.TabIndex = 1
        Me.PictureBox8.TabStop = False
        'PictureBox6
        Me.PictureBox6.Location = New System.Drawing.Point(39, 40)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(603, 357)
        Me.PictureBox6.TabIndex = 0
        Me.PictureBox6.TabStop = False
        'TabPage2
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.Panel32)
        Me.TabPage2.Controls.Add(Me.Panel12)
        Me.TabPage2.Controls.Add(Me.Panel11)
        Me.TabPage2.Controls.Add(Me.Panel10)
        Me.TabPage2.Controls.Add(Me.Panel9)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(762, 525)
        Me.TabPage2.TabIndex = 1
        'Panel32
        Me.Panel32.Controls.Add(Me.LinkLabel23)
        Me.Panel32.Controls.Add(Me.PictureBox15)
        Me.Panel32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel32.Location = New System.Drawing.Point(305, 233)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(71, 73)
        Me.Panel32.TabIndex = 17
        'LinkLabel23
        Me.LinkLabel23.AutoSize = True
        Me.LinkLabel23.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel23.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel23.Name = "LinkLabel23"
        Me.LinkLabel23.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel23.TabIndex = 2
        Me.LinkLabel23.TabStop = True
        Me.LinkLabel23.Text = "银行日志账"
        'PictureBox15
        Me.PictureBox15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox15.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox15.TabIndex = 1
        Me.PictureBox15.TabStop = False
        'Panel12
        Me.Panel12.Controls.Add(Me.LinkLabel8)
        Me.Panel12.Controls.Add(Me.PictureBox14)
        Me.Panel12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel12.Location = New System.Drawing.Point(91, 233)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(71, 73)
        Me.Panel12.TabIndex = 16
        'LinkLabel8
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel8.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel8.TabIndex = 2
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "现金日记账"
        'PictureBox14
        Me.PictureBox14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox14.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox14.TabIndex = 1
        Me.PictureBox14.TabStop = False
        'Panel11
        Me.Panel11.Controls.Add(Me.LinkLabel7)
        Me.Panel11.Controls.Add(Me.PictureBox13)
        Me.Panel11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel11.Location = New System.Drawing.Point(518, 85)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(71, 73)
        Me.Panel11.TabIndex = 15
        'LinkLabel7
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel7.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel7.TabIndex = 2
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "余额调节表"
        'PictureBox13
        Me.PictureBox13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox13.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox13.TabIndex = 1
        Me.PictureBox13.TabStop = False
        'Panel10
        Me.Panel10.Controls.Add(Me.LinkLabel6)
        Me.Panel10.Controls.Add(Me.PictureBox12)
        Me.Panel10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel10.Location = New System.Drawing.Point(305, 85)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(71, 73)
        Me.Panel10.TabIndex = 14
        'LinkLabel6
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel6.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel6.TabIndex = 2
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "资金月报表"
        'PictureBox12
        Me.PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox12.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox12.TabIndex = 1
        Me.PictureBox12.TabStop = False
        'Panel9
        Me.Panel9.Controls.Add(Me.LinkLabel5)
        Me.Panel9.Controls.Add(Me.PictureBox11)
        Me.Panel9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel9.Location = New System.Drawing.Point(91, 85)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(71, 73)
        Me.Panel9.TabIndex = 13
        'LinkLabel5
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel5.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel5.TabIndex = 2
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "资金日报表"
        'PictureBox11
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox11.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox11.TabIndex = 1
        Me.PictureBox11.TabStop = False
        'TabPage3
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.Panel33)
        Me.TabPage3.Controls.Add(Me.Panel31)
        Me.TabPage3.Controls.Add(Me.Panel30)
        Me.TabPage3.Controls.Add(Me.Panel13)
        Me.TabPage3.Controls.Add(Me.PictureBox16)
        Me.TabPage3.Location = New System.Drawing.Point(4, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(762, 525)
        Me.TabPage3.TabIndex = 2
        'Panel33
        Me.Panel33.Controls.Add(Me.LinkLabel24)
        Me.Panel33.Controls.Add(Me.PictureBox36)
        Me.Panel33.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel33.Location = New System.Drawing.Point(74, 295)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(71, 73)
        Me.Panel33.TabIndex = 14
        'LinkLabel24
        Me.LinkLabel24.AutoSize = True
        Me.LinkLabel24.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel24.Location = New System.Drawing.Point(8, 57)
        Me.LinkLabel24.Name = "LinkLabel24"
        Me.LinkLabel24.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel24.TabIndex = 2
        Me.LinkLabel24.TabStop = True
        Me.LinkLabel24.Text = "支票管理"
        'PictureBox36
        Me.PictureBox36.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox36.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox36.Name = "PictureBox36"
        Me.PictureBox36.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox36.TabIndex = 1
        Me.PictureBox36.TabStop = False
        'Panel31
        Me.Panel31.Controls.Add(Me.LinkLabel29)
        Me.Panel31.Controls.Add(Me.PictureBox35)
        Me.Panel31.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel31.Location = New System.Drawing.Point(528, 139)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(71, 73)
        Me.Panel31.TabIndex = 11
        'LinkLabel29
        Me.LinkLabel29.AutoSize = True
        Me.LinkLabel29.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel29.Location = New System.Drawing.Point(21, 57)
        Me.LinkLabel29.Name = "LinkLabel29"
        Me.LinkLabel29.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel29.TabIndex = 2
        Me.LinkLabel29.TabStop = True
        Me.LinkLabel29.Text = "核销"
        'PictureBox35
        Me.PictureBox35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox35.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox35.Name = "PictureBox35"
        Me.PictureBox35.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox35.TabIndex = 1
        Me.PictureBox35.TabStop = False
        'Panel30
        Me.Panel30.Controls.Add(Me.LinkLabel28)
        Me.Panel30.Controls.Add(Me.PictureBox34)
        Me.Panel30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel30.Location = New System.Drawing.Point(311, 139)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(71, 73)
        Me.Panel30.TabIndex = 10
        'LinkLabel28
        Me.LinkLabel28.AutoSize = True
        Me.LinkLabel28.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel28.Location = New System.Drawing.Point(21, 57)
        Me.LinkLabel28.Name = "LinkLabel28"
        Me.LinkLabel28.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel28.TabIndex = 2
        Me.LinkLabel28.TabStop = True
        Me.LinkLabel28.Text = "领用"
        'PictureBox34
        Me.PictureBox34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox34.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox34.TabIndex = 1
        Me.PictureBox34.TabStop = False
        'Panel13
        Me.Panel13.Controls.Add(Me.LinkLabel9)
        Me.Panel13.Controls.Add(Me.PictureBox17)
        Me.Panel13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel13.Location = New System.Drawing.Point(74, 136)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(71, 73)
        Me.Panel13.TabIndex = 9
        'LinkLabel9
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel9.Location = New System.Drawing.Point(21, 57)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel9.TabIndex = 2
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "购买"
        'PictureBox17
        Me.PictureBox17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox17.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox17.TabIndex = 1
        Me.PictureBox17.TabStop = False
        'PictureBox16
        Me.PictureBox16.Location = New System.Drawing.Point(25, 104)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(603, 145)
        Me.PictureBox16.TabIndex = 8
        Me.PictureBox16.TabStop = False
        'TabPage4
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.Panel8)
        Me.TabPage4.Controls.Add(Me.Panel17)
        Me.TabPage4.Controls.Add(Me.Panel38)
        Me.TabPage4.Controls.Add(Me.Panel37)
        Me.TabPage4.Controls.Add(Me.Panel36)
        Me.TabPage4.Controls.Add(Me.Panel19)
        Me.TabPage4.Controls.Add(Me.Panel18)
        Me.TabPage4.Controls.Add(Me.Panel16)
        Me.TabPage4.Controls.Add(Me.Panel15)
        Me.TabPage4.Location = New System.Drawing.Point(4, 4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(762, 525)
        Me.TabPage4.TabIndex = 3
        'Panel8
        Me.Panel8.Controls.Add(Me.LinkLabel4)
        Me.Panel8.Controls.Add(Me.PictureBox10)
        Me.Panel8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel8.Location = New System.Drawing.Point(550, 75)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(91, 83)
        Me.Panel8.TabIndex = 22
        'LinkLabel4
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel4.Location = New System.Drawing.Point(19, 63)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel4.TabIndex = 2
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "员工管理"
        'PictureBox10
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox10.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(76, 50)
        Me.PictureBox10.TabIndex = 1
        Me.PictureBox10.TabStop = False
        'Panel17
        Me.Panel17.Controls.Add(Me.LinkLabel13)
        Me.Panel17.Controls.Add(Me.PictureBox20)
        Me.Panel17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel17.Location = New System.Drawing.Point(138, 374)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(89, 83)
        Me.Panel17.TabIndex = 21
        'LinkLabel13
        Me.LinkLabel13.AutoSize = True
        Me.LinkLabel13.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel13.Location = New System.Drawing.Point(30, 63)
        Me.LinkLabel13.Name = "LinkLabel13"
        Me.LinkLabel13.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel13.TabIndex = 2
        Me.LinkLabel13.TabStop = True
        Me.LinkLabel13.Text = "币种"
        'PictureBox20
        Me.PictureBox20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox20.Location = New System.Drawing.Point(16, 8)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox20.TabIndex = 1
        Me.PictureBox20.TabStop = False
        'Panel38
        Me.Panel38.Controls.Add(Me.LinkLabel34)
        Me.Panel38.Controls.Add(Me.PictureBox41)
        Me.Panel38.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel38.Location = New System.Drawing.Point(552, 228)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(89, 83)
        Me.Panel38.TabIndex = 20
        'LinkLabel34
        Me.LinkLabel34.AutoSize = True
        Me.LinkLabel34.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel34.Location = New System.Drawing.Point(17, 62)
        Me.LinkLabel34.Name = "LinkLabel34"
        Me.LinkLabel34.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel34.TabIndex = 2
        Me.LinkLabel34.TabStop = True
        Me.LinkLabel34.Text = "支票用途"
        'PictureBox41
        Me.PictureBox41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox41.Location = New System.Drawing.Point(16, 8)
        Me.PictureBox41.Name = "PictureBox41"
        Me.PictureBox41.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox41.TabIndex = 1
        Me.PictureBox41.TabStop = False
        'Panel37
        Me.Panel37.Controls.Add(Me.LinkLabel33)
        Me.Panel37.Controls.Add(Me.PictureBox40)
        Me.Panel37.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel37.Location = New System.Drawing.Point(136, 228)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(89, 83)
        Me.Panel37.TabIndex = 19
        'LinkLabel33
        Me.LinkLabel33.AutoSize = True
        Me.LinkLabel33.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel33.Location = New System.Drawing.Point(17, 62)
        Me.LinkLabel33.Name = "LinkLabel33"
        Me.LinkLabel33.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel33.TabIndex = 2
        Me.LinkLabel33.TabStop = True
        Me.LinkLabel33.Text = "常用摘要"
        'PictureBox40
        Me.PictureBox40.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox40.Location = New System.Drawing.Point(16, 8)
        Me.PictureBox40.Name = "PictureBox40"
        Me.PictureBox40.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox40.TabIndex = 1
        Me.PictureBox40.TabStop = False
        'Panel36
        Me.Panel36.Controls.Add(Me.LinkLabel32)
        Me.Panel36.Controls.Add(Me.PictureBox39)
        Me.Panel36.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel36.Location = New System.Drawing.Point(552, 374)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(89, 83)
        Me.Panel36.TabIndex = 18
        'LinkLabel32
        Me.LinkLabel32.AutoSize = True
        Me.LinkLabel32.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel32.Location = New System.Drawing.Point(17, 63)
        Me.LinkLabel32.Name = "LinkLabel32"
        Me.LinkLabel32.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel32.TabIndex = 2
        Me.LinkLabel32.TabStop = True
        Me.LinkLabel32.Text = "核算项目"
        'PictureBox39
        Me.PictureBox39.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox39.Location = New System.Drawing.Point(16, 6)
        Me.PictureBox39.Name = "PictureBox39"
        Me.PictureBox39.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox39.TabIndex = 1
        Me.PictureBox39.TabStop = False
        'Panel19
        Me.Panel19.Controls.Add(Me.LinkLabel15)
        Me.Panel19.Controls.Add(Me.PictureBox22)
        Me.Panel19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel19.Location = New System.Drawing.Point(335, 228)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(91, 83)
        Me.Panel19.TabIndex = 17
        'LinkLabel15
        Me.LinkLabel15.AutoSize = True
        Me.LinkLabel15.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel15.Location = New System.Drawing.Point(14, 63)
        Me.LinkLabel15.Name = "LinkLabel15"
        Me.LinkLabel15.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel15.TabIndex = 2
        Me.LinkLabel15.TabStop = True
        Me.LinkLabel15.Text = "结算方式"
        'PictureBox22
        Me.PictureBox22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox22.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(49, 44)
        Me.PictureBox22.TabIndex = 1
        Me.PictureBox22.TabStop = False
        'Panel18
        Me.Panel18.Controls.Add(Me.LinkLabel14)
        Me.Panel18.Controls.Add(Me.PictureBox21)
        Me.Panel18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel18.Location = New System.Drawing.Point(136, 75)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(91, 83)
        Me.Panel18.TabIndex = 16
        'LinkLabel14
        Me.LinkLabel14.AutoSize = True
        Me.LinkLabel14.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel14.Location = New System.Drawing.Point(16, 63)
        Me.LinkLabel14.Name = "LinkLabel14"
        Me.LinkLabel14.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel14.TabIndex = 2
        Me.LinkLabel14.TabStop = True
        Me.LinkLabel14.Text = "账户管理"
        'PictureBox21
        Me.PictureBox21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox21.Location = New System.Drawing.Point(15, 10)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox21.TabIndex = 1
        Me.PictureBox21.TabStop = False
        'Panel16
        Me.Panel16.Controls.Add(Me.LinkLabel12)
        Me.Panel16.Controls.Add(Me.PictureBox19)
        Me.Panel16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel16.Location = New System.Drawing.Point(335, 374)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(91, 83)
        Me.Panel16.TabIndex = 14
        'LinkLabel12
        Me.LinkLabel12.AutoSize = True
        Me.LinkLabel12.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel12.Location = New System.Drawing.Point(20, 62)
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel12.TabIndex = 2
        Me.LinkLabel12.TabStop = True
        Me.LinkLabel12.Text = "往来单位"
        'PictureBox19
        Me.PictureBox19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox19.Location = New System.Drawing.Point(11, 6)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(64, 41)
        Me.PictureBox19.TabIndex = 1
        Me.PictureBox19.TabStop = False
        'Panel15
        Me.Panel15.Controls.Add(Me.LinkLabel11)
        Me.Panel15.Controls.Add(Me.PictureBox18)
        Me.Panel15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel15.Location = New System.Drawing.Point(335, 75)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(91, 83)
        Me.Panel15.TabIndex = 13
        'LinkLabel11
        Me.LinkLabel11.AutoSize = True
        Me.LinkLabel11.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel11.Location = New System.Drawing.Point(23, 63)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel11.TabIndex = 2
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "组织结构"
        'PictureBox18
        Me.PictureBox18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox18.Location = New System.Drawing.Point(14, 10)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(64, 50)
        Me.PictureBox18.TabIndex = 1
        Me.PictureBox18.TabStop = False
        'TabPage5
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.Add(Me.Panel39)
        Me.TabPage5.Controls.Add(Me.Panel25)
        Me.TabPage5.Controls.Add(Me.Panel24)
        Me.TabPage5.Controls.Add(Me.Panel23)
        Me.TabPage5.Controls.Add(Me.Panel22)
        Me.TabPage5.Controls.Add(Me.Panel21)
        Me.TabPage5.Controls.Add(Me.Panel20)
        Me.TabPage5.Location = New System.Drawing.Point(4, 4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(762, 525)
        Me.TabPage5.TabIndex = 4
        'Panel39
        Me.Panel39.Controls.Add(Me.LinkLabel35)
        Me.Panel39.Controls.Add(Me.PictureBox42)
        Me.Panel39.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel39.Location = New System.Drawing.Point(134, 82)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(89, 83)
        Me.Panel39.TabIndex = 24
        'LinkLabel35
        Me.LinkLabel35.AutoSize = True
        Me.LinkLabel35.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel35.Location = New System.Drawing.Point(18, 63)
        Me.LinkLabel35.Name = "LinkLabel35"
        Me.LinkLabel35.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel35.TabIndex = 2
        Me.LinkLabel35.TabStop = True
        Me.LinkLabel35.Text = "账套参数"
        'PictureBox42
        Me.PictureBox42.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox42.Location = New System.Drawing.Point(14, 8)
        Me.PictureBox42.Name = "PictureBox42"
        Me.PictureBox42.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox42.TabIndex = 1
        Me.PictureBox42.TabStop = False
        'Panel25
        Me.Panel25.Controls.Add(Me.LinkLabel25)
        Me.Panel25.Controls.Add(Me.PictureBox28)
        Me.Panel25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel25.Location = New System.Drawing.Point(551, 75)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(91, 83)
        Me.Panel25.TabIndex = 23
        'LinkLabel25
        Me.LinkLabel25.AutoSize = True
        Me.LinkLabel25.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel25.Location = New System.Drawing.Point(8, 63)
        Me.LinkLabel25.Name = "LinkLabel25"
        Me.LinkLabel25.Size = New System.Drawing.Size(77, 12)
        Me.LinkLabel25.TabIndex = 2
        Me.LinkLabel25.TabStop = True
        Me.LinkLabel25.Text = "挂接参数设置"
        'PictureBox28
        Me.PictureBox28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox28.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox28.TabIndex = 1
        Me.PictureBox28.TabStop = False
        'Panel24
        Me.Panel24.Controls.Add(Me.LinkLabel20)
        Me.Panel24.Controls.Add(Me.PictureBox27)
        Me.Panel24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel24.Location = New System.Drawing.Point(330, 357)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(91, 83)
        Me.Panel24.TabIndex = 22
        'LinkLabel20
        Me.LinkLabel20.AutoSize = True
        Me.LinkLabel20.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel20.Location = New System.Drawing.Point(32, 63)
        Me.LinkLabel20.Name = "LinkLabel20"
        Me.LinkLabel20.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel20.TabIndex = 2
        Me.LinkLabel20.TabStop = True
        Me.LinkLabel20.Text = "备份"
        'PictureBox27
        Me.PictureBox27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox27.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox27.TabIndex = 1
        Me.PictureBox27.TabStop = False
        'Panel23
        Me.Panel23.Controls.Add(Me.LinkLabel19)
        Me.Panel23.Controls.Add(Me.PictureBox26)
        Me.Panel23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel23.Location = New System.Drawing.Point(134, 365)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(91, 83)
        Me.Panel23.TabIndex = 21
        'LinkLabel19
        Me.LinkLabel19.AutoSize = True
        Me.LinkLabel19.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel19.Location = New System.Drawing.Point(30, 63)
        Me.LinkLabel19.Name = "LinkLabel19"
        Me.LinkLabel19.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel19.TabIndex = 2
        Me.LinkLabel19.TabStop = True
        Me.LinkLabel19.Text = "恢复"
        'PictureBox26
        Me.PictureBox26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox26.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox26.TabIndex = 1
        Me.PictureBox26.TabStop = False
        'Panel22
        Me.Panel22.Controls.Add(Me.LinkLabel18)
        Me.Panel22.Controls.Add(Me.PictureBox25)
        Me.Panel22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel22.Location = New System.Drawing.Point(330, 220)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(91, 83)
        Me.Panel22.TabIndex = 20
        'LinkLabel18
        Me.LinkLabel18.AutoSize = True
        Me.LinkLabel18.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel18.Location = New System.Drawing.Point(19, 63)
        Me.LinkLabel18.Name = "LinkLabel18"
        Me.LinkLabel18.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel18.TabIndex = 2
        Me.LinkLabel18.TabStop = True
        Me.LinkLabel18.Text = "修改密码"
        'PictureBox25
        Me.PictureBox25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox25.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox25.TabIndex = 1
        Me.PictureBox25.TabStop = False
        'Panel21
        Me.Panel21.Controls.Add(Me.LinkLabel17)
        Me.Panel21.Controls.Add(Me.PictureBox24)
        Me.Panel21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel21.Location = New System.Drawing.Point(132, 220)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(91, 83)
        Me.Panel21.TabIndex = 19
        'LinkLabel17
        Me.LinkLabel17.AutoSize = True
        Me.LinkLabel17.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel17.Location = New System.Drawing.Point(16, 63)
        Me.LinkLabel17.Name = "LinkLabel17"
        Me.LinkLabel17.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel17.TabIndex = 2
        Me.LinkLabel17.TabStop = True
        Me.LinkLabel17.Text = "登录权限"
        'PictureBox24
        Me.PictureBox24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox24.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox24.TabIndex = 1
        Me.PictureBox24.TabStop = False
        'Panel20
        Me.Panel20.Controls.Add(Me.LinkLabel16)
        Me.Panel20.Controls.Add(Me.PictureBox23)
        Me.Panel20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel20.Location = New System.Drawing.Point(330, 82)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(91, 83)
        Me.Panel20.TabIndex = 18
        'LinkLabel16
        Me.LinkLabel16.AutoSize = True
        Me.LinkLabel16.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel16.Location = New System.Drawing.Point(16, 63)
        Me.LinkLabel16.Name = "LinkLabel16"
        Me.LinkLabel16.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel16.TabIndex = 2
        Me.LinkLabel16.TabStop = True
        Me.LinkLabel16.Text = "账套管理"
        'PictureBox23
        Me.PictureBox23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox23.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(48, 44)
        Me.PictureBox23.TabIndex = 1
        Me.PictureBox23.TabStop = False
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Controls.Add(Me.GroupBox7)
        Me.Panel1.Controls.Add(Me.GroupBox8)
        Me.Panel1.Controls.Add(Me.GroupBox9)
        Me.Panel1.Controls.Add(Me.GroupBox10)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(222, 533)
        Me.Panel1.TabIndex = 10
        'GroupBox6
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.PictureBox43)
        Me.GroupBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox6.Location = New System.Drawing.Point(3, 334)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(104, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "系统设置"
        'PictureBox43
        Me.PictureBox43.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox43.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox43.Name = "PictureBox43"
        Me.PictureBox43.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox43.TabIndex = 0
        Me.PictureBox43.TabStop = False
        'GroupBox7
        Me.GroupBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.PictureBox44)
        Me.GroupBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.White
        Me.GroupBox7.Location = New System.Drawing.Point(3, 260)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(104, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 16)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "基础数据"
        'PictureBox44
        Me.PictureBox44.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox44.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox44.Name = "PictureBox44"
        Me.PictureBox44.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox44.TabIndex = 0
        Me.PictureBox44.TabStop = False
        'GroupBox8
        Me.GroupBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Controls.Add(Me.PictureBox45)
        Me.GroupBox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox8.Location = New System.Drawing.Point(3, 186)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(104, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 16)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "支票薄"
        'PictureBox45
        Me.PictureBox45.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox45.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox45.Name = "PictureBox45"
        Me.PictureBox45.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox45.TabIndex = 0
        Me.PictureBox45.TabStop = False
        'GroupBox9
        Me.GroupBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox9.Controls.Add(Me.Label10)
        Me.GroupBox9.Controls.Add(Me.PictureBox46)
        Me.GroupBox9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox9.Location = New System.Drawing.Point(3, 112)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(104, 34)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 16)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "报表与账薄"
        'PictureBox46
        Me.PictureBox46.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox46.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox46.Name = "PictureBox46"
        Me.PictureBox46.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox46.TabIndex = 0
        Me.PictureBox46.TabStop = False
        'GroupBox10
        Me.GroupBox10.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox10.Controls.Add(Me.Label11)
        Me.GroupBox10.Controls.Add(Me.PictureBox47)
        Me.GroupBox10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox10.Location = New System.Drawing.Point(3, 38)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(104, 34)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 16)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "日记账"
        'PictureBox47
        Me.PictureBox47.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox47.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox47.Name = "PictureBox47"
        Me.PictureBox47.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox47.TabIndex = 0
        Me.PictureBox47.TabStop = False
        'Button2
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button2.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.Location = New System.Drawing.Point(0, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(222, 33)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "管理功能模块"
        Me.Button2.UseVisualStyleBackColor = True
        'Timer1
        Me.Timer1.Enabled = True
        'sbar1
        Me.sbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.sbar1.Location = New System.Drawing.Point(0, 600)
        Me.sbar1.Name = "sbar1"
        Me.sbar1.Size = New System.Drawing.Size(997, 22)
        Me.sbar1.TabIndex = 10
        Me.sbar1.Text = "StatusStrip1"
        'ToolStripStatusLabel1
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(400, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        'ToolStripStatusLabel2
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(133, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        'ToolStripStatusLabel3
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(133, 17)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        'GroupBox5
        Me.GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.PictureBox5)
        Me.GroupBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox5.Location = New System.Drawing.Point(3, 334)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(104, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "系统设置"
        'PictureBox5
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox5.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        'GroupBox4
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.PictureBox4)
        Me.GroupBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(3, 260)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(104, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "基础数据"
        'PictureBox4
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox4.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        'GroupBox3
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.PictureBox3)
        Me.GroupBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox3.Location = New System.Drawing.Point(3, 186)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(104, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "支票薄"
        'PictureBox3
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox3.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        'GroupBox2
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox2.Location = New System.Drawing.Point(3, 112)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(104, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "报表与账薄"
        'PictureBox2
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox2.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox1.Location = New System.Drawing.Point(3, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(104, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "日记账"
        'PictureBox1
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        'Button1
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button1.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(222, 33)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "管理功能模块"
        Me.Button1.UseVisualStyleBackColor = True
        'Form1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(997, 622)
        Me.Controls.Add(Me.sbar1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.MenuStrip2)
        Me.IsMdiContainer = True
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel32.ResumeLayout(False)
        Me.Panel32.PerformLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.Panel33.PerformLayout()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel38.ResumeLayout(False)
        Me.Panel38.PerformLayout()
        CType(Me.PictureBox41, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel37.ResumeLayout(False)
        Me.Panel37.PerformLayout()
        CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel36.ResumeLayout(False)
        Me.Panel36.PerformLayout()
        CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel39.ResumeLayout(False)
        Me.Panel39.PerformLayout()
        CType(Me.PictureBox42, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.PictureBox46, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.PictureBox47, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sbar1.ResumeLayout(False)
        Me.sbar1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 更换帐套AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 使用说明HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel22 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel21 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel27 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel26 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel23 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel8 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel24 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox36 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel29 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox35 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel28 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox34 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel13 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel38 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel34 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox41 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel37 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel33 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox40 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel36 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel32 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox39 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel15 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel14 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel12 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel11 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Panel39 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel35 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox42 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel25 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel20 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel19 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel18 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel17 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel16 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox43 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox44 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox45 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox46 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox47 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents sbar1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
