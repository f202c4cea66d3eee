' Applies one-off data migrations through the shared connection ConnessioneDB. They rename VAT
' classes, copy e-invoice send progressives, fill sort keys for registry records, add simplified
' invoice document types and trim the configuration table. Most routines build each statement in
' the shared g_Comando. With a local archive (g_ArchivioinCloud False) each statement runs at
' once; with a cloud archive the statements are joined with ';' into QueryUpdate, passed once
' through TraduciQueryPerSQL and run as one command. Two routines are guarded by a named flag set
' to 'Eseguita' only after their last statement, so a run that throws before the end repeats next
' time; the others rely on the data itself, or on nothing, to avoid repeating.
Imports System.Data.OleDb


Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form


#Region "Modifica Classi IVA N1 - introdotte le classi fiscali IVA"

    ''' <summary>
    ''' Prefixes each plain VAT class label with its N code, so a row with Classe 'Esente' becomes
    ''' 'N4 - Esente'; the two reverse-charge labels both end up under N6. Each rename's WHERE
    ''' matches only the old label, so running the statements again after a partial run leaves rows
    ''' that were already renamed unchanged.
    ''' </summary>
    Public Sub ModificaClassi()
        Dim Cmd As New OleDbCommand
        Dim CmdC As New OleDbCommand
        Dim CmdSQL As New OleDbCommand
        Dim QueryUpdate As String = ""

        ' Skips everything once the flag has been written at the end; if any statement throws, the
        ' flag is never written and the whole routine runs again on the next call.
        If FunzioniGenerali.LeggiVarString("Funzione_ModificaClassi") = "Eseguita" Then Exit Sub

        g_Comando = "UPDATE TabellaIva SET Classe = 'N3 - Non imponibile' WHERE Classe = 'Non imponibile' "
        ' Each statement is appended to the batch in both modes, but the batch is executed only in
        ' cloud mode; locally the same statement runs immediately below.
        QueryUpdate = QueryUpdate & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        g_Comando = "UPDATE TabellaIva SET Classe = 'N6 - Acq. rev. charge' WHERE Classe = 'Acq. rev. charge' "
        QueryUpdate = QueryUpdate & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        g_Comando = "UPDATE TabellaIva SET Classe = 'N1 - Escluso' WHERE Classe = 'Escluso' "
        QueryUpdate = QueryUpdate & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        g_Comando = "UPDATE TabellaIva SET Classe = 'N2 - Non soggetto' WHERE Classe = 'Non soggetto' "
        QueryUpdate = QueryUpdate & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        g_Comando = "UPDATE TabellaIva SET Classe = 'N4 - Esente' WHERE Classe = 'Esente' "
        QueryUpdate = QueryUpdate & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        g_Comando = "UPDATE TabellaIva SET Classe = 'N6 - Reverse charge' WHERE Classe = 'Reverse charge' "
        QueryUpdate = QueryUpdate & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        g_Comando = "UPDATE TabellaIva SET Classe = 'N7 - Iva assolta in altro stato UE' WHERE Classe = 'Iva assolta in altro stato UE' "
        QueryUpdate = QueryUpdate & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        g_Comando = "UPDATE TabellaIva SET Classe = 'N5 - Regime del margine' WHERE Classe = 'Regime del margine' "
        QueryUpdate = QueryUpdate & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        ' This update and the next force 'N4 - Esente' by code or by printed wording, whatever
        ' class the row had, including one renamed a moment earlier.
        g_Comando = "UPDATE TabellaIva SET Classe = 'N4 - Esente' WHERE Codice = 'OM' "
        QueryUpdate = QueryUpdate & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        g_Comando = "UPDATE TabellaIva SET Classe = 'N4 - Esente' WHERE DicituraInStampa = 'Esente Art. 71 DPR 633/72' or DicituraInStampa = 'Esente Art. 41 DPR 633/72' or DicituraInStampa = 'Esente Art. 10 DPR 633/72' "
        QueryUpdate = QueryUpdate & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        ' In cloud mode nothing has run yet at this point; all ten statements above are translated
        ' together and sent as a single command.
        If g_ArchivioinCloud = True And Not QueryUpdate = "" Then
            QueryUpdate = TraduciQueryPerSQL(QueryUpdate)
            CmdSQL.CommandText = QueryUpdate
            CmdSQL.Connection = ConnessioneDB
            CmdSQL.ExecuteNonQuery()
            CmdSQL.Dispose()
        End If

        ' Reached only after every statement has succeeded; in cloud mode that means after the
        ' single batch.
        FunzioniGenerali.ScriviVarString("Funzione_ModificaClassi", "Eseguita")
    End Sub

