Imports System.Collections.Generic 'MioUso
Imports System.Data.OleDb
Imports System.Runtime.InteropServices 'MioUso
Imports System.Text 'MioUso
Imports System.Xml 'MioUso
Imports Newtonsoft.Json 'MioUso


''' <summary>
''' A Module is a single shared instance for the whole process. Every field below is created once,
''' the first time any member is touched, and keeps its value until the program exits. A value left
''' by one screen is still there when the next screen reads it, so a screen that needs a field to be
''' empty or False must reset it itself.
''' </summary>
Module DichiarazioniGenerali

    ''' <summary>
    ''' The folder and file paths below write the product name out literally instead of using this
    ''' constant, so changing the name here does not move any folder.
    ''' </summary>
    Public Const g_NomeSoftware As String = "Sollerix"
    ''' <summary>
    ''' Icon wraps a Windows handle and is disposable. Since this one instance is shared by every
    ''' form, disposing it while a form still shows it leaves that form with an invalid icon.
    ''' </summary>
    Public g_IconaForm As Icon
    Public g_IconaFormImposta As Boolean

#Region "Connessioni"

    ''' <summary>
    ''' One connection object shared by every screen. It has no connection string yet, so Open fails
    ''' until ConnectionString is set. Closing it in one place also closes it for every other caller
    ''' that is using it.
    ''' </summary>
    Public ConnessioneDB As New OleDbConnection
    ''' <summary>
    ''' This is a separate object from ConnessioneDB, so opening or closing one has no effect on the
    ''' other.
    ''' </summary>
    Public ConnessioneDBLSollerix As New OleDbConnection
    ''' <summary>
    ''' This is a separate object from the two connections above, with the same rule: Open fails
    ''' until ConnectionString is set.
    ''' </summary>
    Public ConnessioneDBeSollerix As New OleDbConnection
    ''' <summary>
    ''' ApplicationData is the roaming folder of the current Windows user, so each account gets its
    ''' own copy of this file. The path is built once when the module loads and is not recomputed
    ''' afterwards.
    ''' </summary>
    Public g_PercorsoDBLSollerix As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\DBLSollerix.mdb"
    ''' <summary>
    ''' Nothing until assigned. ConnessioneDBLSollerix above does not read it, so it must be copied
    ''' into that connection's ConnectionString before opening.
    ''' </summary>
    Public StringaConnessioneDBLSollerix As String
    Public g_PercorsoDBFESollerix As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\DBFE.mdb"
    Public g_PercorsoDBNSOSollerix As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\DBNSO.mdb"

    Public g_EseguiCopiaTabellaConfigurazioniInDBLSollerix As Boolean
    ''' <summary>
    ''' The address ends at "k=", so any text appended to it becomes the value of the k query
    ''' parameter. Characters such as &amp;, = or spaces in that text would split or change the
    ''' query unless they are URL-encoded first.
    ''' </summary>
    Public PaginaHtmlAttivazione As String = "https://www.gestionale.example/services/attivazione2015.php?k="
    Public g_PercorsoFileIniElencoCloudCode As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\ElencoCloudCode.ini"


#End Region


    Public Const g_CodiceControllo As Long = 1247867

    ''' <summary>
    ''' These site addresses have no trailing slash, so a path appended to them must start with "/".
    ''' </summary>
    Public Const g_SitoWebSollerix As String = "https://www.gestionale.example"
    Public Const g_SitoWebWinvoice As String = "https://www.fatture-web.example"
    Public Const g_SitoWebXBill As String = "https://www.billing.example"

    ''' <summary>
    ''' VB arrays are declared by upper bound, not by length. (100) gives 101 slots, indexes 0 to
    ''' 100, all Nothing until filled.
    ''' </summary>
    Public VVersioniDaNonAggiornare(100) As String
    Public g_PathFileLogGenericoTXT As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\LogGenerale.txt"

    'Declare della cartella Sollerix utilizzata nel software.
    Public g_PercorsoBaseDataBase As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Archivi Sollerix"
    ''' <summary>
    ''' These folders are fixed at the root of drive C. Unlike the paths built from special folders,
    ''' they are the same for every Windows account on the machine, and they can only be used where
    ''' drive C exists and can be written to. Under Mono, GetFullPath places them in the start
    ''' folder (as "C:/..."), where creating the folder and writing a file in it then meet.
    ''' </summary>
    Public g_PercorsoBaseBackup As String = System.IO.Path.GetFullPath("C:\Backup Archivi Sollerix")
    Public g_PercorsoBaseBackupManuali As String = System.IO.Path.GetFullPath("C:\Backup Manuali Archivi Sollerix")

    ''' <summary>
    ''' My.Application.Info.DirectoryPath is the folder of the running executable, while the path
    ''' below points into the current user's roaming folder. The two locations can hold different
    ''' copies of Comuni.mdb.
    ''' </summary>
    Public g_PercorsoArchivioComuniOLD As String = My.Application.Info.DirectoryPath & "\Comuni.mdb"
    Public g_PercorsoArchivioComuniASShared As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\Comuni.mdb"
    ''' <summary>
    ''' No initial value, so it is Nothing until assigned.
    ''' </summary>
    Public g_PercorsoArchivioComuni As String

    'Nome Fisso per il database del software.
    Public g_NomeBaseDataBase As String = "Azienda1"
    ''' <summary>
    ''' These are bare file names with no folder. They mean something only once combined with a
    ''' directory.
    ''' </summary>
    Public g_FileConfigurazioni As String = "Config-Sollerix.ini"
    Public g_FileFEINI As String = "FE-Sollerix.ini"
    Public g_CartellaImmaginieSollerix As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\Immagini e-Sollerix"

    Public g_PercorsoFileIniVariabiliInteger As String
    Public g_PercorsoFileIniVariabiliString As String
    Public g_PercorsoFileIniVariabiliDouble As String
    Public g_NomeVariabile As String
    Public g_ValoreVariabile As String

    Public g_AOD As String
    Public g_AOV As String

    'VARIABILI AUMENTATE AUTOMATICAMENTE PER AGGIORNAMENTO DB
    Public g_VersioneDatabasePrimaDellAggiornamento As String
    Public g_EseguitoAggiornamentoDatabase As Boolean
    Public g_AggiornamentoAVersioneAPagamentoAccettato As Boolean
    Public g_OttimizzaAlRiavvio As Boolean

    Public PercorsoAllegati As String
    Public PercorsoAllegatiDocumento As String
    Public PercorsoAllegatiManutenzione As String
    Public g_BackupAutomaticoAndatoABuonFine As Boolean
    Public Const g_LimiteDocumentiVersioneDemo As Integer = 10
    Public g_NumeroDocumentiCreatiTMP As Integer
    Public g_SuperatoLimiteDemo As Boolean

    ''' <summary>
    ''' A Const without As takes the type of its literal, so these two are String and the flags
    ''' further down are Integer.
    ''' </summary>
    Public Const g_NomeFileInfoOnLine = "infopro"
    Public Const g_NomeFileNewsOnLine = "newspro"
    Public g_URLTerminiECondizioniIubenda As String
    Public g_URLPrivacyPolicyIubenda As String
    Public g_URLNominaResponsabileIubenda As String
    Public g_PrivacyPolicyAccettateSulDatabase As Boolean '= 2015 esclusivo

    ''' <summary>
    ''' vbCrLf splits this text over two lines when it is shown in a message box.
    ''' </summary>
    Public Const g_DicituraMessaggioAvvisoFunzioneRiservataALicenza As String = "Attenzione! Licenza necessaria per utilizzare questa funzionalità." & vbCrLf & "Non essendo presente una licenza d'uso, verrà aperta in modalità limitata."


    'ZONA PER COMUNICAZIONE CON SITO WEB
    Public g_IndiceArticoloeSollerix As Long
    Public g_UrleSollerix As String
    Public g_CodiceArticoloDaPubblicare As String
    Public g_DescrizioneArticoloDaPubblicare As String
    Public g_PrezzoArticoloDaPubblicare As Double
    Public g_PrezzoArticoloDaPubblicareIvaInclusa As Double
    Public g_CodiceIvaArticoloDaPubblicare As String
    Public g_RigaSelezionataElencoArticoliESollerix As Long

    Public URLGeneraleFTP As String
    Public UrlFTP As String
    Public UserFTP As String = "UtenteAllegatiFTP"
    Public PasswordFTP As String = "<FTP_PASSWORD>"
    Public g_ChiChiamaFinestraAllegati As String

    Public g_EsistenzaAgenti As Boolean
    Public g_RicaricaComboAgentiInDocumenti As Boolean

    'ZONA PER COMUNICAZIONE CON WEB SERVICE
    Public g_AggiornamentoDatiAnagraficaTramiteWebService As Boolean
    Public g_PubblicaStatoRiparazione As Boolean
    Public g_InviaMailAClienteRiparazioni As Boolean
    Public g_EsportazioneMultiplaDocumentiInPDF As Boolean
    Public g_NomeFileDaEsportareInPDF As String
    Public g_PercorsoFileDaEsportareInPDF As String
    Public g_NumeroDiPartenzaPagina As Integer

    Public g_GiorniAvvisoAggiornamenti As Integer 'Variabile utilizzata per il calcolo dei giorni con data minore da confermare prima di visualizzare il messaggio di aggiornamento documento.

    Public g_CodiceDocumentoSelezionatoInGrigliaAvvio As String
    Public g_RagioneSocialeQRCode As String '4
    Public g_IndirizzoQRCode As String '5
    Public g_CapQRCode As String '6
    Public g_ComuneQRCode As String '7
    Public g_ProvinciaQRCode As String '8
    Public g_PartitaIvaQRCode As String '9
    Public g_CodiceFiscaleQRCode As String '10
    Public g_CodiceDestinatarioQRCode As String '11
    Public g_PECQRCode As String '12


    'Variabili utilizzate per comunicare con form che passeranno indietro le informazioni quando li ho chiamati.
    Public g_ChiChiamaStampaEtichetteNEW As String
    Public g_IndiceEtichetta As String
    Public g_MemoInseritaModificata As Boolean

    Public g_OrdinamentoDocumentiAvvio As String ' = 2013 esclusivo

    Public g_CliccatoSuAggiornaDBDaConfigurazioni As Boolean '= 2015 esclusivo'

    Public g_ModificataScadenzaCommessa As Boolean

    Public g_RaggruppamentoDocumentiInCorso As Boolean '= 2015 esclusivo

    Public g_VisualizzaSoloScadenzeNonSaldateInStampaSituazionePagamentiAnagrafica As Boolean

    Public g_NomeCondizioniDaAllegare As String '=2015 esclusivo


    Public DBPath As String
    Public g_DBNome As String
    Public g_DBPercorso As String

    'Dichiarazioni che conterranno le informazioni dell'archivio inserite in configurazioni
    Public g_PartitaIvaInseritaInConfigurazioni As String '5
    Public g_CodiceFiscaleInseritoInConfigurazioni As String '6
    Public g_ProvinciaInseritaInConfigurazioni As String '7
    Public g_RagioneSocialeInseritaInConfigurazioni As String '4
    Public g_IndirizzoInseritoInConfigurazioni As String '5
    Public g_CapInseritoInConfigurazioni As String '6
    Public g_ComuneInseritoInConfigurazioni As String '7
    Public g_NazioneInseritoInConfigurazioni As String '8
    Public g_Riga1InseritoInConfigurazioni As String '11
    Public g_Riga2InseritoInConfigurazioni As String '12
    Public g_Riga3InseritoInConfigurazioni As String '13

    'dichiarazioni utilizzate per la stampa documento
    Public g_VisualizzaImmagineFinePaginaInDocumenti As Boolean 'abilita la visualizzazione dell'immagine
    Public g_AggiornaAutomaticamentePrezziArticoliComposti As Boolean

    Public g_TipoAttivita As String
    Public g_TipoVendita As String

    Public g_UltimoPrezzoArticolo As Double '20 - Variabile utilizzata in caso non lo trovi tra quelli cercati.
    Public g_UltimoScontoTEXTArticolo As String '21 - Variabile utilizzata in caso non lo trovi tra quelli cercati.
    Public g_UltimoSconto1PrezzoArticolo As Double '22 - Variabile utilizzata in caso non lo trovi tra quelli cercati.
    Public g_UltimoSconto2PrezzoArticolo As Double '23 - Variabile utilizzata in caso non lo trovi tra quelli cercati.
    Public g_UltimoTipoPrezzoArticolo As String '24 - Variabile utilizzata in caso non lo trovi tra quelli cercati.

    'Fogli di stile per la visualizzazione della Fattura Elettronica
    Public Const g_NomeFileCSSFatturaElettronicaSDI11 As String = "fatturaPA_v1_1.xsl"
    Public Const g_NomeFileCSSFatturaElettronica As String = "fatturaPA_v1_2_1.xsl"
    Public Const g_NomeFileCSSFatturaElettronicaPR As String = "fatturaordinaria_v1_2_1.xsl"
    Public Const g_NomeFileCSSFatturaElettronicaNS As String = "NS_v1_1.xsl"
    Public Const g_NomeFileCSSFatturaElettronicaMC As String = "MC_v1_1.xsl"
    Public Const g_NomeFileCSSFatturaElettronicaRC As String = "RC_v1_1.xsl"
    Public Const g_NomeFileCSSFatturaElettronicaNE As String = "NE_v1_0.xsl"
    Public Const g_NomeFileCSSFatturaElettronicaDT As String = "DT_v1_0.xsl"
    Public Const g_NomeFileCSSFatturaElettronicaMT As String = "MT_v1_1.xsl"
    Public Const g_NomeFileCSSFatturaElettronicaSemplificata As String = "FSM_10.xsl"

    'Dichirazioni per i ritorni da maschera documenti del comando da inviare
    Public g_IndiceFatturaDaEsportareInviare As Long '1
    Public g_DescrizionwFatturaDaEsportareInviare As String '2
    Public g_InviaEsportaFattura As String '3
    Public g_PercorsoDiEsportazioneFattura As String '4
    Public g_CodiceIdentificativoDB As String
    Public g_Comando As String

    Public g_StringaConnessioneDB As String
    Public g_SezioneTotaliInMinuscolo As Boolean

    Public g_PercentualeCalcoloRitenutaProposta As Double
    Public g_PercentualeCalcoloEnasarcoProposto As Double

    Public g_PrezzoArticoloCercato As Double
    Public g_Sconto1ArticoloCercato As Double
    Public g_Sconto2ArticoloCercato As Double
    Public g_ScontoTEXTArticoloCercato As String

    Public g_LinkAppPerSmartphone As String

    Public g_LinkBannerGenerico As String
    Public g_NonvisualizzareMsgBoxConfermaRegistrazioneSpostamentoArticoli As Boolean
    Public g_RecordConfigurazioniNonTrovato As Boolean


    Public NonEseguireCaricaAppuntamenti As Boolean '=2015 esclusivo

    'Zona per la comunicazione con WEB SERVICE DataOnline
    Public g_EsitoRichiestaDatiAnagraficiWebService As String
    Public g_RagioneSocialeWebService As String
    Public g_IndirizzoWebService As String
    Public g_CapWebService As String
    Public g_ComuneWebService As String
    Public g_ProvinciaWebService As String
    Public g_PartitaIvaWebService As String
    Public g_CodiceFiscaleWebService As String

    Public g_EsitoRichiestaReportAnagraficiWebService As String
    Public g_ValoreUltimaProduzione As String
    Public g_DataRegistrazionePartitaIva As String
    Public g_Rischio As String
    Public g_RischioValore As String
    Public g_ValoreRating As String


    'Zona per prelevare il logo aziendale
    Public g_EsistenzaLogoAzienda As Boolean
    Public g_LogoFullAzienda As Boolean
    Public g_VisualizzaLogoInStampaDocumenti As Boolean
    Public g_FileLogoTmp As String
    Public g_EsistenzaImmagineFinePaginaDocumenti As Boolean
    Public g_EsistenzaImmagineFinePaginaDocumentiA5 As Boolean
    Public g_FileImmagineFinePaginaDocumentiTmp As String
    Public g_FileImmagineFinePaginaDocumentiA5Tmp As String
    Public g_TipoImportazioneExcel As String

    'Zona per il clienteGenerico
    Public g_IndiceClienteGenerico As Long
    Public Const g_NomeClienteGenerico As String = "CLIENTE GENERICO"
    Public Const g_CodiceClienteGenerico As String = "CLIGEN"
    Public g_AnagraficaRichiamataDaDocumento As Boolean
    Public g_IndiceAnagraficaCopiata As Long
    Public g_AnagraficaRichiamataDaSchedaAssistenza As Boolean

    'Variabili per eliminare simboli che possono appasire prima della Partita Iva
    Public g_PIvaConIT As Boolean

    'Dichiarazioni per codice documento predefinito
    Public g_CodiceDocumentoPredefinito As String

    Public g_PercentualeContributoCassaPrevidenziale As Double
    Public g_PercentualeRivalsaINPS As Double
    Public g_CodiceRigaRivalsaINPS As String 'dichiarazione utilizzata per evitare il popolamento della descrizione in AggiornaCodiceTipoRivalsa
    Public g_CodiceRigaContributoCassaPrevidenziale As String 'dichiarazione utilizzata per evitare il popolamento della descrizione in AggiornaCodiceTipoRivalsa
    Public g_TipoCassaFatturaPA As String

    Public g_AbilitaMacro As Boolean
    Public g_InserisciCassaMacro As Boolean
    Public g_AbilitaRitenutaCassaMacro As Boolean
    Public g_InserisciINPSMacro As Boolean
    Public g_AbilitaRitenutaMacroINPS As Boolean
    Public g_ApplicaRitenutaATutteLeRigheMacro As Boolean

    Public g_AggiornaF_MagazzinoInActivated As Boolean
    Public g_AggiornaF_ElencoAnagraficheInActivated As Boolean
    Public g_AggiornaF_ElencoDocumentiInActivated As Boolean
    Public g_AggiornaF_ElencoSchedeProduzioneInActivated As Boolean
    Public g_AggiornaF_ScadenzarioInActivated As Boolean
    Public g_AggiornaF_SituazionePagamentiDocumenti As Boolean
    Public g_AggiornaF_ElencoAssistenzeInActivated As Boolean

    Public g_ProponiCodiceAnagraficaAutomaticamente As Boolean

    'Variabili per la mini ricerca
    Public IndiceAnagraficaRicerca As String
    Public DenominazioneAnagraficaRicerca As String
    Public CodiceAnagraficaRicerca As String

    'Dichiarazioni per i campi aggiuntivi Anagrafica
    Public g_NomeCampo1Anagrafica As String
    Public g_NomeCampo2Anagrafica As String
    Public g_NomeCampo3Anagrafica As String
    Public g_NomeCampo4Anagrafica As String
    Public g_NomeCampo5Anagrafica As String
    Public g_NomeCampo6Anagrafica As String
    Public g_NomeCampo7Anagrafica As String
    Public g_NomeCampo8Anagrafica As String
    Public g_NomeCampo9Anagrafica As String

    'Dichiarazioni per i campi aggiuntivi Articolo
    Public g_NomeCampo1Articolo As String
    Public g_NomeCampo2Articolo As String
    Public g_NomeCampo3Articolo As String
    Public g_NomeCampo4Articolo As String

    'Gestione PrezziAggiornamento Scheda Articolo
    Public g_PredefinitoAcquisto As Boolean
    Public g_PredefinitoAcquistoIvato As Boolean
    Public g_PredefinitoVendita1 As Boolean
    Public g_PredefinitoVendita1Ivato As Boolean
    Public g_PredefinitoVendita2 As Boolean
    Public g_PredefinitoVendita2Ivato As Boolean
    Public g_PredefinitoVendita3 As Boolean
    Public g_PredefinitoVendita3Ivato As Boolean
    Public g_PredefinitoVendita4 As Boolean
    Public g_PredefinitoVendita4Ivato As Boolean
    Public g_PredefinitoVendita5 As Boolean
    Public g_PredefinitoVendita5Ivato As Boolean

    Public g_IvaPerCassa As Boolean 'controllo per capire se è vanno calcolate le liquidazioni per competenza o per cassa
    Public g_ImportoMinimoLiquidazioneIva As Double

    'Variabili utilizzate per tenere l'ultima riga selezionata in una maschera
    'Dichiarazione utilizzata per tener traccia della riga selezionata in tabella ritenute per successiva modifica
    Public g_RigaSelezionataRitenute As Long
    Public g_RigaSelezionataMagazzino As Long
    Public g_RigaSelezionataMovimentiArticolo As Long
    Public g_RigaSelezionataElencoAnagrafiche As Long
    Public g_RigaSelezionataElencoDocumenti As Long
    Public g_RigaSelezionataElencoAssistenze As Long
    Public g_RigaSelezionataEnasarco As Long
    Public g_RigaSelezionataElencoSchedeProduzione As Long

    Public g_PrimaRigaVisualizzata As Long
    Public g_PrimaRigaVisualizzataMovimentiArticolo As Long
    Public g_AperturaConInvio As Boolean

    'Varibili di default
    Public g_CodicePagamento As String
    Public g_CodiceIvaPredefinita As String
    Public g_UMPredefinita As String
    Public g_StampantePredefinita As String
    Public g_CodiceBancaPredefinita As String
    Public g_FormatoNumerazioneDocumenti As String

    Public AggiornareContenutiGroupBoxInfoAvvio As Boolean

    Public g_NessunDocumentoConGestioneLotti As Boolean
    Public g_NumeroLottoSelezionato As String
    Public g_ScadenzaLottoSelezionato As String
    Public g_DataRiferimentoScadenza As String

    'Gestione Multimagazzino
    Public g_EsistenzaPiuMagazzini As Boolean

    Public g_CodiceMagazzino As String
    Public g_DescrizioneMagazzino As String
    Public g_DenominazioneMagazzino As String
    Public g_IndirizzoMagazzino As String
    Public g_CapMagazzino As String
    Public g_ComuneMagazzino As String
    Public g_ProvinciaMagazzino As String
    Public g_NazioneMagazzino As String
    Public g_Riga1Magazzino As String
    Public g_Riga2Magazzino As String
    Public g_Riga3Magazzino As String

    'Disabilita la richiesta o meno di modificare i magazzini indicati su ogni articolo
    Public NonChiedereDiModificareIMgazziniDiOgniArticolo As Boolean

    'Numerazione Banche
    Public g_NumeroBanche As Integer

    Public g_NomeFileFatturaElettronicaPADaEsportare As String

    Public g_URLPaginaInformazioniFatturaElettronica As String
    Public g_URLElencoEsitiFatturePA As String
    Public g_URLInvioFatturePA As String

    Public g_ChiChiamaFormInvio As String '= 2015 esclusivo

    'Dichiarazione relative ai dati di accesso per FatturaPA
    Public g_CodiceCliente2CSolution As String
    Public g_PasswordCifrata2CSolution As String
    Public g_IdentificativoAziendaleFatturaElettronica As String
    Public g_UtilizzaWebService2CSolProduzione As Boolean = True

    Public g_DocumentiResidui2CSol As Integer
    Public Const g_NumeroDocumentiInPacchetto As Integer = 500
    Public Const g_NumeroDocumentiResiduiMaxPerPoterRiacquistare As Integer = 100
    Public g_IDFE2CSOL As String
    Public g_WebServiceInManutenzione As Boolean
    Public g_DicituraManutenzioneWebService As String
    Public g_PECInseritaInConfigurazioni As String '13

    Public PrimoSecondoPerProgressivoInvioEsportazioneMultiplaFatture As Long
    Public g_AggiornamentoSituazioneLocaleFEInCorso As Boolean

    Public g_VisualizzaNotifiche As Boolean

    'Numero di fatture 2CSolution eseguibili
    Public g_NumeroFattureNuoveRicevute As Integer
    Public g_NumeroNotificheDiScartoInSospeso As Integer

    'Variabili per definire il metodo di compressione file inviati in 2CSolution
    Public g_MetodoDiCompressioneFile As String

    Public g_SaldoArticoloDopoRiallineamento As Double

    Public g_RiferimentoCombo As String '=2015 esclusivo

    Public g_ArchivioSenzaLicenza As Boolean

    ''' <summary>
    ''' These amounts are Double, so sums can carry small binary errors; for example, 0.1 + 0.2
    ''' gives 0.30000000000000004. Round them before comparing for equality or showing them.
    ''' </summary>
    Public g_IvaVendite As Double
    Public g_IvaVenditeRegistrate As Double
    Public g_IvaVenditePagate As Double
    Public g_IvaAcquisti As Double
    Public g_IvaAcquistiRegistrate As Double
    Public g_IvaAcquistiPagate As Double

    Public g_AggiornaRegistroIvaPerModificaDocumento As Boolean

    'STAMPA MODELLO EDIT FOX
    Public g_RagioneSocialeEtichettePacchi As String
    Public g_Riga1EtichettePacchi As String
    Public g_Riga2EtichettePacchi As String
    Public g_Riga3EtichettePacchi As String
    Public g_StampaNoteEtichettePacchi As Boolean
    Public g_StampaLogoMittenteEtichettePacchi As Boolean

    'Variabile per definire se, nel momento in cui si apre la scheda Articolo, salvare l'articolo nel Banco.
    Public g_ChiamaArticoloDaBanco As Boolean

    'Dichiarazioni per il pagamento successivo alla stampa dello scontrino
    Public g_CodicePagamentoBanco As String
    Public g_PagamentoBanco As String
    Public g_ScontrinoPagato As Boolean

    Public g_AggiornaPulsantiBancoInActivate As Boolean
    Public g_ChiChiamaConfigurazioniBanco As String
    Public g_ScontoBanco As Double
    Public g_AbbuonoBanco As Double
    Public g_CodiceIvaScontoAbbuonoBanco As String

    'Variabili per definire le configurazioni della maschera modificaFattura
    Public g_ChiChiamaConfigurazioniMF As String
    ''' <summary>
    ''' These amounts are kept as text. Arithmetic on them needs a parse with the same culture that
    ''' formatted them, because Italian formatting uses a comma as the decimal separator.
    ''' </summary>
    Public g_ImportoRicevuto As String
    Public g_Resto As String
    Public g_EmessoScontrino As Boolean

    'Variabile per tenere traccia del codice documento da creare quando si stampa un documento da cliente Banco.
    Public g_CodiceDocumentoDaCreareBanco As String


    'Dichiarazioni utilizzate per tener traccia dell'anagrafica caricata nella combo clienti nella maschera Banco.
    Public g_CodiceClienteSelezionatoBanco As String
    Public g_IndiceClienteSelezionatoBanco As Long
    Public g_ProponiImportoRicevuto As Boolean
    Public g_BancoCodiceAnagrafica As String
    Public g_BancoRagioneSocialeAnagrafica As String
    Public g_BancoIndirizzoAnagrafica As String
    Public g_BancoCapAnagrafica As String
    Public g_BancoComuneAnagrafica As String
    Public g_BancoProvinciaAnagrafica As String
    Public g_BancoPartitaIvaAnagrafica As String
    Public g_BancoCodiceFiscaleAnagrafica As String
    Public g_BancoStatoAnagrafica As String
    Public g_CreazioneDocumentoDaBanco As Boolean
    Public g_FormDocumentiApertoDaBanco As Boolean
    Public g_FormDocumentiApertoDaEvadi As Boolean


    'Dichiarazioni dove conservo la data inizio della Prima Nota.
    Public g_DataInizioPrimaNota As Date
    Public g_DisabilitaCreazioneAutomaticaMovimenti As Boolean
    Public g_MovimentiInseritiConProceduraAutomatica As Integer

    Public g_PrezzoArticoloFornitore As Double '30
    Public g_ScontoTEXTArticoloFornitore As String '31
    Public g_Sconto1ArticoloFornitore As Double '32
    Public g_Sconto2ArticoloFornitore As Double '33

    'Definisce se, nel momento in cui si duplica un articolo, duplichiamo anche i componenti.
    Public g_DuplicaAncheComponentiArticoloComposto As Boolean

    'QUI COPIERO IL CODICE DELL ARTICOLO COMPOSTO DAL QUALE VOGLIO RICOPIARE LE RIGHE DEI COMPONENTI.
    Public g_IndiceArticoloCompostoDaCuiCopiareComponenti As Long

    'Dichiarazioni per l'aggiornamento del database dall'esterno
    Public g_NomeCodiceIdentificativoArticolo As String

    'Dichiariazione utilizzate per la gestione automatica delle news
    Public g_News As String '=2015 esclusivo
    Public g_LinkNews As String '=2015 esclusivo
    Public g_TestoEmail As String '=2015 esclusivo

    'Dichiarazione controllo password
    Public g_PasswordValore As String '=2015 esclusivo

    'Dichiarazione ricerca automezzo tramite seriale
    Public g_SerialeDaCercare As String '=2015 esclusivo

    'Dichiarazioni utilizzata ne form dei Movimenti Articolo quando aperto da Coll per l'aggiornamento automatico
    Public g_ModificatoMovimentoArticolo As Boolean '=2015 esclusivo

    'Dichiarazione utilizzate per la configurazione della stampa automatica del documento
    Public g_NumeroCopieStampaAutomaticaDocumenti As Integer
    Public g_DimensioneCarattereRigheDocumento As Integer

    Public g_DimensioneCarattereOggettoModelloSemplificato As Integer
    Public g_DimensioneCarattereDescrizioneModelloSemplificato As Integer

    Public g_StampanteStampaAutomaticaDocumenti As String
    Public g_IntestazioneConfigurata As Boolean '=2015 esclusivo

    'Numero copie del documento con modelli NUOVI
    Public g_NumeroCopieStampaDocumento As Integer '=2015 esclusivo

    'Dichiarazione licenza
    Public g_ChiamoLicenzaDaPrimoAvvio As Boolean
    Public g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti As Boolean
    Public g_NonVisualizzareMessaggioConfermaRiallineamentoInventario As Boolean

    Public g_CartellaUtilizzataArchiviLocale As String
    Public g_ApertoTramiteFileArchivio As Boolean
    Public g_TipoDatabaseUtilizzato As String

    'Dichiarazioni informazioni sul file inviato tramite WEB Service
    Public g_Attivato As Boolean  'D
    Public g_Versione As String  'E
    Public g_VersioneApp As String  'F
    Public g_Utente As String  'G
    ''' <summary>
    ''' Kept as text, so the same rule applies: string comparison follows date order only for a
    ''' year-first format.
    ''' </summary>
    Public g_DataScadenzaLicenzaInDB As String  'H
    Public g_CodiceLicenzaInDB As String  'I
    Public g_StatoLicenza As String  'J

    Public g_DecimaliPrezzo As Integer '11
    Public g_DecimaliValuta As Integer '12
    Public g_DecimaliQta As Integer '13
    Public g_DecimaliPrezzoIngresso As Integer '14
    Public g_DecimaliQtaIngresso As Integer '15
    Public g_FormatoNumeri As String '16
    Public g_FormatoQta As String '17
    Public g_FormatoValuta As String '18

    'Variabili utilizzate per tenere traccia della percentuale di ritenuta e enasarco proposto quando inserisci una Cassa Previdenziale sul documento.
    Public g_RitenutaAccontoProposta As Double
    Public g_EnasarcoProposto As Double

    Public g_AbilitaEnasarco As Boolean
    Public g_MassimaleEnasarco As Double

    Public g_DisabilitaLogOperazioni As Boolean

    'Permessi utenti
    Public g_PermessiDocumenti As Boolean
    Public g_PermessiDocumentiRicercaAvanzata As Boolean
    Public g_PermessiAnagrafiche As Boolean
    Public g_PermessiAnagraficheRicercaAvanzata As Boolean
    Public g_PermessiScadenzario As Boolean
    Public g_PermessiStatistiche As Boolean
    Public g_PermessiAnalisi As Boolean
    Public g_PermessiMagazzino As Boolean
    Public g_PermessiTabelle As Boolean
    Public g_PermessiUtility As Boolean
    Public g_PermessiRegistroELiquidazioneIva As Boolean
    Public g_PermessiRiba As Boolean
    Public g_PermessiProvvigioniAgenti As Boolean
    Public g_PermessiRaggruppamentoDocumenti As Boolean
    Public g_PermessiBanco As Boolean
    Public g_PermessiStampaMultiplaDocumenti As Boolean
    Public g_PermessiPrimaNota As Boolean
    Public g_PermessiElencoClientiFornitori As Boolean
    Public g_PermessiDiarioPresenze As Boolean
    Public g_PermessiGestioneAutomezziAziendali As Boolean
    Public g_PermessiStampaEtichette As Boolean
    Public g_PermessiConsultazioneCommesse As Boolean

    Public g_PermessiRitenuteDAcconto As Boolean
    Public g_PermessiSollecitiPagamenti As Boolean
    Public g_PermessiCalendarioAppuntamenti As Boolean
    Public g_PermessiInterventi As Boolean

    'Variabili utilizzate per permettere in ordine un utente di scrivere le condizioni utilizzate in stampa
    Public g_ClausoleRiparazioni As String
    Public g_ClausoleInterventi As String


    ''Declare utilizzate per ricaricare i prezzi in caso di creazione nuovi documenti.
    Public g_AggiornaAcquisto As Boolean
    Public g_AggiornaVendita1 As Boolean
    Public g_AggiornaVendita2 As Boolean
    Public g_AggiornaVendita3 As Boolean
    Public g_AggiornaVendita4 As Boolean
    Public g_AggiornaVendita5 As Boolean

    Public g_PercentualeRicaricoAcquisto As Double
    Public g_PercentualeRicaricoVendita1 As Double
    Public g_PercentualeRicaricoVendita2 As Double
    Public g_PercentualeRicaricoVendita3 As Double
    Public g_PercentualeRicaricoVendita4 As Double
    Public g_PercentualeRicaricoVendita5 As Double
    Public g_PrezzoRicaricoAcquisto As Double
    Public g_PrezzoRicaricoVendita1 As Double
    Public g_PrezzoRicaricoVendita2 As Double
    Public g_PrezzoRicaricoVendita3 As Double
    Public g_PrezzoRicaricoVendita4 As Double
    Public g_PrezzoRicaricoVendita5 As Double


    'Dichiarazioni relative all'utente
    Public g_DataSelezionata As String
    Public g_NumeroTentativi As Long
    Public g_PrimoAvvio As Boolean
    'Variabili utilizzate per conserva l'indice del record selezionato sulla griglia nei form Gestione
    Public g_IndiceAnagrafica As Long
    Public g_IndiceArticolo As Long
    Public g_CodiceArticolo As String
    Public g_IndiceDocumento As Long
    Public g_IndiceInventario As Long
    Public g_IndiceSchedaProduzione As Long
    Public g_IndiceSchedaSpostamentoArticoli As Long
    Public g_IndiceArticoloDaProdurre As Long

    Public g_IndiceOfferta As Long
    Public g_IndiceMemo As Long

    Public g_IndiceCommessa As Long
    Public g_IndiceAutomezzoAziendale As Long
    Public g_IndiceSchedaAssistenza As Long 'Indice della scheda assistenza che mi serve per sapere quali movimenti aggiornare.

    'Dichiarazioni utilizzate per la stampa dei form .vb, .rdlc, .repx.

    Public g_QuerySelezioneReport As String '=2015 esclusivo

    Public g_ReportStampa As String
    Public g_Allegato As String
    Public g_EmailCliente As String

    Public g_PercorsoFilePDFDaCreare As String
    Public g_FilePDFDaCreare As String

    Public g_ClientDiPostaPredefinito As String
    Public g_PercorsoAlternativoClientDiPosta As String

    'Dichiarazione utilizzate per creare/modificare una scadenza dallo scadenzario

    Public g_IndiceScadenza As Long
    Public g_DataScadenza As Date
    Public g_IndiceAnagraficaScadenza As Long
    Public g_AnagraficaScadenza As String
    Public g_DescrizioneScadenza As String
    Public g_RiferimentoScadenza As String
    Public g_CodiceBancaScadenza As String
    Public g_BancaScadenza As String
    Public g_CodicePagamentoScadenza As String
    Public g_PagamentoScadenza As String
    Public g_DareScadenza As Double
    Public g_AvereScadenza As Double
    Public g_StatoScadenza As String

    Public g_TestoInformazioni As String
    Public g_ChiChiamaInformazioni As String
    Public g_CreazioneAutomaticaScadenzeDaiDocumenti As Boolean

    'Variabile utilizzata per conoscere l'operazione da effettuare
    Public g_OperazioneDaEffettuare As String

    Public g_NumeroUtentiCollegatiDB As Integer
    ''' <summary>
    ''' The first four flags are distinct single bits, so they can be combined with Or and tested
    ''' with And. For example, OptAllLDBUsers Or OptLDBUserCount gives &amp;H9.
    ''' </summary>
    Public Const OptAllLDBUsers = &H1
    Public Const OptLDBLoggedUsers = &H2
    Public Const OptLDBCorruptUsers = &H4
    Public Const OptLDBUserCount = &H8
    Public Const OptLDBUserAuthor = &HB0B

    'Dichiarazioni relative al software del rivenditore
    Public g_StatoLicenzaSoftwareRivenditore As String
    Public g_RagioneSocialeUtenteSoftwareRivenditore As String
    Public g_PartitaIvaUtenteSoftwareRivenditore As String
    Public g_RagioneSocialeRivenditoreSoftwareRivenditore As String
    Public g_CodiceRivenditoreSoftwareRivenditore As String
    Public g_DatiRivenditoreSoftwareRivenditore As String
    Public g_MessaggioPubblicoSoftwareRivenditore As String
    Public g_MessaggioPrivatoSoftwareRivenditore As String
    Public g_MessaggioDisattivazioneSoftwareRivenditore As String
    Public g_ScadenzaLicenzaSoftwareRivenditore As String
    Public g_CodiceCliente2CSoftwareRivenditore As String
    Public g_PasswordCifrata2CSoftwareRivenditore As String
    Public g_FatturaElettronicaAttivaSoftwareRivenditore As Boolean
    Public g_CloudAttivoSoftwareRivenditore As Boolean

    Public g_GestioneImpegnato As Boolean

#Region "Campi da utilizzare per il multidatabase e cloud."

    'Variabili utilizzare per la gestione multidatabase in access
    Public g_ArchivioSQLLocale As Boolean '=2015 esclusivo
    Public TipoDB As String '=2015 esclusivo
    Public IPServerSQL As String
    Public IPServerPrincipaleSQL As String
    Public UserServerSQL As String
    Public PasswordServerSQL As String


    'Variabili utilizzate per la gestione del cloud
    Public g_NomeDataBaseinCloud As String '=2015 esclusivo
    Public g_CloudCode As String '=2015 esclusivo
    Public g_ArchivioinCloud As Boolean '=2015 esclusivo
    Public g_CloudCodeScaduto As Boolean
    Public g_CloudCodeNonCorretto As Boolean
    Public g_ScadenzaAccessoCloud As String
    Public g_StatoSemaforo As String
    Public PER_Disabilitato As Boolean
    Public g_TitoloMessaggioPerUtentiCloud As String
    Public g_LinkTitoloMessaggioPerUtentiCloud As String
    Public g_MessaggioPerUtentiCloud As String
    Public g_AggiornamentoCreazioneDBLocaledaDBinCloud As Boolean
    Public g_TestConnessioneSQL As Boolean
    Public g_DatabaseInCloudTEST As Boolean
    Public g_DatabaseInCloudDaCreare As Boolean

    Public g_PartitaIvaCloud As String
    Public g_EmailAssociataCloudCode As String '=2015 esclusivo

    Public g_DataFinePeriodoTestCloud As String '=2015 esclusivo

    'Variabili utilizzate per l'importazione delle configurazioni
    Public g_VersioneWinvoice As String
    Public g_VersioneXBill As String

    Public g_IndirizzoSQLLocale As String
    Public g_PortaSQLLocale As String
    Public g_NomeDatabaseSQLLocale As String
    Public g_UtenteSQLLocale As String
    Public g_PasswordSQLLocale As String
    Public g_NomeIstanzaSQLServerLocale As String

#End Region

    'Dichiarazione utilizzate per mostrare la stringa di stato dell'aggiornamento sul sito web di sollerix
    Public g_DicituraComunicazioneDatabaseWeb As String
    Public g_ChiudiFormComunicazioneDatabaseWeb As Boolean

    'Gestione Variabili aggiornamento Vesio Sollerix
    'Dichiarazioni utilizzate per il sistema di aggiornamento gestionale
    Public Const g_MassimoValoreProgressBarAggionamento As Integer = 171
    Public Const g_MassimoValoreProgressBarCreazioneDatabase As Integer = 89 'Questa variabile conserva il valore che può raggiungere la progress bar della finestre di aggiornamento e di creazione database.


    'Declare presenti in infopro e newspro.
    Public g_PIvaUltimaAttivazione As String

    Public g_AggiornaElencoAutomezzi As Boolean 'dichiarazione utilizzata per capire se è stato inserito o meno un nuovo automezzo dal coll.
    Public g_LicenzaEsistenteScaduta As Boolean

    'Dichiarazioni Password Archivio
    Public Const g_PasswordArchivio As String = "<ARCHIVE_PASSWORD>" 'Password sfruttata per cifrare il database tramite DBDiscovery


    'Dichiarazioni per il riconoscimento del database aperto e per le operazioni di aggiornamento.
    Public g_DataEseguibile As Date 'Data risultante dell'aggiornamento del database.
    Public g_DataCreazioneDatabase As Date 'Data di creazione database.
    Public g_AggiornamentoDBDiAnnoPrecedenteConfermato As Boolean 'Declare a True utilizzata nel caso si voglia aggiornare un database con data precedente al 01/01/2015

    'Zona per l'aggionamento automatico del magazzino--------------------------------
    Public VArticoloPerRiallineamentiCloud(5000, 1) As String

    ''' <summary>
    ''' 100 rows (0 to 99) by 12 columns (0 to 11), every cell Nothing until filled.
    ''' </summary>
    Public VMagazzini(99, 11) As String


