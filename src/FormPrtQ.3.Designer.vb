Partial Class FormPrtQ
    Inherits System.Windows.Forms.Form

End Class
