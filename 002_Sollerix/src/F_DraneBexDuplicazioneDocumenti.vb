''' <summary>
''' Form of a customer-specific entry of the main window that the designer keeps hidden; it only
''' gives its caller something to open.
''' </summary>
Public Class F_DraneBexDuplicazioneDocumenti

End Class
