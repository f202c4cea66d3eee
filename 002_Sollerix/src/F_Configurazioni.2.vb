Partial Public Class F_Configurazioni
    Inherits System.Windows.Forms.Form
End Class
