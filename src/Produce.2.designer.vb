Partial Class Produce
    Inherits System.Windows.Forms.Form

End Class
