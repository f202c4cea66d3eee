Partial Public Class F_InserimentoScadenza
    Inherits System.Windows.Forms.Form

End Class
