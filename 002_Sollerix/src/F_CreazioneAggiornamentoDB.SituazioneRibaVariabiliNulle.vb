' Runs two one-time database upgrade steps, and each does work only while
' ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) is below
' ConvertiInNumero(VersioneNEWDatabase). AggiornaSituazioneRiba builds TabellaRiba from existing
' documents: for each credit document paid by "Riba" it counts the document's due dates, then
' inserts one TabellaRiba row per due date, copying customer, document and bank data and splitting
' each IBAN into fixed-position pieces. ValorizzaVariabiliNulle adds two option rows to
' TabellaVariabili when they are missing. Both send SQL text over the shared connection
' ConnessioneDB, and AggiornaSituazioneRiba builds its statements in the shared string g_Comando.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

    Public Sub AggiornaSituazioneRiba()

        Dim Tentativo As Integer

        ' Both versions pass through ConvertiInNumero, so the comparison is numeric; if the
        ' database is already at or past the new version, nothing runs.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub

        Dim DbAggiornaTabellaRiba1 As New OleDb.OleDbCommand
        Dim DbAggiornaTabellaRiba2 As New OleDb.OleDbCommand
        Dim DbAggiornaTabellaRiba3 As New OleDb.OleDbCommand
        Dim DbAggiornaTabellaRiba4 As New OleDb.OleDbCommand
        Dim DbAggiornaTabellaRiba5 As New OleDb.OleDbCommand
        Dim QuiRiba As OleDb.OleDbDataReader
        Dim QuiDoc As OleDb.OleDbDataReader
        Dim QuiScadenzeDoc As OleDb.OleDbDataReader
        Dim NumeroScadenze As Integer
        Dim DebitoCredito As String
        Dim QuiTemp As OleDb.OleDbDataReader

        ' After a run that reaches the end, ScriviVarString stores "Eseguita" under this name, so
        ' later calls stop here.
        If LeggiVarString("Funzione_AggiornaSituazioneRiba") = "Eseguita" Then Exit Sub

        g_Comando = "Select Indice FROM TabellaRiba where Indice > 0 "
        DbAggiornaTabellaRiba2.CommandText = g_Comando
        DbAggiornaTabellaRiba2.Connection = ConnessioneDB
        QuiRiba = DbAggiornaTabellaRiba2.ExecuteReader
        ' If TabellaRiba already has any row with Indice above zero, the method treats the table
        ' as filled and leaves without inserting and without writing the "Eseguita" marker; the
        ' reader is closed before leaving.
        If QuiRiba.HasRows = True Then QuiRiba.Close() : Exit Sub
        QuiRiba.Close()

        ' Only documents with a non-empty CodicePagamento are read; this reader stays open for the
        ' whole outer loop while the other commands run on the same connection.
        g_Comando = "Select * FROM TabellaDocumenti where CodicePagamento <> '' "
        DbAggiornaTabellaRiba1.CommandText = g_Comando
        DbAggiornaTabellaRiba1.Connection = ConnessioneDB
        QuiDoc = DbAggiornaTabellaRiba1.ExecuteReader

        If QuiDoc.HasRows = True Then
            Do While QuiDoc.Read = True

                ' A document gets rows only when TrovaTipoPagamento returns "Riba" and
                ' DocumentoCreaDebitoCredito returns "Credito"; VB's And evaluates both calls for
                ' every row.
                If TrovaTipoPagamento(QuiDoc("CodicePagamento")) = "Riba" And DocumentoCreaDebitoCredito(QuiDoc("CodiceDocumento")) = "Credito" Then


                    '*********************************************
                    '*** GESTIONE RIBA VERSIONE TIT W NEW SQL  ***
                    '*********************************************
                    DebitoCredito = QuiDoc("TipoDocumento") & " N° " & QuiDoc("NumeroDocumento") & QuiDoc("SerieDocumento") & " del " & QuiDoc("DataDocumento")
                    ' The count decides how each due date is labelled later; count(*) returns one
                    ' row even for zero due dates, so NumeroScadenze is set for every document.
                    g_Comando = "Select count(*) as SommaDiScadenze FROM TabellaScadenzeDocumenti where IndiceDocumento = " & QuiDoc("Indice") & " "
                    DbAggiornaTabellaRiba5.CommandText = g_Comando
                    DbAggiornaTabellaRiba5.Connection = ConnessioneDB
                    QuiTemp = DbAggiornaTabellaRiba5.ExecuteReader
                    If QuiTemp.HasRows = True Then
                        QuiTemp.Read()
                        NumeroScadenze = QuiTemp("SommaDiScadenze")
                    End If
                    QuiTemp.Close()
                    ' Ordering by DataScadenza makes Tentativo number the due dates by date: three
                    ' due dates become "1° scadenza", "2° scadenza" and "3° scadenza".
                    g_Comando = "Select * FROM TabellaScadenzeDocumenti where IndiceDocumento = " & QuiDoc("Indice") & " ORDER BY DataScadenza "
                    DbAggiornaTabellaRiba3.CommandText = g_Comando
                    DbAggiornaTabellaRiba3.Connection = ConnessioneDB
                    QuiScadenzeDoc = DbAggiornaTabellaRiba3.ExecuteReader
                    If QuiScadenzeDoc.HasRows = True Then
                        ' Tentativo restarts at 1 for each document and increases by one after
                        ' each inserted row.
                        Tentativo = 1
                        Do While QuiScadenzeDoc.Read = True

                            ' The values appended below must follow this column list one-to-one
                            ' and in the same order; adding a column means adding its value at the
                            ' matching position.
                            g_Comando = "INSERT INTO TabellaRiba (IndiceDocumento, CodiceAnagrafica, RagioneSociale, PartitaIva, CodiceFiscale, RiferimentoDocumento, " &
                                        " CodicePagamento, Pagamento, DataScadenza, ImportoScadenza, TotaleDocumento, " &
                                        " CodiceBancaPropria, BancaPropria, AgenziaBancaPropria, IbanBancaPropria, BicBancaPropria, CodicePaeseBancaPropria, CinIbanBancaPropria, CinBancaPropria, AbiBancaPropria, CabBancaPropria, CCBancaPropria, " &
                                        " BancaCliente, AgenziaBancaCliente, IbanBancaCliente, BicBancaCliente, CodicePaeseBancaCliente, CinIbanBancaCliente, CinBancaCliente, AbiBancaCliente, CabBancaCliente, CCBancaCliente, " &
                                        " TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, Cap, Comune, Provincia, Indirizzo, NumeroScadenza) "
                            g_Comando = g_Comando & "VALUES ("
                            g_Comando = g_Comando & "" & QuiDoc("Indice") & ", "
                            ' Each text value goes through Convert.ToString, which turns a
                            ' database null into an empty string, and single quotes are doubled so
                            ' that a value such as L'Aquila stays inside its SQL literal.
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("CodiceAnagrafica")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("RagioneSociale")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("PartitaIva")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("CodiceFiscale")), "'", "''") & "', "
                            ' RiferimentoDocumento gets the text composed above, for example a
                            ' TipoDocumento "Fattura" with number 12 and series "A" gives "Fattura
                            ' N° 12A del " followed by the document date.
                            g_Comando = g_Comando & "'" & Replace(DebitoCredito, "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("CodicePagamento")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("Pagamento")), "'", "''") & "', "
                            ' DateValue drops any time part, and the date is written as text in
                            ' the current culture's date format, so the database must read that
                            ' format.
                            g_Comando = g_Comando & "'" & DateValue(QuiScadenzeDoc("DataScadenza")) & "', "
                            ' Str always writes a period as the decimal separator whatever the
                            ' culture, so an amount of 12.5 is inserted as " 12.5", with the
                            ' leading space Str adds for positive numbers.
                            g_Comando = g_Comando & "" & Str(QuiScadenzeDoc("ImportoScadenza")) & ", "
                            ' The TotaleDocumento column gets NettoDaPagare, and TotaleDocumento
                            ' only when NettoDaPagare is zero: net 0 and total 1220 store 1220,
                            ' while net 1000 stores 1000.
                            If QuiDoc("NettoDaPagare") = 0 Then
                                g_Comando = g_Comando & "" & Str(QuiDoc("TotaleDocumento")) & ", "
                            Else
                                g_Comando = g_Comando & "" & Str(QuiDoc("NettoDaPagare")) & ", "
                            End If

                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("CodiceBanca")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("Banca")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("Agenzia")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("Iban")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("Bic")), "'", "''") & "', "
                            ' The own-bank IBAN is cut by position into 2 characters (country), 2
                            ' (check digits), 1 (CIN), 5 (ABI), 5 (CAB) and 12 (account), which
                            ' together cover the 27 characters of an Italian IBAN.
                            g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Mid(QuiDoc("Iban"), 1, 2)), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Mid(QuiDoc("Iban"), 3, 2)), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Mid(QuiDoc("Iban"), 5, 1)), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Mid(QuiDoc("Iban"), 6, 5)), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Mid(QuiDoc("Iban"), 11, 5)), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Mid(QuiDoc("Iban"), 16, 12)), "'", "''") & "', "
                            ' The customer-bank fields come from the same document row as the
                            ' own-bank fields, but with the "Cliente" column names.
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("BancaCliente")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("AgenziaBancaCliente")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("IbanBancaCliente")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("BicBancaCliente")), "'", "''") & "', "
                            ' The customer IBAN is split the same way: start positions 1, 3, 5, 6,
                            ' 11 and 16 with lengths 2, 2, 1, 5, 5 and 12.
                            g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Mid(QuiDoc("IbanBancaCliente"), 1, 2)), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Mid(QuiDoc("IbanBancaCliente"), 3, 2)), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Mid(QuiDoc("IbanBancaCliente"), 5, 1)), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Mid(QuiDoc("IbanBancaCliente"), 6, 5)), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Mid(QuiDoc("IbanBancaCliente"), 11, 5)), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Mid(QuiDoc("IbanBancaCliente"), 16, 12)), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("TipoDocumento")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("NumeroDocumento")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("SerieDocumento")), "'", "''") & "', "
                            ' The document date uses the same DateValue text format as the due
                            ' date.
                            g_Comando = g_Comando & "'" & DateValue(QuiDoc("DataDocumento")) & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("Cap")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("Comune")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("Provincia")), "'", "''") & "', "
                            g_Comando = g_Comando & "'" & Replace(Convert.ToString(QuiDoc("Indirizzo")), "'", "''") & "', "
                            ' A document with exactly one due date is labelled "Unica scadenza";
                            ' otherwise the label is the running number, so the second due date of
                            ' four becomes "2° scadenza".
                            If NumeroScadenze = 1 Then
                                g_Comando = g_Comando & "'" & "Unica scadenza" & "' "
                            Else
                                g_Comando = g_Comando & "'" & Tentativo & "° scadenza" & "' "
                            End If

                            g_Comando = g_Comando & ") "
                            Tentativo = Tentativo + 1
                            DbAggiornaTabellaRiba4.CommandText = g_Comando
                            DbAggiornaTabellaRiba4.Connection = ConnessioneDB
                            ' Each row is inserted right away rather than in a batch.
                            DbAggiornaTabellaRiba4.ExecuteNonQuery()
                            DbAggiornaTabellaRiba4.Dispose()

                        Loop
                    End If
                    ' A new due-date reader is opened for each document, so it is closed here
                    ' before the outer loop moves to the next document.
                    QuiScadenzeDoc.Close()

                End If
            Loop
        End If
        QuiDoc.Close()

        ' The marker is written only after every document has been processed; if an exception
        ' occurs earlier, this line is not reached.
        ScriviVarString("Funzione_AggiornaSituazioneRiba", "Eseguita")

    End Sub

    ''' <summary>
    ''' Adds two options to TabellaVariabili, each with ValoreInteger 1, but only when a row with
    ''' that name does not already exist.
    ''' </summary>
    Public Sub ValorizzaVariabiliNulle()

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub

        Dim DbRicerca1 As New OleDb.OleDbCommand
        Dim DbAgg1 As New OleDb.OleDbCommand
        Dim DbRicerca2 As New OleDb.OleDbCommand
        Dim DbAgg2 As New OleDb.OleDbCommand
        Dim g_ComandoAggiornaDB As String
        Dim QuiRiba As OleDb.OleDbDataReader
        Dim QuiRiba2 As OleDb.OleDbDataReader

        g_ComandoAggiornaDB = "Select * FROM TabellaVariabili where NomeVariabile = 'F_Riba_NascondiEsportateStampate' "
        DbRicerca1.CommandText = g_ComandoAggiornaDB
        DbRicerca1.Connection = ConnessioneDB
        QuiRiba = DbRicerca1.ExecuteReader
        ' When a row with this name is already present, nothing is written, so its stored value is
        ' kept.
        If QuiRiba.HasRows = False Then
            g_ComandoAggiornaDB = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger) VALUES ('F_Riba_NascondiEsportateStampate',1)"
            DbAgg1.CommandText = g_ComandoAggiornaDB
            DbAgg1.Connection = ConnessioneDB
            DbAgg1.ExecuteNonQuery()
            DbAgg1.Dispose()
        End If
        ' The reader is closed only after the insert has run, so the insert runs while this reader
        ' is still open on the same connection.
        QuiRiba.Close()

        g_ComandoAggiornaDB = "Select * FROM TabellaVariabili where NomeVariabile = 'F_OpzioniStampaDocumento_NonStamparePrezziSingoli_DDT' "
        DbRicerca2.CommandText = g_ComandoAggiornaDB
        DbRicerca2.Connection = ConnessioneDB
        QuiRiba2 = DbRicerca2.ExecuteReader
        ' This follows the same existence check as the first option, using its own reader and
        ' command, so that the first option's reader does not affect it.
        If QuiRiba2.HasRows = False Then
            g_ComandoAggiornaDB = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger) VALUES ('F_OpzioniStampaDocumento_NonStamparePrezziSingoli_DDT',1)"
            DbAgg2.CommandText = g_ComandoAggiornaDB
            DbAgg2.Connection = ConnessioneDB
            DbAgg2.ExecuteNonQuery()
            DbAgg2.Dispose()
        End If
        QuiRiba2.Close()

    End Sub

End Class
