<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmzysel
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
        Me.combolx = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.daterq = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radioall = New System.Windows.Forms.RadioButton
        Me.radioy = New System.Windows.Forms.RadioButton
        Me.radiow = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(129, 158)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(223, 158)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "账户："
        '
        'combolx
        '
        Me.combolx.FormattingEnabled = True
        Me.combolx.Location = New System.Drawing.Point(84, 17)
        Me.combolx.Name = "combolx"
        Me.combolx.Size = New System.Drawing.Size(203, 20)
        Me.combolx.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "日期范围："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(82, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "自"
        '
        'daterq
        '
        Me.daterq.Location = New System.Drawing.Point(99, 54)
        Me.daterq.Name = "daterq"
        Me.daterq.Size = New System.Drawing.Size(155, 21)
        Me.daterq.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(258, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "至今"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radioall)
        Me.GroupBox1.Controls.Add(Me.radioy)
        Me.GroupBox1.Controls.Add(Me.radiow)
        Me.GroupBox1.Location = New System.Drawing.Point(23, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(275, 61)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "对账状态"
        '
        'radioall
        '
        Me.radioall.AutoSize = True
        Me.radioall.Checked = True
        Me.radioall.Location = New System.Drawing.Point(216, 25)
        Me.radioall.Name = "radioall"
        Me.radioall.Size = New System.Drawing.Size(47, 16)
        Me.radioall.TabIndex = 2
        Me.radioall.TabStop = True
        Me.radioall.Text = "全部"
        Me.radioall.UseVisualStyleBackColor = True
        '
        'radioy
        '
        Me.radioy.AutoSize = True
        Me.radioy.Location = New System.Drawing.Point(111, 25)
        Me.radioy.Name = "radioy"
        Me.radioy.Size = New System.Drawing.Size(59, 16)
        Me.radioy.TabIndex = 1
        Me.radioy.TabStop = True
        Me.radioy.Text = "已对账"
        Me.radioy.UseVisualStyleBackColor = True
        '
        'radiow
        '
        Me.radiow.AutoSize = True
        Me.radiow.Location = New System.Drawing.Point(6, 25)
        Me.radiow.Name = "radiow"
        Me.radiow.Size = New System.Drawing.Size(59, 16)
        Me.radiow.TabIndex = 0
        Me.radiow.TabStop = True
        Me.radiow.Text = "未对账"
        Me.radiow.UseVisualStyleBackColor = True
        '
        'Frmzysel
        '
        Me.AcceptButton = Me.Button1
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(310, 191)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.daterq)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.combolx)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frmzysel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选择"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents combolx As System.Windows.Forms.ComboBox
    Friend WithEvents daterq As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents radioall As System.Windows.Forms.RadioButton
    Friend WithEvents radiow As System.Windows.Forms.RadioButton
    Friend WithEvents radioy As System.Windows.Forms.RadioButton
End Class
