<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMADDzy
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtcode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtname = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.comboxb = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.datecsrq = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtsfzh = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txttel = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtyb = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.dategyrq = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.combobm = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtzw = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtzt = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtaddress = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtnote = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(384, 268)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(465, 268)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "返回"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "编号"
        '
        'txtcode
        '
        Me.txtcode.Location = New System.Drawing.Point(80, 17)
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(180, 21)
        Me.txtcode.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(290, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "姓名"
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(360, 17)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(180, 21)
        Me.txtname.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "性别"
        '
        'comboxb
        '
        Me.comboxb.FormattingEnabled = True
        Me.comboxb.Items.AddRange(New Object() {"男", "女"})
        Me.comboxb.Location = New System.Drawing.Point(80, 47)
        Me.comboxb.Name = "comboxb"
        Me.comboxb.Size = New System.Drawing.Size(180, 20)
        Me.comboxb.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(290, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "出生日期"
        '
        'datecsrq
        '
        Me.datecsrq.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.datecsrq.Checked = False
        Me.datecsrq.ShowCheckBox = True
        Me.datecsrq.Location = New System.Drawing.Point(360, 47)
        Me.datecsrq.Name = "datecsrq"
        Me.datecsrq.Size = New System.Drawing.Size(180, 21)
        Me.datecsrq.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "身份证号"
        '
        'txtsfzh
        '
        Me.txtsfzh.Location = New System.Drawing.Point(80, 77)
        Me.txtsfzh.Name = "txtsfzh"
        Me.txtsfzh.Size = New System.Drawing.Size(180, 21)
        Me.txtsfzh.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(290, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "电话"
        '
        'txttel
        '
        Me.txttel.Location = New System.Drawing.Point(360, 77)
        Me.txttel.Name = "txttel"
        Me.txttel.Size = New System.Drawing.Size(180, 21)
        Me.txttel.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 110)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "邮编"
        '
        'txtyb
        '
        Me.txtyb.Location = New System.Drawing.Point(80, 107)
        Me.txtyb.Name = "txtyb"
        Me.txtyb.Size = New System.Drawing.Size(180, 21)
        Me.txtyb.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(290, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "雇用日期"
        '
        'dategyrq
        '
        Me.dategyrq.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dategyrq.Checked = False
        Me.dategyrq.ShowCheckBox = True
        Me.dategyrq.Location = New System.Drawing.Point(360, 107)
        Me.dategyrq.Name = "dategyrq"
        Me.dategyrq.Size = New System.Drawing.Size(180, 21)
        Me.dategyrq.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(19, 140)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "部门"
        '
        'combobm
        '
        Me.combobm.FormattingEnabled = True
        Me.combobm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combobm.Location = New System.Drawing.Point(80, 137)
        Me.combobm.Name = "combobm"
        Me.combobm.Size = New System.Drawing.Size(180, 20)
        Me.combobm.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(290, 140)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "职务"
        '
        'txtzw
        '
        Me.txtzw.Location = New System.Drawing.Point(360, 137)
        Me.txtzw.Name = "txtzw"
        Me.txtzw.Size = New System.Drawing.Size(180, 21)
        Me.txtzw.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 170)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "状态"
        '
        'txtzt
        '
        Me.txtzt.Location = New System.Drawing.Point(80, 167)
        Me.txtzt.Name = "txtzt"
        Me.txtzt.Size = New System.Drawing.Size(180, 21)
        Me.txtzt.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(19, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "地址"
        '
        'txtaddress
        '
        Me.txtaddress.Location = New System.Drawing.Point(80, 197)
        Me.txtaddress.Name = "txtaddress"
        Me.txtaddress.Size = New System.Drawing.Size(460, 21)
        Me.txtaddress.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 230)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "备注"
        '
        'txtnote
        '
        Me.txtnote.Location = New System.Drawing.Point(80, 227)
        Me.txtnote.Name = "txtnote"
        Me.txtnote.Size = New System.Drawing.Size(460, 21)
        Me.txtnote.TabIndex = 12
        '
        'FRMADDzy
        '
        Me.AcceptButton = Me.Button1
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(562, 306)
        Me.Controls.Add(Me.txtnote)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtaddress)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtzt)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtzw)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.combobm)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.dategyrq)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtyb)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txttel)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtsfzh)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.datecsrq)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.comboxb)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtname)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtcode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMADDzy"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "职员资料"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents comboxb As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents datecsrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtsfzh As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txttel As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtyb As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dategyrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents combobm As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtzw As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtzt As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtaddress As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtnote As System.Windows.Forms.TextBox
End Class
