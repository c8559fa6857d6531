<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMADDYHRJZhx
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
        Me.daterq = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.combodw = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.combobm = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.comboxm = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.combobxr = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtpzh = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.combojsfs = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtjsh = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.combozy = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.numd = New System.Windows.Forms.NumericUpDown
        Me.numj = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.btncancel = New System.Windows.Forms.Button
        Me.btnok = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.numd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'daterq
        '
        Me.daterq.Location = New System.Drawing.Point(77, 23)
        Me.daterq.Name = "daterq"
        Me.daterq.Size = New System.Drawing.Size(126, 21)
        Me.daterq.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "日期："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(216, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "对方单位："
        '
        'combodw
        '
        Me.combodw.FormattingEnabled = True
        Me.combodw.Location = New System.Drawing.Point(287, 24)
        Me.combodw.Name = "combodw"
        Me.combodw.Size = New System.Drawing.Size(157, 20)
        Me.combodw.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(216, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "部门："
        '
        'combobm
        '
        Me.combobm.FormattingEnabled = True
        Me.combobm.Location = New System.Drawing.Point(287, 60)
        Me.combobm.Name = "combobm"
        Me.combobm.Size = New System.Drawing.Size(157, 20)
        Me.combobm.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(216, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "项目名称："
        '
        'comboxm
        '
        Me.comboxm.FormattingEnabled = True
        Me.comboxm.Location = New System.Drawing.Point(287, 90)
        Me.comboxm.Name = "comboxm"
        Me.comboxm.Size = New System.Drawing.Size(157, 20)
        Me.comboxm.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(216, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "报销人："
        '
        'combobxr
        '
        Me.combobxr.FormattingEnabled = True
        Me.combobxr.Location = New System.Drawing.Point(287, 128)
        Me.combobxr.Name = "combobxr"
        Me.combobxr.Size = New System.Drawing.Size(157, 20)
        Me.combobxr.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "凭证号："
        '
        'txtpzh
        '
        Me.txtpzh.Location = New System.Drawing.Point(77, 57)
        Me.txtpzh.Name = "txtpzh"
        Me.txtpzh.Size = New System.Drawing.Size(126, 21)
        Me.txtpzh.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "结算方式："
        '
        'combojsfs
        '
        Me.combojsfs.FormattingEnabled = True
        Me.combojsfs.Location = New System.Drawing.Point(77, 91)
        Me.combojsfs.Name = "combojsfs"
        Me.combojsfs.Size = New System.Drawing.Size(126, 20)
        Me.combojsfs.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 129)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "结算号："
        '
        'txtjsh
        '
        Me.txtjsh.Location = New System.Drawing.Point(77, 124)
        Me.txtjsh.Name = "txtjsh"
        Me.txtjsh.Size = New System.Drawing.Size(126, 21)
        Me.txtjsh.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 231)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "摘要："
        '
        'combozy
        '
        Me.combozy.FormattingEnabled = True
        Me.combozy.Location = New System.Drawing.Point(77, 226)
        Me.combozy.Name = "combozy"
        Me.combozy.Size = New System.Drawing.Size(367, 20)
        Me.combozy.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 163)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "借方金额："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.numd)
        Me.GroupBox1.Controls.Add(Me.numj)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.combozy)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtjsh)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.combojsfs)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtpzh)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.combobxr)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.comboxm)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.combobm)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.combodw)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.daterq)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(452, 265)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'numd
        '
        Me.numd.DecimalPlaces = 2
        Me.numd.Location = New System.Drawing.Point(77, 192)
        Me.numd.Maximum = New Decimal(New Integer() {1410065408, 2, 0, 0})
        Me.numd.Minimum = New Decimal(New Integer() {1410065408, 2, 0, -2147483648})
        Me.numd.Name = "numd"
        Me.numd.Size = New System.Drawing.Size(126, 21)
        Me.numd.TabIndex = 9
        '
        'numj
        '
        Me.numj.DecimalPlaces = 2
        Me.numj.Location = New System.Drawing.Point(77, 158)
        Me.numj.Maximum = New Decimal(New Integer() {1410065408, 2, 0, 0})
        Me.numj.Minimum = New Decimal(New Integer() {1410065408, 2, 0, -2147483648})
        Me.numj.Name = "numj"
        Me.numj.Size = New System.Drawing.Size(126, 21)
        Me.numj.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 197)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "贷方金额："
        '
        'btncancel
        '
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Location = New System.Drawing.Point(398, 295)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(75, 23)
        Me.btncancel.TabIndex = 1
        Me.btncancel.Text = "取消"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(308, 295)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(75, 23)
        Me.btnok.TabIndex = 0
        Me.btnok.Text = "确定"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'FRMADDYHRJZhx
        '
        Me.AcceptButton = Me.btnok
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(491, 335)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMADDYHRJZhx"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "编辑"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents combobm As System.Windows.Forms.ComboBox
    Friend WithEvents combobxr As System.Windows.Forms.ComboBox
    Friend WithEvents combodw As System.Windows.Forms.ComboBox
    Friend WithEvents combojsfs As System.Windows.Forms.ComboBox
    Friend WithEvents comboxm As System.Windows.Forms.ComboBox
    Friend WithEvents combozy As System.Windows.Forms.ComboBox
    Friend WithEvents daterq As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents numd As System.Windows.Forms.NumericUpDown
    Friend WithEvents numj As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtjsh As System.Windows.Forms.TextBox
    Friend WithEvents txtpzh As System.Windows.Forms.TextBox
End Class
