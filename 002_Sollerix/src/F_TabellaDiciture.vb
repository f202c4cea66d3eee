''' <summary>
''' Rows of TabellaDicitureDocumenti: add, edit, delete (see F_TabellaBase).
''' </summary>
Public Class F_TabellaDiciture

End Class