#End Region

#Region "Riallineamento dei Progressivi di invio alle Fatture elettroniche"

    ''' <summary>
    ''' Fills ProgressivoInvioFEInviato from ProgressivoInvioFatturaPA, but only while no document
    ''' has it set yet. A single non-null value in any row counts as already done, so the copy is
    ''' all-or-nothing per archive rather than row by row. There is no flag, and in cloud mode each
    ''' query is translated on its own instead of being batched.
    ''' </summary>
    Public Sub RiallineaProgressiviInvioFEInviati()
        Dim Cmd As New OleDbCommand
        Dim CmdC As New OleDbCommand
        Dim Rif As OleDbDataReader

        ' The query is written in the local SQL dialect and is translated only for the cloud
        ' archive.
        g_Comando = "Select ProgressivoInvioFEInviato FROM TabellaDocumenti where not isnull(ProgressivoInvioFEInviato) "
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Rif = Cmd.ExecuteReader
        ' Any returned row means the column is already filled; the reader is closed in both
        ' branches before the update is issued on the connection.
        If Rif.HasRows = True Then
            'Già compilato
            Rif.Close()
        Else
            Rif.Close()

            g_Comando = "UPDATE TabellaDocumenti SET "
            g_Comando = g_Comando & "ProgressivoInvioFEInviato = ProgressivoInvioFatturaPA "
            ' Rows whose source is empty or null keep a null target. If every source is like that,
            ' nothing is copied and the next call tries the copy again.
            g_Comando = g_Comando & "WHERE ProgressivoInvioFatturaPA <> '' and not isnull(ProgressivoInvioFatturaPA) "
            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
            CmdC.CommandText = g_Comando
            CmdC.Connection = ConnessioneDB
            CmdC.ExecuteNonQuery()
            CmdC.Dispose()

        End If

    End Sub

#End Region

