' Migrates bank data on documents during a database upgrade and makes sure each affected document
' has a matching payment type. AllineaBancheDocumenti scans documents whose customer-bank
' description is still null. For each document flagged as using a customer bank or an own bank, it
' calls InserisciPagamentoRiBa or InserisciPagamentoBonifico, which create the Ri.Ba. or Bonifico
' Bancario row in TabellaPagamenti when it is missing, and then fills a blank payment code from
' that row. All three methods share the connection ConnessioneDB and the global g_Comando string,
' which every step overwrites before it runs, and each returns at once unless the version recorded
' before the update is below VersioneNEWDatabase. The document values used inside each loop pass
' are the ones read at the start of that row, never the values the same pass has just written.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Walks every unmigrated document and, depending on its BancaCliente and BancaPropria flags,
    ''' fills the payment code, copies or clears the customer-bank fields, and for customer-bank
    ''' documents also rewrites the document's own bank fields. A document with neither flag set, or
    ''' with an empty Banca, is left untouched and keeps its null DescrizioneBancaCliente.
    ''' </summary>
    Public Sub AllineaBancheDocumenti()

        '*** Allineo banche cliente
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub

        Dim CMD_SelectDocumenti As New OleDb.OleDbCommand

        Dim CMD_UpdateDocumento As New OleDb.OleDbCommand
        Dim CMD_UpdateDocumento1 As New OleDb.OleDbCommand
        Dim CMD_UpdateDocumento2 As New OleDb.OleDbCommand
        Dim CMD_UpdateDocumento3 As New OleDb.OleDbCommand

        Dim CMD_SelectTipoPagamento As New OleDb.OleDbCommand
        Dim CMD_SelectTipoPagamento1 As New OleDb.OleDbCommand
        Dim CMD_SelectTipoPagamento2 As New OleDb.OleDbCommand
        Dim CMD_SelectTipoPagamento3 As New OleDb.OleDbCommand

        Dim CMD_UpdateDocumento4 As New OleDb.OleDbCommand
        Dim CMD_UpdateDocumento5 As New OleDb.OleDbCommand
        Dim CMD_UpdateDocumento6 As New OleDb.OleDbCommand
        Dim CMD_UpdateDocumento7 As New OleDb.OleDbCommand

        Dim CMD_SelectAnagrafiche As New OleDb.OleDbCommand
        Dim CMD_SelectBanche As New OleDb.OleDbCommand
        Dim CMD_SelectBanchePredefinite As New OleDb.OleDbCommand

        Dim DR_Documenti As OleDb.OleDbDataReader
        Dim DR_TipoPagamento As OleDb.OleDbDataReader
        Dim DR_TipoPagamento1 As OleDb.OleDbDataReader
        Dim DR_TipoPagamento2 As OleDb.OleDbDataReader
        Dim DR_TipoPagamento3 As OleDb.OleDbDataReader
        Dim DR_Anagrafiche As OleDb.OleDbDataReader
        Dim DR_Banche As OleDb.OleDbDataReader
        Dim DR_BanchePredefinite As OleDb.OleDbDataReader


        ' A null DescrizioneBancaCliente marks a document that has not been migrated yet. Both
        ' branches below write a non-null value there: the bank name in one and an empty string in
        ' the other. A later run of this query therefore does not pick up those documents again.
        g_Comando = "Select * FROM TabellaDocumenti where isnull(DescrizioneBancaCliente) "
        ' Only this first query is translated for the cloud archive. The queries built later in
        ' the loop are sent as written.
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        CMD_SelectDocumenti.CommandText = g_Comando
        CMD_SelectDocumenti.Connection = ConnessioneDB
        ' This reader stays open for the whole loop, while the lookups and updates below run on
        ' the same ConnessioneDB.
        DR_Documenti = CMD_SelectDocumenti.ExecuteReader()

        ' HasRows only guards the loop. With no matching documents, the method simply closes the
        ' reader and ends.
        If DR_Documenti.HasRows = True Then
            While DR_Documenti.Read()

                ' BancaCliente = 1 means the bank stored in Banca/Agenzia/Iban/Bic belongs to the
                ' customer. Those values are moved to the customer-bank columns, and the own-bank
                ' columns are then refilled from the customer record or the default bank.
                If DR_Documenti("BancaCliente") = 1 And DR_Documenti("Banca") <> "" Then

                    '*** Deve esistere un pagamento Ri.ba. 
                    InserisciPagamentoRiBa()

                    ' This test and the one below are mutually exclusive because one requires
                    ' Pagamento to be non-empty and the other requires it to be empty. Both read
                    ' the original row, so at most one of the two updates runs for a document.
                    If DR_Documenti("CodicePagamento") = "" And DR_Documenti("Pagamento") <> "" Then

                        '*** Prendo il codice del pagamento Ri.Ba.
                        g_Comando = " select * from TabellaPagamenti where Descrizione = 'Ri.Ba.' "

                        CMD_SelectTipoPagamento2.CommandText = g_Comando
                        CMD_SelectTipoPagamento2.Connection = ConnessioneDB
                        ' When several payments share the description 'Ri.Ba.', only the first row
                        ' returned is used.
                        DR_TipoPagamento2 = CMD_SelectTipoPagamento2.ExecuteReader()

                        ' If no Ri.Ba. row is found, the payment code stays blank, but the reader
                        ' is still closed below so the next lookup can run.
                        If DR_TipoPagamento2.HasRows = True Then

                            DR_TipoPagamento2.Read()

                            g_Comando = "UPDATE TabellaDocumenti SET "
                            g_Comando = g_Comando & "CodicePagamento = ? "
                            g_Comando = g_Comando & "WHERE Indice = ? "
                            CMD_UpdateDocumento5.CommandText = g_Comando
                            CMD_UpdateDocumento5.Connection = ConnessioneDB
                            CMD_UpdateDocumento5.Parameters.Clear()
                            ' Concatenating with an empty string turns a DBNull code into ""
                            ' before it becomes a parameter.
                            CMD_UpdateDocumento5.Parameters.AddWithValue("@CodicePagamento", DR_TipoPagamento2("Codice") & "")
                            ' OleDb binds parameters by position, not by name. The order of
                            ' AddWithValue calls must therefore match the order of the ? markers:
                            ' CodicePagamento first, Indice second.
                            CMD_UpdateDocumento5.Parameters.AddWithValue("@Indice", DR_Documenti("Indice"))
                            CMD_UpdateDocumento5.ExecuteNonQuery()
                            CMD_UpdateDocumento5.Dispose()

                        End If

                        DR_TipoPagamento2.Close()

                    End If

                    ' With no code and no description at all, the document also gets the
                    ' placeholder description '...' next to the Ri.Ba. code.
                    If DR_Documenti("CodicePagamento") = "" And DR_Documenti("Pagamento") = "" Then

                        '*** Prendo il codice del pagamento Ri.Ba.
                        g_Comando = " select * from TabellaPagamenti where Descrizione = 'Ri.Ba.' "

                        CMD_SelectTipoPagamento1.CommandText = g_Comando
                        CMD_SelectTipoPagamento1.Connection = ConnessioneDB
                        DR_TipoPagamento1 = CMD_SelectTipoPagamento1.ExecuteReader()

                        If DR_TipoPagamento1.HasRows = True Then

                            DR_TipoPagamento1.Read()

                            g_Comando = "UPDATE TabellaDocumenti SET "
                            g_Comando = g_Comando & "CodicePagamento = ?, "
                            g_Comando = g_Comando & "Pagamento = '...' "
                            g_Comando = g_Comando & "WHERE Indice = ? "
                            CMD_UpdateDocumento3.CommandText = g_Comando
                            CMD_UpdateDocumento3.Connection = ConnessioneDB
                            CMD_UpdateDocumento3.Parameters.Clear()
                            CMD_UpdateDocumento3.Parameters.AddWithValue("@CodicePagamento", DR_TipoPagamento1("Codice") & "")
                            CMD_UpdateDocumento3.Parameters.AddWithValue("@Indice", DR_Documenti("Indice"))
                            CMD_UpdateDocumento3.ExecuteNonQuery()
                            CMD_UpdateDocumento3.Dispose()

                        End If

                        DR_TipoPagamento1.Close()

                    End If

                    '*** Sposto la banca del documento nei campi della banca cliente
                    g_Comando = "UPDATE TabellaDocumenti SET "
                    g_Comando = g_Comando & "DescrizioneBancaCliente = ?, "
                    g_Comando = g_Comando & "AgenziaBancaCliente = ?, "
                    g_Comando = g_Comando & "IbanBancaCliente = ?, "
                    g_Comando = g_Comando & "BicBancaCliente = ? "
                    g_Comando = g_Comando & "WHERE Indice = ? "
                    CMD_UpdateDocumento.CommandText = g_Comando
                    CMD_UpdateDocumento.Connection = ConnessioneDB
                    CMD_UpdateDocumento.Parameters.Clear()
                    ' The bank that was on the document is copied into the customer-bank columns.
                    ' Each value is concatenated with "" so that a null column is written as an
                    ' empty string.
                    CMD_UpdateDocumento.Parameters.AddWithValue("@DescrizioneBancaCliente", DR_Documenti("Banca") & "")
                    CMD_UpdateDocumento.Parameters.AddWithValue("@AgenziaBancaCliente", DR_Documenti("Agenzia") & "")
                    CMD_UpdateDocumento.Parameters.AddWithValue("@IbanBancaCliente", DR_Documenti("Iban") & "")
                    CMD_UpdateDocumento.Parameters.AddWithValue("@BicBancaCliente", DR_Documenti("Bic") & "")
                    CMD_UpdateDocumento.Parameters.AddWithValue("@Indice", DR_Documenti("Indice"))
                    CMD_UpdateDocumento.ExecuteNonQuery()
                    CMD_UpdateDocumento.Dispose()


                    '*** Banca associata al cliente
                    g_Comando = " select * from TabellaAnagrafiche where indice = " & Val(DR_Documenti("IndiceAnagrafica")) & " "

                    ' IndiceAnagrafica goes through Val before being inlined, so the query always
                    ' receives a number. A null or non-numeric value gives 0, which normally finds
                    ' no customer. When no customer row is found, the document's own-bank columns
                    ' keep the values they already had.
                    CMD_SelectAnagrafiche.CommandText = g_Comando
                    CMD_SelectAnagrafiche.Connection = ConnessioneDB
                    DR_Anagrafiche = CMD_SelectAnagrafiche.ExecuteReader()

                    If DR_Anagrafiche.HasRows = True Then

                        DR_Anagrafiche.Read()

                        ' A customer with an associated bank code gets that bank's data through
                        ' TrovaDatiBancaPropriaDaCodice. It is called once per field: Banca,
                        ' Agenzia, Iban and Bic.
                        If DR_Anagrafiche("CodiceBancaAssociata") <> "" Then

                            g_Comando = "UPDATE TabellaDocumenti SET "
                            g_Comando = g_Comando & "CodiceBanca = ?, "
                            g_Comando = g_Comando & "Banca = ?, "
                            g_Comando = g_Comando & "Agenzia = ?, "
                            g_Comando = g_Comando & "Iban = ?, "
                            g_Comando = g_Comando & "Bic = ? "
                            g_Comando = g_Comando & "WHERE Indice = ? "
                            CMD_UpdateDocumento7.CommandText = g_Comando
                            CMD_UpdateDocumento7.Connection = ConnessioneDB
                            CMD_UpdateDocumento7.Parameters.Clear()
                            CMD_UpdateDocumento7.Parameters.AddWithValue("@CodiceBanca", DR_Anagrafiche("CodiceBancaAssociata") & "")
                            CMD_UpdateDocumento7.Parameters.AddWithValue("@Banca", TrovaDatiBancaPropriaDaCodice(DR_Anagrafiche("CodiceBancaAssociata"), "Banca") & "")
                            CMD_UpdateDocumento7.Parameters.AddWithValue("@Agenzia", TrovaDatiBancaPropriaDaCodice(DR_Anagrafiche("CodiceBancaAssociata"), "Agenzia") & "")
                            CMD_UpdateDocumento7.Parameters.AddWithValue("@Iban", TrovaDatiBancaPropriaDaCodice(DR_Anagrafiche("CodiceBancaAssociata"), "Iban") & "")
                            CMD_UpdateDocumento7.Parameters.AddWithValue("@Bic", TrovaDatiBancaPropriaDaCodice(DR_Anagrafiche("CodiceBancaAssociata"), "Bic") & "")
                            CMD_UpdateDocumento7.Parameters.AddWithValue("@Indice", DR_Documenti("Indice"))
                            CMD_UpdateDocumento7.ExecuteNonQuery()

                        Else

                            '*** Altrimenti (come se fosse Modifica)

                            '*** Aggiorno la banca PREDEFINITA
                            Dim Aggiornata1 As Boolean
                            ' Without an associated bank, the document falls back to the bank
                            ' marked as default among the active banks in TabellaBanche.
                            g_Comando = " select * from TabellaBanche where Attiva = 1 "

                            CMD_SelectBanche.CommandText = g_Comando
                            CMD_SelectBanche.Connection = ConnessioneDB
                            DR_Banche = CMD_SelectBanche.ExecuteReader()

                            ' Every active bank with Predefinita = 1 rewrites the same document.
                            ' If several are marked as default, the last one read is the one that
                            ' stays. Rows with a null Predefinita are skipped before the
                            ' comparison.
                            While DR_Banche.Read()
                                '*** Se non è predefinita non faccio niente
                                If IsDBNull(DR_Banche("Predefinita")) = False Then

                                    If DR_Banche("Predefinita") = 1 Then

                                        g_Comando = "UPDATE TabellaDocumenti SET "
                                        g_Comando = g_Comando & "CodiceBanca = ?, "
                                        g_Comando = g_Comando & "Banca = ?, "
                                        g_Comando = g_Comando & "Agenzia = ?, "
                                        g_Comando = g_Comando & "Iban = ?, "
                                        g_Comando = g_Comando & "Bic = ? "
                                        g_Comando = g_Comando & "WHERE Indice = ? "
                                        CMD_UpdateDocumento7.CommandText = g_Comando
                                        CMD_UpdateDocumento7.Connection = ConnessioneDB
                                        CMD_UpdateDocumento7.Parameters.Clear()
                                        CMD_UpdateDocumento7.Parameters.AddWithValue("@CodiceBanca", DR_Banche("Codice") & "")
                                        CMD_UpdateDocumento7.Parameters.AddWithValue("@Banca", DR_Banche("Banca") & "")
                                        CMD_UpdateDocumento7.Parameters.AddWithValue("@Agenzia", DR_Banche("Agenzia") & "")
                                        CMD_UpdateDocumento7.Parameters.AddWithValue("@Iban", DR_Banche("Iban") & "")
                                        CMD_UpdateDocumento7.Parameters.AddWithValue("@Bic", DR_Banche("Bic") & "")
                                        CMD_UpdateDocumento7.Parameters.AddWithValue("@Indice", DR_Documenti("Indice"))
                                        CMD_UpdateDocumento7.ExecuteNonQuery()

                                        ' Aggiornata1 is declared inside this Else block, so it
                                        ' starts as False for each document that reaches it. It
                                        ' only records whether a default bank was found.
                                        Aggiornata1 = True

                                    End If

                                End If
                            End While

                            DR_Banche.Close()

                            ' With no default bank, the first active bank returned by the same
                            ' query is used instead.
                            If Aggiornata1 = False Then

                                g_Comando = " select * from TabellaBanche where Attiva = 1 "

                                CMD_SelectBanchePredefinite.CommandText = g_Comando
                                CMD_SelectBanchePredefinite.Connection = ConnessioneDB
                                DR_BanchePredefinite = CMD_SelectBanchePredefinite.ExecuteReader()

                                If DR_BanchePredefinite.HasRows = True Then

                                    ' Only the first row is read, so with several active banks the
                                    ' choice depends on the order the database returns them in.
                                    DR_BanchePredefinite.Read()

                                    g_Comando = "UPDATE TabellaDocumenti SET "
                                    g_Comando = g_Comando & "CodiceBanca = ?, "
                                    g_Comando = g_Comando & "Banca = ?, "
                                    g_Comando = g_Comando & "Agenzia = ?, "
                                    g_Comando = g_Comando & "Iban = ?, "
                                    g_Comando = g_Comando & "Bic = ? "
                                    g_Comando = g_Comando & "WHERE Indice = ? "

                                    CMD_UpdateDocumento4.CommandText = g_Comando
                                    CMD_UpdateDocumento4.Connection = ConnessioneDB
                                    CMD_UpdateDocumento4.Parameters.Clear()
                                    CMD_UpdateDocumento4.Parameters.AddWithValue("@CodiceBanca", DR_BanchePredefinite("Codice") & "")
                                    CMD_UpdateDocumento4.Parameters.AddWithValue("@Banca", DR_BanchePredefinite("Banca") & "")
                                    CMD_UpdateDocumento4.Parameters.AddWithValue("@Agenzia", DR_BanchePredefinite("Agenzia") & "")
                                    CMD_UpdateDocumento4.Parameters.AddWithValue("@Iban", DR_BanchePredefinite("Iban") & "")
                                    CMD_UpdateDocumento4.Parameters.AddWithValue("@Bic", DR_BanchePredefinite("Bic") & "")
                                    CMD_UpdateDocumento4.Parameters.AddWithValue("@Indice", DR_Documenti("Indice"))
                                    CMD_UpdateDocumento4.ExecuteNonQuery()
                                    CMD_UpdateDocumento4.Dispose()

                                Else

                                    '*** Resetto la banca x il poblema che non c'è
                                    g_Comando = "UPDATE TabellaDocumenti SET "
                                    ' With no active bank at all, the own-bank columns are blanked
                                    ' rather than left holding the bank that was just moved to the
                                    ' customer fields.
                                    g_Comando = g_Comando & "CodiceBanca = '', "
                                    g_Comando = g_Comando & "Banca = '', "
                                    g_Comando = g_Comando & "Agenzia = '', "
                                    g_Comando = g_Comando & "Iban = '', "
                                    g_Comando = g_Comando & "Bic = '' "
                                    g_Comando = g_Comando & "WHERE Indice = ? "

                                    CMD_UpdateDocumento6.CommandText = g_Comando
                                    CMD_UpdateDocumento6.Connection = ConnessioneDB
                                    CMD_UpdateDocumento6.Parameters.Clear()
                                    CMD_UpdateDocumento6.Parameters.AddWithValue("@Indice", DR_Documenti("Indice"))
                                    CMD_UpdateDocumento6.ExecuteNonQuery()
                                    CMD_UpdateDocumento6.Dispose()

                                End If

                                DR_BanchePredefinite.Close()

                            End If


                        End If

                    End If

                    ' This reader is closed only inside the customer-bank branch, after all the
                    ' nested lookups that used it are finished.
                    DR_Anagrafiche.Close()

                End If

                ' This test is independent of the one above, not an Else. A document with both
                ' flags set is processed twice: the customer-bank columns filled in the first pass
                ' are cleared at the end of this one, and the payment-code tests still see the
                ' original empty values.
                If DR_Documenti("BancaPropria") = 1 And DR_Documenti("Banca") <> "" Then

                    '*** Deve esistere un pagamento Bonifico Bancario
                    InserisciPagamentoBonifico()

                    ' This mirrors the Ri.Ba. case: a document that already has a description but
                    ' no code only receives the Bonifico Bancario code.
                    If DR_Documenti("CodicePagamento") = "" And DR_Documenti("Pagamento") <> "" Then

                        '*** Prendo il codice del bonifico bancario
                        g_Comando = " select * from TabellaPagamenti where Descrizione = 'Bonifico Bancario' "

                        CMD_SelectTipoPagamento3.CommandText = g_Comando
                        CMD_SelectTipoPagamento3.Connection = ConnessioneDB
                        DR_TipoPagamento3 = CMD_SelectTipoPagamento3.ExecuteReader()

                        If DR_TipoPagamento3.HasRows = True Then

                            DR_TipoPagamento3.Read()

                            g_Comando = "UPDATE TabellaDocumenti SET "
                            g_Comando = g_Comando & "CodicePagamento = ? "
                            g_Comando = g_Comando & " WHERE Indice = ? "
                            CMD_UpdateDocumento1.CommandText = g_Comando
                            CMD_UpdateDocumento1.Connection = ConnessioneDB
                            CMD_UpdateDocumento1.Parameters.Clear()
                            CMD_UpdateDocumento1.Parameters.AddWithValue("@CodicePagamento", DR_TipoPagamento3("Codice") & "")
                            CMD_UpdateDocumento1.Parameters.AddWithValue("@Indice", DR_Documenti("Indice"))
                            CMD_UpdateDocumento1.ExecuteNonQuery()
                            CMD_UpdateDocumento1.Dispose()

                        End If

                        DR_TipoPagamento3.Close()

                    End If

                    ' A document with neither code nor description receives the Bonifico Bancario
                    ' code and the placeholder description '...'.
                    If DR_Documenti("CodicePagamento") = "" And DR_Documenti("Pagamento") = "" Then

                        '*** Prendo il codice del bonifico bancario
                        g_Comando = " select * from TabellaPagamenti where Descrizione = 'Bonifico Bancario' "

                        CMD_SelectTipoPagamento.CommandText = g_Comando
                        CMD_SelectTipoPagamento.Connection = ConnessioneDB
                        DR_TipoPagamento = CMD_SelectTipoPagamento.ExecuteReader()

                        If DR_TipoPagamento.HasRows = True Then

                            DR_TipoPagamento.Read()

                            g_Comando = "UPDATE TabellaDocumenti SET "
                            g_Comando = g_Comando & "CodicePagamento = ?, "
                            g_Comando = g_Comando & "Pagamento = '...' "
                            g_Comando = g_Comando & " WHERE Indice = ? "
                            CMD_UpdateDocumento2.CommandText = g_Comando
                            CMD_UpdateDocumento2.Connection = ConnessioneDB
                            CMD_UpdateDocumento2.Parameters.Clear()
                            CMD_UpdateDocumento2.Parameters.AddWithValue("@CodicePagamento", DR_TipoPagamento("Codice") & "")
                            CMD_UpdateDocumento2.Parameters.AddWithValue("@Indice", DR_Documenti("Indice"))
                            CMD_UpdateDocumento2.ExecuteNonQuery()
                            CMD_UpdateDocumento2.Dispose()

                        End If

                        DR_TipoPagamento.Close()

                    End If

                    '*** Azzero la banca cliente
                    g_Comando = "UPDATE TabellaDocumenti SET "
                    ' For an own-bank document, the bank stays in Banca/Agenzia/Iban/Bic. The
                    ' customer-bank columns are set to empty strings rather than left null, which
                    ' marks the row as migrated for the selection above.
                    g_Comando = g_Comando & "DescrizioneBancaCliente = '', "
                    g_Comando = g_Comando & "AgenziaBancaCliente = '', "
                    g_Comando = g_Comando & "IbanBancaCliente = '', "
                    g_Comando = g_Comando & "BicBancaCliente = '' "
                    g_Comando = g_Comando & "WHERE Indice = ? "
                    CMD_UpdateDocumento.CommandText = g_Comando
                    CMD_UpdateDocumento.Connection = ConnessioneDB
                    CMD_UpdateDocumento.Parameters.Clear()
                    CMD_UpdateDocumento.Parameters.AddWithValue("@Indice", DR_Documenti("Indice"))
                    CMD_UpdateDocumento.ExecuteNonQuery()
                    CMD_UpdateDocumento.Dispose()

                End If


            End While

        End If

        ' The outer reader is closed only after the loop, so every nested command in the loop ran
        ' while it was open.
        DR_Documenti.Close()

    End Sub
    ''' <summary>
    ''' Ensures that a payment type described exactly as 'Ri.Ba.' exists, creating it with the next
    ''' free numeric code when it is missing. AllineaBancheDocumenti calls it once for every
    ''' customer-bank document. After the first insert, later calls find the row and insert nothing.
    ''' </summary>
    Public Sub InserisciPagamentoRiBa()

        ' The same version gate as the caller, so calling this method directly on an up-to-date
        ' database does nothing.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub

        Dim CMD_InsertPag As New OleDb.OleDbCommand
        Dim CMD_SelectPag As New OleDb.OleDbCommand
        Dim CMD_SelectCodice As New OleDb.OleDbCommand
        Dim DR_Pagamenti As OleDb.OleDbDataReader
        Dim DR_TipoPagamento As OleDb.OleDbDataReader
        ' "1" is the code used when TabellaPagamenti has no row with Indice > 0.
        Dim Codice As String = "1"


        ' Ordering by Val(Codice) descending puts the numerically highest code first. For example,
        ' the codes "3", "10" and "2" come out as 10, 3, 2, whereas a text sort would put "3"
        ' first.
        g_Comando = " select Codice from TabellaPagamenti where Indice > 0 ORDER BY val(Codice) desc "

        CMD_SelectCodice.CommandText = g_Comando
        CMD_SelectCodice.Connection = ConnessioneDB
        DR_TipoPagamento = CMD_SelectCodice.ExecuteReader()

        If DR_TipoPagamento.HasRows = True Then

            DR_TipoPagamento.Read()

            '*** Prendo l'ultimo codice e lo incremento di 1
            Codice = DR_TipoPagamento("Codice")
            ' Val reads the leading number, and the sum is stored back as text. For example, "10"
            ' becomes 11 and is written as "11", while a non-numeric code counts as 0 and gives
            ' "1".
            Codice = Val(Codice) + 1

        End If

        DR_TipoPagamento.Close()


        '*** Cerco se esiste il tipo di pagamento ri.ba.
        g_Comando = " select Indice from TabellaPagamenti where Descrizione = 'Ri.Ba.' "

        ' The next code is always computed before this existence check, so it is simply discarded
        ' when the Ri.Ba. row already exists.
        CMD_SelectPag.CommandText = g_Comando
        CMD_SelectPag.Connection = ConnessioneDB
        DR_Pagamenti = CMD_SelectPag.ExecuteReader()

        ' The search matches the exact description 'Ri.Ba.'. A payment with another spelling does
        ' not count, and a new row is added next to it.
        If DR_Pagamenti.HasRows = False Then

            '*** Non esiste il tipo ri.ba. gestito dal programma. Lo creo. 
            g_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'" & Codice & "',"
            g_Comando = g_Comando & "'Ri.Ba.',"
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "'Iva su tutte le rate',"
            g_Comando = g_Comando & "'Data fattura',"
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "0,"
            ' TipoRiba = 1 and TipoBonificoBancario = 0 flag this row as the Ri.Ba. type. The
            ' Bonifico Bancario insert reverses the two flags.
            g_Comando = g_Comando & "1,"
            g_Comando = g_Comando & "0"
            g_Comando = g_Comando & ")"

            CMD_InsertPag.CommandText = g_Comando
            CMD_InsertPag.Connection = ConnessioneDB
            CMD_InsertPag.ExecuteNonQuery()
            CMD_InsertPag.Dispose()

        End If
        DR_Pagamenti.Close()

    End Sub
    ''' <summary>
    ''' Bank-transfer counterpart of InserisciPagamentoRiBa, with the same steps and the same
    ''' next-code rule. AllineaBancheDocumenti calls it for own-bank documents, and it inserts a
    ''' 'Bonifico Bancario' row only when no row has that exact description.
    ''' </summary>
    Public Sub InserisciPagamentoBonifico()

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub

        Dim CMD_InsertPag As New OleDb.OleDbCommand
        Dim CMD_SelectPag As New OleDb.OleDbCommand
        Dim CMD_SelectCodice As New OleDb.OleDbCommand
        Dim DR_Pagamenti As OleDb.OleDbDataReader
        Dim DR_TipoPagamento As OleDb.OleDbDataReader
        Dim Codice As String = "1"

        ' Same next-code query as for Ri.Ba. Whichever of the two inserts runs second takes the
        ' code after the one the first insert used.
        g_Comando = " select Codice from TabellaPagamenti where Indice > 0 ORDER BY val(Codice) desc "

        CMD_SelectCodice.CommandText = g_Comando
        CMD_SelectCodice.Connection = ConnessioneDB
        DR_TipoPagamento = CMD_SelectCodice.ExecuteReader()

        If DR_TipoPagamento.HasRows = True Then

            DR_TipoPagamento.Read()

            '*** Prendo l'ultimo codice e lo incremento di 1
            Codice = DR_TipoPagamento("Codice")
            ' For example, with "11" as the highest code, the new row gets "12". When the table is
            ' empty, the initial "1" is kept.
            Codice = Val(Codice) + 1

        End If

        DR_TipoPagamento.Close()


        '*** Cerco se esiste un tipo di pagamento Bonifico Bancario
        g_Comando = " select Indice from TabellaPagamenti where Descrizione = 'Bonifico Bancario' "

        CMD_SelectPag.CommandText = g_Comando
        CMD_SelectPag.Connection = ConnessioneDB
        DR_Pagamenti = CMD_SelectPag.ExecuteReader()

        ' Existence is checked only by the exact description 'Bonifico Bancario', not by the
        ' TipoBonificoBancario flag.
        If DR_Pagamenti.HasRows = False Then

            '*** Non esiste il tipo bonifico bancario gestito dal programma. Lo creo. 
            g_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'" & Codice & "',"
            g_Comando = g_Comando & "'Bonifico Bancario',"
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "'Iva su tutte le rate',"
            g_Comando = g_Comando & "'Data fattura',"
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "0,"
            ' TipoRiba = 0 and TipoBonificoBancario = 1 flag this row as the bank-transfer type.
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "1"
            g_Comando = g_Comando & ")"

            CMD_InsertPag.CommandText = g_Comando
            CMD_InsertPag.Connection = ConnessioneDB
            CMD_InsertPag.ExecuteNonQuery()
            CMD_InsertPag.Dispose()

        End If
        DR_Pagamenti.Close()

    End Sub

End Class
