<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmztgl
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmztgl))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.c1fg1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ToolStrip1.SuspendLayout()
        CType(Me.c1fg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSplitButton1, Me.ToolStripButton4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(515, 47)
        Me.ToolStrip1.TabIndex = 9
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(73, 44)
        Me.ToolStripButton1.Text = "新建帐套"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(73, 44)
        Me.ToolStripButton2.Text = "修改帐套"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(73, 44)
        Me.ToolStripButton3.Text = "删除帐套"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(6, 47)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(43, 44)
        Me.ToolStripButton4.Tag = "退出"
        Me.ToolStripButton4.Text = "退出"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "CALC1.ICO")
        Me.ImageList1.Images.SetKeyName(1, "connection.ico")
        Me.ImageList1.Images.SetKeyName(2, "controls.ico")
        Me.ImageList1.Images.SetKeyName(3, "cross.ico")
        Me.ImageList1.Images.SetKeyName(4, "folder open.ico")
        Me.ImageList1.Images.SetKeyName(5, "folder.ico")
        Me.ImageList1.Images.SetKeyName(6, "FONTS.ICO")
        Me.ImageList1.Images.SetKeyName(7, "FORMATDO.ICO")
        Me.ImageList1.Images.SetKeyName(8, "FORMATED.ICO")
        Me.ImageList1.Images.SetKeyName(9, "mag glass2.ico")
        Me.ImageList1.Images.SetKeyName(10, "MYBOOK.ICO")
        Me.ImageList1.Images.SetKeyName(11, "printer.ico")
        Me.ImageList1.Images.SetKeyName(12, "Printers2.ico")
        Me.ImageList1.Images.SetKeyName(13, "Printers.ico")
        Me.ImageList1.Images.SetKeyName(14, "REDTICK.ICO")
        Me.ImageList1.Images.SetKeyName(15, "refresh.ico")
        Me.ImageList1.Images.SetKeyName(16, "SAFEEM~1.ICO")
        Me.ImageList1.Images.SetKeyName(17, "TIME1.ICO")
        Me.ImageList1.Images.SetKeyName(18, "保存.ico")
        Me.ImageList1.Images.SetKeyName(19, "撤销.ico")
        Me.ImageList1.Images.SetKeyName(20, "打印.ico")
        Me.ImageList1.Images.SetKeyName(21, "新建.ico")
        Me.ImageList1.Images.SetKeyName(22, "预览.ico")
        Me.ImageList1.Images.SetKeyName(23, "粘贴.ico")
        '
        'c1fg1
        '
        Me.c1fg1.AllowEditing = False
        Me.c1fg1.ColumnInfo = resources.GetString("c1fg1.ColumnInfo")
        Me.c1fg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1fg1.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.c1fg1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.c1fg1.Location = New System.Drawing.Point(0, 47)
        Me.c1fg1.Name = "c1fg1"
        Me.c1fg1.Rows.DefaultSize = 20
        Me.c1fg1.Rows.MinSize = 24
        Me.c1fg1.Size = New System.Drawing.Size(515, 271)
        Me.c1fg1.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("c1fg1.Styles"))
        Me.c1fg1.TabIndex = 10
        '
        'frmztgl
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(515, 318)
        Me.Controls.Add(Me.c1fg1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmztgl"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "帐套管理"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.c1fg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents c1fg1 As C1.Win.C1FlexGrid.C1FlexGrid
End Class
