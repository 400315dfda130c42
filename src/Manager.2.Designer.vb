Partial Class Manager
    Inherits System.Windows.Forms.Form

End Class
