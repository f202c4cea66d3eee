Partial Public Class F_PrimaNota
    Inherits System.Windows.Forms.Form

End Class
