Partial Class insatu
    Inherits System.Windows.Forms.Form

End Class
