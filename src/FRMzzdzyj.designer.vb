<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMzzdzyj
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkhd = New System.Windows.Forms.CheckBox()
        Me.radioje = New System.Windows.Forms.RadioButton()
        Me.radioy = New System.Windows.Forms.RadioButton()
        Me.radiow = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(139, 156)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(240, 156)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkhd)
        Me.GroupBox1.Controls.Add(Me.radioje)
        Me.GroupBox1.Controls.Add(Me.radioy)
        Me.GroupBox1.Controls.Add(Me.radiow)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 133)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'chkhd
        '
        Me.chkhd.AutoSize = True
        Me.chkhd.Location = New System.Drawing.Point(195, 57)
        Me.chkhd.Name = "chkhd"
        Me.chkhd.Size = New System.Drawing.Size(96, 16)
        Me.chkhd.TabIndex = 3
        Me.chkhd.Text = "只核对后四位"
        Me.chkhd.UseVisualStyleBackColor = True
        '
        'radioje
        '
        Me.radioje.AutoSize = True
        Me.radioje.Location = New System.Drawing.Point(22, 94)
        Me.radioje.Name = "radioje"
        Me.radioje.Size = New System.Drawing.Size(107, 16)
        Me.radioje.TabIndex = 2
        Me.radioje.Text = "按发生金额对账"
        Me.radioje.UseVisualStyleBackColor = True
        '
        'radioy
        '
        Me.radioy.AutoSize = True
        Me.radioy.Location = New System.Drawing.Point(22, 57)
        Me.radioy.Name = "radioy"
        Me.radioy.Size = New System.Drawing.Size(155, 16)
        Me.radioy.TabIndex = 1
        Me.radioy.Text = "按结算号（票据号）对账"
        Me.radioy.UseVisualStyleBackColor = True
        '
        'radiow
        '
        Me.radiow.AutoSize = True
        Me.radiow.Checked = True
        Me.radiow.Location = New System.Drawing.Point(22, 20)
        Me.radiow.Name = "radiow"
        Me.radiow.Size = New System.Drawing.Size(95, 16)
        Me.radiow.TabIndex = 0
        Me.radiow.TabStop = True
        Me.radiow.Text = "按凭证号对账"
        Me.radiow.UseVisualStyleBackColor = True
        '
        'FRMzzdzyj
        '
        Me.AcceptButton = Me.Button1
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(337, 191)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMzzdzyj"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选项"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chkhd As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radioje As System.Windows.Forms.RadioButton
    Friend WithEvents radiow As System.Windows.Forms.RadioButton
    Friend WithEvents radioy As System.Windows.Forms.RadioButton
End Class
