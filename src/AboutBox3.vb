Public Class AboutBox3

    Private Sub AboutBox3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = strsyssoftname & "出纳通(普及版)"
    End Sub

End Class
