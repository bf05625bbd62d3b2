Partial Class ensemble
    Inherits System.Windows.Forms.Form

End Class
