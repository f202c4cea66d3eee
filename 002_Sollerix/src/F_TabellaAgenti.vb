''' <summary>
''' Rows of TabellaAgenti: add, edit, delete (see F_TabellaBase). An agent named in customers or
''' documents stays.
''' </summary>
Public Class F_TabellaAgenti

    Protected Overrides Function MotivoNonCancellabile(ByVal Codice As String) As String
        If ContaUtilizzi("TabellaAnagrafiche", "CodiceAgente", Codice) > 0 Or ContaUtilizzi("TabellaDocumenti", "CodiceAgente", Codice) > 0 Then
            Return "Attenzione, l'agente """ & Codice & """ è utilizzato in anagrafiche o documenti e non può essere cancellato!"
        End If
        Return ""
    End Function

    Protected Overrides Sub DopoSalvataggio(ByVal Nuovo As Boolean, ByVal CodicePrecedente As String)
        ' An open document reloads its agents' combo when it is activated again.
        g_RicaricaComboAgentiInDocumenti = True
    End Sub

End Class
