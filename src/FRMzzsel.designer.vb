<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMzzsel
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.combolx = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radioall = New System.Windows.Forms.RadioButton()
        Me.radioy = New System.Windows.Forms.RadioButton()
        Me.radiow = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtkm = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtqj = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(131, 191)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(225, 191)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "账户："
        '
        'combolx
        '
        Me.combolx.FormattingEnabled = True
        Me.combolx.Location = New System.Drawing.Point(93, 17)
        Me.combolx.Name = "combolx"
        Me.combolx.Size = New System.Drawing.Size(191, 20)
        Me.combolx.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radioall)
        Me.GroupBox1.Controls.Add(Me.radioy)
        Me.GroupBox1.Controls.Add(Me.radiow)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 116)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 61)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "对账状态"
        '
        'radioall
        '
        Me.radioall.AutoSize = True
        Me.radioall.Checked = True
        Me.radioall.Location = New System.Drawing.Point(204, 25)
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
        Me.radioy.Location = New System.Drawing.Point(110, 25)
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
        Me.radiow.Location = New System.Drawing.Point(16, 25)
        Me.radiow.Name = "radiow"
        Me.radiow.Size = New System.Drawing.Size(59, 16)
        Me.radiow.TabIndex = 0
        Me.radiow.TabStop = True
        Me.radiow.Text = "未对账"
        Me.radiow.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "对应科目："
        '
        'txtkm
        '
        Me.txtkm.Location = New System.Drawing.Point(93, 50)
        Me.txtkm.Name = "txtkm"
        Me.txtkm.ReadOnly = True
        Me.txtkm.Size = New System.Drawing.Size(190, 21)
        Me.txtkm.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "会计期间："
        '
        'txtqj
        '
        Me.txtqj.Location = New System.Drawing.Point(93, 84)
        Me.txtqj.Name = "txtqj"
        Me.txtqj.ReadOnly = True
        Me.txtqj.Size = New System.Drawing.Size(190, 21)
        Me.txtqj.TabIndex = 13
        '
        'FRMzzsel
        '
        Me.AcceptButton = Me.Button1
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(310, 226)
        Me.Controls.Add(Me.txtqj)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtkm)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.combolx)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMzzsel"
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents radioall As System.Windows.Forms.RadioButton
    Friend WithEvents radiow As System.Windows.Forms.RadioButton
    Friend WithEvents radioy As System.Windows.Forms.RadioButton
    Friend WithEvents txtkm As System.Windows.Forms.TextBox
    Friend WithEvents txtqj As System.Windows.Forms.TextBox
End Class
