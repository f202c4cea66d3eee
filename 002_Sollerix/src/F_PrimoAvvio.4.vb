Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

End Class
