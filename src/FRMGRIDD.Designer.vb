<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMGRIDD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMGRIDD))
        Me.AxGRDesigner1 = New Axgrdes6Lib.AxGRDesigner
        CType(Me.AxGRDesigner1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxGRDesigner1
        '
        Me.AxGRDesigner1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxGRDesigner1.Enabled = True
        Me.AxGRDesigner1.Location = New System.Drawing.Point(0, 0)
        Me.AxGRDesigner1.Name = "AxGRDesigner1"
        Me.AxGRDesigner1.OcxState = CType(resources.GetObject("AxGRDesigner1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxGRDesigner1.Size = New System.Drawing.Size(810, 553)
        Me.AxGRDesigner1.TabIndex = 1
        '
        'FRMGRIDD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 553)
        Me.Controls.Add(Me.AxGRDesigner1)
        Me.Name = "FRMGRIDD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FRMGRID"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.AxGRDesigner1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AxGRDesigner1 As Axgrdes6Lib.AxGRDesigner

End Class
