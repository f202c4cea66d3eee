''' <summary>
''' Rows of TabellaCommesse: add, edit, delete (see F_TabellaBase).
''' </summary>
Public Class F_TabellaCommesse

End Class
