<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMADDhsxm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnsave = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtcode = New System.Windows.Forms.TextBox
        Me.radiosr = New System.Windows.Forms.RadioButton
        Me.radiozc = New System.Windows.Forms.RadioButton
        Me.radiosj = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(127, 110)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(75, 23)
        Me.btnsave.TabIndex = 12
        Me.btnsave.Text = "确定"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(208, 110)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "名称"
        '
        'txtcode
        '
        Me.txtcode.Location = New System.Drawing.Point(47, 28)
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(236, 21)
        Me.txtcode.TabIndex = 0
        '
        'radiosr
        '
        Me.radiosr.AutoSize = True
        Me.radiosr.Location = New System.Drawing.Point(40, 70)
        Me.radiosr.Name = "radiosr"
        Me.radiosr.Size = New System.Drawing.Size(71, 16)
        Me.radiosr.TabIndex = 14
        Me.radiosr.Text = "收入项目"
        Me.radiosr.UseVisualStyleBackColor = True
        '
        'radiozc
        '
        Me.radiozc.AutoSize = True
        Me.radiozc.Location = New System.Drawing.Point(125, 70)
        Me.radiozc.Name = "radiozc"
        Me.radiozc.Size = New System.Drawing.Size(71, 16)
        Me.radiozc.TabIndex = 15
        Me.radiozc.Text = "支出项目"
        Me.radiozc.UseVisualStyleBackColor = True
        '
        'radiosj
        '
        Me.radiosj.AutoSize = True
        Me.radiosj.Checked = True
        Me.radiosj.Location = New System.Drawing.Point(210, 70)
        Me.radiosj.Name = "radiosj"
        Me.radiosj.Size = New System.Drawing.Size(71, 16)
        Me.radiosj.TabIndex = 16
        Me.radiosj.TabStop = True
        Me.radiosj.Text = "收支项目"
        Me.radiosj.UseVisualStyleBackColor = True
        '
        'FRMADDhsxm
        '
        Me.AcceptButton = Me.btnsave
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(295, 145)
        Me.Controls.Add(Me.radiosj)
        Me.Controls.Add(Me.radiozc)
        Me.Controls.Add(Me.radiosr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtcode)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnsave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMADDhsxm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "核算项目"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents radiosr As System.Windows.Forms.RadioButton
    Friend WithEvents radiozc As System.Windows.Forms.RadioButton
    Friend WithEvents radiosj As System.Windows.Forms.RadioButton
End Class
