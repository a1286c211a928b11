Partial Class formMain
    Inherits System.Windows.Forms.Form

End Class