#Region "Dichiarazione inerenti Fattura Elettronica"
    'Dichiarazione utilizzate per la ricerca e l'editazione dei percorsi Fattura Elettronica
    Public g_PercorsoCartella2CSol As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\2CSol\"
    ''' <summary>
    ''' Like the 2CSol folder above, these paths end with a backslash, so a file name is appended
    ''' directly without adding a separator.
    ''' </summary>
    Public g_PercorsoCartella2CSolFileDaInviareTemp As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\2CSol\FileDaInviareTMP\"
    Public g_PercorsoCartella2CSolFileDaCaricareTemp As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\2CSol\FileDaCaricareTMP\"

    'Dichiarazione della cartella dove risiede il file zip creato.
    Public g_PercorsoCartellaZip As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\Zip\"

    'Cartelle condivise del software
    Public g_CartellaCondivisa As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix"
    ''' <summary>
    ''' Unlike the 2CSol and Zip folders, these paths have no trailing backslash, so a separator
    ''' must be added before a file name.
    ''' </summary>
    Public g_CartellaCondivisaFileTemporanei As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\Temp"
    ''' <summary>
    ''' This folder sits inside the Temp folder above, so removing Temp also removes it.
    ''' </summary>
    Public g_CartellaTemporaneaBackupManuali As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\Temp\Backup"
    Public g_CartellaCondivisaFTP As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\Upload-Download"

#End Region


    'Variabili Soft
    Public VTabellaVariabiliNEW(100, 7) As String

    ''' <summary>
    ''' 101 rows by 7 columns.
    ''' </summary>
    Public VRigaOFT(100, 6) As String 'Variabile utilizzata per conoscere tutte le righe disponibili nei documenti.

    ''' <summary>
    ''' 51 rows by 3 columns.
    ''' </summary>
    Public VTipologieDiarioPresenze(50, 2) As String 'Variabile utilizzata per definire le tipologie gestibili nel Diario.

    ''' <summary>
    ''' 101 rows by 25 columns, indexes 0 to 100 and 0 to 24.
    ''' </summary>
    Public VPagamenti(100, 24) As String 'Variabile utilizzata per conoscere quali pagamenti utilizzare nelle rate.

    ''' <summary>
    ''' 51 rows by 8 columns.
    ''' </summary>
    Public VCodiciIva(50, 7) As String 'Variabile utilizzata per specificare i dati IVA e i Camboi Iva di Tipo Immediato ed Esigibilità differita.

    ''' <summary>
    ''' 101 rows by 3 columns.
    ''' </summary>
    Public VDiciture(100, 2) As String 'Variabile utilizzata per conoscere quali sono le diciture inserite.

    ''' <summary>
    ''' 51 rows by 3 columns.
    ''' </summary>
    Public VCodiciUM(50, 2) As String 'Variabile utilizzata per conoscere quali sono le unità di misura disponibili.

    ''' <summary>
    ''' 11 rows by 3 columns.
    ''' </summary>
    Public VCodiciArticoloFatturaPA(10, 2) As String 'Variabile utilizzata per convertire i Codici e i valori di ROl Eliminato - Invio FatturaPA.

    ''' <summary>
    ''' 21 rows (0 to 20) by 9 columns (0 to 8).
    ''' </summary>
    Public VBanche(20, 8) As String 'Variabile creata per la gestione delle ricerche delle banche.

    ''' <summary>
    ''' 11 rows by 5 columns.
    ''' </summary>
    Public VMassimaliEnasarco(10, 4) As String 'Variabile creata per conoscere quali sono i massimali e le percentuali enasarco


    ''' <summary>
    ''' A Structure is a value type. Assigning it or passing it ByVal copies both fields, so
    ''' changing the copy leaves the original unchanged. A new instance starts with 0 and Nothing.
    ''' </summary>
    Structure ParametriAgente
        Public PercentualeProvvigione As Double
        Public TipoProvvigione As String
    End Structure

    'Gestione Provvigioni Agenti
    Public g_ColoreAgente As Color = Color.FromArgb(255, 234, 215)
    ''' <summary>
    ''' Also fully opaque: R 236, G 217, B 140.
    ''' </summary>
    Public g_ColoreInterventi As Color = Color.FromArgb(236, 217, 140)

    'Dichiarazioni Varie
    Public g_PuoiChiudereFormPrimoAvvio As Boolean = False


End Module
