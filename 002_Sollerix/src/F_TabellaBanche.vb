''' <summary>
''' Rows of TabellaBanche: add, edit, delete (see F_TabellaBase).
''' </summary>
Public Class F_TabellaBanche

End Class
