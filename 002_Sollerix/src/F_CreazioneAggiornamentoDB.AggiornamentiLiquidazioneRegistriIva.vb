' Data migrations run while the database is upgraded, each a public routine of this form that
' returns at once unless the version recorded before the upgrade converts to a smaller number than
' the target version. They share the connection ConnessioneDB, most build their SQL in the global
' g_Comando or a local string, and when g_ArchivioinCloud is set several pass that SQL through
' TraduciQueryPerSQL before running it. The largest routine rebuilds VAT settlement movements from
' stored document VAT rows in a purchase pass and then a sales pass, and guards itself with a
' stored "Eseguita" flag. The others add missing lookup rows (split payment wording, VAT code
' E17), link articles without a warehouse row to a default one, fill empty VAT register fields,
' move due-date descriptions to a new column and clear old lot fields. The lookup inserts check
' for an existing row first, so a repeat call adds nothing.
Imports System.Data.OleDb

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits Form

    ''' <summary>
    ''' Rebuilds VAT settlement movements from TabellaIvaDelDocumento. A purchase pass covers
    ''' third-party documents that create a debit, and a sales pass covers documents that create a
    ''' credit. Each pass makes one InserisciMovimentoLiquidazioneIva call per document, using a
    ''' control break on IndiceDocumento.
    ''' </summary>
    Public Sub AggiornaSituazioneLiquidazioneIva()

        ' Version gate: with 5 recorded before the upgrade and a target of 6 the routine runs;
        ' with 6 against 6 it returns.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Return

        Dim Cmd As OleDbCommand = New OleDbCommand()
        Dim Cmd4 As OleDbCommand = New OleDbCommand()
        Dim Cmd10 As OleDbCommand = New OleDbCommand()

        ' The flag is written only after both passes finish, so an exception midway leaves it
        ' unwritten and the next call repeats everything, including the UPDATE below.
        If LeggiVarString("Funzione_Funzione_AggiornaSituazioneLiquidazioneIva") = "Eseguita" Then Return

        ' Copies Iva into TotaleIva on every row of TabellaRighe; there is no WHERE clause.
        Dim strSQL As String = "UPDATE TabellaRighe SET TotaleIva = Iva "
        Cmd.CommandText = strSQL
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        ' Runs before any call to TrovaPercentualeDetrazioneCodiceIva below.
        CaricaCodiciIvaInVettoriTMP()

        ' The break test below compares each row only with the previous row's IndiceDocumento, so
        ' a document's rows must arrive together; the ORDER BY on document code, number and date
        ' supplies that grouping.
        g_Comando = "Select * FROM (TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice) INNER JOIN TabellaIvaDelDocumento ON TabellaIvaDelDocumento.CodiceDocumento = TabellaTipiDiDocumenti.Codice where TabellaParametriDocumenti.DocumentoDaTerzi = 1 and TabellaParametriDocumenti.CreaDebito = 1  ORDER BY TabellaIvaDelDocumento.CodiceDocumento, TabellaIvaDelDocumento.NumeroDocumento, TabellaIvaDelDocumento.DataDocumento "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Dim Rd As OleDbDataReader = Cmd.ExecuteReader()

        ' True until the first row is read; it suppresses the break on that row and tells the code
        ' after the loop whether a last document is still pending.
        Dim Flag_PrimoMovimento As Boolean = True
        Dim LegendaMovimento As String = ""
        Dim EsigibilitaIva As String = ""
        Dim IndiceGestionale As Long

        Dim AliquotaIva As Double

        Dim ImponibileTotale As Double = 0

        Try
        If Rd.HasRows Then
            Do While Rd.Read

                ' Checked before this row's values are read, so the insert uses IndiceGestionale,
                ' LegendaMovimento, EsigibilitaIva and the running total while they still hold the
                ' previous document's last row; the total then restarts at zero.
                If Rd("IndiceDocumento") <> IndiceGestionale And Flag_PrimoMovimento = False Then
                    ' Reference, number, dates, party name and totals are looked up by index; only
                    ' the accumulated amount and the exigibility come from the VAT rows. The
                    ' accumulated amount takes the argument position the sales pass uses for tax
                    ' due. DateValue throws on a stored date it cannot parse, which aborts the
                    ' routine before the flag is written.
                    InserisciMovimentoLiquidazioneIva(IndiceGestionale, "Acquisto", LegendaMovimento, TrovaDatiDocumentoDaIndice(IndiceGestionale, "Riferimento"), TrovaDatiDocumentoDaIndice(IndiceGestionale, "NumeroRiferimento"), "", DateValue(TrovaDatiDocumentoDaIndice(IndiceGestionale, "DataRiferimento")), TrovaDatiDocumentoDaIndice(IndiceGestionale, "RagioneSociale"), TrovaDatiDocumentoDaIndice(IndiceGestionale, "Totale"), TrovaDatiDocumentoDaIndice(IndiceGestionale, "TotaleIva"), ImponibileTotale, EsigibilitaIva, "Documento", DateValue(TrovaDatiDocumentoDaIndice(IndiceGestionale, "DataLiquidazioneIva")), 0)
                    ImponibileTotale = 0
                End If

                LegendaMovimento = Rd("CodiceDocumento") & " N° " & Rd("NumeroDocumento") & Rd("SerieDocumento") & " del " & Rd("DataDocumento")

                ' Holds the deduction percentage of the row's VAT code, not a rate.
                AliquotaIva = TrovaPercentualeDetrazioneCodiceIva(Rd("TabellaIvaDelDocumento.Codice"))

                ' Adds the deductible share of the row's tax: 10.00 of tax at 40 adds 4.00, at 100
                ' adds 10.00, at 0 adds nothing.
                ImponibileTotale = ImponibileTotale + ((Rd("ImpostaPerRegistroIva") * 1) / 100) * AliquotaIva

                IndiceGestionale = Rd("IndiceDocumento")

                'controllo che esigibilitä iva non sia vuoto!
                If IsDBNull(Rd("EsigibilitaIva")) = False Then
                    ' Reached only for non-null values, because comparing DBNull with a string
                    ' fails at run time. Null and empty both fall back to "Immediata", and the
                    ' value kept is that of the document's last row.
                    If Rd("EsigibilitaIva") <> "" Then
                        EsigibilitaIva = Rd("EsigibilitaIva")
                    Else
                        EsigibilitaIva = "Immediata"
                    End If
                Else : EsigibilitaIva = "Immediata"
                End If

                Flag_PrimoMovimento = False

            Loop
        End If
        Finally
            ' Closes the reader even when a read or an insert throws.
            Rd.Close()
        End Try

        ' Flushes the last document, which the break test never reaches; skipped when the query
        ' returned no rows.
        If Flag_PrimoMovimento = False Then
            InserisciMovimentoLiquidazioneIva(IndiceGestionale, "Acquisto", LegendaMovimento, TrovaDatiDocumentoDaIndice(IndiceGestionale, "Riferimento"), TrovaDatiDocumentoDaIndice(IndiceGestionale, "NumeroRiferimento"), "", DateValue(TrovaDatiDocumentoDaIndice(IndiceGestionale, "DataRiferimento")), TrovaDatiDocumentoDaIndice(IndiceGestionale, "RagioneSociale"), TrovaDatiDocumentoDaIndice(IndiceGestionale, "Totale"), TrovaDatiDocumentoDaIndice(IndiceGestionale, "TotaleIva"), ImponibileTotale, EsigibilitaIva, "Documento", DateValue(TrovaDatiDocumentoDaIndice(IndiceGestionale, "DataLiquidazioneIva")), 0)
        End If

        ' The sales pass selects on CreaCredito alone, with no DocumentoDaTerzi filter, and reuses
        ' Cmd and the same grouping. IndiceGestionale still holds the purchase pass's last index,
        ' but the reset flag stops it from triggering an insert on the first row.
        g_Comando = "Select * FROM (TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice) INNER JOIN TabellaIvaDelDocumento ON TabellaIvaDelDocumento.CodiceDocumento = TabellaTipiDiDocumenti.Codice where TabellaParametriDocumenti.CreaCredito = 1 ORDER BY TabellaIvaDelDocumento.CodiceDocumento, TabellaIvaDelDocumento.NumeroDocumento, TabellaIvaDelDocumento.DataDocumento "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Dim Rd1 As OleDbDataReader = Cmd.ExecuteReader()

        Flag_PrimoMovimento = True
        LegendaMovimento = ""

        ' Held per document because the sales insert takes type, number, series and date from the
        ' VAT rows rather than from a lookup by index.
        Dim TipoDocumento As String = ""
        Dim NumeroDocumento As String = ""
        Dim SerieDocumento As String = ""
        Dim DataDocumento As Date = Nothing

        Dim DataLiquidazione As Date

        Dim TotaleImponibileIva As Double = 0
        ' Starts at zero as any Double does and is reset together with TotaleImponibileIva after
        ' each insert.
        Dim TotaleImposta As Double

        EsigibilitaIva = ""

        Dim AliquotaIvaMovimento As Double

        If Rd1.HasRows Then
            Do While Rd1.Read

                ' Same control break as the purchase pass: the held values still describe the
                ' previous document when the insert runs.
                If Rd1("IndiceDocumento") <> IndiceGestionale And Flag_PrimoMovimento = False Then
                    InserisciMovimentoLiquidazioneIva(IndiceGestionale, "Vendita", "", TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, TrovaDatiDocumentoDaIndice(IndiceGestionale, "RagioneSociale"), TrovaDatiDocumentoDaIndice(IndiceGestionale, "Totale"), TotaleImponibileIva, TotaleImposta, EsigibilitaIva, "Documento", DataLiquidazione, 0)
                    TotaleImponibileIva = 0
                    TotaleImposta = 0
                End If

                LegendaMovimento = Rd1("TipoDocumento") & " N° " & Rd1("NumeroDocumento") & Rd1("SerieDocumento") & " del " & Rd1("DataDocumento")

                IndiceGestionale = Rd1("IndiceDocumento")

                TipoDocumento = Rd1("TipoDocumento")
                NumeroDocumento = Rd1("NumeroDocumento")
                SerieDocumento = Rd1("SerieDocumento")
                DataDocumento = Rd1("DataDocumento")

                ' Read from the document, as the purchase pass does, so it must hold a settlement date.
                DataLiquidazione = DateValue(TrovaDatiDocumentoDaIndice(IndiceGestionale, "DataLiquidazioneIva"))

                'controllo che esigibilitä iva non sia vuoto!
                If IsDBNull(Rd1("EsigibilitaIva")) = False Then
                    If Rd1("EsigibilitaIva") <> "" Then
                        EsigibilitaIva = Rd1("EsigibilitaIva")
                    Else
                        EsigibilitaIva = "Immediata"
                    End If
                Else : EsigibilitaIva = "Immediata"
                End If

                ' Deduction percentage of the row's code, used only for the tax-due total below.
                AliquotaIvaMovimento = TrovaPercentualeDetrazioneCodiceIva(Rd1("TabellaIvaDelDocumento.Codice"))

                'aliquota Iva Vendite
                TotaleImponibileIva = TotaleImponibileIva + Rd1("ImpostaPerRegistroIva")
                ' The row's tax is added whole to the VAT total and by the code's deduction percentage
                ' to the tax due, as the document save does. For example, 44.00 at 50 adds 44.00 to
                ' the one and 22.00 to the other.
                TotaleImposta = TotaleImposta + ((Rd1("ImpostaPerRegistroIva") * 1) / 100) * AliquotaIvaMovimento

                Flag_PrimoMovimento = False

            Loop
        End If
        Rd1.Close()

        ' Flushes the last sales document, as after the purchase loop.
        If Flag_PrimoMovimento = False Then
            InserisciMovimentoLiquidazioneIva(IndiceGestionale, "Vendita", "", TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, TrovaDatiDocumentoDaIndice(IndiceGestionale, "RagioneSociale"), TrovaDatiDocumentoDaIndice(IndiceGestionale, "Totale"), TotaleImponibileIva, TotaleImposta, EsigibilitaIva, "Documento", DataLiquidazione, 0)
        End If

        ' Written last, so it marks both passes as done and the check at the top returns on later
        ' upgrades.
        ScriviVarString("Funzione_Funzione_AggiornaSituazioneLiquidazioneIva", "Eseguita")

    End Sub

    ''' <summary>
    ''' Moves due-date descriptions from Descrizione into Descrizione255 and then nulls Descrizione,
    ''' but only while some row still has a null Descrizione255.
    ''' </summary>
    Public Sub ModificaCampoDescrizioneScadenza()

        'controllo che atelier sia aggiornato alla versione indicata, altrimenti blocco la funzione!

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Return

        Dim Cmd As OleDbCommand = New OleDbCommand()
        Dim Cmd1 As OleDbCommand = New OleDbCommand()

        Dim DatiPresenti As Boolean = False

        g_Comando = "Select Indice FROM TabellaScadenze Where isnull(Descrizione255) "
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Dim Rd As OleDbDataReader = Cmd.ExecuteReader()
        ' The flag is True when no row lacks Descrizione255, and the block below runs only while
        ' it stays False. After one run every Descrizione255 holds text or '', so later calls skip
        ' the block.
        If Rd.HasRows = False Then DatiPresenti = True
        Rd.Close()
        If DatiPresenti = False Then

            'lascio comunque il vuoto e non nulla
            g_Comando = "UPDATE TabellaScadenze SET Descrizione255 = '' WHERE isnull(Descrizione255) "
            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
            Cmd1.CommandText = g_Comando
            Cmd1.Connection = ConnessioneDB
            Cmd1.ExecuteNonQuery()
            Cmd1.Dispose()

            'e metto vuoto anche l'altro
            g_Comando = "UPDATE TabellaScadenze SET Descrizione = '' WHERE isnull(Descrizione) "
            ' Blanking null descriptions first means the copy below writes '' rather than Null for
            ' rows without a description.
            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
            Cmd1.CommandText = g_Comando
            Cmd1.Connection = ConnessioneDB
            Cmd1.ExecuteNonQuery()
            Cmd1.Dispose()

            'converto su big box
            If g_ArchivioinCloud = True Then
                ' On the cloud path Descrizione is cast to TEXT and then to VARCHAR(255), and the
                ' cast cuts longer text to 255 characters.
                g_Comando = "UPDATE TabellaScadenze SET Descrizione255 = CAST(CAST(Descrizione AS TEXT) AS VARCHAR(255)) "
                If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
            Else
                ' The local path copies the column directly.
                g_Comando = "UPDATE TabellaScadenze SET Descrizione255 = Descrizione "
            End If
            Cmd1.CommandText = g_Comando
            Cmd1.Connection = ConnessioneDB
            Cmd1.ExecuteNonQuery()
            Cmd1.Dispose()

            'mantengo compatibilitä con chi tenta aggiornamenti da versioni inferiori
            'non pulisco piü Ma tengo presente che la modifica serve per velocitä
            g_Comando = "UPDATE TabellaScadenze SET Descrizione = Null WHERE Indice > 0 "
            ' Must run after the copy, because running it earlier would put Null into every
            ' Descrizione255. The Indice > 0 condition covers every row with a positive index.
            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
            Cmd1.CommandText = g_Comando
            Cmd1.Connection = ConnessioneDB
            Cmd1.ExecuteNonQuery()
            Cmd1.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Adds the split payment notice as an active row with code SPL, unless a row with that code
    ''' already exists; repeated calls add nothing.
    ''' </summary>
    Public Sub AggiungiDicituraSplitPayment()

        'controllo che atelier sia aggiornato alla versione indicata, altrimenti blocco la funzione!

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Return

        Dim Cmd As OleDbCommand = New OleDbCommand()
        Dim Cmd1 As OleDbCommand = New OleDbCommand()

        Dim DatiPresenti As Boolean = False

        Dim strSQL As String = "Select Indice FROM TabellaDicitureDocumenti where Codice = 'SPL'"
        Cmd.CommandText = strSQL
        Cmd.Connection = ConnessioneDB
        Dim Rd As OleDbDataReader = Cmd.ExecuteReader()
        If Rd.HasRows Then DatiPresenti = True
        Rd.Close()

        If DatiPresenti = False Then

            g_Comando = "INSERT INTO TabellaDicitureDocumenti (Codice, Dicitura, Attiva) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'SPL',"
            ' The apostrophe in this text is the typographic one, so it does not end the SQL
            ' literal; a plain apostrophe here would have to be doubled.
            g_Comando = g_Comando & "'Iva da versare a cura del cessionario o committente ai sensi dell’art. 17-ter del D.P.R. n. 633/1972',"
            g_Comando = g_Comando & "1"
            g_Comando = g_Comando & ")"
            Cmd1.CommandText = g_Comando
            Cmd1.Connection = ConnessioneDB
            Cmd1.ExecuteNonQuery()
            Cmd1.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Gives every article that has no row in TabellaMagazziniAssociataArticoli a link to warehouse
    ''' '01', marked active and carrying the article's own Qta.
    ''' </summary>
    Public Sub RiallineaArticoliSenzaMagazzino()

        'controllo che atelier sia aggiornato alla versione indicata, altrimenti blocco la funzione!

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Return

        Dim Cmd As OleDbCommand = New OleDbCommand()
        Dim Cmd1 As OleDbCommand = New OleDbCommand()
        Dim strSQL As String

        ' The LEFT JOIN plus the null test on the joined key keeps only articles with no
        ' association row.
        strSQL = "Select * from TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice WHERE isnull(TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato) "
        If g_ArchivioinCloud = True Then strSQL = TraduciQueryPerSQL(strSQL)
        Cmd1.CommandText = strSQL
        Cmd1.Connection = ConnessioneDB
        Dim Rd As OleDbDataReader = Cmd1.ExecuteReader()
        If Rd.HasRows Then
            Do While Rd.Read

                strSQL = "INSERT INTO TabellaMagazziniAssociataArticoli (CodiceArticoloAssociato, CodiceMagazzino, Qta, Attivo) "
                strSQL = strSQL & "VALUES ("
                ' OleDb binds ? placeholders by position, so the AddWithValue calls must stay in
                ' the order code then quantity; the parameter names play no part in binding.
                strSQL = strSQL & "?, "
                strSQL = strSQL & "'01',"
                strSQL = strSQL & "?,"
                strSQL = strSQL & "1 "
                strSQL = strSQL & ")"
                Cmd.CommandText = strSQL
                Cmd.Connection = ConnessioneDB
                ' Clears the previous article's values before adding this one's, because the same
                ' command runs once per article.
                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@CodiceArticoloAssociato", CStr(Rd("Codice")))
                ' The quantity is read as plain Qta on the cloud path and as TabellaArticoli.Qta
                ' on the local path, so renaming either side breaks that lookup.
                If g_ArchivioinCloud = True Then
                    Cmd.Parameters.AddWithValue("@Qta", Rd("Qta"))
                Else
                    Cmd.Parameters.AddWithValue("@Qta", Rd("TabellaArticoli.Qta"))
                End If
                Cmd.ExecuteNonQuery()
                Cmd.Dispose()

            Loop
        End If
        Rd.Close()

    End Sub

    ''' <summary>
    ''' Adds VAT code E17 (value 0, Detraibilita 100, class 'Reverse charge', active, not default)
    ''' unless a row with that code already exists.
    ''' </summary>
    Public Sub AggiungiIvaE17()

        'controllo che sollerix sia aggiornato alla ultima versione prevista, altrimenti blocco la funzione!

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Return

        Dim Cmd As OleDbCommand = New OleDbCommand()
        Dim Cmd1 As OleDbCommand = New OleDbCommand()

        Dim DatiPresenti As Boolean = False

        Dim strSQL As String = "Select Indice FROM TabellaIva where Codice = 'E17'"
        Cmd.CommandText = strSQL
        Cmd.Connection = ConnessioneDB
        Dim Rd As OleDbDataReader = Cmd.ExecuteReader()
        If Rd.HasRows Then DatiPresenti = True
        Rd.Close()

        If DatiPresenti = False Then

            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('E17',0,'Esente Art. 17 c. 6 DPR 633/72','',1,0,100,'Reverse charge')"
            Cmd1.CommandText = g_Comando
            Cmd1.Connection = ConnessioneDB
            Cmd1.ExecuteNonQuery()
            Cmd1.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Fills in missing VAT registers. Document types with a null RegistroIva that create a debit
    ''' or credit get 'Acquisti' when they come from third parties and 'Vendite' otherwise, and any
    ''' still null become ''. Due dates with a null RegistroIva get 'Vendita' when Avere is set and
    ''' 'Acquisto' when Dare is set. Document types use plural values and due dates use singular
    ''' ones.
    ''' </summary>
    Public Sub RiallineaRegistriIVA()

        'controllo che sollerix sia aggiornato alla ultima versione prevista, altrimenti blocco la funzione!

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Return

        Dim Cmd As OleDbCommand = New OleDbCommand()
        Dim Cmd1 As OleDbCommand = New OleDbCommand()
        Dim Cmd2 As OleDbCommand = New OleDbCommand()
        ' Collects every statement with ';' separators. On the cloud path nothing runs until this
        ' batch is sent at the end; on the local path each statement runs at once.
        Dim strStringaModificaCloud As String = ""

        'carico elenco documenti concordi a documento
        Dim strSQL As String = "Select * FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice where isnull(TabellaTipiDiDocumenti.RegistroIva) and TabellaParametriDocumenti.DocumentoDaTerzi = 1 and (TabellaParametriDocumenti.CreaDebito = 1 or TabellaParametriDocumenti.CreaCredito = 1)"
        If g_ArchivioinCloud = True Then strSQL = TraduciQueryPerSQL(strSQL)
        Cmd.CommandText = strSQL
        Cmd.Connection = ConnessioneDB
        Dim Rd As OleDbDataReader = Cmd.ExecuteReader()
        If Rd.HasRows Then
            Do While Rd.Read

                'lo eseguo o lo aggiungo alla stringa delle modifiche
                strSQL = "UPDATE TabellaTipiDiDocumenti SET "
                strSQL = strSQL & "RegistroIva = 'Acquisti' "
                If g_ArchivioinCloud = True Then
                    ' The cloud reader is read by plain Indice and the local one by
                    ' TabellaTipiDiDocumenti.Indice; the index is concatenated into the SQL as a
                    ' number.
                    strSQL = strSQL & "WHERE Indice = " & Rd("Indice") & " "
                Else
                    strSQL = strSQL & "WHERE Indice = " & Rd("TabellaTipiDiDocumenti.Indice") & " "
                End If
                ' Statements enter the batch in the order the local path runs them, so both paths
                ' apply the same sequence.
                strStringaModificaCloud = strStringaModificaCloud & strSQL & ";"
                'lo eseguo se non sto lavorando con cloud, se no ciclo solo
                If g_ArchivioinCloud = False Then
                    Cmd1.CommandText = strSQL
                    Cmd1.Connection = ConnessioneDB
                    Cmd1.ExecuteNonQuery()
                    Cmd1.Dispose()
                End If

            Loop
        End If
        Rd.Close()

        'carico elenco documenti concordi a documento
        strSQL = "Select * FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice where isnull(TabellaTipiDiDocumenti.RegistroIva) and TabellaParametriDocumenti.DocumentoDaTerzi = 0 and (TabellaParametriDocumenti.CreaDebito = 1 or TabellaParametriDocumenti.CreaCredito = 1)"
        If g_ArchivioinCloud = True Then strSQL = TraduciQueryPerSQL(strSQL)
        Cmd.CommandText = strSQL
        Cmd.Connection = ConnessioneDB
        Dim Rd1 As OleDbDataReader = Cmd.ExecuteReader()
        If Rd1.HasRows Then
            Do While Rd1.Read

                'lo eseguo o lo aggiungo alla stringa delle modifiche
                strSQL = "UPDATE TabellaTipiDiDocumenti SET "
                strSQL = strSQL & "RegistroIva = 'Vendite' "
                If g_ArchivioinCloud = True Then
                    strSQL = strSQL & "WHERE Indice = " & Rd1("Indice") & " "
                Else
                    strSQL = strSQL & "WHERE Indice = " & Rd1("TabellaTipiDiDocumenti.Indice") & " "
                End If
                strStringaModificaCloud = strStringaModificaCloud & strSQL & ";"
                'lo eseguo se non sto lavorando con cloud, se no ciclo solo
                If g_ArchivioinCloud = False Then
                    Cmd1.CommandText = strSQL
                    Cmd1.Connection = ConnessioneDB
                    Cmd1.ExecuteNonQuery()
                    Cmd1.Dispose()
                End If

            Loop
        End If
        Rd1.Close()

        'mi assicuro conguaglio eventuali elementi vuoti
        strSQL = "UPDATE TabellaTipiDiDocumenti SET RegistroIva = '' WHERE isnull(RegistroIva) "
        If g_ArchivioinCloud = True Then strSQL = TraduciQueryPerSQL(strSQL)
        strStringaModificaCloud = strStringaModificaCloud & strSQL & ";"
        'lo eseguo se non sto lavorando con cloud, se no ciclo solo
        If g_ArchivioinCloud = False Then
            Cmd1.CommandText = strSQL
            Cmd1.Connection = ConnessioneDB
            Cmd1.ExecuteNonQuery()
            Cmd1.Dispose()
        End If

        'imposto vendita tutti quelli con avere (quindi che sono incasso)
        strSQL = "UPDATE TabellaScadenze SET RegistroIva = 'Vendita' WHERE isnull(RegistroIva) and not isnull(Avere) "
        If g_ArchivioinCloud = True Then strSQL = TraduciQueryPerSQL(strSQL)
        strStringaModificaCloud = strStringaModificaCloud & strSQL & ";"
        'lo eseguo se non sto lavorando con cloud, se no ciclo solo
        If g_ArchivioinCloud = False Then
            Cmd1.CommandText = strSQL
            Cmd1.Connection = ConnessioneDB
            Cmd1.ExecuteNonQuery()
            Cmd1.Dispose()
        End If

        'imposto acquisto tutti quelli con dare (quindi che sono pagamento)
        strSQL = "UPDATE TabellaScadenze SET RegistroIva = 'Acquisto' WHERE isnull(RegistroIva) and not isnull(Dare) "
        If g_ArchivioinCloud = True Then strSQL = TraduciQueryPerSQL(strSQL)
        strStringaModificaCloud = strStringaModificaCloud & strSQL & ";"
        'lo eseguo se non sto lavorando con cloud, se no ciclo solo
        If g_ArchivioinCloud = False Then
            Cmd1.CommandText = strSQL
            Cmd1.Connection = ConnessioneDB
            Cmd1.ExecuteNonQuery()
            Cmd1.Dispose()
        End If

        'se lavoro in cloud devo avere caricato la stringa e posso eseguirla
        If g_ArchivioinCloud = True And strStringaModificaCloud <> "" Then
            ' Sends every queued statement as one command.
            Cmd2.CommandText = strStringaModificaCloud
            Cmd2.Connection = ConnessioneDB
            Cmd2.ExecuteNonQuery()
            Cmd2.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Sets the lot number to '' and the lot expiry to Null on every row with a positive Indice;
    ''' the SQL is sent unchanged on the cloud path too.
    ''' </summary>
    Public Sub CancellaCampiLottiOLDInTabellaAssociataSchedaProduzione()

        'controllo che sollerix sia aggiornato alla ultima versione prevista, altrimenti blocco la funzione!

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Return

        Dim Cmd As OleDbCommand = New OleDbCommand()

        g_Comando = "UPDATE TabellaAssociataSchedaProduzione SET "
        g_Comando = g_Comando & "NumeroLotto = '', "
        g_Comando = g_Comando & "ScadenzaLotto = Null "
        g_Comando = g_Comando & "WHERE Indice > 0 "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Puts document type AFA described as 'Autofattura' in the sales register, only where
    ''' RegistroIva is ''. A null register does not match this test, while the '' left by the fill
    ''' step of RiallineaRegistriIVA does.
    ''' </summary>
    Public Sub ImpostaRegisstroIvaAutofattura()

        'controllo che sollerix sia aggiornato alla ultima versione prevista, altrimenti blocco la funzione!

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Return

        Dim Cmd As OleDbCommand = New OleDbCommand()
        Dim strSQL As String = "UPDATE TabellaTipiDiDocumenti SET RegistroIva = 'Vendite' WHERE Codice = 'AFA' and Documento = 'Autofattura' and RegistroIva = ''"
        If g_ArchivioinCloud = True Then strSQL = TraduciQueryPerSQL(strSQL)
        Cmd.CommandText = strSQL
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

    End Sub


End Class
