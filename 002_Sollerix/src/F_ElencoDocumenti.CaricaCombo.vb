' Fills the document list form's combo boxes with the values a user can pick from: bank codes and
' names come from the in-memory VBanche array, while payment, reference, causale and Altro values
' come from distinct values already stored in TabellaDocumenti. Each loader empties its combos,
' adds a leading blank item, then appends the entries, so index 0 always means no selection.
' Paired combos (bank code and name, payment code and description) are filled in step, so the same
' index in both refers to one entry. The query loaders share the global g_Comando, overwriting it
' on each call. When g_ArchivioinCloud is True, that text passes through TraduciQueryPerSQL before
' it runs on ConnessioneDB.
Partial Public Class F_ElencoDocumenti
    Inherits System.Windows.Forms.Form

    Public Sub CaricaBanche()
        Dim I As Integer
        Dim Temp As String

        ' Unlike the query loaders, this keeps whatever text each combo shows: the text is saved
        ' in Temp, the combo is emptied, then the text is put back.
        Temp = CodiceBanca.Text

        CodiceBanca.Text = ""
        CodiceBanca.Items.Clear()

        CodiceBanca.Text = Temp

        Temp = Banca.Text

        Banca.Text = ""
        Banca.Items.Clear()

        Banca.Text = Temp

        ' Items are added to both combos together, so item k of CodiceBanca and item k of Banca
        ' both come from the same row of VBanche.
        CodiceBanca.Items.Add("")
        Banca.Items.Add("")

        ' Only rows 1 to 20 are scanned, and the first empty code ends the list. For example, if
        ' rows 1 to 3 are filled and row 4 is empty, each combo ends with four items: the blank
        ' and three banks.
        For I = 1 To 20
            If VBanche(I, 1) <> "" Then
                CodiceBanca.Items.Add(VBanche(I, 1))
                Banca.Items.Add(VBanche(I, 2))
            Else
                Exit For
            End If
        Next I
    End Sub

    Public Sub CaricaPagamenti()
        Dim Lettore As OleDb.OleDbDataReader
        Dim Comando As New OleDb.OleDbCommand

        CodicePagamento.Text = ""
        CodicePagamento.Items.Clear()

        Pagamento.Text = ""
        Pagamento.Items.Clear()

        CodicePagamento.Items.Add("")
        Pagamento.Items.Add("")

        ' Grouping by Pagamento yields one row per distinct description, and First picks one code
        ' from that group. Two codes that share a description therefore appear only once.
        g_Comando = " select First(CodicePagamento) as PrimoCodice, First(Pagamento) as PrimoPagamento from TabellaDocumenti where Indice > 0 group by Pagamento ORDER by Pagamento "

        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Lettore = Comando.ExecuteReader

        If Lettore.HasRows Then
            Do While Lettore.Read
                ' Null and empty descriptions are skipped, and a code is added only together with
                ' its description, which keeps both lists aligned.
                If IsDBNull(Lettore("PrimoPagamento")) = False Then
                    If Lettore("PrimoPagamento") <> "" Then
                        Pagamento.Items.Add(Lettore("PrimoPagamento"))
                        CodicePagamento.Items.Add(Lettore("PrimoCodice"))
                    End If
                End If
            Loop
        End If
        Lettore.Close()
    End Sub

    Public Sub CaricaRiferimenti()
        Dim Lettore As OleDb.OleDbDataReader
        Dim Comando As New OleDb.OleDbCommand

        ' With Resume Next, a failure while building or reading the query moves on to the next
        ' statement instead of raising an error.
        On Error Resume Next

        ComboRiferimentoDocumento.Text = ""
        ComboRiferimentoDocumento.Items.Clear()

        ComboRiferimentoDocumento.Items.Add("")

        g_Comando = " select First(ComboRiferimentoDocumento) as PrimoComboRiferimentoDocumento from TabellaDocumenti where Indice > 0 group by ComboRiferimentoDocumento ORDER by ComboRiferimentoDocumento "

        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Lettore = Comando.ExecuteReader
        ' If ExecuteReader fails, Lettore stays Nothing, and the combo is left holding only the
        ' blank item.
        If Lettore Is Nothing Then Exit Sub

        If Lettore.HasRows Then
            Do While Lettore.Read
                If IsDBNull(Lettore("PrimoComboRiferimentoDocumento")) = False Then
                    If Lettore("PrimoComboRiferimentoDocumento") <> "" Then
                        ComboRiferimentoDocumento.Items.Add(Lettore("PrimoComboRiferimentoDocumento"))
                    End If
                End If
            Loop
        End If
        Lettore.Close()

        On Error GoTo 0
    End Sub

    Public Sub CaricaCausale()
        Dim Lettore As OleDb.OleDbDataReader
        Dim Comando As New OleDb.OleDbCommand

        On Error Resume Next

        Causale.Text = ""
        Causale.Items.Clear()

        Causale.Items.Add("")

        ' Here the grouped column is also the selected one, so the result is each distinct Causale
        ' once, in sorted order.
        g_Comando = " select First(Causale) as PrimoCausale from TabellaDocumenti where Indice > 0 group by Causale ORDER by Causale "

        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Lettore = Comando.ExecuteReader
        If Lettore Is Nothing Then Exit Sub

        If Lettore.HasRows Then
            Do While Lettore.Read
                If IsDBNull(Lettore("PrimoCausale")) = False Then
                    If Lettore("PrimoCausale") <> "" Then
                        Causale.Items.Add(Lettore("PrimoCausale"))
                    End If
                End If

            Loop
        End If
        Lettore.Close()

        On Error GoTo 0
    End Sub

    Public Sub CaricaAltro()
        Dim Lettore As OleDb.OleDbDataReader
        Dim Comando As New OleDb.OleDbCommand

        On Error Resume Next

        Altro.Text = ""
        Altro.Items.Clear()

        Altro.Items.Add("")

        ' Follows the same pattern as CaricaCausale, listing each distinct non-empty Altro value
        ' once.
        g_Comando = " select First(Altro) as PrimoAltro from TabellaDocumenti where Indice > 0 group by Altro ORDER by Altro "

        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Lettore = Comando.ExecuteReader
        If Lettore Is Nothing Then Exit Sub

        If Lettore.HasRows Then
            Do While Lettore.Read
                If IsDBNull(Lettore("PrimoAltro")) = False Then
                    If Lettore("PrimoAltro") <> "" Then
                        Altro.Items.Add(Lettore("PrimoAltro"))
                    End If
                End If
            Loop
        End If
        Lettore.Close()

        On Error GoTo 0
    End Sub

End Class
