Partial Class F_Scadenzario
    Inherits System.Windows.Forms.Form

End Class
