''' <summary>
''' Rows of TabellaIva: add, edit, delete (see F_TabellaBase). A rate still used by items stays.
''' </summary>
Public Class F_TabellaIva

    Protected Overrides Function MotivoNonCancellabile(ByVal Codice As String) As String
        If ContaUtilizzi("TabellaArticoli", "CodiceIva", Codice) > 0 Then
            Return "Attenzione, l'aliquota """ & Codice & """ è utilizzata negli articoli e non può essere cancellata!"
        End If
        Return ""
    End Function

End Class
