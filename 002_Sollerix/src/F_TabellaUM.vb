''' <summary>
''' Rows of TabellaUM: add, edit, delete (see F_TabellaBase).
''' </summary>
Public Class F_TabellaUM

End Class
