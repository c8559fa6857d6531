''' <summary>
''' Shows a report file in AxGRDesigner1: Load binds rptMain to the designer, loads the
''' constructor's path into it, then reloads the designer.
''' </summary>
Public Class FRMGRIDD
    Private rptMain As gregn6Lib.GridppReport = New gregn6Lib.GridppReportClass
    Dim strfile As String
    Public Sub New(ByVal parfile As String)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        strfile = parfile
    End Sub
    Private Sub FRMGRID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AxGRDesigner1.Report = rptMain
        rptMain.LoadFromFile(strfile)
        AxGRDesigner1.Reload()
    End Sub

End Class
