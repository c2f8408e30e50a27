Partial Class Mainfrm
    Inherits System.Windows.Forms.Form

End Class
