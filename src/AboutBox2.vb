''' <summary>
''' On load, captions the form strsyssoftname plus 出纳通(普及版); AboutBox3 inherits this.
''' </summary>
Public Class AboutBox2

    Private Sub AboutBox2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = strsyssoftname & "出纳通(普及版)"
    End Sub

End Class
