<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMzply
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnsave = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.combodw = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.comboyt = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.combotx = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.combospr = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.comboxe = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.combolyr = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.combozphm = New System.Windows.Forms.ComboBox
        Me.daterq = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.combozh = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(294, 223)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(75, 23)
        Me.btnsave.TabIndex = 12
        Me.btnsave.Text = "确定"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(375, 223)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.combodw)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.comboyt)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.combotx)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.combospr)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.comboxe)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.combolyr)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.combozphm)
        Me.GroupBox1.Controls.Add(Me.daterq)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.combozh)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(438, 198)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        '
        'combodw
        '
        Me.combodw.FormattingEnabled = True
        Me.combodw.Location = New System.Drawing.Point(85, 165)
        Me.combodw.Name = "combodw"
        Me.combodw.Size = New System.Drawing.Size(342, 20)
        Me.combodw.TabIndex = 69
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "收款单位："
        '
        'comboyt
        '
        Me.comboyt.FormattingEnabled = True
        Me.comboyt.Location = New System.Drawing.Point(286, 130)
        Me.comboyt.Name = "comboyt"
        Me.comboyt.Size = New System.Drawing.Size(141, 20)
        Me.comboyt.TabIndex = 67
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(227, 133)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "用途："
        '
        'combotx
        '
        Me.combotx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combotx.FormattingEnabled = True
        Me.combotx.Items.AddRange(New Object() {"不提醒", "一天", "两天", "三天", "四天", "五天", "六天", "一周", "二周", "三周", "一月(30天)"})
        Me.combotx.Location = New System.Drawing.Point(85, 130)
        Me.combotx.Name = "combotx"
        Me.combotx.Size = New System.Drawing.Size(129, 20)
        Me.combotx.TabIndex = 65
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 133)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "核销提醒："
        '
        'combospr
        '
        Me.combospr.FormattingEnabled = True
        Me.combospr.Location = New System.Drawing.Point(286, 95)
        Me.combospr.Name = "combospr"
        Me.combospr.Size = New System.Drawing.Size(141, 20)
        Me.combospr.TabIndex = 63
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(227, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "审批人："
        '
        'comboxe
        '
        Me.comboxe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboxe.FormattingEnabled = True
        Me.comboxe.Items.AddRange(New Object() {"无"c, "十"c, "百"c, "千"c, "万"c, "十万", "百万", "千万"})
        Me.comboxe.Location = New System.Drawing.Point(85, 95)
        Me.comboxe.Name = "comboxe"
        Me.comboxe.Size = New System.Drawing.Size(129, 20)
        Me.comboxe.TabIndex = 61
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "支票限额："
        '
        'combolyr
        '
        Me.combolyr.FormattingEnabled = True
        Me.combolyr.Location = New System.Drawing.Point(286, 60)
        Me.combolyr.Name = "combolyr"
        Me.combolyr.Size = New System.Drawing.Size(142, 20)
        Me.combolyr.TabIndex = 59
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(227, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "领用人："
        '
        'combozphm
        '
        Me.combozphm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combozphm.FormattingEnabled = True
        Me.combozphm.Location = New System.Drawing.Point(85, 60)
        Me.combozphm.Name = "combozphm"
        Me.combozphm.Size = New System.Drawing.Size(129, 20)
        Me.combozphm.TabIndex = 57
        '
        'daterq
        '
        Me.daterq.Location = New System.Drawing.Point(286, 24)
        Me.daterq.Name = "daterq"
        Me.daterq.Size = New System.Drawing.Size(142, 21)
        Me.daterq.TabIndex = 56
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(227, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "日期："
        '
        'combozh
        '
        Me.combozh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combozh.FormattingEnabled = True
        Me.combozh.Location = New System.Drawing.Point(85, 25)
        Me.combozh.Name = "combozh"
        Me.combozh.Size = New System.Drawing.Size(129, 20)
        Me.combozh.TabIndex = 53
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "账户名称："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "支票号码："
        '
        'FRMzply
        '
        Me.AcceptButton = Me.btnsave
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(462, 251)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnsave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMzply"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "领用支票"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents combodw As System.Windows.Forms.ComboBox
    Friend WithEvents combolyr As System.Windows.Forms.ComboBox
    Friend WithEvents combospr As System.Windows.Forms.ComboBox
    Friend WithEvents combotx As System.Windows.Forms.ComboBox
    Friend WithEvents comboxe As System.Windows.Forms.ComboBox
    Friend WithEvents comboyt As System.Windows.Forms.ComboBox
    Friend WithEvents combozh As System.Windows.Forms.ComboBox
    Friend WithEvents combozphm As System.Windows.Forms.ComboBox
    Friend WithEvents daterq As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
