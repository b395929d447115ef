Partial Class maincad
    Inherits System.Windows.Forms.Form

End Class
