Partial Class F_ElencoInterventiRiparazioni
    Inherits System.Windows.Forms.Form

End Class
