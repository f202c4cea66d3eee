' Creates a new database or upgrades an existing one, reporting progress on a bar as it goes. For
' Access, or when a local copy is being refreshed for a cloud export, it creates the Jet file
' through ADOX if the file is missing and builds a Jet connection string for it; otherwise it
' reuses the globally configured connection string. It then opens the shared ConnessioneDB
' connection and runs a fixed chain of table routines that both modes share. Only in update mode
' does a second chain of data-alignment routines follow, bracketed by Semaforo calls on SQL back
' ends. Each step is preceded by a progress advance and followed by Application.DoEvents. The run
' ends by writing version and auxiliary data, logging completion, closing the connection and
' refreshing the database selection form.
Imports System.IO
Imports CodeGrip.Enlight.Core.Licensing
Imports ActiveReports
Imports System.Data.Common
Imports Microsoft.Office.Interop
Imports CodeGrip.Enlight.Core

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

#Region "Creazione Aggiornamento DB"

    ''' <summary>
    ''' PercorsoDB and NomeDB are joined with a backslash to locate the Jet file, and are used only
    ''' on the Access path. CreazioneAggiornamentoDatabase selects the mode, and the two tests on it
    ''' below differ: only "Creazione" clears Aggiornamento, while only "Aggiornamento" enables the
    ''' update chain. So "Creazione" gives a creation run, "Aggiornamento" a full update, and any
    ''' other text, for example "aggiornamento" in lower case, sets Aggiornamento to True but skips
    ''' the update chain. AggiornaDBLocalePerEsportazioneinCloud forces the Jet path and is also
    ''' forwarded to ValorizzaTotaliDocumentoConSegnoPerAnalisi.
    ''' </summary>
    Public Sub CreaDatabase(ByVal PercorsoDB As String, ByVal NomeDB As String, ByVal CreazioneAggiornamentoDatabase As String, ByVal AggiornaDBLocalePerEsportazioneinCloud As Boolean)

        ' With Resume Next, an error in any statement is skipped and the next statement runs. If
        ' ConnessioneDB.Open fails, every later step is still called against a closed connection,
        ' and if one step fails, the following steps still run. The method therefore never raises
        ' an error to its caller, and the caller cannot tell from the call alone whether it
        ' worked.
        On Error Resume Next

        ' Its only use is as the argument for every progress bar advance, so the bar knows whether
        ' a creation or an update is running.
        Dim Aggiornamento As Boolean
        Dim Catalog As ADOX.Catalog
        Dim Cmd As New OleDb.OleDbCommand
        Dim conn As New OleDb.OleDbConnection

        ' The condition uses Or, so both sides are evaluated. With TipoDB = "SQL" and the cloud
        ' flag True, the Jet branch is still taken and a local Access file is used instead of the
        ' global SQL connection string.
        If TipoDB = "Access" Or AggiornaDBLocalePerEsportazioneinCloud = True Then

            'Se il catalog non esiste lo crea
            'Imposto le librerie da importare
            Dim xClsIdCatalog As New Guid("{00000602-0000-0010-8000-00AA006D2EA4}")
            Dim xClsIdTable As New Guid("{00000609-0000-0010-8000-00AA006D2EA4}")
            Dim xClsIdKey As New Guid("{00000621-0000-0010-8000-00AA006D2EA4}")
            'Creo gli oggetti
            Dim xCatalog As ADOX.Catalog = CType(CreateObject("ADOX.Catalog"), ADOX.Catalog)
            Dim xTable As ADOX.Table = CType(CreateObject("ADOX.Table"), ADOX.Table)
            Dim xKey As ADOX.Key = CType(CreateObject("ADOX.Key"), ADOX.Key)

            ' PercorsoDB is joined without checking for a trailing separator, so the folder "Dati"
            ' and the name "Arch.mdb" give "Dati\Arch.mdb".
            Dim PercorsoIntegraleDB As String = PercorsoDB + "\" + NomeDB
            ' The file is created only when it does not exist, so an existing archive is never
            ' replaced. In update mode the existing file is simply opened below.
            If Not File.Exists(PercorsoIntegraleDB) Then
                ' Catalog.Create writes an empty Jet database protected by the password in the
                ' connection string. The string built below must carry the same password, or the
                ' open that follows will fail.
                xCatalog.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + PercorsoIntegraleDB + ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")
                ' The catalog's COM reference is released right after creation and before the same
                ' file is opened through OleDb. This happens only inside the If, so the catalog is
                ' released only when it was used.
                System.Runtime.InteropServices.Marshal.FinalReleaseComObject(xCatalog)
            End If
            ' The string is set whether the file was just created or already existed, so in the
            ' Jet branch StringaConnessione always points to PercorsoIntegraleDB.
            StringaConnessione = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + PercorsoIntegraleDB + ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"
        Else
            ' Outside the Jet branch the globally configured string is used unchanged, and
            ' PercorsoDB and NomeDB are ignored.
            StringaConnessione = g_StringaConnessioneDB
        End If

        If CreazioneAggiornamentoDatabase = "Creazione" Then
            Aggiornamento = False
        Else
            Aggiornamento = True
        End If

        ' ConnessioneDB is opened once here and closed only after every step below has run, so
        ' every routine in the chain runs while this single connection is open, if the open
        ' succeeded.
        ConnessioneDB.ConnectionString = StringaConnessione
        ConnessioneDB.Open()
        ' The start entry is written only when operation logging is enabled. The completion entry
        ' further down checks the same setting and also requires the connection to be open.
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Avvio aggiornamento database", False)
        End If

        ' Each step follows the same pattern: advance the bar, run the step, then call DoEvents. A
        ' new routine should get its own advance and DoEvents pair in the same way, so the bar and
        ' the window stay in step with the work.
        AggionaProgressBarAggiornamento(Aggiornamento)            'Sto aggiornando il DB
        ' The table routines run in this fixed order in both creation and update mode. For
        ' example, TabellaDocumenti comes before TabellaRighe and TabellaMovimentiArticoli, so
        ' keep any new routine in a deliberate place in the order.
        TabellaConfigurazioni()
        ' DoEvents handles pending window messages, so the form can repaint the progress bar
        ' between steps even though all the work runs on the UI thread.
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaVersione()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaUtenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaBanche()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaLogoAzienda()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaImmagini()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaAnagrafiche()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaVariabili()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaNomeSoftware()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaLicenza()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaScadenze()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaStampa()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaOrdinamentoGriglia()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaIva()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaPagamenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaArticoli()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaCodiciABarre()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaMagazzini()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaConfigurazioniImportazioniExcel()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaTipiDiDocumenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaParametriDocumenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaDocumenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaScadenzeDocumenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaAutomezzi()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaDicitureDocumenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaPagamentiScadenza()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaUM()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaRighe()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaMovimentiArticoli()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaIvaDelDocumento()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaInventario()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaRigheInventario()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaImmagineFinePaginaDocumenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaImmagineFinePaginaDocumentiA5()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaRiba()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaPulsantiBanco()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaLiquidazioneIva()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaRiepilogoIva()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaAgenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaMovimentiAgenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaConfigurazioniMF()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaDistintaBase()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaSchedaProduzione()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaAssociataSchedaProduzione()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaDestinazioniAnagrafica()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaPrimaNota()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaContiPrimaNota()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaContatoriPubblicita()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaRiferimentiDocumenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        ' AggiungiIndici runs in the middle of the table chain. It comes after
        ' TabellaRiferimentiDocumenti and before the routines from TabellaDatiAggiuntiviPA onward,
        ' which run only after it.
        AggiungiIndici()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaDatiAggiuntiviPA()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaFornitori()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaAssociataDatiAggiuntiviPA()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaCodiciFatturaPA()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaUtentiDispositiviMobili()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaMagazziniAssociataArticoli()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaSpostamentoArticoli()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaRigheSpostamentoArticoli()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaLotti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaLogoAziendale()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaAllegati()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaMemo()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaCommesse()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaDiarioPresenze()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaTabellaTipologieDiarioPresenze()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaAutomezziAziendali()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaRigheAutomezziAziendali()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaConfigurazioniStampaEtichette()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaLavagna()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaGruppiProvvigioniAgenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaModelliSollecitoPagamento()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaSollecitiPagamenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaLog()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaApp()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaAppuntamenti()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaDatiCombo()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaCondizioniAllegate()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaFattureElettroniche()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaMassimaliEnasarco()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaSchedaAssistenza()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaRigheSchedaAssistenza()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaProgrammazioneInterventi()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaInterventiProgrammati()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaRigheSchedaAssistenzaApp()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaOrdiniNSO()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaVariabiliNEW()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        TabellaAltriDatiRigheDocumento()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        ' This is the last shared table step. It has no progress advance after it, because the
        ' update chain starts with its own advance and the closing steps start with theirs.
        TabellaDatiAziendaliFE()
        Application.DoEvents()

        ' The comparison is exact and case-sensitive under the default binary text compare, so
        ' only the literal "Aggiornamento" runs the data-alignment chain.
        If CreazioneAggiornamentoDatabase = "Aggiornamento" Then
            ' On SQL back ends Semaforo("Rosso") is set before the alignment work and
            ' Semaforo("Verde") after it. Because errors never leave the method under Resume Next,
            ' the Verde call is reached even when steps in between fail.
            If TipoDB = "SQL" Or TipoDB = "SQLLocale" Then
                Semaforo("Rosso")
            End If
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ' Field type changes run first in the update chain, before the routines that fill null
            ' fields and recompute values.
            ModificaTipologiaCampi()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaCampiNulliConfigurazioni()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaVariabiliNulle()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AllineaBancheDocumenti()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiornaSituazioneRiba()
            ' When the archive is in the cloud, this step is skipped, and so are
            ' InserisciDataRiferimentoInTabellaIvaDelDocumento and
            ' AllineamentoDestinazioniAnagrafiche further down. Their progress advances sit inside
            ' the same If blocks, so a cloud update advances the bar three times fewer.
            If g_ArchivioinCloud = False Then
                Application.DoEvents()
                AggionaProgressBarAggiornamento(Aggiornamento)
                AllineaCampiScaricoCarico()
            End If
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiDocumenti()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            InserisciRiferimentoScadenze()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaCampiNulliEVarie()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiornamentoDetraibilitaIva()
            ' TrovaAnnoArchivio is compared as text, so only a result of exactly "2012" runs
            ' ValorizzaPrezziIvaInclusaArticoli and its progress advance. Any other year skips
            ' both.
            If TrovaAnnoArchivio() = "2012" Then
                Application.DoEvents()
                AggionaProgressBarAggiornamento(Aggiornamento)
                ValorizzaPrezziIvaInclusaArticoli()
            End If
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiornaPermessiUtente()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiIvaArrotondamenti()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaCampiNulliConfigurazioniMF()
            If g_ArchivioinCloud = False Then
                Application.DoEvents()
                AggionaProgressBarAggiornamento(Aggiornamento)
                InserisciDataRiferimentoInTabellaIvaDelDocumento()
            End If
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiornaParametriDocumenti()
            If g_ArchivioinCloud = False Then
                Application.DoEvents()
                AggionaProgressBarAggiornamento(Aggiornamento)
                AllineamentoDestinazioniAnagrafiche()
            End If
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            SincronizzaUMMinuscolo()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            CreaContiPrimaNota()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            InserisciContiInPagamenti()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            InserisciContiInBanche()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiIva22()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            CancellaDimensionamentoColonneDocumenti()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiornaRiferimentiDocumenti()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            EliminaCodiciAnagraficaSenzaAnagraficaDaDocumenti()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiIvaOM()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaTotaliAssolutiDocumento()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiDocumentoOFT()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiDocumentoAFA()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiIva22IN()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiIva22RC()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaTotaleDaVisualizzareInCercaDocumenti()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ' The routine is called with an empty string as its argument at this point in the
            ' chain.
            ControllaSeNecessarioEseguireRiallineamentoPrezzi("")
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            RiallineaPerIvaInclusa()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaCampiTabellaIvaDocumentoPerRegistroIva()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaCampoOrdinamentoDocumenti()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaCampoOrdinamentoNumericoAnagrafiche()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaCampoDescrizione255Articoli()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiDocumentoNCF()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ImpostaEsportazioneXML()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            InserisciCodicePerFatturaPA()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ImpostaNonStampareTotaliADDT()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaCampoDescrizione255Righe()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ImpostaAggiornaSoloPrezzoFornitore()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            RiallineaAssociazioneMagazziniAdArticoli()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            EliminaArticoliAssociatiADistintaBaseInesistente()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiornaSituazioneLiquidazioneIva()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ModificaCampoDescrizioneScadenza()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiDicituraSplitPayment()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            RiallineaArticoliSenzaMagazzino()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiIvaE17()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            RiallineaRegistriIVA()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            CancellaCampiLottiOLDInTabellaAssociataSchedaProduzione()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ImpostaRegisstroIvaAutofattura()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            RiallineaAutofattureNonInseriteErroneamenteInRegistroIva()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ImpostaCampiNulliTabellaIvaDelDocumentoPerAutofatturaInRegistroIva()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            InserisciTipologieDiarioPresenzeDefault()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ModificaRegistroIvaDocumentoFAFDDT()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            RiallineaCampoIndiceArticoloAssociatoINTEGERinNuovoCampoLONG()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            EliminaCodiciABarreNonAssociati()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaCampoDescrizione255RigheInventario()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ' The cloud export flag received by this method is forwarded here. It is the only step
            ' in the chain that takes it.
            ValorizzaTotaliDocumentoConSegnoPerAnalisi(AggiornaDBLocalePerEsportazioneinCloud)
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaTotaliEvasiInRighe()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            RiallineamentoAnagraficheFatturaElettronica()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiIva5()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            RiallineaTipologiaDocumentiFatturaElettronica()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiConfigurazioniStampaEtichette()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaRiBaPagamentoManualeInScadenza()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            RiallinaQtaArticoliMovimentiManuali()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiIva0()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiIvaRF()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ModificaClasseIvaBollo()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ModificaClassi()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            RiallineaProgressiviInvioFEInviati()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            RiallienaCampoOrdinamentoSchedeAnagrafiche()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            AggiungiDocumentiSemplificati()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ValorizzaCampiNulliConfigurazioniNEW()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            RiallineaScontoTEXT()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            EliminaAnagraficheVuoteErrate()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            RiallineaTabellaDatiAggiuntiviPA()
            Application.DoEvents()
            AggionaProgressBarAggiornamento(Aggiornamento)
            ' ResetCampoImpegna is the last alignment step. The green semaphore on SQL back ends
            ' follows it.
            ResetCampoImpegna()
            If TipoDB = "SQL" Or TipoDB = "SQLLocale" Then
                Semaforo("Verde")
            End If
        End If
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        ' From here on the steps run in both modes. Each runs after the update chain when one ran,
        ' so it sees the aligned data.
        ScriviVersioneApp()
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        CreaDBLSollerix()                                    'Crea una copia di magazzino vuota per poter passare a un altro database
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        CreaDBFESollerix()                                   'Crea una copia di magazzino vuota per il database FE
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        ScriviDatiSoftwareSuDB()                            'Scrive i dati completi del PC
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        ' When a local database is being built from a cloud database, the Enasarco table is not
        ' filled. The same global flag also suppresses the refresh of the selection form at the
        ' end.
        If g_AggiornamentoCreazioneDBLocaledaDBinCloud = False Then
            CompilaTabellaEnasarco()
        End If
        Application.DoEvents()
        AggionaProgressBarAggiornamento(Aggiornamento)
        ' The common archive path is selected with the "CreazioneDatabase" argument before logging
        ' completion and closing the connection.
        SelezionaPercorsoArchivioComuni("CreazioneDatabase")
        Application.DoEvents()

        ' The entry is skipped when the archive could not be opened, since then no step ran. Under
        ' Resume Next it is still written when a single step failed, so it does not prove that
        ' every step succeeded.
        If g_DisabilitaLogOperazioni = False And ConnessioneDB.State = ConnectionState.Open Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Aggiornamento database completato correttamente", False)
        End If
        ' The connection is closed whether or not it was opened. Closing an OleDbConnection that
        ' is already closed does not raise an error.
        ConnessioneDB.Close()

        Application.DoEvents()
        ' The UI thread is blocked for 500 ms after the last DoEvents, before the selection form
        ' is repainted.
        Threading.Thread.Sleep(500)

        ' F_SelezioneDatabase is used through its default form instance. Its progress bar and the
        ' form are repainted only for normal runs, not for local databases built from a cloud
        ' database.
        If g_AggiornamentoCreazioneDBLocaledaDBinCloud = False Then
            F_SelezioneDatabase.ProgressBarAggiornamento.Refresh()
            F_SelezioneDatabase.Refresh()
        End If

        Application.DoEvents()

        ' This resets error handling to the default. Because the method ends here, it only matters
        ' for statements that may be added after it.
        On Error GoTo 0

    End Sub

#End Region

End Class
