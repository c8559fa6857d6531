<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMDEPT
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
        Me.btnadd = New System.Windows.Forms.Button
        Me.btnquit = New System.Windows.Forms.Button
        Me.tvdept = New System.Windows.Forms.TreeView
        Me.btnedit = New System.Windows.Forms.Button
        Me.btndel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnadd
        '
        Me.btnadd.Location = New System.Drawing.Point(31, 282)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(75, 23)
        Me.btnadd.TabIndex = 0
        Me.btnadd.Text = "添加"
        Me.btnadd.UseVisualStyleBackColor = True
        '
        'btnquit
        '
        Me.btnquit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnquit.Location = New System.Drawing.Point(304, 282)
        Me.btnquit.Name = "btnquit"
        Me.btnquit.Size = New System.Drawing.Size(75, 23)
        Me.btnquit.TabIndex = 1
        Me.btnquit.Text = "返回"
        Me.btnquit.UseVisualStyleBackColor = True
        '
        'tvdept
        '
        Me.tvdept.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tvdept.Location = New System.Drawing.Point(12, 12)
        Me.tvdept.Name = "tvdept"
        Me.tvdept.Size = New System.Drawing.Size(381, 257)
        Me.tvdept.TabIndex = 2
        '
        'btnedit
        '
        Me.btnedit.Location = New System.Drawing.Point(112, 281)
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(75, 23)
        Me.btnedit.TabIndex = 3
        Me.btnedit.Text = "修改"
        Me.btnedit.UseVisualStyleBackColor = True
        '
        'btndel
        '
        Me.btndel.Location = New System.Drawing.Point(193, 282)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(75, 23)
        Me.btndel.TabIndex = 4
        Me.btndel.Text = " 删除"
        Me.btndel.UseVisualStyleBackColor = True
        '
        'FRMDEPT
        '
        Me.AcceptButton = Me.btnadd
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.btnquit
        Me.ClientSize = New System.Drawing.Size(405, 316)
        Me.Controls.Add(Me.btndel)
        Me.Controls.Add(Me.btnedit)
        Me.Controls.Add(Me.tvdept)
        Me.Controls.Add(Me.btnquit)
        Me.Controls.Add(Me.btnadd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FRMDEPT"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "部门管理"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents btnedit As System.Windows.Forms.Button
    Friend WithEvents btnquit As System.Windows.Forms.Button
    Friend WithEvents tvdept As System.Windows.Forms.TreeView
End Class
