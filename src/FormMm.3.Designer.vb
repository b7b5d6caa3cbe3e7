Partial Class FormMm
    Inherits System.Windows.Forms.Form

End Class
