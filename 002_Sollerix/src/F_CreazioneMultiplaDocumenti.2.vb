Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

End Class
