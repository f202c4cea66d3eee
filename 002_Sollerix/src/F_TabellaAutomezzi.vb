''' <summary>
''' Rows of TabellaAutomezzi: add, edit, delete (see F_TabellaBase).
''' </summary>
Public Class F_TabellaAutomezzi

End Class