#Region "Riallineamento dei campi 'OrdinamentoNumerico' delle schede anagrafiche"

    ''' <summary>
    ''' Gives each registry record whose OrdinamentoNumerico is 0 or null a numeric sort key taken
    ''' from its Codice via Val, which reads leading digits: '00125' gives 125, '12AB' gives 12,
    ''' 'C12' gives 0, so codes without a leading number stay at 0.
    ''' </summary>
    Public Sub RiallienaCampoOrdinamentoSchedeAnagrafiche()
        Dim Cmd As New OleDbCommand
        Dim CmdC As New OleDbCommand
        Dim CmdSQL As New OleDbCommand
        Dim QueryUpdate As String = ""
        Dim Rif As OleDbDataReader

        ' Skipped once the flag is set; rows that still hold 0 after a completed run are not
        ' revisited.
        If FunzioniGenerali.LeggiVarString("Funzione_RiallienaCampoOrdinamentoSchedeAnagrafiche") = "Eseguita" Then Exit Sub

        g_Comando = "Select Indice, Codice, OrdinamentoNumerico from TabellaAnagrafiche where OrdinamentoNumerico = 0 or isnull(OrdinamentoNumerico) "
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Rif = Cmd.ExecuteReader
        If Rif.HasRows = True Then

            ' In local mode each update runs while the reader is still open on the same
            ' connection; in cloud mode the updates only accumulate and run after the reader is
            ' closed.
            Do Until Rif.Read = False

                g_Comando = "UPDATE TabellaAnagrafiche SET "
                ' Val returns a number that is concatenated into the SQL as text; Indice also goes
                ' through Val, so the WHERE compares against a number.
                g_Comando = g_Comando & "OrdinamentoNumerico = " & Val(Rif("Codice")) & " "
                g_Comando = g_Comando & "WHERE Indice = " & Val(Rif("Indice")) & " "
                QueryUpdate = QueryUpdate & g_Comando & ";"
                If g_ArchivioinCloud = False Then
                    CmdC.CommandText = g_Comando
                    CmdC.Connection = ConnessioneDB
                    CmdC.ExecuteNonQuery()
                    CmdC.Dispose()
                End If

            Loop

        End If
        Rif.Close()

        ' The batch is empty when no rows matched; then nothing is sent, but the flag is still
        ' written.
        If g_ArchivioinCloud = True And Not QueryUpdate = "" Then
            QueryUpdate = TraduciQueryPerSQL(QueryUpdate)
            CmdSQL.CommandText = QueryUpdate
            CmdSQL.Connection = ConnessioneDB
            CmdSQL.ExecuteNonQuery()
            CmdSQL.Dispose()
        End If

        FunzioniGenerali.ScriviVarString("Funzione_RiallienaCampoOrdinamentoSchedeAnagrafiche", "Eseguita")
    End Sub

#End Region

#Region "Aggiunta dei seguenti tipi documenti"

    'Semplificate'

    Public Sub AggiungiDocumentiSemplificati()
        ' Adds the simplified invoice (FAS, TD07) and simplified credit note (NCS, TD08) document
        ' types, each with its parameter row. The existence check covers both codes together: if
        ' either code is already present, neither is inserted, so a table holding only one of them
        ' is left unchanged.
        Dim Cmd As New OleDbCommand
        Dim Trovato As Boolean = False

        Dim Comando As String = "Select Indice FROM TabellaTipiDiDocumenti where Codice = 'FAS' or Codice = 'NCS' "
        Cmd.CommandText = Comando
        Cmd.Connection = ConnessioneDB
        Dim Rif As OleDbDataReader = Cmd.ExecuteReader
        If Rif.HasRows = True Then Trovato = True
        Rif.Close()

        If Trovato = False Then

            'Fattura Semplificata

            Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            ' Values are positional and follow the column list above: FAS is active (1), not
            ' default (0), in the sales VAT register and sorted at 40, just before NCS at 41.
            Comando = Comando & "VALUES ("
            Comando = Comando & "'FAS',"
            Comando = Comando & "'Fattura Semplificata',"
            Comando = Comando & "'',"
            Comando = Comando & "'Fatturazione',"
            Comando = Comando & "'Standard',"
            Comando = Comando & "1,"
            Comando = Comando & "0,"
            Comando = Comando & "'A4 - Completo',"
            Comando = Comando & "'Vendite',"
            Comando = Comando & "'TD07 - Fattura semplificata',"
            Comando = Comando & "40"
            Comando = Comando & ")"
            Cmd.CommandText = Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' Values map one to one onto the 47 listed columns, so adding or removing a column
            ' means adding or removing its value at the same position. For FAS the flags set to 1
            ' are DocumentoACliente, ScaricaMagazzino, CreaCredito, Destinazione, Seriali and
            ' EsportazioneXML. Everything else is 0 or empty, with Tipologia 'Fattura' and
            ' SezioneTotaliInStampa 'Semplificato'.
            Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            Comando = Comando & "VALUES ("
            Comando = Comando & "'FAS', "
            Comando = Comando & "1, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "1, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "1, "
            Comando = Comando & "0, "
            Comando = Comando & "1, "
            Comando = Comando & "0, "
            Comando = Comando & "'Fattura', "
            Comando = Comando & "'', "
            Comando = Comando & "'', "
            Comando = Comando & "0, "
            Comando = Comando & "'', "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "1, "
            Comando = Comando & "0, "
            Comando = Comando & "'Semplificato', "
            Comando = Comando & "1, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0 "
            Comando = Comando & ")"
            Cmd.CommandText = Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            'Note di credito semplificate

            Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            Comando = Comando & "VALUES ("
            Comando = Comando & "'NCS',"
            Comando = Comando & "'Nota di Credito Semplificata',"
            Comando = Comando & "'',"
            Comando = Comando & "'Fatturazione',"
            Comando = Comando & "'Standard',"
            Comando = Comando & "1,"
            Comando = Comando & "0,"
            Comando = Comando & "'A4 - Completo',"
            Comando = Comando & "'Vendite',"
            Comando = Comando & "'TD08 - Nota di credito semplificata',"
            Comando = Comando & "41"
            Comando = Comando & ")"
            Cmd.CommandText = Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' Mirrors the FAS row with the stock and balance effects reversed: CaricaMagazzino and
            ' CreaDebito are 1 where FAS sets ScaricaMagazzino and CreaCredito. Agente, the 40th
            ' value, is also 1 here while it is 0 for FAS.
            Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            Comando = Comando & "VALUES ("
            Comando = Comando & "'NCS', "
            Comando = Comando & "1, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "1, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "1, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "1, "
            Comando = Comando & "0, "
            Comando = Comando & "'Fattura', "
            Comando = Comando & "'', "
            Comando = Comando & "'', "
            Comando = Comando & "0, "
            Comando = Comando & "'', "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "1, "
            Comando = Comando & "1, "
            Comando = Comando & "0, "
            Comando = Comando & "'Semplificato', "
            Comando = Comando & "1, "
            Comando = Comando & "0, "
            Comando = Comando & "0, "
            Comando = Comando & "0 "
            Comando = Comando & ")"
            Cmd.CommandText = Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

        End If

    End Sub

#End Region

#Region "Valorizzazione dei campi nulli di intercambio con la tabella delle configurazioni con esercizio per cercare di limitare gli errori in inserimento e migliorare il multi utenza"

    ''' <summary>
    ''' Sets LogoFull to 0 when it is null in the first configuration row read, then deletes every
    ''' configuration row except Indice 1. The update has no WHERE, so it applies to all rows,
    ''' although only the first row returned is inspected. Nothing records that it ran, so both
    ''' steps repeat on every call and change nothing once only row 1 remains with a non-null logo
    ''' flag.
    ''' </summary>
    Public Sub ValorizzaCampiNulliConfigurazioniNEW()
        Dim Cmd As New OleDbCommand
        Dim CmdC As New OleDbCommand
        Dim CmdSQL As New OleDbCommand
        Dim QueryUpdate As String = ""

        ' This select is sent as written in both modes.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0 "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Dim Rif As OleDbDataReader = Cmd.ExecuteReader
        If Rif.HasRows Then
            Rif.Read()

            If IsDBNull(Rif("LogoFull")) Then
                g_Comando = "UPDATE TabellaConfigurazioni SET LogoFull = 0 "
                QueryUpdate = QueryUpdate & g_Comando & ";"
                If g_ArchivioinCloud = False Then
                    CmdC.CommandText = g_Comando
                    CmdC.Connection = ConnessioneDB
                    CmdC.ExecuteNonQuery()
                    CmdC.Dispose()
                End If
            End If
        End If

        ' The delete runs or is queued even when the select returned no rows; locally it runs
        ' while the reader is still open, which is closed only afterwards.
        g_Comando = "DELETE from TabellaConfigurazioni where indice <> 1"
        QueryUpdate = QueryUpdate & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            CmdC.CommandText = g_Comando
            CmdC.Connection = ConnessioneDB
            CmdC.ExecuteNonQuery()
            CmdC.Dispose()
        End If
        Rif.Close()

        ' The batch always holds at least the delete, so in cloud mode the optional update and the
        ' delete are sent together in that order.
        If g_ArchivioinCloud = True And Not QueryUpdate = "" Then
            QueryUpdate = TraduciQueryPerSQL(QueryUpdate)
            CmdSQL.CommandText = QueryUpdate
            CmdSQL.Connection = ConnessioneDB
            CmdSQL.ExecuteNonQuery()
            CmdSQL.Dispose()
        End If

    End Sub

#End Region

End Class
