''' <summary>
''' The notice of AboutBox2 for the cash journal: an unregistered copy has reached its limit of cash journal entries
''' in the period.
''' </summary>
Public Class AboutBox3
    Inherits AboutBox2

    Public Sub New()
        MyBase.New()
        Label1.Text = "本软件尚未注册，本期的现金日记账记录已达到普及版的上限，不能再增加新的记录。"
    End Sub

End Class
