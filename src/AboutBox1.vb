Public Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "关于 " & strsyssoftname & "出纳通"
        LabelProductName.Text = strsyssoftname & "出纳通"
        LabelVersion.Text = "版本 " & My.Application.Info.Version.ToString
        LabelCopyright.Text = My.Application.Info.Copyright
    End Sub

End Class
