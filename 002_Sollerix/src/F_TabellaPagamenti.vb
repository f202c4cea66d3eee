''' <summary>
''' Rows of TabellaPagamenti: add, edit, delete (see F_TabellaBase). A document opens it on its
''' payment through g_CodicePagamento.
''' </summary>
Public Class F_TabellaPagamenti

    Protected Overrides Sub DopoCaricamento()
        If g_CodicePagamento <> "" Then
            SelezionaCodice(g_CodicePagamento)
            g_CodicePagamento = ""
        End If
    End Sub

End Class
