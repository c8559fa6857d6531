Partial Class Formmain
    Inherits System.Windows.Forms.Form

End Class
