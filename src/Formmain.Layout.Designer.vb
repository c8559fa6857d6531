Partial Class Formmain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Formmain))
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.更换帐套AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.年度结转YToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.日记账ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.现金账ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.现金盘点对账ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.银行账ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.银行对账单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.账银对账ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.账账对账ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.月结ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.报表与账薄BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.资金日报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.资金月报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.余额调节表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.现金日记账ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.银行日记账ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.支票薄PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.购买ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.领用ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.核销ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.支票管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.现金流量表CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.现金流量表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.承兑汇票ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.承兑汇票ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.到期提醒ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.借款管理RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.借款统计ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.分借款人统计ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.基础数据MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.账户管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.组织结构ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.员工管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.常用摘要ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.结算方式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.支票用途ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.币种ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.往来单位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.核算项目ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会计科目ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.会计科目ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.现金流量科目ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.系统设置SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.账套参数ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.账套管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.挂接参数设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.登陆权限ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.修改密码ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.恢复ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.备份ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.使用说明HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.sbar1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.panrjz = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.LinkLabel22 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox32 = New System.Windows.Forms.PictureBox()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.LinkLabel21 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox31 = New System.Windows.Forms.PictureBox()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.LinkLabel26 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox29 = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.LinkLabel27 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox30 = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.panbb = New System.Windows.Forms.Panel()
        Me.Panel48 = New System.Windows.Forms.Panel()
        Me.LinkLabel48 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox48 = New System.Windows.Forms.PictureBox()
        Me.Panel49 = New System.Windows.Forms.Panel()
        Me.LinkLabel49 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox49 = New System.Windows.Forms.PictureBox()
        Me.Panel47 = New System.Windows.Forms.Panel()
        Me.LinkLabel47 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox47 = New System.Windows.Forms.PictureBox()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.LinkLabel23 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.panzp = New System.Windows.Forms.Panel()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.LinkLabel29 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox35 = New System.Windows.Forms.PictureBox()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.LinkLabel28 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox34 = New System.Windows.Forms.PictureBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.LinkLabel24 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox36 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.LinkLabel39 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel45 = New System.Windows.Forms.Panel()
        Me.LinkLabel45 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox45 = New System.Windows.Forms.PictureBox()
        Me.Panel40 = New System.Windows.Forms.Panel()
        Me.LinkLabel40 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox33 = New System.Windows.Forms.PictureBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Panel46 = New System.Windows.Forms.Panel()
        Me.LinkLabel46 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox46 = New System.Windows.Forms.PictureBox()
        Me.Panel44 = New System.Windows.Forms.Panel()
        Me.LinkLabel44 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox44 = New System.Windows.Forms.PictureBox()
        Me.Panel41 = New System.Windows.Forms.Panel()
        Me.LinkLabel41 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox37 = New System.Windows.Forms.PictureBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.panjcsj = New System.Windows.Forms.Panel()
        Me.Panel42 = New System.Windows.Forms.Panel()
        Me.LinkLabel42 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox38 = New System.Windows.Forms.PictureBox()
        Me.Panel43 = New System.Windows.Forms.Panel()
        Me.LinkLabel43 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox43 = New System.Windows.Forms.PictureBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.LinkLabel13 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.LinkLabel34 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox41 = New System.Windows.Forms.PictureBox()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.LinkLabel33 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox40 = New System.Windows.Forms.PictureBox()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.LinkLabel32 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox39 = New System.Windows.Forms.PictureBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.LinkLabel15 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.LinkLabel14 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.panxtsz = New System.Windows.Forms.Panel()
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.LinkLabel35 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox42 = New System.Windows.Forms.PictureBox()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.LinkLabel25 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox28 = New System.Windows.Forms.PictureBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.LinkLabel20 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox27 = New System.Windows.Forms.PictureBox()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.LinkLabel19 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.LinkLabel18 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.LinkLabel17 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.LinkLabel16 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.LinkLabel38 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel37 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel36 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel31 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel30 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnjk = New System.Windows.Forms.Button()
        Me.btnhp = New System.Windows.Forms.Button()
        Me.btnxj = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.MenuStrip2.SuspendLayout()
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
        Me.Panel2.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.panrjz.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel29.SuspendLayout()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel28.SuspendLayout()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel26.SuspendLayout()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel27.SuspendLayout()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.panbb.SuspendLayout()
        Me.Panel48.SuspendLayout()
        CType(Me.PictureBox48, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel49.SuspendLayout()
        CType(Me.PictureBox49, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel47.SuspendLayout()
        CType(Me.PictureBox47, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.panzp.SuspendLayout()
        Me.Panel31.SuspendLayout()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel30.SuspendLayout()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel33.SuspendLayout()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.Panel45.SuspendLayout()
        CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel40.SuspendLayout()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.Panel46.SuspendLayout()
        CType(Me.PictureBox46, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel44.SuspendLayout()
        CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel41.SuspendLayout()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.panjcsj.SuspendLayout()
        Me.Panel42.SuspendLayout()
        CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel43.SuspendLayout()
        CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TabPage7.SuspendLayout()
        Me.panxtsz.SuspendLayout()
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
        Me.Panel34.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip2
        '
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.日记账ToolStripMenuItem, Me.报表与账薄BToolStripMenuItem, Me.支票薄PToolStripMenuItem, Me.现金流量表CToolStripMenuItem, Me.承兑汇票ToolStripMenuItem, Me.借款管理RToolStripMenuItem, Me.基础数据MToolStripMenuItem, Me.系统设置SToolStripMenuItem, Me.ToolStripMenuItem29})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1028, 25)
        Me.MenuStrip2.TabIndex = 6
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.更换帐套AToolStripMenuItem, Me.ToolStripMenuItem9, Me.ToolStripSeparator1, Me.ToolStripMenuItem10, Me.ToolStripSeparator2, Me.ToolStripMenuItem11, Me.年度结转YToolStripMenuItem, Me.ToolStripSeparator3, Me.ToolStripMenuItem12})
        Me.ToolStripMenuItem7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(59, 21)
        Me.ToolStripMenuItem7.Text = "帐套(&Z)"
        '
        '更换帐套AToolStripMenuItem
        '
        Me.更换帐套AToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.更换帐套AToolStripMenuItem.Name = "更换帐套AToolStripMenuItem"
        Me.更换帐套AToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.更换帐套AToolStripMenuItem.Text = "重新登录(&A)"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem9.Text = "修改口令(&M)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(141, 6)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem10.Text = "用户管理(&U)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(141, 6)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem11.Text = "帐套管理(&D)"
        '
        '年度结转YToolStripMenuItem
        '
        Me.年度结转YToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.年度结转YToolStripMenuItem.Name = "年度结转YToolStripMenuItem"
        Me.年度结转YToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.年度结转YToolStripMenuItem.Text = "年度结转(&Y)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(141, 6)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem12.Text = "退出(&Q)"
        '
        '日记账ToolStripMenuItem
        '
        Me.日记账ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.现金账ToolStripMenuItem, Me.现金盘点对账ToolStripMenuItem, Me.ToolStripMenuItem1, Me.银行账ToolStripMenuItem, Me.银行对账单ToolStripMenuItem, Me.账银对账ToolStripMenuItem, Me.ToolStripMenuItem2, Me.账账对账ToolStripMenuItem, Me.ToolStripMenuItem3, Me.月结ToolStripMenuItem})
        Me.日记账ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.日记账ToolStripMenuItem.Name = "日记账ToolStripMenuItem"
        Me.日记账ToolStripMenuItem.Size = New System.Drawing.Size(73, 21)
        Me.日记账ToolStripMenuItem.Text = "日记账(&D)"
        '
        '现金账ToolStripMenuItem
        '
        Me.现金账ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.现金账ToolStripMenuItem.Name = "现金账ToolStripMenuItem"
        Me.现金账ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.现金账ToolStripMenuItem.Text = "现金账"
        '
        '现金盘点对账ToolStripMenuItem
        '
        Me.现金盘点对账ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.现金盘点对账ToolStripMenuItem.Name = "现金盘点对账ToolStripMenuItem"
        Me.现金盘点对账ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.现金盘点对账ToolStripMenuItem.Text = "现金盘点对账"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(145, 6)
        '
        '银行账ToolStripMenuItem
        '
        Me.银行账ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.银行账ToolStripMenuItem.Name = "银行账ToolStripMenuItem"
        Me.银行账ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.银行账ToolStripMenuItem.Text = "银行账"
        '
        '银行对账单ToolStripMenuItem
        '
        Me.银行对账单ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.银行对账单ToolStripMenuItem.Name = "银行对账单ToolStripMenuItem"
        Me.银行对账单ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.银行对账单ToolStripMenuItem.Text = "银行对账单"
        '
        '账银对账ToolStripMenuItem
        '
        Me.账银对账ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.账银对账ToolStripMenuItem.Name = "账银对账ToolStripMenuItem"
        Me.账银对账ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.账银对账ToolStripMenuItem.Text = "账银对账"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(145, 6)
        '
        '账账对账ToolStripMenuItem
        '
        Me.账账对账ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.账账对账ToolStripMenuItem.Name = "账账对账ToolStripMenuItem"
        Me.账账对账ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.账账对账ToolStripMenuItem.Text = "账账对账"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(145, 6)
        '
        '月结ToolStripMenuItem
        '
        Me.月结ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.月结ToolStripMenuItem.Name = "月结ToolStripMenuItem"
        Me.月结ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.月结ToolStripMenuItem.Text = "月结"
        '
        '报表与账薄BToolStripMenuItem
        '
        Me.报表与账薄BToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.资金日报表ToolStripMenuItem, Me.资金月报表ToolStripMenuItem, Me.余额调节表ToolStripMenuItem, Me.ToolStripMenuItem4, Me.现金日记账ToolStripMenuItem, Me.银行日记账ToolStripMenuItem})
        Me.报表与账薄BToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.报表与账薄BToolStripMenuItem.Name = "报表与账薄BToolStripMenuItem"
        Me.报表与账薄BToolStripMenuItem.Size = New System.Drawing.Size(96, 21)
        Me.报表与账薄BToolStripMenuItem.Text = "报表与账薄(&B)"
        '
        '资金日报表ToolStripMenuItem
        '
        Me.资金日报表ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.资金日报表ToolStripMenuItem.Name = "资金日报表ToolStripMenuItem"
        Me.资金日报表ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.资金日报表ToolStripMenuItem.Text = "资金日报表"
        '
        '资金月报表ToolStripMenuItem
        '
        Me.资金月报表ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.资金月报表ToolStripMenuItem.Name = "资金月报表ToolStripMenuItem"
        Me.资金月报表ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.资金月报表ToolStripMenuItem.Text = "资金月报表"
        '
        '余额调节表ToolStripMenuItem
        '
        Me.余额调节表ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.余额调节表ToolStripMenuItem.Name = "余额调节表ToolStripMenuItem"
        Me.余额调节表ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.余额调节表ToolStripMenuItem.Text = "余额调节表"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(133, 6)
        '
        '现金日记账ToolStripMenuItem
        '
        Me.现金日记账ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.现金日记账ToolStripMenuItem.Name = "现金日记账ToolStripMenuItem"
        Me.现金日记账ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.现金日记账ToolStripMenuItem.Text = "现金日记账"
        '
        '银行日记账ToolStripMenuItem
        '
        Me.银行日记账ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.银行日记账ToolStripMenuItem.Name = "银行日记账ToolStripMenuItem"
        Me.银行日记账ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.银行日记账ToolStripMenuItem.Text = "银行日记账"
        '
        '支票薄PToolStripMenuItem
        '
        Me.支票薄PToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.购买ToolStripMenuItem, Me.领用ToolStripMenuItem, Me.核销ToolStripMenuItem, Me.ToolStripMenuItem5, Me.支票管理ToolStripMenuItem})
        Me.支票薄PToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.支票薄PToolStripMenuItem.Name = "支票薄PToolStripMenuItem"
        Me.支票薄PToolStripMenuItem.Size = New System.Drawing.Size(71, 21)
        Me.支票薄PToolStripMenuItem.Text = "支票薄(&P)"
        '
        '购买ToolStripMenuItem
        '
        Me.购买ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.购买ToolStripMenuItem.Name = "购买ToolStripMenuItem"
        Me.购买ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.购买ToolStripMenuItem.Text = "购买"
        '
        '领用ToolStripMenuItem
        '
        Me.领用ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.领用ToolStripMenuItem.Name = "领用ToolStripMenuItem"
        Me.领用ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.领用ToolStripMenuItem.Text = "领用"
        '
        '核销ToolStripMenuItem
        '
        Me.核销ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.核销ToolStripMenuItem.Name = "核销ToolStripMenuItem"
        Me.核销ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.核销ToolStripMenuItem.Text = "核销"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(121, 6)
        '
        '支票管理ToolStripMenuItem
        '
        Me.支票管理ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.支票管理ToolStripMenuItem.Name = "支票管理ToolStripMenuItem"
        Me.支票管理ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.支票管理ToolStripMenuItem.Text = "支票管理"
        '
        '现金流量表CToolStripMenuItem
        '
        Me.现金流量表CToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.现金流量表ToolStripMenuItem})
        Me.现金流量表CToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.现金流量表CToolStripMenuItem.Name = "现金流量表CToolStripMenuItem"
        Me.现金流量表CToolStripMenuItem.Size = New System.Drawing.Size(96, 21)
        Me.现金流量表CToolStripMenuItem.Text = "现金流量表(&C)"
        '
        '现金流量表ToolStripMenuItem
        '
        Me.现金流量表ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.现金流量表ToolStripMenuItem.Name = "现金流量表ToolStripMenuItem"
        Me.现金流量表ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.现金流量表ToolStripMenuItem.Text = "现金流量表"
        '
        '承兑汇票ToolStripMenuItem
        '
        Me.承兑汇票ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.承兑汇票ToolStripMenuItem1, Me.到期提醒ToolStripMenuItem})
        Me.承兑汇票ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.承兑汇票ToolStripMenuItem.Name = "承兑汇票ToolStripMenuItem"
        Me.承兑汇票ToolStripMenuItem.Size = New System.Drawing.Size(83, 21)
        Me.承兑汇票ToolStripMenuItem.Text = "承兑汇票(&E)"
        '
        '承兑汇票ToolStripMenuItem1
        '
        Me.承兑汇票ToolStripMenuItem1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.承兑汇票ToolStripMenuItem1.Name = "承兑汇票ToolStripMenuItem1"
        Me.承兑汇票ToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.承兑汇票ToolStripMenuItem1.Text = "承兑汇票"
        '
        '到期提醒ToolStripMenuItem
        '
        Me.到期提醒ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.到期提醒ToolStripMenuItem.Name = "到期提醒ToolStripMenuItem"
        Me.到期提醒ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.到期提醒ToolStripMenuItem.Text = "到期提醒"
        '
        '借款管理RToolStripMenuItem
        '
        Me.借款管理RToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.借款统计ToolStripMenuItem, Me.分借款人统计ToolStripMenuItem})
        Me.借款管理RToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.借款管理RToolStripMenuItem.Name = "借款管理RToolStripMenuItem"
        Me.借款管理RToolStripMenuItem.Size = New System.Drawing.Size(84, 21)
        Me.借款管理RToolStripMenuItem.Text = "借款管理(&R)"
        '
        '借款统计ToolStripMenuItem
        '
        Me.借款统计ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.借款统计ToolStripMenuItem.Name = "借款统计ToolStripMenuItem"
        Me.借款统计ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.借款统计ToolStripMenuItem.Text = "借款统计"
        '
        '分借款人统计ToolStripMenuItem
        '
        Me.分借款人统计ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.分借款人统计ToolStripMenuItem.Name = "分借款人统计ToolStripMenuItem"
        Me.分借款人统计ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.分借款人统计ToolStripMenuItem.Text = "分借款人统计"
        '
        '基础数据MToolStripMenuItem
        '
        Me.基础数据MToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.账户管理ToolStripMenuItem, Me.组织结构ToolStripMenuItem, Me.员工管理ToolStripMenuItem, Me.ToolStripMenuItem6, Me.常用摘要ToolStripMenuItem, Me.结算方式ToolStripMenuItem, Me.支票用途ToolStripMenuItem, Me.ToolStripMenuItem8, Me.币种ToolStripMenuItem, Me.往来单位ToolStripMenuItem, Me.核算项目ToolStripMenuItem, Me.会计科目ToolStripMenuItem, Me.会计科目ToolStripMenuItem1, Me.现金流量科目ToolStripMenuItem})
        Me.基础数据MToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.基础数据MToolStripMenuItem.Name = "基础数据MToolStripMenuItem"
        Me.基础数据MToolStripMenuItem.Size = New System.Drawing.Size(88, 21)
        Me.基础数据MToolStripMenuItem.Text = "基础数据(&M)"
        '
        '账户管理ToolStripMenuItem
        '
        Me.账户管理ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.账户管理ToolStripMenuItem.Name = "账户管理ToolStripMenuItem"
        Me.账户管理ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.账户管理ToolStripMenuItem.Text = "账户管理"
        '
        '组织结构ToolStripMenuItem
        '
        Me.组织结构ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.组织结构ToolStripMenuItem.Name = "组织结构ToolStripMenuItem"
        Me.组织结构ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.组织结构ToolStripMenuItem.Text = "组织结构"
        '
        '员工管理ToolStripMenuItem
        '
        Me.员工管理ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.员工管理ToolStripMenuItem.Name = "员工管理ToolStripMenuItem"
        Me.员工管理ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.员工管理ToolStripMenuItem.Text = "员工管理"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(145, 6)
        '
        '常用摘要ToolStripMenuItem
        '
        Me.常用摘要ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.常用摘要ToolStripMenuItem.Name = "常用摘要ToolStripMenuItem"
        Me.常用摘要ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.常用摘要ToolStripMenuItem.Text = "常用摘要"
        '
        '结算方式ToolStripMenuItem
        '
        Me.结算方式ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.结算方式ToolStripMenuItem.Name = "结算方式ToolStripMenuItem"
        Me.结算方式ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.结算方式ToolStripMenuItem.Text = "结算方式"
        '
        '支票用途ToolStripMenuItem
        '
        Me.支票用途ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.支票用途ToolStripMenuItem.Name = "支票用途ToolStripMenuItem"
        Me.支票用途ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.支票用途ToolStripMenuItem.Text = "支票用途"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(145, 6)
        '
        '币种ToolStripMenuItem
        '
        Me.币种ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.币种ToolStripMenuItem.Name = "币种ToolStripMenuItem"
        Me.币种ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.币种ToolStripMenuItem.Text = "币种"
        '
        '往来单位ToolStripMenuItem
        '
        Me.往来单位ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.往来单位ToolStripMenuItem.Name = "往来单位ToolStripMenuItem"
        Me.往来单位ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.往来单位ToolStripMenuItem.Text = "往来单位"
        '
        '核算项目ToolStripMenuItem
        '
        Me.核算项目ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.核算项目ToolStripMenuItem.Name = "核算项目ToolStripMenuItem"
        Me.核算项目ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.核算项目ToolStripMenuItem.Text = "核算项目"
        '
        '会计科目ToolStripMenuItem
        '
        Me.会计科目ToolStripMenuItem.Name = "会计科目ToolStripMenuItem"
        Me.会计科目ToolStripMenuItem.Size = New System.Drawing.Size(145, 6)
        '
        '会计科目ToolStripMenuItem1
        '
        Me.会计科目ToolStripMenuItem1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.会计科目ToolStripMenuItem1.Name = "会计科目ToolStripMenuItem1"
        Me.会计科目ToolStripMenuItem1.Size = New System.Drawing.Size(148, 22)
        Me.会计科目ToolStripMenuItem1.Text = "会计科目"
        '
        '现金流量科目ToolStripMenuItem
        '
        Me.现金流量科目ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.现金流量科目ToolStripMenuItem.Name = "现金流量科目ToolStripMenuItem"
        Me.现金流量科目ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.现金流量科目ToolStripMenuItem.Text = "现金流量科目"
        '
        '系统设置SToolStripMenuItem
        '
        Me.系统设置SToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.账套参数ToolStripMenuItem, Me.账套管理ToolStripMenuItem, Me.挂接参数设置ToolStripMenuItem, Me.ToolStripMenuItem13, Me.登陆权限ToolStripMenuItem, Me.修改密码ToolStripMenuItem, Me.ToolStripMenuItem14, Me.恢复ToolStripMenuItem, Me.备份ToolStripMenuItem})
        Me.系统设置SToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.系统设置SToolStripMenuItem.Name = "系统设置SToolStripMenuItem"
        Me.系统设置SToolStripMenuItem.Size = New System.Drawing.Size(83, 21)
        Me.系统设置SToolStripMenuItem.Text = "系统设置(&S)"
        '
        '账套参数ToolStripMenuItem
        '
        Me.账套参数ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.账套参数ToolStripMenuItem.Name = "账套参数ToolStripMenuItem"
        Me.账套参数ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.账套参数ToolStripMenuItem.Text = "账套参数"
        '
        '账套管理ToolStripMenuItem
        '
        Me.账套管理ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.账套管理ToolStripMenuItem.Name = "账套管理ToolStripMenuItem"
        Me.账套管理ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.账套管理ToolStripMenuItem.Text = "账套管理"
        '
        '挂接参数设置ToolStripMenuItem
        '
        Me.挂接参数设置ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.挂接参数设置ToolStripMenuItem.Name = "挂接参数设置ToolStripMenuItem"
        Me.挂接参数设置ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.挂接参数设置ToolStripMenuItem.Text = "挂接参数设置"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(145, 6)
        '
        '登陆权限ToolStripMenuItem
        '
        Me.登陆权限ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.登陆权限ToolStripMenuItem.Name = "登陆权限ToolStripMenuItem"
        Me.登陆权限ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.登陆权限ToolStripMenuItem.Text = "登陆权限"
        '
        '修改密码ToolStripMenuItem
        '
        Me.修改密码ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.修改密码ToolStripMenuItem.Name = "修改密码ToolStripMenuItem"
        Me.修改密码ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.修改密码ToolStripMenuItem.Text = "修改密码"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(145, 6)
        '
        '恢复ToolStripMenuItem
        '
        Me.恢复ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.恢复ToolStripMenuItem.Name = "恢复ToolStripMenuItem"
        Me.恢复ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.恢复ToolStripMenuItem.Text = "恢复"
        '
        '备份ToolStripMenuItem
        '
        Me.备份ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.备份ToolStripMenuItem.Name = "备份ToolStripMenuItem"
        Me.备份ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.备份ToolStripMenuItem.Text = "备份"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.使用说明HToolStripMenuItem, Me.ToolStripSeparator6, Me.ToolStripMenuItem31, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16})
        Me.ToolStripMenuItem29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(61, 21)
        Me.ToolStripMenuItem29.Text = "帮助(&H)"
        '
        '使用说明HToolStripMenuItem
        '
        Me.使用说明HToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.使用说明HToolStripMenuItem.Name = "使用说明HToolStripMenuItem"
        Me.使用说明HToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.使用说明HToolStripMenuItem.Text = "使用说明(&H)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(138, 6)
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem31.Text = "关于(&A)"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(138, 6)
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem16.Text = "注册(&R)"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'sbar1
        '
        Me.sbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.sbar1.Location = New System.Drawing.Point(0, 676)
        Me.sbar1.Name = "sbar1"
        Me.sbar1.Size = New System.Drawing.Size(1028, 22)
        Me.sbar1.TabIndex = 10
        Me.sbar1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(400, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(133, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(133, 17)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.PictureBox5)
        Me.GroupBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox5.Location = New System.Drawing.Point(3, 334)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(104, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "系统设置"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox5.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        '
        'GroupBox4
        '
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
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(104, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "基础数据"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox4.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.PictureBox3)
        Me.GroupBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox3.Location = New System.Drawing.Point(3, 186)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(104, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "支票薄"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox3.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox2.Location = New System.Drawing.Point(3, 112)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(104, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "报表与账薄"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox2.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupBox1.Location = New System.Drawing.Point(3, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(104, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "日记账"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Location = New System.Drawing.Point(6, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button1.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(222, 33)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "管理功能模块"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1028, 24)
        Me.Panel1.TabIndex = 12
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Panel35)
        Me.Panel2.Controls.Add(Me.Panel34)
        Me.Panel2.Controls.Add(Me.Panel14)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 49)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1028, 627)
        Me.Panel2.TabIndex = 0
        '
        'Panel35
        '
        Me.Panel35.Controls.Add(Me.TabControl1)
        Me.Panel35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel35.Location = New System.Drawing.Point(163, 39)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(865, 511)
        Me.Panel35.TabIndex = 3
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Right
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(0, 1)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(865, 511)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 40
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.panrjz)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(856, 503)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'panrjz
        '
        Me.panrjz.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.panrjz.BackgroundImage = CType(resources.GetObject("panrjz.BackgroundImage"), System.Drawing.Image)
        Me.panrjz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panrjz.Controls.Add(Me.Panel7)
        Me.panrjz.Controls.Add(Me.Panel29)
        Me.panrjz.Controls.Add(Me.Panel28)
        Me.panrjz.Controls.Add(Me.Panel26)
        Me.panrjz.Controls.Add(Me.Panel5)
        Me.panrjz.Controls.Add(Me.Panel6)
        Me.panrjz.Controls.Add(Me.Panel27)
        Me.panrjz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panrjz.Location = New System.Drawing.Point(0, 0)
        Me.panrjz.Name = "panrjz"
        Me.panrjz.Size = New System.Drawing.Size(856, 503)
        Me.panrjz.TabIndex = 18
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.LinkLabel3)
        Me.Panel7.Controls.Add(Me.PictureBox9)
        Me.Panel7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel7.Location = New System.Drawing.Point(98, 325)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(61, 67)
        Me.Panel7.TabIndex = 21
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel3.Location = New System.Drawing.Point(15, 50)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel3.TabIndex = 2
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "月结"
        '
        'PictureBox9
        '
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 1
        Me.PictureBox9.TabStop = False
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.LinkLabel22)
        Me.Panel29.Controls.Add(Me.PictureBox32)
        Me.Panel29.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel29.Location = New System.Drawing.Point(463, 188)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(81, 73)
        Me.Panel29.TabIndex = 20
        '
        'LinkLabel22
        '
        Me.LinkLabel22.AutoSize = True
        Me.LinkLabel22.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel22.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel22.Name = "LinkLabel22"
        Me.LinkLabel22.Size = New System.Drawing.Size(77, 12)
        Me.LinkLabel22.TabIndex = 2
        Me.LinkLabel22.TabStop = True
        Me.LinkLabel22.Text = "现金盘点对账"
        '
        'PictureBox32
        '
        Me.PictureBox32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox32.Image = CType(resources.GetObject("PictureBox32.Image"), System.Drawing.Image)
        Me.PictureBox32.Location = New System.Drawing.Point(14, 7)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox32.TabIndex = 1
        Me.PictureBox32.TabStop = False
        '
        'Panel28
        '
        Me.Panel28.Controls.Add(Me.LinkLabel21)
        Me.Panel28.Controls.Add(Me.PictureBox31)
        Me.Panel28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel28.Location = New System.Drawing.Point(165, 182)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(71, 73)
        Me.Panel28.TabIndex = 19
        '
        'LinkLabel21
        '
        Me.LinkLabel21.AutoSize = True
        Me.LinkLabel21.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel21.Location = New System.Drawing.Point(10, 57)
        Me.LinkLabel21.Name = "LinkLabel21"
        Me.LinkLabel21.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel21.TabIndex = 2
        Me.LinkLabel21.TabStop = True
        Me.LinkLabel21.Text = "账银对账"
        '
        'PictureBox31
        '
        Me.PictureBox31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox31.Image = CType(resources.GetObject("PictureBox31.Image"), System.Drawing.Image)
        Me.PictureBox31.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox31.TabIndex = 1
        Me.PictureBox31.TabStop = False
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.LinkLabel26)
        Me.Panel26.Controls.Add(Me.PictureBox29)
        Me.Panel26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel26.Location = New System.Drawing.Point(220, 32)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(71, 73)
        Me.Panel26.TabIndex = 18
        '
        'LinkLabel26
        '
        Me.LinkLabel26.AutoSize = True
        Me.LinkLabel26.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel26.Location = New System.Drawing.Point(3, 56)
        Me.LinkLabel26.Name = "LinkLabel26"
        Me.LinkLabel26.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel26.TabIndex = 2
        Me.LinkLabel26.TabStop = True
        Me.LinkLabel26.Text = "银行对账单"
        '
        'PictureBox29
        '
        Me.PictureBox29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox29.Image = CType(resources.GetObject("PictureBox29.Image"), System.Drawing.Image)
        Me.PictureBox29.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox29.TabIndex = 1
        Me.PictureBox29.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.LinkLabel1)
        Me.Panel5.Controls.Add(Me.PictureBox7)
        Me.Panel5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel5.Location = New System.Drawing.Point(102, 32)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(71, 73)
        Me.Panel5.TabIndex = 17
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel1.Location = New System.Drawing.Point(4, 56)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "银行日记账"
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(7, 4)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(55, 44)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 1
        Me.PictureBox7.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.LinkLabel2)
        Me.Panel6.Controls.Add(Me.PictureBox8)
        Me.Panel6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel6.Location = New System.Drawing.Point(320, 325)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(64, 72)
        Me.Panel6.TabIndex = 16
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel2.Location = New System.Drawing.Point(4, 53)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel2.TabIndex = 2
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "账账对账"
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(3, 5)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 1
        Me.PictureBox8.TabStop = False
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me.LinkLabel27)
        Me.Panel27.Controls.Add(Me.PictureBox30)
        Me.Panel27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel27.Location = New System.Drawing.Point(458, 32)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(71, 73)
        Me.Panel27.TabIndex = 13
        '
        'LinkLabel27
        '
        Me.LinkLabel27.AutoSize = True
        Me.LinkLabel27.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel27.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel27.Name = "LinkLabel27"
        Me.LinkLabel27.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel27.TabIndex = 2
        Me.LinkLabel27.TabStop = True
        Me.LinkLabel27.Text = "现金日记账"
        '
        'PictureBox30
        '
        Me.PictureBox30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox30.Image = CType(resources.GetObject("PictureBox30.Image"), System.Drawing.Image)
        Me.PictureBox30.Location = New System.Drawing.Point(9, 6)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox30.TabIndex = 1
        Me.PictureBox30.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.panbb)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(856, 503)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        '
        'panbb
        '
        Me.panbb.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.panbb.Controls.Add(Me.Panel48)
        Me.panbb.Controls.Add(Me.Panel49)
        Me.panbb.Controls.Add(Me.Panel47)
        Me.panbb.Controls.Add(Me.Panel32)
        Me.panbb.Controls.Add(Me.Panel12)
        Me.panbb.Controls.Add(Me.Panel11)
        Me.panbb.Controls.Add(Me.Panel10)
        Me.panbb.Controls.Add(Me.Panel9)
        Me.panbb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panbb.Location = New System.Drawing.Point(0, 0)
        Me.panbb.Name = "panbb"
        Me.panbb.Size = New System.Drawing.Size(856, 503)
        Me.panbb.TabIndex = 20
        '
        'Panel48
        '
        Me.Panel48.Controls.Add(Me.LinkLabel48)
        Me.Panel48.Controls.Add(Me.PictureBox48)
        Me.Panel48.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel48.Location = New System.Drawing.Point(317, 333)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(71, 73)
        Me.Panel48.TabIndex = 25
        '
        'LinkLabel48
        '
        Me.LinkLabel48.AutoSize = True
        Me.LinkLabel48.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel48.Location = New System.Drawing.Point(10, 57)
        Me.LinkLabel48.Name = "LinkLabel48"
        Me.LinkLabel48.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel48.TabIndex = 2
        Me.LinkLabel48.TabStop = True
        Me.LinkLabel48.Text = "往来报表"
        '
        'PictureBox48
        '
        Me.PictureBox48.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox48.Image = CType(resources.GetObject("PictureBox48.Image"), System.Drawing.Image)
        Me.PictureBox48.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox48.Name = "PictureBox48"
        Me.PictureBox48.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox48.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox48.TabIndex = 1
        Me.PictureBox48.TabStop = False
        '
        'Panel49
        '
        Me.Panel49.Controls.Add(Me.LinkLabel49)
        Me.Panel49.Controls.Add(Me.PictureBox49)
        Me.Panel49.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel49.Location = New System.Drawing.Point(103, 333)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(71, 73)
        Me.Panel49.TabIndex = 24
        '
        'LinkLabel49
        '
        Me.LinkLabel49.AutoSize = True
        Me.LinkLabel49.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel49.Location = New System.Drawing.Point(9, 57)
        Me.LinkLabel49.Name = "LinkLabel49"
        Me.LinkLabel49.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel49.TabIndex = 2
        Me.LinkLabel49.TabStop = True
        Me.LinkLabel49.Text = "部门报表"
        '
        'PictureBox49
        '
        Me.PictureBox49.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox49.Image = CType(resources.GetObject("PictureBox49.Image"), System.Drawing.Image)
        Me.PictureBox49.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox49.Name = "PictureBox49"
        Me.PictureBox49.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox49.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox49.TabIndex = 1
        Me.PictureBox49.TabStop = False
        '
        'Panel47
        '
        Me.Panel47.Controls.Add(Me.LinkLabel47)
        Me.Panel47.Controls.Add(Me.PictureBox47)
        Me.Panel47.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel47.Location = New System.Drawing.Point(532, 209)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(71, 73)
        Me.Panel47.TabIndex = 23
        '
        'LinkLabel47
        '
        Me.LinkLabel47.AutoSize = True
        Me.LinkLabel47.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel47.Location = New System.Drawing.Point(9, 57)
        Me.LinkLabel47.Name = "LinkLabel47"
        Me.LinkLabel47.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel47.TabIndex = 2
        Me.LinkLabel47.TabStop = True
        Me.LinkLabel47.Text = "项目报表"
        '
        'PictureBox47
        '
        Me.PictureBox47.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox47.Image = CType(resources.GetObject("PictureBox47.Image"), System.Drawing.Image)
        Me.PictureBox47.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox47.Name = "PictureBox47"
        Me.PictureBox47.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox47.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox47.TabIndex = 1
        Me.PictureBox47.TabStop = False
        '
        'Panel32
        '
        Me.Panel32.Controls.Add(Me.LinkLabel23)
        Me.Panel32.Controls.Add(Me.PictureBox15)
        Me.Panel32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel32.Location = New System.Drawing.Point(319, 209)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(71, 73)
        Me.Panel32.TabIndex = 22
        '
        'LinkLabel23
        '
        Me.LinkLabel23.AutoSize = True
        Me.LinkLabel23.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel23.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel23.Name = "LinkLabel23"
        Me.LinkLabel23.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel23.TabIndex = 2
        Me.LinkLabel23.TabStop = True
        Me.LinkLabel23.Text = "银行日记账"
        '
        'PictureBox15
        '
        Me.PictureBox15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox15.TabIndex = 1
        Me.PictureBox15.TabStop = False
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.LinkLabel8)
        Me.Panel12.Controls.Add(Me.PictureBox14)
        Me.Panel12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel12.Location = New System.Drawing.Point(105, 209)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(71, 73)
        Me.Panel12.TabIndex = 21
        '
        'LinkLabel8
        '
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel8.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel8.TabIndex = 2
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "现金日记账"
        '
        'PictureBox14
        '
        Me.PictureBox14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 1
        Me.PictureBox14.TabStop = False
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.LinkLabel7)
        Me.Panel11.Controls.Add(Me.PictureBox13)
        Me.Panel11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel11.Location = New System.Drawing.Point(532, 75)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(71, 73)
        Me.Panel11.TabIndex = 20
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel7.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel7.TabIndex = 2
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "余额调节表"
        '
        'PictureBox13
        '
        Me.PictureBox13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 1
        Me.PictureBox13.TabStop = False
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.LinkLabel6)
        Me.Panel10.Controls.Add(Me.PictureBox12)
        Me.Panel10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel10.Location = New System.Drawing.Point(319, 75)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(71, 73)
        Me.Panel10.TabIndex = 19
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel6.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel6.TabIndex = 2
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "资金月报表"
        '
        'PictureBox12
        '
        Me.PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 1
        Me.PictureBox12.TabStop = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.LinkLabel5)
        Me.Panel9.Controls.Add(Me.PictureBox11)
        Me.Panel9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel9.Location = New System.Drawing.Point(105, 75)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(71, 73)
        Me.Panel9.TabIndex = 18
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel5.Location = New System.Drawing.Point(4, 57)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel5.TabIndex = 2
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "资金日报表"
        '
        'PictureBox11
        '
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 1
        Me.PictureBox11.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.panzp)
        Me.TabPage3.Location = New System.Drawing.Point(4, 4)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(856, 503)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        '
        'panzp
        '
        Me.panzp.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.panzp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panzp.Controls.Add(Me.Panel31)
        Me.panzp.Controls.Add(Me.Panel30)
        Me.panzp.Controls.Add(Me.Panel13)
        Me.panzp.Controls.Add(Me.Panel33)
        Me.panzp.Controls.Add(Me.PictureBox16)
        Me.panzp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panzp.Location = New System.Drawing.Point(0, 0)
        Me.panzp.Name = "panzp"
        Me.panzp.Size = New System.Drawing.Size(856, 503)
        Me.panzp.TabIndex = 25
        '
        'Panel31
        '
        Me.Panel31.Controls.Add(Me.LinkLabel29)
        Me.Panel31.Controls.Add(Me.PictureBox35)
        Me.Panel31.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel31.Location = New System.Drawing.Point(556, 147)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(71, 73)
        Me.Panel31.TabIndex = 19
        '
        'LinkLabel29
        '
        Me.LinkLabel29.AutoSize = True
        Me.LinkLabel29.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel29.Location = New System.Drawing.Point(21, 57)
        Me.LinkLabel29.Name = "LinkLabel29"
        Me.LinkLabel29.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel29.TabIndex = 2
        Me.LinkLabel29.TabStop = True
        Me.LinkLabel29.Text = "核销"
        '
        'PictureBox35
        '
        Me.PictureBox35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox35.Image = CType(resources.GetObject("PictureBox35.Image"), System.Drawing.Image)
        Me.PictureBox35.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox35.Name = "PictureBox35"
        Me.PictureBox35.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox35.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox35.TabIndex = 1
        Me.PictureBox35.TabStop = False
        '
        'Panel30
        '
        Me.Panel30.Controls.Add(Me.LinkLabel28)
        Me.Panel30.Controls.Add(Me.PictureBox34)
        Me.Panel30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel30.Location = New System.Drawing.Point(331, 147)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(71, 73)
        Me.Panel30.TabIndex = 18
        '
        'LinkLabel28
        '
        Me.LinkLabel28.AutoSize = True
        Me.LinkLabel28.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel28.Location = New System.Drawing.Point(21, 57)
        Me.LinkLabel28.Name = "LinkLabel28"
        Me.LinkLabel28.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel28.TabIndex = 2
        Me.LinkLabel28.TabStop = True
        Me.LinkLabel28.Text = "领用"
        '
        'PictureBox34
        '
        Me.PictureBox34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox34.Image = CType(resources.GetObject("PictureBox34.Image"), System.Drawing.Image)
        Me.PictureBox34.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox34.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox34.TabIndex = 1
        Me.PictureBox34.TabStop = False
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.LinkLabel9)
        Me.Panel13.Controls.Add(Me.PictureBox17)
        Me.Panel13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel13.Location = New System.Drawing.Point(141, 147)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(71, 73)
        Me.Panel13.TabIndex = 17
        '
        'LinkLabel9
        '
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel9.Location = New System.Drawing.Point(21, 57)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel9.TabIndex = 2
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "购买"
        '
        'PictureBox17
        '
        Me.PictureBox17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 1
        Me.PictureBox17.TabStop = False
        '
        'Panel33
        '
        Me.Panel33.Controls.Add(Me.LinkLabel24)
        Me.Panel33.Controls.Add(Me.PictureBox36)
        Me.Panel33.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel33.Location = New System.Drawing.Point(141, 296)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(71, 73)
        Me.Panel33.TabIndex = 16
        '
        'LinkLabel24
        '
        Me.LinkLabel24.AutoSize = True
        Me.LinkLabel24.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel24.Location = New System.Drawing.Point(8, 57)
        Me.LinkLabel24.Name = "LinkLabel24"
        Me.LinkLabel24.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel24.TabIndex = 2
        Me.LinkLabel24.TabStop = True
        Me.LinkLabel24.Text = "支票管理"
        '
        'PictureBox36
        '
        Me.PictureBox36.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox36.Image = CType(resources.GetObject("PictureBox36.Image"), System.Drawing.Image)
        Me.PictureBox36.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox36.Name = "PictureBox36"
        Me.PictureBox36.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox36.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox36.TabIndex = 1
        Me.PictureBox36.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(56, 114)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(603, 209)
        Me.PictureBox16.TabIndex = 15
        Me.PictureBox16.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 4)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(856, 503)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TabPage4"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.LinkLabel39)
        Me.Panel4.Controls.Add(Me.PictureBox6)
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel4.Location = New System.Drawing.Point(104, 189)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(81, 88)
        Me.Panel4.TabIndex = 21
        '
        'LinkLabel39
        '
        Me.LinkLabel39.AutoSize = True
        Me.LinkLabel39.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel39.Location = New System.Drawing.Point(8, 59)
        Me.LinkLabel39.Name = "LinkLabel39"
        Me.LinkLabel39.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel39.TabIndex = 2
        Me.LinkLabel39.TabStop = True
        Me.LinkLabel39.Text = "现金流量表"
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(14, 7)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(54, 38)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 1
        Me.PictureBox6.TabStop = False
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.Panel45)
        Me.TabPage5.Controls.Add(Me.Panel40)
        Me.TabPage5.Location = New System.Drawing.Point(4, 4)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(856, 503)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "TabPage5"
        '
        'Panel45
        '
        Me.Panel45.Controls.Add(Me.LinkLabel45)
        Me.Panel45.Controls.Add(Me.PictureBox45)
        Me.Panel45.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel45.Location = New System.Drawing.Point(378, 182)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(77, 95)
        Me.Panel45.TabIndex = 18
        '
        'LinkLabel45
        '
        Me.LinkLabel45.AutoSize = True
        Me.LinkLabel45.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel45.Location = New System.Drawing.Point(13, 76)
        Me.LinkLabel45.Name = "LinkLabel45"
        Me.LinkLabel45.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel45.TabIndex = 3
        Me.LinkLabel45.TabStop = True
        Me.LinkLabel45.Text = "到期提醒"
        '
        'PictureBox45
        '
        Me.PictureBox45.BackgroundImage = CType(resources.GetObject("PictureBox45.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox45.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox45.Image = CType(resources.GetObject("PictureBox45.Image"), System.Drawing.Image)
        Me.PictureBox45.Location = New System.Drawing.Point(14, 10)
        Me.PictureBox45.Name = "PictureBox45"
        Me.PictureBox45.Size = New System.Drawing.Size(51, 58)
        Me.PictureBox45.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox45.TabIndex = 1
        Me.PictureBox45.TabStop = False
        '
        'Panel40
        '
        Me.Panel40.Controls.Add(Me.LinkLabel40)
        Me.Panel40.Controls.Add(Me.PictureBox33)
        Me.Panel40.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel40.Location = New System.Drawing.Point(104, 189)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(71, 88)
        Me.Panel40.TabIndex = 17
        '
        'LinkLabel40
        '
        Me.LinkLabel40.AutoSize = True
        Me.LinkLabel40.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel40.Location = New System.Drawing.Point(8, 65)
        Me.LinkLabel40.Name = "LinkLabel40"
        Me.LinkLabel40.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel40.TabIndex = 2
        Me.LinkLabel40.TabStop = True
        Me.LinkLabel40.Text = "承兑汇票"
        '
        'PictureBox33
        '
        Me.PictureBox33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox33.Image = CType(resources.GetObject("PictureBox33.Image"), System.Drawing.Image)
        Me.PictureBox33.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.Size = New System.Drawing.Size(53, 44)
        Me.PictureBox33.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox33.TabIndex = 1
        Me.PictureBox33.TabStop = False
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TabPage8.Controls.Add(Me.Panel46)
        Me.TabPage8.Controls.Add(Me.Panel44)
        Me.TabPage8.Controls.Add(Me.Panel41)
        Me.TabPage8.Location = New System.Drawing.Point(4, 4)
        Me.TabPage8.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(856, 503)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "TabPage8"
        '
        'Panel46
        '
        Me.Panel46.Controls.Add(Me.LinkLabel46)
        Me.Panel46.Controls.Add(Me.PictureBox46)
        Me.Panel46.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel46.Location = New System.Drawing.Point(80, 189)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(71, 88)
        Me.Panel46.TabIndex = 21
        '
        'LinkLabel46
        '
        Me.LinkLabel46.AutoSize = True
        Me.LinkLabel46.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel46.Location = New System.Drawing.Point(4, 61)
        Me.LinkLabel46.Name = "LinkLabel46"
        Me.LinkLabel46.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel46.TabIndex = 2
        Me.LinkLabel46.TabStop = True
        Me.LinkLabel46.Text = "数据初始化"
        '
        'PictureBox46
        '
        Me.PictureBox46.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox46.Image = CType(resources.GetObject("PictureBox46.Image"), System.Drawing.Image)
        Me.PictureBox46.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox46.Name = "PictureBox46"
        Me.PictureBox46.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox46.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox46.TabIndex = 1
        Me.PictureBox46.TabStop = False
        '
        'Panel44
        '
        Me.Panel44.Controls.Add(Me.LinkLabel44)
        Me.Panel44.Controls.Add(Me.PictureBox44)
        Me.Panel44.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel44.Location = New System.Drawing.Point(265, 189)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(71, 88)
        Me.Panel44.TabIndex = 20
        '
        'LinkLabel44
        '
        Me.LinkLabel44.AutoSize = True
        Me.LinkLabel44.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel44.Location = New System.Drawing.Point(8, 61)
        Me.LinkLabel44.Name = "LinkLabel44"
        Me.LinkLabel44.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel44.TabIndex = 2
        Me.LinkLabel44.TabStop = True
        Me.LinkLabel44.Text = "欠款统计"
        '
        'PictureBox44
        '
        Me.PictureBox44.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox44.Image = CType(resources.GetObject("PictureBox44.Image"), System.Drawing.Image)
        Me.PictureBox44.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox44.Name = "PictureBox44"
        Me.PictureBox44.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox44.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox44.TabIndex = 1
        Me.PictureBox44.TabStop = False
        '
        'Panel41
        '
        Me.Panel41.Controls.Add(Me.LinkLabel41)
        Me.Panel41.Controls.Add(Me.PictureBox37)
        Me.Panel41.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel41.Location = New System.Drawing.Point(433, 189)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(82, 88)
        Me.Panel41.TabIndex = 19
        '
        'LinkLabel41
        '
        Me.LinkLabel41.AutoSize = True
        Me.LinkLabel41.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel41.Location = New System.Drawing.Point(3, 61)
        Me.LinkLabel41.Name = "LinkLabel41"
        Me.LinkLabel41.Size = New System.Drawing.Size(77, 12)
        Me.LinkLabel41.TabIndex = 2
        Me.LinkLabel41.TabStop = True
        Me.LinkLabel41.Text = "分经手人统计"
        '
        'PictureBox37
        '
        Me.PictureBox37.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox37.Image = CType(resources.GetObject("PictureBox37.Image"), System.Drawing.Image)
        Me.PictureBox37.Location = New System.Drawing.Point(14, 6)
        Me.PictureBox37.Name = "PictureBox37"
        Me.PictureBox37.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox37.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox37.TabIndex = 1
        Me.PictureBox37.TabStop = False
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.panjcsj)
        Me.TabPage6.Location = New System.Drawing.Point(4, 4)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(856, 503)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "TabPage6"
        '
        'panjcsj
        '
        Me.panjcsj.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.panjcsj.Controls.Add(Me.Panel42)
        Me.panjcsj.Controls.Add(Me.Panel43)
        Me.panjcsj.Controls.Add(Me.Panel8)
        Me.panjcsj.Controls.Add(Me.Panel17)
        Me.panjcsj.Controls.Add(Me.Panel38)
        Me.panjcsj.Controls.Add(Me.Panel37)
        Me.panjcsj.Controls.Add(Me.Panel36)
        Me.panjcsj.Controls.Add(Me.Panel19)
        Me.panjcsj.Controls.Add(Me.Panel18)
        Me.panjcsj.Controls.Add(Me.Panel16)
        Me.panjcsj.Controls.Add(Me.Panel15)
        Me.panjcsj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panjcsj.Location = New System.Drawing.Point(0, 0)
        Me.panjcsj.Name = "panjcsj"
        Me.panjcsj.Size = New System.Drawing.Size(856, 503)
        Me.panjcsj.TabIndex = 25
        '
        'Panel42
        '
        Me.Panel42.Controls.Add(Me.LinkLabel42)
        Me.Panel42.Controls.Add(Me.PictureBox38)
        Me.Panel42.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel42.Location = New System.Drawing.Point(100, 382)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(89, 83)
        Me.Panel42.TabIndex = 33
        '
        'LinkLabel42
        '
        Me.LinkLabel42.AutoSize = True
        Me.LinkLabel42.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel42.Location = New System.Drawing.Point(18, 63)
        Me.LinkLabel42.Name = "LinkLabel42"
        Me.LinkLabel42.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel42.TabIndex = 2
        Me.LinkLabel42.TabStop = True
        Me.LinkLabel42.Text = "会计科目"
        '
        'PictureBox38
        '
        Me.PictureBox38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox38.Image = CType(resources.GetObject("PictureBox38.Image"), System.Drawing.Image)
        Me.PictureBox38.Location = New System.Drawing.Point(18, 10)
        Me.PictureBox38.Name = "PictureBox38"
        Me.PictureBox38.Size = New System.Drawing.Size(46, 41)
        Me.PictureBox38.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox38.TabIndex = 1
        Me.PictureBox38.TabStop = False
        '
        'Panel43
        '
        Me.Panel43.Controls.Add(Me.LinkLabel43)
        Me.Panel43.Controls.Add(Me.PictureBox43)
        Me.Panel43.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel43.Location = New System.Drawing.Point(297, 382)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(91, 83)
        Me.Panel43.TabIndex = 32
        '
        'LinkLabel43
        '
        Me.LinkLabel43.AutoSize = True
        Me.LinkLabel43.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel43.Location = New System.Drawing.Point(8, 62)
        Me.LinkLabel43.Name = "LinkLabel43"
        Me.LinkLabel43.Size = New System.Drawing.Size(77, 12)
        Me.LinkLabel43.TabIndex = 2
        Me.LinkLabel43.TabStop = True
        Me.LinkLabel43.Text = "现金流量项目"
        '
        'PictureBox43
        '
        Me.PictureBox43.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox43.Image = CType(resources.GetObject("PictureBox43.Image"), System.Drawing.Image)
        Me.PictureBox43.Location = New System.Drawing.Point(21, 6)
        Me.PictureBox43.Name = "PictureBox43"
        Me.PictureBox43.Size = New System.Drawing.Size(45, 41)
        Me.PictureBox43.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox43.TabIndex = 1
        Me.PictureBox43.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.LinkLabel4)
        Me.Panel8.Controls.Add(Me.PictureBox10)
        Me.Panel8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel8.Location = New System.Drawing.Point(512, 46)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(91, 83)
        Me.Panel8.TabIndex = 31
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel4.Location = New System.Drawing.Point(19, 63)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel4.TabIndex = 2
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "员工管理"
        '
        'PictureBox10
        '
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(76, 50)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox10.TabIndex = 1
        Me.PictureBox10.TabStop = False
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.LinkLabel13)
        Me.Panel17.Controls.Add(Me.PictureBox20)
        Me.Panel17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel17.Location = New System.Drawing.Point(100, 270)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(89, 83)
        Me.Panel17.TabIndex = 30
        '
        'LinkLabel13
        '
        Me.LinkLabel13.AutoSize = True
        Me.LinkLabel13.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel13.Location = New System.Drawing.Point(30, 63)
        Me.LinkLabel13.Name = "LinkLabel13"
        Me.LinkLabel13.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel13.TabIndex = 2
        Me.LinkLabel13.TabStop = True
        Me.LinkLabel13.Text = "币种"
        '
        'PictureBox20
        '
        Me.PictureBox20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(16, 8)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.TabIndex = 1
        Me.PictureBox20.TabStop = False
        '
        'Panel38
        '
        Me.Panel38.Controls.Add(Me.LinkLabel34)
        Me.Panel38.Controls.Add(Me.PictureBox41)
        Me.Panel38.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel38.Location = New System.Drawing.Point(514, 158)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(89, 83)
        Me.Panel38.TabIndex = 29
        '
        'LinkLabel34
        '
        Me.LinkLabel34.AutoSize = True
        Me.LinkLabel34.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel34.Location = New System.Drawing.Point(17, 62)
        Me.LinkLabel34.Name = "LinkLabel34"
        Me.LinkLabel34.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel34.TabIndex = 2
        Me.LinkLabel34.TabStop = True
        Me.LinkLabel34.Text = "支票用途"
        '
        'PictureBox41
        '
        Me.PictureBox41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox41.Image = CType(resources.GetObject("PictureBox41.Image"), System.Drawing.Image)
        Me.PictureBox41.Location = New System.Drawing.Point(16, 8)
        Me.PictureBox41.Name = "PictureBox41"
        Me.PictureBox41.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox41.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox41.TabIndex = 1
        Me.PictureBox41.TabStop = False
        '
        'Panel37
        '
        Me.Panel37.Controls.Add(Me.LinkLabel33)
        Me.Panel37.Controls.Add(Me.PictureBox40)
        Me.Panel37.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel37.Location = New System.Drawing.Point(98, 158)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(89, 83)
        Me.Panel37.TabIndex = 28
        '
        'LinkLabel33
        '
        Me.LinkLabel33.AutoSize = True
        Me.LinkLabel33.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel33.Location = New System.Drawing.Point(17, 62)
        Me.LinkLabel33.Name = "LinkLabel33"
        Me.LinkLabel33.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel33.TabIndex = 2
        Me.LinkLabel33.TabStop = True
        Me.LinkLabel33.Text = "常用摘要"
        '
        'PictureBox40
        '
        Me.PictureBox40.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox40.Image = CType(resources.GetObject("PictureBox40.Image"), System.Drawing.Image)
        Me.PictureBox40.Location = New System.Drawing.Point(16, 8)
        Me.PictureBox40.Name = "PictureBox40"
        Me.PictureBox40.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox40.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox40.TabIndex = 1
        Me.PictureBox40.TabStop = False
        '
        'Panel36
        '
        Me.Panel36.Controls.Add(Me.LinkLabel32)
        Me.Panel36.Controls.Add(Me.PictureBox39)
        Me.Panel36.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel36.Location = New System.Drawing.Point(514, 270)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(89, 83)
        Me.Panel36.TabIndex = 27
        '
        'LinkLabel32
        '
        Me.LinkLabel32.AutoSize = True
        Me.LinkLabel32.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel32.Location = New System.Drawing.Point(17, 63)
        Me.LinkLabel32.Name = "LinkLabel32"
        Me.LinkLabel32.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel32.TabIndex = 2
        Me.LinkLabel32.TabStop = True
        Me.LinkLabel32.Text = "核算项目"
        '
        'PictureBox39
        '
        Me.PictureBox39.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox39.Image = CType(resources.GetObject("PictureBox39.Image"), System.Drawing.Image)
        Me.PictureBox39.Location = New System.Drawing.Point(16, 6)
        Me.PictureBox39.Name = "PictureBox39"
        Me.PictureBox39.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox39.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox39.TabIndex = 1
        Me.PictureBox39.TabStop = False
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.LinkLabel15)
        Me.Panel19.Controls.Add(Me.PictureBox22)
        Me.Panel19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel19.Location = New System.Drawing.Point(297, 158)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(91, 83)
        Me.Panel19.TabIndex = 26
        '
        'LinkLabel15
        '
        Me.LinkLabel15.AutoSize = True
        Me.LinkLabel15.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel15.Location = New System.Drawing.Point(14, 63)
        Me.LinkLabel15.Name = "LinkLabel15"
        Me.LinkLabel15.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel15.TabIndex = 2
        Me.LinkLabel15.TabStop = True
        Me.LinkLabel15.Text = "结算方式"
        '
        'PictureBox22
        '
        Me.PictureBox22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"), System.Drawing.Image)
        Me.PictureBox22.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(49, 44)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox22.TabIndex = 1
        Me.PictureBox22.TabStop = False
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.LinkLabel14)
        Me.Panel18.Controls.Add(Me.PictureBox21)
        Me.Panel18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel18.Location = New System.Drawing.Point(98, 46)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(91, 83)
        Me.Panel18.TabIndex = 25
        '
        'LinkLabel14
        '
        Me.LinkLabel14.AutoSize = True
        Me.LinkLabel14.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel14.Location = New System.Drawing.Point(16, 63)
        Me.LinkLabel14.Name = "LinkLabel14"
        Me.LinkLabel14.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel14.TabIndex = 2
        Me.LinkLabel14.TabStop = True
        Me.LinkLabel14.Text = "账户管理"
        '
        'PictureBox21
        '
        Me.PictureBox21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(15, 10)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox21.TabIndex = 1
        Me.PictureBox21.TabStop = False
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.LinkLabel12)
        Me.Panel16.Controls.Add(Me.PictureBox19)
        Me.Panel16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel16.Location = New System.Drawing.Point(297, 270)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(91, 83)
        Me.Panel16.TabIndex = 24
        '
        'LinkLabel12
        '
        Me.LinkLabel12.AutoSize = True
        Me.LinkLabel12.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel12.Location = New System.Drawing.Point(20, 62)
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel12.TabIndex = 2
        Me.LinkLabel12.TabStop = True
        Me.LinkLabel12.Text = "往来单位"
        '
        'PictureBox19
        '
        Me.PictureBox19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(13, 6)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(64, 41)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 1
        Me.PictureBox19.TabStop = False
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.LinkLabel11)
        Me.Panel15.Controls.Add(Me.PictureBox18)
        Me.Panel15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel15.Location = New System.Drawing.Point(297, 46)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(91, 83)
        Me.Panel15.TabIndex = 23
        '
        'LinkLabel11
        '
        Me.LinkLabel11.AutoSize = True
        Me.LinkLabel11.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel11.Location = New System.Drawing.Point(23, 63)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel11.TabIndex = 2
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "组织结构"
        '
        'PictureBox18
        '
        Me.PictureBox18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(14, 10)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(64, 50)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox18.TabIndex = 1
        Me.PictureBox18.TabStop = False
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TabPage7.Controls.Add(Me.panxtsz)
        Me.TabPage7.Location = New System.Drawing.Point(4, 4)
        Me.TabPage7.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(856, 503)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "TabPage7"
        '
        'panxtsz
        '
        Me.panxtsz.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.panxtsz.Controls.Add(Me.Panel39)
        Me.panxtsz.Controls.Add(Me.Panel25)
        Me.panxtsz.Controls.Add(Me.Panel24)
        Me.panxtsz.Controls.Add(Me.Panel23)
        Me.panxtsz.Controls.Add(Me.Panel22)
        Me.panxtsz.Controls.Add(Me.Panel21)
        Me.panxtsz.Controls.Add(Me.Panel20)
        Me.panxtsz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panxtsz.Location = New System.Drawing.Point(0, 0)
        Me.panxtsz.Name = "panxtsz"
        Me.panxtsz.Size = New System.Drawing.Size(856, 503)
        Me.panxtsz.TabIndex = 34
        '
        'Panel39
        '
        Me.Panel39.Controls.Add(Me.LinkLabel35)
        Me.Panel39.Controls.Add(Me.PictureBox42)
        Me.Panel39.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel39.Location = New System.Drawing.Point(98, 73)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(89, 83)
        Me.Panel39.TabIndex = 31
        '
        'LinkLabel35
        '
        Me.LinkLabel35.AutoSize = True
        Me.LinkLabel35.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel35.Location = New System.Drawing.Point(18, 63)
        Me.LinkLabel35.Name = "LinkLabel35"
        Me.LinkLabel35.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel35.TabIndex = 2
        Me.LinkLabel35.TabStop = True
        Me.LinkLabel35.Text = "账套参数"
        '
        'PictureBox42
        '
        Me.PictureBox42.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox42.Image = CType(resources.GetObject("PictureBox42.Image"), System.Drawing.Image)
        Me.PictureBox42.Location = New System.Drawing.Point(14, 8)
        Me.PictureBox42.Name = "PictureBox42"
        Me.PictureBox42.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox42.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox42.TabIndex = 1
        Me.PictureBox42.TabStop = False
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.LinkLabel25)
        Me.Panel25.Controls.Add(Me.PictureBox28)
        Me.Panel25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel25.Location = New System.Drawing.Point(515, 66)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(91, 83)
        Me.Panel25.TabIndex = 30
        '
        'LinkLabel25
        '
        Me.LinkLabel25.AutoSize = True
        Me.LinkLabel25.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel25.Location = New System.Drawing.Point(8, 63)
        Me.LinkLabel25.Name = "LinkLabel25"
        Me.LinkLabel25.Size = New System.Drawing.Size(77, 12)
        Me.LinkLabel25.TabIndex = 2
        Me.LinkLabel25.TabStop = True
        Me.LinkLabel25.Text = "挂接参数设置"
        '
        'PictureBox28
        '
        Me.PictureBox28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox28.Image = CType(resources.GetObject("PictureBox28.Image"), System.Drawing.Image)
        Me.PictureBox28.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox28.TabIndex = 1
        Me.PictureBox28.TabStop = False
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.LinkLabel20)
        Me.Panel24.Controls.Add(Me.PictureBox27)
        Me.Panel24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel24.Location = New System.Drawing.Point(294, 299)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(91, 83)
        Me.Panel24.TabIndex = 29
        '
        'LinkLabel20
        '
        Me.LinkLabel20.AutoSize = True
        Me.LinkLabel20.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel20.Location = New System.Drawing.Point(32, 63)
        Me.LinkLabel20.Name = "LinkLabel20"
        Me.LinkLabel20.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel20.TabIndex = 2
        Me.LinkLabel20.TabStop = True
        Me.LinkLabel20.Text = "备份"
        '
        'PictureBox27
        '
        Me.PictureBox27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox27.Image = CType(resources.GetObject("PictureBox27.Image"), System.Drawing.Image)
        Me.PictureBox27.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox27.TabIndex = 1
        Me.PictureBox27.TabStop = False
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.LinkLabel19)
        Me.Panel23.Controls.Add(Me.PictureBox26)
        Me.Panel23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel23.Location = New System.Drawing.Point(98, 307)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(91, 83)
        Me.Panel23.TabIndex = 28
        '
        'LinkLabel19
        '
        Me.LinkLabel19.AutoSize = True
        Me.LinkLabel19.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel19.Location = New System.Drawing.Point(30, 63)
        Me.LinkLabel19.Name = "LinkLabel19"
        Me.LinkLabel19.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel19.TabIndex = 2
        Me.LinkLabel19.TabStop = True
        Me.LinkLabel19.Text = "恢复"
        '
        'PictureBox26
        '
        Me.PictureBox26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox26.Image = CType(resources.GetObject("PictureBox26.Image"), System.Drawing.Image)
        Me.PictureBox26.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox26.TabIndex = 1
        Me.PictureBox26.TabStop = False
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.LinkLabel18)
        Me.Panel22.Controls.Add(Me.PictureBox25)
        Me.Panel22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel22.Location = New System.Drawing.Point(294, 187)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(91, 83)
        Me.Panel22.TabIndex = 27
        '
        'LinkLabel18
        '
        Me.LinkLabel18.AutoSize = True
        Me.LinkLabel18.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel18.Location = New System.Drawing.Point(19, 63)
        Me.LinkLabel18.Name = "LinkLabel18"
        Me.LinkLabel18.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel18.TabIndex = 2
        Me.LinkLabel18.TabStop = True
        Me.LinkLabel18.Text = "修改密码"
        '
        'PictureBox25
        '
        Me.PictureBox25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox25.Image = CType(resources.GetObject("PictureBox25.Image"), System.Drawing.Image)
        Me.PictureBox25.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox25.TabIndex = 1
        Me.PictureBox25.TabStop = False
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.LinkLabel17)
        Me.Panel21.Controls.Add(Me.PictureBox24)
        Me.Panel21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel21.Location = New System.Drawing.Point(96, 187)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(91, 83)
        Me.Panel21.TabIndex = 26
        '
        'LinkLabel17
        '
        Me.LinkLabel17.AutoSize = True
        Me.LinkLabel17.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel17.Location = New System.Drawing.Point(16, 63)
        Me.LinkLabel17.Name = "LinkLabel17"
        Me.LinkLabel17.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel17.TabIndex = 2
        Me.LinkLabel17.TabStop = True
        Me.LinkLabel17.Text = "登录权限"
        '
        'PictureBox24
        '
        Me.PictureBox24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox24.Image = CType(resources.GetObject("PictureBox24.Image"), System.Drawing.Image)
        Me.PictureBox24.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(54, 44)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox24.TabIndex = 1
        Me.PictureBox24.TabStop = False
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.LinkLabel16)
        Me.Panel20.Controls.Add(Me.PictureBox23)
        Me.Panel20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel20.Location = New System.Drawing.Point(294, 73)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(91, 83)
        Me.Panel20.TabIndex = 25
        '
        'LinkLabel16
        '
        Me.LinkLabel16.AutoSize = True
        Me.LinkLabel16.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel16.Location = New System.Drawing.Point(16, 63)
        Me.LinkLabel16.Name = "LinkLabel16"
        Me.LinkLabel16.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel16.TabIndex = 2
        Me.LinkLabel16.TabStop = True
        Me.LinkLabel16.Text = "账套管理"
        '
        'PictureBox23
        '
        Me.PictureBox23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox23.Image = CType(resources.GetObject("PictureBox23.Image"), System.Drawing.Image)
        Me.PictureBox23.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(48, 44)
        Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox23.TabIndex = 1
        Me.PictureBox23.TabStop = False
        '
        'Panel34
        '
        Me.Panel34.BackgroundImage = CType(resources.GetObject("Panel34.BackgroundImage"), System.Drawing.Image)
        Me.Panel34.Controls.Add(Me.LinkLabel38)
        Me.Panel34.Controls.Add(Me.LinkLabel37)
        Me.Panel34.Controls.Add(Me.LinkLabel36)
        Me.Panel34.Controls.Add(Me.LinkLabel31)
        Me.Panel34.Controls.Add(Me.LinkLabel30)
        Me.Panel34.Controls.Add(Me.LinkLabel10)
        Me.Panel34.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel34.Location = New System.Drawing.Point(163, 550)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(865, 77)
        Me.Panel34.TabIndex = 2
        '
        'LinkLabel38
        '
        Me.LinkLabel38.AutoSize = True
        Me.LinkLabel38.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel38.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel38.Location = New System.Drawing.Point(225, 48)
        Me.LinkLabel38.Name = "LinkLabel38"
        Me.LinkLabel38.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel38.TabIndex = 44
        Me.LinkLabel38.TabStop = True
        Me.LinkLabel38.Text = "退出系统"
        '
        'LinkLabel37
        '
        Me.LinkLabel37.AutoSize = True
        Me.LinkLabel37.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel37.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel37.Location = New System.Drawing.Point(147, 48)
        Me.LinkLabel37.Name = "LinkLabel37"
        Me.LinkLabel37.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel37.TabIndex = 43
        Me.LinkLabel37.TabStop = True
        Me.LinkLabel37.Text = "关于系统"
        '
        'LinkLabel36
        '
        Me.LinkLabel36.AutoSize = True
        Me.LinkLabel36.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel36.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel36.Location = New System.Drawing.Point(60, 48)
        Me.LinkLabel36.Name = "LinkLabel36"
        Me.LinkLabel36.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel36.TabIndex = 42
        Me.LinkLabel36.TabStop = True
        Me.LinkLabel36.Text = "重新登录"
        '
        'LinkLabel31
        '
        Me.LinkLabel31.AutoSize = True
        Me.LinkLabel31.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel31.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel31.Location = New System.Drawing.Point(225, 22)
        Me.LinkLabel31.Name = "LinkLabel31"
        Me.LinkLabel31.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel31.TabIndex = 41
        Me.LinkLabel31.TabStop = True
        Me.LinkLabel31.Text = "修改口令"
        '
        'LinkLabel30
        '
        Me.LinkLabel30.AutoSize = True
        Me.LinkLabel30.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel30.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel30.Location = New System.Drawing.Point(147, 22)
        Me.LinkLabel30.Name = "LinkLabel30"
        Me.LinkLabel30.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel30.TabIndex = 40
        Me.LinkLabel30.TabStop = True
        Me.LinkLabel30.Text = "更换用户"
        '
        'LinkLabel10
        '
        Me.LinkLabel10.AutoSize = True
        Me.LinkLabel10.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel10.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel10.Location = New System.Drawing.Point(60, 22)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel10.TabIndex = 39
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = "安易主页"
        '
        'Panel14
        '
        Me.Panel14.BackgroundImage = CType(resources.GetObject("Panel14.BackgroundImage"), System.Drawing.Image)
        Me.Panel14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel14.Location = New System.Drawing.Point(163, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(865, 39)
        Me.Panel14.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.btnjk)
        Me.Panel3.Controls.Add(Me.btnhp)
        Me.Panel3.Controls.Add(Me.btnxj)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(163, 627)
        Me.Panel3.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(39, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 14)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Label1"
        '
        'btnjk
        '
        Me.btnjk.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnjk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnjk.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnjk.Location = New System.Drawing.Point(6, 321)
        Me.btnjk.Name = "btnjk"
        Me.btnjk.Size = New System.Drawing.Size(152, 42)
        Me.btnjk.TabIndex = 24
        Me.btnjk.Text = "个人欠款管理"
        Me.btnjk.UseVisualStyleBackColor = False
        '
        'btnhp
        '
        Me.btnhp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnhp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnhp.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnhp.Location = New System.Drawing.Point(6, 278)
        Me.btnhp.Name = "btnhp"
        Me.btnhp.Size = New System.Drawing.Size(152, 42)
        Me.btnhp.TabIndex = 23
        Me.btnhp.Text = "承 兑 汇 票"
        Me.btnhp.UseVisualStyleBackColor = False
        '
        'btnxj
        '
        Me.btnxj.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnxj.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnxj.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnxj.Location = New System.Drawing.Point(6, 235)
        Me.btnxj.Name = "btnxj"
        Me.btnxj.Size = New System.Drawing.Size(152, 42)
        Me.btnxj.TabIndex = 22
        Me.btnxj.Text = "现金流量表"
        Me.btnxj.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button6.Location = New System.Drawing.Point(6, 407)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(152, 42)
        Me.Button6.TabIndex = 21
        Me.Button6.Text = "系 统 设 置"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button5.Location = New System.Drawing.Point(6, 364)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(152, 42)
        Me.Button5.TabIndex = 20
        Me.Button5.Text = "基 础 数 据"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button4.Location = New System.Drawing.Point(6, 192)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(152, 42)
        Me.Button4.TabIndex = 19
        Me.Button4.Text = "支  票  薄"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button3.Location = New System.Drawing.Point(6, 149)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(152, 42)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "报表与账薄"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.Location = New System.Drawing.Point(6, 106)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(152, 42)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "日  记  账"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Formmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1028, 698)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.sbar1)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "Formmain"
        Me.Text = "安易王出纳通"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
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
        Me.Panel2.ResumeLayout(False)
        Me.Panel35.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.panrjz.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.panbb.ResumeLayout(False)
        Me.Panel48.ResumeLayout(False)
        Me.Panel48.PerformLayout()
        CType(Me.PictureBox48, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel49.ResumeLayout(False)
        Me.Panel49.PerformLayout()
        CType(Me.PictureBox49, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel47.ResumeLayout(False)
        Me.Panel47.PerformLayout()
        CType(Me.PictureBox47, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.panzp.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel33.ResumeLayout(False)
        Me.Panel33.PerformLayout()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel45.ResumeLayout(False)
        Me.Panel45.PerformLayout()
        CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel40.ResumeLayout(False)
        Me.Panel40.PerformLayout()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.Panel46.ResumeLayout(False)
        Me.Panel46.PerformLayout()
        CType(Me.PictureBox46, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel44.ResumeLayout(False)
        Me.Panel44.PerformLayout()
        CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel41.ResumeLayout(False)
        Me.Panel41.PerformLayout()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.panjcsj.ResumeLayout(False)
        Me.Panel42.ResumeLayout(False)
        Me.Panel42.PerformLayout()
        CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel43.ResumeLayout(False)
        Me.Panel43.PerformLayout()
        CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.TabPage7.ResumeLayout(False)
        Me.panxtsz.ResumeLayout(False)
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
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
