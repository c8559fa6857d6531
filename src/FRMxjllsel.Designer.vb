<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMxjllsel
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
        Me.components = New System.ComponentModel.Container
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.daterq2 = New System.Windows.Forms.DateTimePicker
        Me.comboperiod2 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.comboperiod = New System.Windows.Forms.ComboBox
        Me.daterq = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.radiorq = New System.Windows.Forms.RadioButton
        Me.radioperiod = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(213, 154)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(307, 154)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.daterq2)
        Me.GroupBox1.Controls.Add(Me.comboperiod2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.comboperiod)
        Me.GroupBox1.Controls.Add(Me.daterq)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.radiorq)
        Me.GroupBox1.Controls.Add(Me.radioperiod)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(377, 128)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'daterq2
        '
        Me.daterq2.Location = New System.Drawing.Point(211, 79)
        Me.daterq2.Name = "daterq2"
        Me.daterq2.Size = New System.Drawing.Size(155, 21)
        Me.daterq2.TabIndex = 4
        Me.daterq2.Visible = False
        '
        'comboperiod2
        '
        Me.comboperiod2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.comboperiod2.FormattingEnabled = True
        Me.comboperiod2.Items.AddRange(New Object() {"第1期", "第2期", "第3期", "第4期", "第5期", "第6期", "第7期", "第8期", "第9期", "第10期", "第11期", "第12期"})
        Me.comboperiod2.Location = New System.Drawing.Point(211, 79)
        Me.comboperiod2.Name = "comboperiod2"
        Me.comboperiod2.Size = New System.Drawing.Size(154, 20)
        Me.comboperiod2.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(189, 83)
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
        Me.comboperiod.Location = New System.Drawing.Point(35, 78)
        Me.comboperiod.Name = "comboperiod"
        Me.comboperiod.Size = New System.Drawing.Size(154, 20)
        Me.comboperiod.TabIndex = 3
        Me.comboperiod.Visible = False
        '
        'daterq
        '
        Me.daterq.Location = New System.Drawing.Point(35, 77)
        Me.daterq.Name = "daterq"
        Me.daterq.Size = New System.Drawing.Size(155, 21)
        Me.daterq.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "自"
        '
        'radiorq
        '
        Me.radiorq.AutoSize = True
        Me.radiorq.Location = New System.Drawing.Point(130, 55)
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
        Me.radioperiod.Location = New System.Drawing.Point(14, 53)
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
        Me.Label2.Location = New System.Drawing.Point(6, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "日期范围："
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'FRMxjllsel
        '
        Me.AcceptButton = Me.Button1
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(395, 198)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMxjllsel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选择"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents comboperiod As System.Windows.Forms.ComboBox
    Friend WithEvents comboperiod2 As System.Windows.Forms.ComboBox
    Friend WithEvents daterq As System.Windows.Forms.DateTimePicker
    Friend WithEvents daterq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents radioperiod As System.Windows.Forms.RadioButton
    Friend WithEvents radiorq As System.Windows.Forms.RadioButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
