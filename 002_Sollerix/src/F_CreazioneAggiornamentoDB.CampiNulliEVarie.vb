' Brings an existing database up to date by filling NULL columns with defaults, copying values
' from sibling columns and rewriting a few stored values, all on the shared connection
' ConnessioneDB. The single method builds each statement in the shared
' DichiarazioniGenerali.g_Comando. For a local archive it runs each statement at once. When
' g_ArchivioinCloud is True it appends each statement to a semicolon-separated batch, which is
' passed through FunzioniGenerali.TraduciQueryPerSQL and sent in one call. Between the two
' batches, and in three closing sections, data readers walk rows and issue per-row updates. The
' closing sections are gated by string flags read with LeggiVarString and set to 'Eseguita' with
' ScriviVarString, so each repeats only until it completes once, while the NULL-filling statements
' before them leave already filled rows untouched on a repeat call.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nearly every statement here is limited to rows where the target column is NULL, so rows
    ''' already filled keep their values and a second call finds little or nothing to change. The
    ''' method never opens ConnessioneDB itself, so the connection must already be open; any failing
    ''' statement throws out of the method, leaving earlier statements applied and later ones not
    ''' run.
    ''' </summary>
    Public Sub ValorizzaCampiNulliEVarie()
        ' ComandoRead drives the TabellaScadenze reader; ComandoUpDate and ComandoUpDate2 write
        ' the Avere and Dare amounts inside that loop; ComandoUpDateConn serves flagged sections 2
        ' and 3; ComandoUpDateInizializzazione runs every default-filling statement and both cloud
        ' batches.
        Dim ComandoRead As New OleDb.OleDbCommand
        Dim ComandoUpDate As New OleDb.OleDbCommand
        Dim ComandoUpDate2 As New OleDb.OleDbCommand
        Dim ComandoUpDateConn As New OleDb.OleDbCommand
        Dim ComandoUpDateInizializzazione As New OleDb.OleDbCommand
        Dim StringaComando As String
        ' Collects every default-filling statement, each followed by ';', whatever the archive
        ' mode; only the two cloud branches further down ever execute it.
        Dim StringaComandoInizializzazione As String = ""

        ' StringaComando carries only the SELECT texts for the readers further down.
        StringaComando = ""
        ' Each block follows one pattern: the SQL goes into the shared g_Comando, is appended to
        ' the batch, and for a local archive runs immediately on the reused
        ' ComandoUpDateInizializzazione. The single-argument isnull(...) form is written as-is;
        ' the text only passes through TraduciQueryPerSQL on the cloud path.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaTipiDiDocumenti SET FormatoStampa = 'A4 - Completo' WHERE isnull(FormatoStampa) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' These two flag checks run in this order, so a row with both SottraiImportoVarie = 1 and
        ' AggiungiImportoVarie = 1 gets '-' here, and the next statement then skips it because
        ' TipoSottraiAggiungi is no longer NULL. Rows with neither flag set keep a NULL sign.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaDocumenti SET TipoSottraiAggiungi = '-' WHERE SottraiImportoVarie = 1 and isnull(TipoSottraiAggiungi) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Same fill for the '+' sign, reached only by rows the previous statement left NULL.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaDocumenti SET TipoSottraiAggiungi = '+' WHERE AggiungiImportoVarie = 1 and isnull(TipoSottraiAggiungi) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Liquidation rows with no split-payment value are treated as not split-payment (0).
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaLiquidazioneIva SET SplitPayment = 0 WHERE IsNull(SplitPayment) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Copies each row's own Data into the missing DataLiquidazioneIva; a row whose Data is
        ' also NULL stays NULL and is matched again on the next call.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaLiquidazioneIva SET DataLiquidazioneIva = Data WHERE IsNull(DataLiquidazioneIva) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Same copy for documents, taking DataDocumento as the source date.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaDocumenti SET DataLiquidazioneIva = DataDocumento WHERE IsNull(DataLiquidazioneIva) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Not a NULL fill: this replaces one exact stored description of the payment code with
        ' another. Matching is on the whole string, so any other spelling is left untouched, and
        ' after the first run no row matches.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaPagamenti SET CodicePerFatturaPA = 'MP08 - Carta di pagamento' WHERE CodicePerFatturaPA = 'MP08 - Carta di credito' "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        ' Seeds the rich-text description from the plain Descrizione for rows that have none; rows
        ' whose Descrizione is also NULL stay NULL.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaRighe SET DescrizioneRTF = Descrizione Where isnull(DescrizioneRTF) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        ' Documents with no split-payment value get 0, matching the liquidation rows above.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaDocumenti SET SplitPayment = 0 Where isnull(SplitPayment) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        ' Only PercentualeRivalsaINPS is tested, yet four columns are written: a row where that
        ' column is already set keeps whatever the other three hold, even NULL. Example:
        ' PercentualeRivalsaINPS NULL gives both percentages 4 and the row codes '#RI' and '#CC'.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaConfigurazioni SET PercentualeRivalsaINPS = 4, PercentualeContributoCassaPrevidenziale = 4, CodiceRigaRivalsaINPS = '#RI', CodiceRigaContributoCassaPrevidenziale = '#CC' Where isnull(PercentualeRivalsaINPS) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Fills with an empty string rather than NULL.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaConfigurazioni SET TipoCassaFatturaPA = '' Where isnull(TipoCassaFatturaPA) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        ' Lot handling flags default to off (0).
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaParametriDocumenti SET Lotti = 0 Where isnull(Lotti) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        DichiarazioniGenerali.g_Comando = "UPDATE TabellaParametriDocumenti SET CreaAutomaticamenteLotto = 0 Where isnull(CreaAutomaticamenteLotto) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        ' Lot numbers on production sheets, their associated rows, document rows and stock
        ' movements default to an empty string, not NULL.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaAssociataSchedaProduzione SET NumeroLottoOK = '' Where isnull(NumeroLottoOK) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        DichiarazioniGenerali.g_Comando = "UPDATE TabellaSchedaProduzione SET NumeroLotto = '' Where isnull(NumeroLotto) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        ' Same statement as the earlier Lotti update; that one has already filled every NULL
        ' Lotti, so this pass matches no rows.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaParametriDocumenti SET Lotti = 0 Where isnull(Lotti) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        DichiarazioniGenerali.g_Comando = "UPDATE TabellaRighe SET NumeroLotto = '' Where isnull(NumeroLotto) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        DichiarazioniGenerali.g_Comando = "UPDATE TabellaMovimentiArticoli SET NumeroLotto = '' Where isnull(NumeroLotto) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        ' Warehouse code '01' is the default for production sheets, their associated rows,
        ' documents, inventories, inventory rows and stock movements.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaSchedaProduzione SET CodiceMagazzino = '01' Where isnull(CodiceMagazzino) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        DichiarazioniGenerali.g_Comando = "UPDATE TabellaAssociataSchedaProduzione SET CodiceMagazzino = '01' Where isnull(CodiceMagazzino) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        DichiarazioniGenerali.g_Comando = "UPDATE TabellaDocumenti SET CodiceMagazzino = '01' Where isnull(CodiceMagazzino) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        DichiarazioniGenerali.g_Comando = "UPDATE TabellaInventario SET CodiceMagazzino = '01' Where isnull(CodiceMagazzino) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        DichiarazioniGenerali.g_Comando = "UPDATE TabellaRigheInventario SET CodiceMagazzino = '01' Where isnull(CodiceMagazzino) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        ' Document rows are split by Articolo: Articolo = 1 gets '01' here, any other value gets
        ' '' in the next statement. A row whose Articolo is NULL satisfies neither Articolo = 1
        ' nor Articolo <> 1, so its CodiceMagazzino stays NULL.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaRighe SET CodiceMagazzino = '01' Where isnull(CodiceMagazzino) and Articolo = 1 "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        ' Rows that are not articles get an empty warehouse code instead of '01'.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaRighe SET CodiceMagazzino = '' Where isnull(CodiceMagazzino) and Articolo <> 1  "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        DichiarazioniGenerali.g_Comando = "UPDATE TabellaMovimentiArticoli SET CodiceMagazzino = '01' Where isnull(CodiceMagazzino) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Articles with no setting are marked as available in all warehouses (1).
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET InTuttiIMagazzini = 1 Where isnull(InTuttiIMagazzini) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If


        ' Riga3 alone decides whether a warehouse row is filled, but nine columns are overwritten:
        ' a row with NULL Riga3 loses any Indirizzo or Comune it already had and gets the name
        ' 'Magazzino 01'.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaMagazzini SET Denominazione = 'Magazzino 01', Indirizzo = '', cap = '', Comune = '', Provincia = '', Nazione = '', Riga1 = '', Riga2 = '', Riga3 = ''  Where isnull(Riga3) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Because of the OR, both columns are written when either one is NULL. Example: a row with
        ' a stored EsigibilitaIva other than 'Immediata' and a NULL TipoMovimento ends with
        ' 'Immediata' and 'Documento'.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaLiquidazioneIva SET EsigibilitaIva = 'Immediata', TipoMovimento = 'Documento' Where (isnull(EsigibilitaIva) or isnull(TipoMovimento)) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Immediate VAT chargeability is the default for documents, payment schedules, due dates
        ' and per-document VAT rows.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaDocumenti SET EsigibilitaIva = 'Immediata' Where isnull(EsigibilitaIva) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        DichiarazioniGenerali.g_Comando = "UPDATE TabellaPagamentiScadenza SET EsigibilitaIva = 'Immediata' Where isnull(EsigibilitaIva) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        DichiarazioniGenerali.g_Comando = "UPDATE TabellaScadenze SET EsigibilitaIva = 'Immediata' Where isnull(EsigibilitaIva) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        DichiarazioniGenerali.g_Comando = "UPDATE TabellaIvaDelDocumento SET EsigibilitaIva = 'Immediata' Where isnull(EsigibilitaIva) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Inventories and their rows default to the 'DaListino' calculation type.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaInventario SET TipoCalcolo = 'DaListino' Where isnull(TipoCalcolo) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        DichiarazioniGenerali.g_Comando = "UPDATE TabellaRigheInventario SET TipoCalcolo = 'DaListino' Where isnull(TipoCalcolo) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' As with the INPS block, only PredefinitoAcquisto is tested; when it is NULL, purchase
        ' and all five sales defaults become 1 and each 'Ivato' companion 0.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaConfigurazioni SET PredefinitoAcquisto = 1, PredefinitoAcquistoIvato = 0, PredefinitoVendita1 = 1, PredefinitoVendita1Ivato = 0, PredefinitoVendita2 = 1, PredefinitoVendita2Ivato = 0, PredefinitoVendita3 = 1, PredefinitoVendita3Ivato = 0, PredefinitoVendita4 = 1, PredefinitoVendita4Ivato = 0, PredefinitoVendita5 = 1, PredefinitoVendita5Ivato = 0 Where isnull(PredefinitoAcquisto) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Withholding calculation percentage defaults to 100, here in configuration and below on
        ' documents.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaConfigurazioni SET PercentualeCalcoloRitenutaProposta = 100 Where isnull(PercentualeCalcoloRitenutaProposta) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Both repair notification options are switched on, keyed only on
        ' InviaMailAClienteRiparazioni being NULL.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaConfigurazioni SET InviaMailAClienteRiparazioni = 1, PubblicaStatoRiparazione = 1 Where isnull(InviaMailAClienteRiparazioni) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        DichiarazioniGenerali.g_Comando = "UPDATE TabellaDocumenti SET PercentualeCalcoloRitenuta = 100 Where isnull(PercentualeCalcoloRitenuta) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Same twelve defaults as the configuration row, applied per article and keyed on the
        ' article's own PredefinitoAcquisto.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET PredefinitoAcquisto = 1, PredefinitoAcquistoIvato = 0, PredefinitoVendita1 = 1, PredefinitoVendita1Ivato = 0, PredefinitoVendita2 = 1, PredefinitoVendita2Ivato = 0, PredefinitoVendita3 = 1, PredefinitoVendita3Ivato = 0, PredefinitoVendita4 = 1, PredefinitoVendita4Ivato = 0, PredefinitoVendita5 = 1, PredefinitoVendita5Ivato = 0 Where isnull(PredefinitoAcquisto) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Derives the VAT class from the rate: a non-zero Valore, or Codice 'OM' whatever its
        ' Valore, gives 'Imponibile'; anything else gives 'Non imponibile'. Example: Valore 0 with
        ' Codice 'OM' gives 'Imponibile'; Valore 0 with any other code gives 'Non imponibile'.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaIva SET Classe = IIF(Valore <> 0 or Codice = 'OM','Imponibile', 'Non imponibile') Where isnull(Classe) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Layout of the totals section in print defaults to 'Standard'.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaParametriDocumenti SET SezioneTotaliInStampa = 'Standard' Where isnull(SezioneTotaliInStampa) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Applies only to articles whose Tipologia is set and differs from 'Articolo'. Articles
        ' with NULL Tipologia are skipped because NULL <> 'Articolo' is not true; the later
        ' Tipologia fill turns them into 'Articolo', so they never receive these two price-list
        ' defaults.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET "
        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "TipologiaPrezziDistinta = 'Manuali', "
        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "ListinoDaAggiornareDaDistinta = 'Imposta come: Vendita 1' "
        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & " Where isnull(TipologiaPrezziDistinta) and Tipologia <> 'Articolo' "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Bill-of-materials rows with no price list point to 'Vendita 1'.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaDistintaBase SET Listino = 'Vendita 1' Where isnull(Listino) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Document types with no template use 'Standard'.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaTipiDiDocumenti SET ModelloDocumento = 'Standard' Where isnull(ModelloDocumento) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' ModelloX defaults to 0 on both documents and document rows.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaDocumenti SET ModelloX = 0 Where isnull(ModelloX) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        DichiarazioniGenerali.g_Comando = "UPDATE TabellaRighe SET ModelloX = 0 Where isnull(ModelloX) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Articles with no type become plain 'Articolo'.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET Tipologia = 'Articolo' Where isnull(Tipologia) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Withholding on expenses inherits the document's AbilitaRitenuta value; a document whose
        ' AbilitaRitenuta is also NULL stays NULL.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaDocumenti SET RitenutaSuSpese = AbilitaRitenuta Where Isnull(RitenutaSuSpese) "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Cloud path: the first batch is translated as a whole and sent as one multi-statement
        ' command. It runs before the TabellaScadenze reader so that reader sees the filled
        ' values, and the batch is then emptied so the second batch starts from nothing.
        If g_ArchivioinCloud = True And StringaComandoInizializzazione <> "" Then
            StringaComandoInizializzazione = FunzioniGenerali.TraduciQueryPerSQL(StringaComandoInizializzazione)
            ComandoUpDateInizializzazione.CommandText = StringaComandoInizializzazione
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
            StringaComandoInizializzazione = ""
        End If

        ' Settled due dates (Saldata = 1) with no paid total get one taken from their amount. The
        ' per-row UPDATEs below run one by one in both modes, while the reader stays open on the
        ' same connection.
        StringaComando = "Select * FROM TabellaScadenze where isnull(TotaleImportoPagato) and Saldata = 1 "
        If g_ArchivioinCloud = True Then StringaComando = FunzioniGenerali.TraduciQueryPerSQL(StringaComando)
        ComandoRead.CommandText = StringaComando
        ComandoRead.Connection = ConnessioneDB
        Dim ReadData As OleDb.OleDbDataReader = ComandoRead.ExecuteReader
        If ReadData.HasRows = True Then
            Do While ReadData.Read
                ' Tests for NULL before comparing, so a missing Avere is skipped instead of being
                ' compared with 0.
                If Not IsDBNull(ReadData.Item("Avere")) Then
                    If ReadData.Item("Avere") <> 0 Then
                        ' Str formats the number with a '.' decimal separator whatever the current
                        ' culture, and adds a leading space for non-negative values, so the
                        ' literal stays valid SQL. Example: Avere 150.5 yields
                        ' 'TotaleImportoPagato =  150.5'.
                        DichiarazioniGenerali.g_Comando = "UPDATE TabellaScadenze SET TotaleImportoPagato = " & Str(ReadData.Item("Avere")) & " Where Indice = " & ReadData.Item("Indice") & " "
                        ComandoUpDate.CommandText = DichiarazioniGenerali.g_Comando
                        ComandoUpDate.Connection = ConnessioneDB
                        ComandoUpDate.ExecuteNonQuery()
                        ComandoUpDate.Dispose()
                    End If
                End If

                ' Runs after the Avere update on the same row, so when both amounts are non-zero
                ' the Dare value wins. Example: Avere 100 and Dare 40 leave TotaleImportoPagato =
                ' 40. If both are 0 or NULL the total stays NULL and the row is read again on the
                ' next call.
                If Not IsDBNull(ReadData.Item("Dare")) Then
                    If ReadData.Item("Dare") <> 0 Then
                        DichiarazioniGenerali.g_Comando = "UPDATE TabellaScadenze SET TotaleImportoPagato = " & Str(ReadData.Item("Dare")) & " Where Indice = " & ReadData.Item("Indice") & " "
                        ComandoUpDate2.CommandText = DichiarazioniGenerali.g_Comando
                        ComandoUpDate2.Connection = ConnessioneDB
                        ComandoUpDate2.ExecuteNonQuery()
                        ComandoUpDate2.Dispose()
                    End If
                End If

            Loop
        End If
        ' Closed before the second group of statements, which reuses ConnessioneDB.
        ReadData.Close()

        ' Stock movements get a type from their document code: 'INV' gives Inventario, 'SP'
        ' Produzione, 'SPA' Spostamento. Movements with NULL CodiceDocumento are excluded by every
        ' statement in this group and keep a NULL TipoMovimento.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaMovimentiArticoli SET TipoMovimento = 'Inventario' Where isnull(TipoMovimento) and not isnull(CodiceDocumento) and CodiceDocumento = 'INV' "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        DichiarazioniGenerali.g_Comando = "UPDATE TabellaMovimentiArticoli SET TipoMovimento = 'Produzione' Where isnull(TipoMovimento) and not isnull(CodiceDocumento) and CodiceDocumento = 'SP' "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        DichiarazioniGenerali.g_Comando = "UPDATE TabellaMovimentiArticoli SET TipoMovimento = 'Spostamento' Where isnull(TipoMovimento) and not isnull(CodiceDocumento) and CodiceDocumento = 'SPA' "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' The catch-all excludes the three codes explicitly, so its result does not depend on
        ' running after the three statements above; every other non-null code becomes 'Documento'.
        DichiarazioniGenerali.g_Comando = "UPDATE TabellaMovimentiArticoli SET TipoMovimento = 'Documento' Where isnull(TipoMovimento) and not isnull(CodiceDocumento) and CodiceDocumento <> 'INV' and CodiceDocumento <> 'SP' and CodiceDocumento <> 'SPA' "
        StringaComandoInizializzazione = StringaComandoInizializzazione & DichiarazioniGenerali.g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoUpDateInizializzazione.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        ' Second cloud batch: it holds only the four TipoMovimento statements, because the first
        ' batch was emptied after execution. On a local archive the string keeps growing but is
        ' never sent.
        If g_ArchivioinCloud = True And StringaComandoInizializzazione <> "" Then
            StringaComandoInizializzazione = FunzioniGenerali.TraduciQueryPerSQL(StringaComandoInizializzazione)
            ComandoUpDateInizializzazione.CommandText = StringaComandoInizializzazione
            ComandoUpDateInizializzazione.Connection = ConnessioneDB
            ComandoUpDateInizializzazione.ExecuteNonQuery()
            ComandoUpDateInizializzazione.Dispose()
        End If

        'CORREZIONE DOCUMENTI
        If FunzioniGenerali.LeggiVarString("Funzione_ValorizzaCampiNulliEVarie_Sezione_1") <> "Eseguita" Then
            ' Runs once per database: the flag is written only at the end of the section, so if
            ' any statement throws, the flag stays unset and the whole section repeats on the next
            ' call. Unlike the blocks above, these statements never pass through
            ' TraduciQueryPerSQL, whatever the archive mode.
            Dim ComandoUpDateA As New OleDb.OleDbCommand
            Dim ComandoUpDateB As New OleDb.OleDbCommand

            ' Turns the agent option on for the twelve listed document codes; the next statement
            ' sets it to 0 for every other code. A row whose CodiceDocumentoAssociato is NULL
            ' matches neither condition and keeps its current Agente value.
            DichiarazioniGenerali.g_Comando = "UPDATE TabellaParametriDocumenti SET Agente = 1 "
            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "WHERE CodiceDocumentoAssociato = 'FA' or CodiceDocumentoAssociato = 'RC' or CodiceDocumentoAssociato = 'FA-DDT' or CodiceDocumentoAssociato = 'FA/B' or CodiceDocumentoAssociato = 'FA/C' or CodiceDocumentoAssociato = 'FAA' or CodiceDocumentoAssociato = 'FAA/B' or CodiceDocumentoAssociato = 'FAA/C' "
            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "or CodiceDocumentoAssociato = 'NC' or CodiceDocumentoAssociato = 'NC/B' or CodiceDocumentoAssociato = 'NC/C' or CodiceDocumentoAssociato = 'NC/PA' "

            ComandoUpDateA.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateA.Connection = ConnessioneDB
            ComandoUpDateA.ExecuteNonQuery()
            ComandoUpDateA.Dispose()

            ' Blocks the calling thread for 200 ms before the complementary update.
            System.Threading.Thread.Sleep(200)


            ' Exact complement of the list above, written with <> joined by AND, so each non-null
            ' code ends with Agente 1 or 0 and never both.
            DichiarazioniGenerali.g_Comando = "UPDATE TabellaParametriDocumenti SET Agente = 0 "
            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "WHERE CodiceDocumentoAssociato <> 'FA' and CodiceDocumentoAssociato <> 'RC' and CodiceDocumentoAssociato <> 'FA-DDT' and CodiceDocumentoAssociato <> 'FA/B' and CodiceDocumentoAssociato <> 'FA/C' and CodiceDocumentoAssociato <> 'FAA' and CodiceDocumentoAssociato <> 'FAA/B' and CodiceDocumentoAssociato <> 'FAA/C' "
            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "and CodiceDocumentoAssociato <> 'NC' and CodiceDocumentoAssociato <> 'NC/B' and CodiceDocumentoAssociato <> 'NC/C' and CodiceDocumentoAssociato <> 'NC/PA' "

            ComandoUpDateB.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateB.Connection = ConnessioneDB
            ComandoUpDateB.ExecuteNonQuery()
            ComandoUpDateB.Dispose()

            System.Threading.Thread.Sleep(200)

            Dim ComandoDeletiTBLVAR As New OleDb.OleDbCommand
            ' Removes every stored variable whose name starts with 'F_Documenti_DimColonna'; that
            ' prefix is exactly 22 characters, matching the length given to left(), so all names
            ' sharing it are deleted whatever follows.
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaVariabili where left(nomevariabile,22) = 'F_Documenti_DimColonna' "
            ComandoDeletiTBLVAR.CommandText = DichiarazioniGenerali.g_Comando
            ComandoDeletiTBLVAR.Connection = ConnessioneDB
            ComandoDeletiTBLVAR.ExecuteNonQuery()
            ComandoDeletiTBLVAR.Dispose()

            ' Marks section 1 done only after all three statements have succeeded.
            FunzioniGenerali.ScriviVarString("Funzione_ValorizzaCampiNulliEVarie_Sezione_1", "Eseguita")
        End If


        'AZZERAMENTO SCONTI ZERO
        If FunzioniGenerali.LeggiVarString("Funzione_ValorizzaCampiNulliEVarie_Sezione_2") <> "Eseguita" Then
            ' Reverses the usual direction: zero discounts become NULL on all twelve article
            ' discount columns, so afterwards a 0 discount and an absent one are stored the same
            ' way. The flag keeps later calls from clearing zeros entered after the first full
            ' run.
            DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET Sconto1Acquisto = NULL WHERE Sconto1Acquisto = 0 "
            ComandoUpDateConn.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateConn.Connection = ConnessioneDB
            ComandoUpDateConn.ExecuteNonQuery()
            ComandoUpDateConn.Dispose()

            DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET Sconto2Acquisto = NULL WHERE Sconto2Acquisto = 0 "
            ComandoUpDateConn.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateConn.Connection = ConnessioneDB
            ComandoUpDateConn.ExecuteNonQuery()
            ComandoUpDateConn.Dispose()

            DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET Sconto1Vendita1 = NULL WHERE Sconto1Vendita1 = 0 "
            ComandoUpDateConn.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateConn.Connection = ConnessioneDB
            ComandoUpDateConn.ExecuteNonQuery()
            ComandoUpDateConn.Dispose()

            DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET Sconto1Vendita2 = NULL WHERE Sconto1Vendita2 = 0 "
            ComandoUpDateConn.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateConn.Connection = ConnessioneDB
            ComandoUpDateConn.ExecuteNonQuery()
            ComandoUpDateConn.Dispose()

            DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET Sconto1Vendita3 = NULL WHERE Sconto1Vendita3 = 0 "
            ComandoUpDateConn.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateConn.Connection = ConnessioneDB
            ComandoUpDateConn.ExecuteNonQuery()
            ComandoUpDateConn.Dispose()

            DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET Sconto1Vendita4 = NULL WHERE Sconto1Vendita4 = 0 "
            ComandoUpDateConn.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateConn.Connection = ConnessioneDB
            ComandoUpDateConn.ExecuteNonQuery()
            ComandoUpDateConn.Dispose()

            DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET Sconto1Vendita5 = NULL WHERE Sconto1Vendita5 = 0 "
            ComandoUpDateConn.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateConn.Connection = ConnessioneDB
            ComandoUpDateConn.ExecuteNonQuery()
            ComandoUpDateConn.Dispose()


            DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET Sconto2Vendita1 = NULL WHERE Sconto2Vendita1 = 0 "
            ComandoUpDateConn.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateConn.Connection = ConnessioneDB
            ComandoUpDateConn.ExecuteNonQuery()
            ComandoUpDateConn.Dispose()


            DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET Sconto2Vendita2 = NULL WHERE Sconto2Vendita2 = 0 "
            ComandoUpDateConn.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateConn.Connection = ConnessioneDB
            ComandoUpDateConn.ExecuteNonQuery()
            ComandoUpDateConn.Dispose()


            DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET Sconto2Vendita3 = NULL WHERE Sconto2Vendita3 = 0 "
            ComandoUpDateConn.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateConn.Connection = ConnessioneDB
            ComandoUpDateConn.ExecuteNonQuery()
            ComandoUpDateConn.Dispose()


            DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET Sconto2Vendita4 = NULL WHERE Sconto2Vendita4 = 0 "
            ComandoUpDateConn.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateConn.Connection = ConnessioneDB
            ComandoUpDateConn.ExecuteNonQuery()
            ComandoUpDateConn.Dispose()


            DichiarazioniGenerali.g_Comando = "UPDATE TabellaArticoli SET Sconto2Vendita5 = NULL WHERE Sconto2Vendita5 = 0 "
            ComandoUpDateConn.CommandText = DichiarazioniGenerali.g_Comando
            ComandoUpDateConn.Connection = ConnessioneDB
            ComandoUpDateConn.ExecuteNonQuery()
            ComandoUpDateConn.Dispose()

            ' Written after the twelfth update, so a failure partway leaves section 2 to run again
            ' in full.
            FunzioniGenerali.ScriviVarString("Funzione_ValorizzaCampiNulliEVarie_Sezione_2", "Eseguita")
        End If

        'VALORIZZA CAMPO AGENTE IN SCADENZE
        If FunzioniGenerali.LeggiVarString("Funzione_ValorizzaCampiNulliEVarie_Sezione_3") <> "Eseguita" Then
            ' Copies the agent from the linked document into each due date that has no
            ' CodiceAgente. An outer reader walks TabellaScadenze while an inner one, opened and
            ' closed per row, looks up the document by IndiceDocumentoAssociato.
            Dim loc_comando1 As New OleDb.OleDbCommand
            Dim loc_comando2 As New OleDb.OleDbCommand
            StringaComando = "Select * FROM TabellaScadenze where isnull(CodiceAgente) "
            If g_ArchivioinCloud = True Then StringaComando = FunzioniGenerali.TraduciQueryPerSQL(StringaComando)
            loc_comando1.CommandText = StringaComando
            loc_comando1.Connection = ConnessioneDB
            Dim loc_rd1 As OleDb.OleDbDataReader = loc_comando1.ExecuteReader
            If loc_rd1.HasRows = True Then
                Do While loc_rd1.Read
                    ' A NULL link is written as 'Indice = NULL', which matches no document, so
                    ' such due dates are skipped and keep a NULL CodiceAgente. Example:
                    ' IndiceDocumentoAssociato 57 builds 'Select * FROM TabellaDocumenti where
                    ' Indice = 57'.
                    StringaComando = "Select * FROM TabellaDocumenti where Indice = " & If(IsDBNull(loc_rd1.Item("IndiceDocumentoAssociato")), "NULL", loc_rd1.Item("IndiceDocumentoAssociato")) & " "
                    loc_comando2.CommandText = StringaComando
                    loc_comando2.Connection = ConnessioneDB
                    Dim loc_rd2 As OleDb.OleDbDataReader = loc_comando2.ExecuteReader
                    ' Only the first document row read is used for the copy.
                    If loc_rd2.HasRows = True Then
                        loc_rd2.Read()
                        DichiarazioniGenerali.g_Comando = "UPDATE TabellaScadenze SET "
                        ' OleDb binds '?' placeholders by position, not by the names given below,
                        ' so the two AddWithValue calls must stay in the same order as
                        ' CodiceAgente and Agente in this SQL.
                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "CodiceAgente = ?, "
                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "Agente = ? "
                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "WHERE Indice = " & loc_rd1.Item("Indice") & " "
                        ComandoUpDateConn.CommandText = DichiarazioniGenerali.g_Comando
                        ComandoUpDateConn.Connection = ConnessioneDB
                        ' The same command object is reused on every row; clearing first keeps
                        ' exactly two parameters bound.
                        ComandoUpDateConn.Parameters.Clear()
                        ' Concatenating with "" turns a NULL agent on the document into an empty
                        ' string, so the due date no longer has a NULL CodiceAgente and is not
                        ' selected again by a later run.
                        ComandoUpDateConn.Parameters.AddWithValue("@CodiceAgente", "" & loc_rd2.Item("CodiceAgente"))
                        ComandoUpDateConn.Parameters.AddWithValue("@Agente", "" & loc_rd2.Item("Agente"))
                        ComandoUpDateConn.ExecuteNonQuery()
                        ComandoUpDateConn.Dispose()
                    End If
                    ' The inner reader is closed on every row, before loc_comando2 opens the next
                    ' one.
                    loc_rd2.Close()
                Loop
            End If
            loc_rd1.Close()


            ' Set only after the outer reader has been fully read and closed.
            FunzioniGenerali.ScriviVarString("Funzione_ValorizzaCampiNulliEVarie_Sezione_3", "Eseguita")
        End If


    End Sub
End Class
