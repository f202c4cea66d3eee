Partial Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Crea ogni controllo, imposta quelli che le parti 2-6 non impostano e chiama le parti 2-6.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.VisitaIlSitoWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.CronologiaAggiornamenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelVersioneDemo = New System.Windows.Forms.Label()
        Me.ApriNuovoDocumentoSelezionato = New System.Windows.Forms.Button()
        Me.NuovaSchedaProduzione = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoSchedeProduzione = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovoInventario = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoInventari = New System.Windows.Forms.ToolStripMenuItem()
        Me.Opzioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.Configurazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tabelle = New System.Windows.Forms.ToolStripMenuItem()
        Me.Utility = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DicitureDocumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CodiciIvaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PagamentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MagazziniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnitàDiMisuraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BancheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutomezziToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommesseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiallineamentoPrezziMagazzino = New System.Windows.Forms.ToolStripMenuItem()
        Me.Importazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaAnagrafiche = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaArticoli = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EseguiBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.FattureElettroniche = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccessoPortaleWebFattureElettroniche = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseSQLServer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivioInCloud = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBoxMenu = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LineaMagazzino = New System.Windows.Forms.Panel()
        Me.LabelMagazzino = New System.Windows.Forms.Label()
        Me.ImmagineOrdinamentoDocumenti = New System.Windows.Forms.PictureBox()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogoSoftware = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Menu2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBoxRinnovoCloudCode = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.RinnovaCloudCode = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.LicenzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBoxIntestazioneNonConfigurata = New System.Windows.Forms.GroupBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TimerLampeggioAggiornamento = New System.Windows.Forms.Timer(Me.components)
        Me.AttivaLicenza = New System.Windows.Forms.ToolStripMenuItem()
        Me.Assistenza = New System.Windows.Forms.ToolStripMenuItem()
        Me.Manuale = New System.Windows.Forms.ToolStripMenuItem()
        Me.Forum = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImmaginePredefinito = New System.Windows.Forms.PictureBox()
        Me.Strumenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiBa = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistroLiquidazioneIva = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaSituazioneCompletaPagamentiDocumenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProvvigioniAgenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoClientiFornitori = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaMovimentiSeriale = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimentiMagazzino = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpostamentoArticoli = New System.Windows.Forms.ToolStripMenuItem()
        Me.RicercaLotti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaCommesse = New System.Windows.Forms.ToolStripMenuItem()
        Me.EvasioneArticoli = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RaggruppamentoDocumenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaMultiplaDocumenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabPageHome = New System.Windows.Forms.TabPage()
        Me.GrigliaSezioni = New System.Windows.Forms.DataGridView()
        Me.GroupBoxSezioni = New System.Windows.Forms.GroupBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ImmagineVuota = New PictureBox()
        Me.ImmagineSezionePredefinita = New PictureBox()
        Me.ChiudiPersonalizzaSezioni = New PictureBox()
        Me.PersonalizzaSezioni = New ToolStripMenuItem()
        Me.GrigliaInfoSoftware = New DataGridView()
        Me.LabelBenvenuto = New Label()
        Me.Label2Start = New Label()
        Me.Label1Start = New Label()
        Me.PictureBox10 = New PictureBox()
        Me.Panel12 = New Panel()
        Me.PanelCorpo = New Panel()
        Me.ToolStrip1 = New ToolStrip()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.tbrLeft = New ToolStripButton()
        Me.tbrCenter = New ToolStripButton()
        Me.tbrRight = New ToolStripButton()
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.tbrElenchiPuntati = New ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrColore = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrBold = New System.Windows.Forms.ToolStripButton()
        Me.tbrItalic = New System.Windows.Forms.ToolStripButton()
        Me.tbrUnderline = New System.Windows.Forms.ToolStripButton()
        Me.tbrOpzioniSelezionate = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tbrFont = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Lavagna = New System.Windows.Forms.RichTextBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.LabelDataUltimaModificaLavagna = New System.Windows.Forms.Label()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.VenditaAlBanco = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerminaSessioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrigliaStart = New System.Windows.Forms.DataGridView()
        Me.Pallino = New System.Windows.Forms.PictureBox()
        Me.Disconnetti = New System.Windows.Forms.ToolStripMenuItem()
        Me.Licenza = New System.Windows.Forms.ToolStripMenuItem()
        Me.RitenuteDAcconto = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimitiVersioneDEMOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PulisciCaratteriAnagraficheEArticoli = New System.Windows.Forms.Button()
        Me.SollecitiPagamenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriNuovoDocumentoIngressoSelezionato = New System.Windows.Forms.Button()
        Me.NuovoDocumentoFornitore = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPageAndamento = New System.Windows.Forms.TabPage()
        Me.Grafico = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GrigliaPerGrafico = New System.Windows.Forms.DataGridView()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.LabelAcquisti = New System.Windows.Forms.Label()
        Me.LabelFatturato = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.LabelAndamentoFatturato = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.LabelDebiti = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.LabelCrediti = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ImmagineAndamentoPiu = New System.Windows.Forms.PictureBox()
        Me.ImmagineAndamentoMeno = New System.Windows.Forms.PictureBox()
        Me.ImmagineAndamentoVendite = New System.Windows.Forms.PictureBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ImmagineAndamentoAcquisti = New System.Windows.Forms.PictureBox()
        Me.LabelAndamentoAcquisti = New System.Windows.Forms.Label()
        Me.ImmagineAndamentoPiuGrigio = New System.Windows.Forms.PictureBox()
        Me.ImmagineAndamentoMenoGrigio = New System.Windows.Forms.PictureBox()
        Me.LabelDebitiAl = New System.Windows.Forms.Label()
        Me.LabelCreditiAl = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.GrigliaAnniMesi = New System.Windows.Forms.DataGridView()
        Me.ColoreLegendaAnnoPrecedente = New System.Windows.Forms.Panel()
        Me.TimerNews = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxInfoNews = New System.Windows.Forms.GroupBox()
        Me.News = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Step2CreazioneAutomaticaDati = New System.Windows.Forms.Button()
        Me.TimerWF = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorkerCaricaDati = New System.ComponentModel.BackgroundWorker()
        Me.TimerTooltipCloud = New System.Windows.Forms.Timer(Me.components)
        Me.TimerConnessioneDBCloudAttiva = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxAggiornamento = New System.Windows.Forms.GroupBox()
        Me.ScaricaVersioneNEW = New System.Windows.Forms.Button()
        Me.LabelAggiornamentoNEW = New System.Windows.Forms.Label()
        Me.GroupBoxMagazzino = New System.Windows.Forms.GroupBox()
        Me.Magazzino = New System.Windows.Forms.ComboBox()
        Me.CodiceMagazzino = New System.Windows.Forms.ComboBox()
        Me.ImmagineAggiungiMagazzino = New System.Windows.Forms.PictureBox()
        Me.GroupBoxRinnovoCodiceRimozionePubblicita = New System.Windows.Forms.GroupBox()
        Me.AggiornaSistuazioneCodiceRimozionePubblicita = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.GroupBoxLogoAziendale = New System.Windows.Forms.GroupBox()
        Me.LogoAziendale = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBoxSmartphone = New System.Windows.Forms.GroupBox()
        Me.ImmagineBannerSmartphone = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PanelInfo = New System.Windows.Forms.TabControl()
        Me.TabPageInfoSoftware = New System.Windows.Forms.TabPage()
        Me.TabPageDocumenti = New System.Windows.Forms.TabPage()
        Me.TabPageScadenze = New System.Windows.Forms.TabPage()
        Me.TabPageSottoscorta = New System.Windows.Forms.TabPage()
        Me.GroupBoxInfoSottoScorta = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GrigliaSottoScorta = New System.Windows.Forms.DataGridView()
        Me.GroupBoxInfoScadenze = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GrigliaScadenze = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CreaOrdine = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DeselTutti = New System.Windows.Forms.LinkLabel()
        Me.SelTutti = New System.Windows.Forms.LinkLabel()
        Me.GroupBoxInfoDocumenti = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GrigliaUltimiDocumenti = New System.Windows.Forms.DataGridView()
        Me.GroupBoxAvvisi = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GrigliaAvvisi = New System.Windows.Forms.DataGridView()
        Me.MessaggioAvviso = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.Avviso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LinkLabelCreaNuovoDocumento = New System.Windows.Forms.LinkLabel()
        Me.TabPageMemo = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CreaMemo = New System.Windows.Forms.LinkLabel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GrigliaMemo = New System.Windows.Forms.DataGridView()
        Me.SoloMemoEseguite = New System.Windows.Forms.RadioButton()
        Me.SoloMemoDaEseguire = New System.Windows.Forms.RadioButton()
        Me.TutteMemo = New System.Windows.Forms.RadioButton()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ImmagineAllegato = New System.Windows.Forms.PictureBox()
        Me.ImmagineAllegatoBianca = New System.Windows.Forms.PictureBox()
        Me.ImmagineAllegatoBianca2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.NumeroDocumentiDaCreareAutomaticamente = New System.Windows.Forms.TextBox()
        Me.DataInizioInserimentoDocumenti = New System.Windows.Forms.TextBox()
        Me.Step3CreazioneAutomaticaDati = New System.Windows.Forms.Button()
        Me.Step1CreazioneAutomaticaDati = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.NumeroDiScadenzeDaLasciareAperte = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.DataFineInserimentoDocumenti = New System.Windows.Forms.TextBox()
        Me.AggiungiDocumenti = New System.Windows.Forms.CheckBox()
        Me.TabPageAutomezzi = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.LabelScadenzaAutomezziAziendali = New System.Windows.Forms.Label()
        Me.GrigliaScadenzeAutomezziAziendali = New System.Windows.Forms.DataGridView()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Home = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenditeAcquisti = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovoDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.StoricoDocumenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientiFornitori = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovaAnagrafica = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoAnagrafiche = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovoArticolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Magazzin = New System.Windows.Forms.ToolStripMenuItem()
        Me.Produzione = New System.Windows.Forms.ToolStripMenuItem()
        Me.Inventario = New System.Windows.Forms.ToolStripMenuItem()
        Me.Finanza = New System.Windows.Forms.ToolStripMenuItem()
        Me.Statistiche = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrimaNota = New System.Windows.Forms.ToolStripMenuItem()
        Me.Scadenzario = New System.Windows.Forms.ToolStripMenuItem()
        Me.Analisi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Aiuto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColoreLegendaAnnoInCorso = New System.Windows.Forms.Panel()
        Me.LegendaAnnoPrecedente = New System.Windows.Forms.Label()
        Me.LegendaAnnoInCorso = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.LogOperazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.InviateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RicevuteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.EsportDatiInXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContatoreFEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerProgressBarEsportazione = New System.Windows.Forms.Timer(Me.components)
        Me.DiarioPresenze = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalendarioAppuntamenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.GestioneAutomezziAziendali = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaEtichette = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchedaAutomezzo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoAutomezzi = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerminaSessione = New System.Windows.Forms.Button()
        Me.ESollerix = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovoAnnuncioESollerix = New System.Windows.Forms.ToolStripMenuItem()
        Me.IMieiAnnunciESollerix = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnunciWebESollerix = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformazioniESollerix = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReimpostaSezioniPredefinite = New System.Windows.Forms.PictureBox()
        Me.CondizioniAllegate = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerFormBenvenuto = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxGenerico = New System.Windows.Forms.GroupBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.LabelTitoloBannerGenerico = New System.Windows.Forms.Label()
        Me.LabelTestoBannerGenerico = New System.Windows.Forms.Label()
        Me.LabelNewsBannerGenerico = New System.Windows.Forms.Label()
        Me.ImportazioneFE = New System.Windows.Forms.ToolStripMenuItem()
        Me.AttivazioneServizioFE = New System.Windows.Forms.ToolStripMenuItem()
        Me.IlPortaleDelCommercialista = New System.Windows.Forms.ToolStripMenuItem()
        Me.Enasarco = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzaFileXMLFatturaElettronicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OriginaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompattaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerminaSessioneConBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerminaSessione2 = New System.Windows.Forms.Button()
        Me.ElencoBackupManuali = New System.Windows.Forms.ListBox()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AcquistaAssistenzaTelefonica = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.InformazioniAssistenza = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelAppuntamento = New System.Windows.Forms.Panel()
        Me.ConservaDocumentiXML = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBoxSuggerisci = New System.Windows.Forms.GroupBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.LabelTitoloSuggerimenti = New System.Windows.Forms.Label()
        Me.LabelTestoSuggerimenti = New System.Windows.Forms.Label()
        Me.InviaSuggerimenti = New System.Windows.Forms.PictureBox()
        Me.EstrattoContoClientiFornitori = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBoxAmbienteTESTFE = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.CompattazioneDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBoxNotificheFE = New System.Windows.Forms.GroupBox()
        Me.GrigliaNotificheFE = New System.Windows.Forms.DataGridView()
        Me.TimerNotificheFE = New System.Windows.Forms.Timer(Me.components)
        Me.PanelIntervento = New System.Windows.Forms.Panel()
        Me.GestioneInterventi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImmagineCalendarioSenzaInterventi = New System.Windows.Forms.PictureBox()
        Me.ImmagineCalendarioConInterventi = New System.Windows.Forms.PictureBox()
        Me.SchedaInterventoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchedaRiparazioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.StoricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgrammazioneInterventiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.OrdiniNSOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RicevutiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.InformazioniSulServizioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AttivaServizioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.GrigliaOrdiniNSOTemp = New System.Windows.Forms.DataGridView()
        Me.NotificheNSO = New System.Windows.Forms.ListBox()
        Me.NotificheFEAutomatiche = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogoWinvoice = New System.Windows.Forms.PictureBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.ImmagineCalendarioSenzaInterventiSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.ImmagineCalendarioConInterventiSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.ImmagineStrumentiSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.ImmaginePresenzeSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.ImmagineOpzioniSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.ImmagineMagazzinoSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.ImmagineInterventiSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.ImmagineFinanzaSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.ImmagineDocumentiSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.ImmagineContattiSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.ImmagineBancoSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.ImmagineAutomezziSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.ImmagineIconaAiutoSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.GroupBoxStartSoftwareRivenditore = New System.Windows.Forms.GroupBox()
        Me.VersioneSoftwareRivenditore = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LabelDatiRivenditore = New System.Windows.Forms.Label()
        Me.LabelRagioneSocialeRivenditore = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineaSeparazioneAreaDatiRivenditore = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LicenzaVersioniRivenditori = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelConnessioneAdInternetNonPresente = New System.Windows.Forms.Label()
        Me.ImmagineLicenzaNonAttivaSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.ImmagineLicenzaAttivaSoftwareRivenditore = New System.Windows.Forms.PictureBox()
        Me.LabelInformazioniSoftwareRivenditore = New System.Windows.Forms.Label()
        Me.MessaggioPubblicoPrivato = New System.Windows.Forms.Label()
        Me.GroupBoxMessaggi = New System.Windows.Forms.GroupBox()
        Me.LabelConnessioneAdInternetNonPresente2 = New System.Windows.Forms.Label()
        Me.ImmagineConnessioneAdInternetNonPresente = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.LabelLicenzaInScadenzaSoftwareRivenditore = New System.Windows.Forms.Label()
        Me.ManualeFatturazioneElettronicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogoXBill = New System.Windows.Forms.PictureBox()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatisticheOrioraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.LabelDescrizione = New System.Windows.Forms.Label()
        Me.LabelCodice = New System.Windows.Forms.Label()
        Me.CercaIniziali = New System.Windows.Forms.RadioButton()
        Me.Descrizione = New System.Windows.Forms.TextBox()
        Me.Codice = New System.Windows.Forms.TextBox()
        Me.CercaEsatta = New System.Windows.Forms.RadioButton()
        Me.CercaInQualunqueParte = New System.Windows.Forms.RadioButton()
        Me.GroupBoxCampiRinominabili = New System.Windows.Forms.GroupBox()
        Me.LabelCampo4 = New System.Windows.Forms.Label()
        Me.Campo4 = New System.Windows.Forms.ComboBox()
        Me.LabelCampo3 = New System.Windows.Forms.Label()
        Me.LabelCampo2 = New System.Windows.Forms.Label()
        Me.LabelCampo1 = New System.Windows.Forms.Label()
        Me.Campo3 = New System.Windows.Forms.ComboBox()
        Me.Campo2 = New System.Windows.Forms.ComboBox()
        Me.Campo1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.CreazioneMultiplaDocumenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvioMultiploFattureXML = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicazioneDocumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.LucidatriceLPL80108ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LucidatriceLPL80108StoricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBoxSmartphone.SuspendLayout()
        Me.GroupBoxLogoAziendale.SuspendLayout()
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.SuspendLayout()
        Me.GroupBoxAggiornamento.SuspendLayout()
        Me.GroupBoxInfoNews.SuspendLayout()
        Me.GroupBoxMagazzino.SuspendLayout()
        Me.PanelInfo.SuspendLayout()
        Me.TabPageHome.SuspendLayout()
        Me.GroupBoxStartSoftwareRivenditore.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.GroupBoxMessaggi.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.PanelCorpo.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabPageInfoSoftware.SuspendLayout()
        Me.TabPageDocumenti.SuspendLayout()
        Me.GroupBoxInfoDocumenti.SuspendLayout()
        Me.TabPageScadenze.SuspendLayout()
        Me.GroupBoxInfoScadenze.SuspendLayout()
        Me.TabPageSottoscorta.SuspendLayout()
        Me.GroupBoxInfoSottoScorta.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBoxCampiRinominabili.SuspendLayout()
        Me.TabPageMemo.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPageAutomezzi.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPageAndamento.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBoxAvvisi.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBoxMenu.SuspendLayout()
        Me.GroupBoxAmbienteTESTFE.SuspendLayout()
        Me.GroupBoxSezioni.SuspendLayout()
        Me.Menu2.SuspendLayout()
        Me.GroupBoxNotificheFE.SuspendLayout()
        Me.GroupBoxSuggerisci.SuspendLayout()
        Me.GroupBoxGenerico.SuspendLayout()
        Me.GroupBoxIntestazioneNonConfigurata.SuspendLayout()
        Me.GroupBoxRinnovoCloudCode.SuspendLayout()
        CType(Me.ImmagineBannerSmartphone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoAziendale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAggiungiMagazzino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineConnessioneAdInternetNonPresente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaOrdiniNSOTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineCalendarioSenzaInterventi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineCalendarioConInterventi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pallino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmaginePredefinito, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineOrdinamentoDocumenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineLicenzaNonAttivaSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineLicenzaAttivaSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineStrumentiSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmaginePresenzeSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineOpzioniSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineMagazzinoSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineInterventiSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineFinanzaSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineDocumentiSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineContattiSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineBancoSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAutomezziSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineIconaAiutoSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoXBill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoWinvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineCalendarioSenzaInterventiSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineCalendarioConInterventiSoftwareRivenditore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaUltimiDocumenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaScadenze, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaSottoScorta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAllegatoBianca2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAllegatoBianca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAllegato, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaScadenzeAutomezziAziendali, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaAnniMesi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaPerGrafico, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grafico, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAndamentoAcquisti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAndamentoVendite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAndamentoMeno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAndamentoPiu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAndamentoPiuGrigio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAndamentoMenoGrigio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaAvvisi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaInfoSoftware, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoSoftware, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReimpostaSezioniPredefinite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChiudiPersonalizzaSezioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineVuota, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineSezionePredefinita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaSezioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaNotificheFE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InviaSuggerimenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxInfoNews
        '
        Me.GroupBoxInfoNews.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GroupBoxInfoNews.Controls.Add(Me.LinkLabel1)
        Me.GroupBoxInfoNews.Controls.Add(Me.News)
        Me.GroupBoxInfoNews.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxInfoNews.Location = New System.Drawing.Point(3, 72)
        Me.GroupBoxInfoNews.Name = "GroupBoxInfoNews"
        Me.GroupBoxInfoNews.Size = New System.Drawing.Size(253, 100)
        Me.GroupBoxInfoNews.TabIndex = 271
        Me.GroupBoxInfoNews.TabStop = False
        Me.GroupBoxInfoNews.Text = "News"
        Me.GroupBoxInfoNews.Visible = False
        '
        'News
        '
        Me.News.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.News.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.News.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.News.Location = New System.Drawing.Point(6, 20)
        Me.News.Multiline = True
        Me.News.Name = "News"
        Me.News.ReadOnly = True
        Me.News.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.News.Size = New System.Drawing.Size(241, 55)
        Me.News.TabIndex = 0
        Me.News.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(6, 79)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(0, 15)
        Me.LinkLabel1.TabIndex = 1
        '
        'GroupBoxAggiornamento
        '
        Me.GroupBoxAggiornamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GroupBoxAggiornamento.Controls.Add(Me.Panel2)
        Me.GroupBoxAggiornamento.Controls.Add(Me.Label3)
        Me.GroupBoxAggiornamento.Controls.Add(Me.ScaricaVersioneNEW)
        Me.GroupBoxAggiornamento.Controls.Add(Me.LabelAggiornamentoNEW)
        Me.GroupBoxAggiornamento.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAggiornamento.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxAggiornamento.Name = "GroupBoxAggiornamento"
        Me.GroupBoxAggiornamento.Size = New System.Drawing.Size(245, 100)
        Me.GroupBoxAggiornamento.TabIndex = 272
        Me.GroupBoxAggiornamento.TabStop = False
        Me.GroupBoxAggiornamento.Visible = False
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Location = New System.Drawing.Point(6, 31)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(234, 2)
        Me.Panel2.TabIndex = 265
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.DarkGray
        Me.Label3.Location = New System.Drawing.Point(2, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 15)
        Me.Label3.TabIndex = 264
        Me.Label3.Text = "Aggiornamento"
        Me.LabelAggiornamentoNEW.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAggiornamentoNEW.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabelAggiornamentoNEW.Location = New System.Drawing.Point(3, 33)
        Me.LabelAggiornamentoNEW.Name = "LabelAggiornamentoNEW"
        Me.LabelAggiornamentoNEW.Size = New System.Drawing.Size(238, 33)
        Me.LabelAggiornamentoNEW.TabIndex = 260
        Me.LabelAggiornamentoNEW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelAggiornamentoNEW.Visible = False
        Me.ScaricaVersioneNEW.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ScaricaVersioneNEW.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScaricaVersioneNEW.ForeColor = System.Drawing.Color.Black
        Me.ScaricaVersioneNEW.Location = New System.Drawing.Point(3, 67)
        Me.ScaricaVersioneNEW.Name = "ScaricaVersioneNEW"
        Me.ScaricaVersioneNEW.Size = New System.Drawing.Size(239, 30)
        Me.ScaricaVersioneNEW.TabIndex = 261
        Me.ScaricaVersioneNEW.UseVisualStyleBackColor = True
        Me.ScaricaVersioneNEW.Visible = False
        '
        'GroupBoxRinnovoCodiceRimozionePubblicita
        '
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.Controls.Add(Me.WebBrowser2)
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.Controls.Add(Me.WebBrowser1)
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.Controls.Add(Me.Panel3)
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.Controls.Add(Me.Label5)
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.Controls.Add(Me.AggiornaSistuazioneCodiceRimozionePubblicita)
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.Controls.Add(Me.Label10)
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.Location = New System.Drawing.Point(0, 96)
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.Name = "GroupBoxRinnovoCodiceRimozionePubblicita"
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.Size = New System.Drawing.Size(245, 100)
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.TabIndex = 273
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.TabStop = False
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.Visible = False
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Location = New System.Drawing.Point(6, 31)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(234, 2)
        Me.Panel3.TabIndex = 265
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.DarkGray
        Me.Label5.Location = New System.Drawing.Point(2, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 15)
        Me.Label5.TabIndex = 264
        Me.Label5.Text = "Licenza"
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.Label10.Location = New System.Drawing.Point(3, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(238, 33)
        Me.Label10.TabIndex = 260
        Me.Label10.Text = "La tua licenza è prossima alla scadenza!"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.AggiornaSistuazioneCodiceRimozionePubblicita.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AggiornaSistuazioneCodiceRimozionePubblicita.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AggiornaSistuazioneCodiceRimozionePubblicita.ForeColor = System.Drawing.Color.Black
        Me.AggiornaSistuazioneCodiceRimozionePubblicita.Location = New System.Drawing.Point(3, 67)
        Me.AggiornaSistuazioneCodiceRimozionePubblicita.Name = "AggiornaSistuazioneCodiceRimozionePubblicita"
        Me.AggiornaSistuazioneCodiceRimozionePubblicita.Size = New System.Drawing.Size(239, 30)
        Me.AggiornaSistuazioneCodiceRimozionePubblicita.TabIndex = 261
        Me.AggiornaSistuazioneCodiceRimozionePubblicita.Text = "... Aggiorna situazione licenza"
        Me.AggiornaSistuazioneCodiceRimozionePubblicita.UseVisualStyleBackColor = True
        Me.WebBrowser1.Location = New System.Drawing.Point(200, 8)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.TabIndex = 266
        Me.WebBrowser1.Visible = False
        Me.WebBrowser2.Location = New System.Drawing.Point(222, 8)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.ScriptErrorsSuppressed = True
        Me.WebBrowser2.Size = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.TabIndex = 267
        Me.WebBrowser2.Visible = False
        '
        'GroupBoxSmartphone
        '
        Me.GroupBoxSmartphone.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GroupBoxSmartphone.Controls.Add(Me.Panel6)
        Me.GroupBoxSmartphone.Controls.Add(Me.Label11)
        Me.GroupBoxSmartphone.Controls.Add(Me.Label12)
        Me.GroupBoxSmartphone.Controls.Add(Me.ImmagineBannerSmartphone)
        Me.GroupBoxSmartphone.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxSmartphone.Location = New System.Drawing.Point(0, 192)
        Me.GroupBoxSmartphone.Name = "GroupBoxSmartphone"
        Me.GroupBoxSmartphone.Size = New System.Drawing.Size(245, 100)
        Me.GroupBoxSmartphone.TabIndex = 276
        Me.GroupBoxSmartphone.TabStop = False
        Me.GroupBoxSmartphone.Visible = False
        Me.Panel6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel6.Location = New System.Drawing.Point(6, 31)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(234, 2)
        Me.Panel6.TabIndex = 265
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label11.ForeColor = System.Drawing.Color.DarkGray
        Me.Label11.Location = New System.Drawing.Point(2, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 15)
        Me.Label11.TabIndex = 264
        Me.Label11.Text = "App per smartphone"
        Me.ImmagineBannerSmartphone.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImmagineBannerSmartphone.Location = New System.Drawing.Point(6, 38)
        Me.ImmagineBannerSmartphone.Name = "ImmagineBannerSmartphone"
        Me.ImmagineBannerSmartphone.Size = New System.Drawing.Size(56, 56)
        Me.ImmagineBannerSmartphone.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImmagineBannerSmartphone.TabIndex = 266
        Me.ImmagineBannerSmartphone.TabStop = False
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(66, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(175, 56)
        Me.Label12.TabIndex = 267
        Me.Label12.Text = "Scarica l'app per smartphone"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxMagazzino
        '
        Me.GroupBoxMagazzino.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GroupBoxMagazzino.Controls.Add(Me.ImmagineAggiungiMagazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.CodiceMagazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.Magazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.LineaMagazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.LabelMagazzino)
        Me.GroupBoxMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxMagazzino.Location = New System.Drawing.Point(4, 78)
        Me.GroupBoxMagazzino.Name = "GroupBoxMagazzino"
        Me.GroupBoxMagazzino.Size = New System.Drawing.Size(245, 62)
        Me.GroupBoxMagazzino.TabIndex = 273
        Me.GroupBoxMagazzino.TabStop = False
        Me.LineaMagazzino.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LineaMagazzino.Location = New System.Drawing.Point(6, 31)
        Me.LineaMagazzino.Name = "LineaMagazzino"
        Me.LineaMagazzino.Size = New System.Drawing.Size(234, 2)
        Me.LineaMagazzino.TabIndex = 256
        Me.LabelMagazzino.AutoSize = True
        Me.LabelMagazzino.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.LabelMagazzino.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelMagazzino.Location = New System.Drawing.Point(2, 12)
        Me.LabelMagazzino.Name = "LabelMagazzino"
        Me.LabelMagazzino.Size = New System.Drawing.Size(67, 15)
        '
        'GroupBoxLogoAziendale
        '
        Me.GroupBoxLogoAziendale.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxLogoAziendale.Controls.Add(Me.LogoAziendale)
        Me.GroupBoxLogoAziendale.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxLogoAziendale.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxLogoAziendale.Name = "GroupBoxLogoAziendale"
        Me.GroupBoxLogoAziendale.Size = New System.Drawing.Size(1107, 565)
        Me.GroupBoxLogoAziendale.TabIndex = 0
        Me.GroupBoxLogoAziendale.TabStop = False
        Me.GroupBoxLogoAziendale.Text = "Logo aziendale (doppio clic per sceglierlo)"
        Me.LogoAziendale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LogoAziendale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogoAziendale.Name = "LogoAziendale"
        Me.LogoAziendale.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoAziendale.TabIndex = 0
        Me.LogoAziendale.TabStop = False
        '
        'Step2CreazioneAutomaticaDati
        '
        Me.Step2CreazioneAutomaticaDati.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Step2CreazioneAutomaticaDati.Location = New System.Drawing.Point(6, 100)
        Me.Step2CreazioneAutomaticaDati.Name = "Step2CreazioneAutomaticaDati"
        Me.Step2CreazioneAutomaticaDati.Size = New System.Drawing.Size(188, 43)
        Me.Step2CreazioneAutomaticaDati.TabIndex = 250
        Me.Step2CreazioneAutomaticaDati.Text = "Crea Documenti"
        Me.Step2CreazioneAutomaticaDati.UseVisualStyleBackColor = True
        '
        'Timers
        '
        Me.TimerNews.Interval = 1000
        Me.TimerWF.Interval = 5000
        Me.TimerTooltipCloud.Interval = 2000
        Me.TimerConnessioneDBCloudAttiva.Interval = 3600000
        Me.BackgroundWorkerCaricaDati.WorkerSupportsCancellation = True
        '
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Private ColorePulsantiMenu As Color = Color.FromArgb(23, 63, 117)

    Private ColumnClienteFornitore As New DataGridViewTextBoxColumn
    Private ColumnDescrizione As New DataGridViewTextBoxColumn
    Private ColumnDescrizioneMemo As New DataGridViewTextBoxColumn
    Private ColumnDescrizioneAutomezzoAziendale As New DataGridViewTextBoxColumn
    Private ColumnRagioneSociale As New DataGridViewTextBoxColumn
    Private ColumnDescrizioneLinkStart As New DataGridViewLinkColumn

End Class
