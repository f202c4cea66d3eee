Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Creates every control the pieces of this form declare, in the plainest layout: the menus
    ''' and tool strip at the top, the grid of lines, the tab controls with their pages, then the
    ''' other controls in rows. Generated from the declarations.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ColumnPrezzoTotale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnRiferimentoDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImmagineAllegati0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineRicerca1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineRicerca0 = New System.Windows.Forms.PictureBox()
        Me.StampaDirettaDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzaAnteprima = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImmagineStampa0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineStampa1 = New System.Windows.Forms.PictureBox()
        Me.Esporta = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaPdf = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImmagineEsporta0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineEsporta1 = New System.Windows.Forms.PictureBox()
        Me.InviaEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.UtilityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaEtichetteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalcolaGuadagnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBoxBloccaDocumento = New System.Windows.Forms.GroupBox()
        Me.DocumentoBloccato = New System.Windows.Forms.CheckBox()
        Me.ImmagineLucchettoAperto = New System.Windows.Forms.PictureBox()
        Me.ImmagineLucchettoChiuso = New System.Windows.Forms.PictureBox()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StampaFoglioAdesivoPerPaccoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpzioniStampaDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabControlVarie = New System.Windows.Forms.TabControl()
        Me.TabPageVarie = New System.Windows.Forms.TabPage()
        Me.TabPageBanca = New System.Windows.Forms.TabPage()
        Me.TabPageBancaCliente = New System.Windows.Forms.TabPage()
        Me.CancellaDatiBanca = New System.Windows.Forms.Button()
        Me.LabelCodiceBanca = New System.Windows.Forms.Label()
        Me.LabelBicBanca = New System.Windows.Forms.Label()
        Me.LabelIbanBanca = New System.Windows.Forms.Label()
        Me.LabelAgenziaBanca = New System.Windows.Forms.Label()
        Me.LabelBancaBanca = New System.Windows.Forms.Label()
        Me.CancellaDatiBancaCliente = New System.Windows.Forms.Button()
        Me.LabelNoteBancaCliente = New System.Windows.Forms.Label()
        Me.LabelBicBancaCliente = New System.Windows.Forms.Label()
        Me.LabelIbanBancaCliente = New System.Windows.Forms.Label()
        Me.LabelAgenziaBancaCliente = New System.Windows.Forms.Label()
        Me.LabelDescrizioneBancaCliente = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.ScadenzeAutomatiche = New System.Windows.Forms.RadioButton()
        Me.CreaScadenzeAutomaticamente = New System.Windows.Forms.Button()
        Me.ScadenzeManuali = New System.Windows.Forms.RadioButton()
        Me.PulsantePerImmagine = New System.Windows.Forms.Button()
        Me.GrigliaScadenze = New System.Windows.Forms.DataGridView()
        Me.PulisciCampiRiferimento = New System.Windows.Forms.Button()
        Me.TrasformaDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImmagineGeneraDocumento0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineGeneraDocumento1 = New System.Windows.Forms.PictureBox()
        Me.ChiudiGeneraDocumento = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBoxMagazzino = New System.Windows.Forms.GroupBox()
        Me.Magazzino = New System.Windows.Forms.ComboBox()
        Me.CodiceMagazzino = New System.Windows.Forms.ComboBox()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.LabelListinoInUso = New System.Windows.Forms.LinkLabel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboPrezziIvaInclusa = New System.Windows.Forms.ComboBox()
        Me.LabelCampo4 = New System.Windows.Forms.Label()
        Me.LabelCampo3 = New System.Windows.Forms.Label()
        Me.LabelCampo2 = New System.Windows.Forms.Label()
        Me.LabelCampo1 = New System.Windows.Forms.Label()
        Me.Campo4 = New System.Windows.Forms.ComboBox()
        Me.Campo3 = New System.Windows.Forms.ComboBox()
        Me.Campo2 = New System.Windows.Forms.ComboBox()
        Me.Campo1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.FunzioniRighe = New System.Windows.Forms.ComboBox()
        Me.GroupBox33 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.LabelMagazzino = New System.Windows.Forms.Label()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxDatiAccompagnatori = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBoxNoteDocumento = New System.Windows.Forms.GroupBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.VisualizzaDatiAccompagnatori = New System.Windows.Forms.Button()
        Me.VisualizzaNote = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox36 = New System.Windows.Forms.GroupBox()
        Me.ImmagineSalva1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineSalva0 = New System.Windows.Forms.PictureBox()
        Me.LabelSplitPayment = New System.Windows.Forms.Label()
        Me.LinkLabelChiudiAnteprimaDocumento = New System.Windows.Forms.LinkLabel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.BonificoPagamentoManuale = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.QRCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox37 = New System.Windows.Forms.GroupBox()
        Me.AbilitaEnasarco = New System.Windows.Forms.CheckBox()
        Me.GroupBox38 = New System.Windows.Forms.GroupBox()
        Me.EnasarcoPagato = New System.Windows.Forms.CheckBox()
        Me.GroupBoxEnasarco = New System.Windows.Forms.GroupBox()
        Me.PercentualeCalcoloEnasarco = New System.Windows.Forms.TextBox()
        Me.TotaleEnasarco = New System.Windows.Forms.TextBox()
        Me.TotaleImponibileEnasarco = New System.Windows.Forms.TextBox()
        Me.PercentualeEnasarco = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.SelezionaEnasarco = New System.Windows.Forms.Button()
        Me.DeselezionaEnasarco = New System.Windows.Forms.Button()
        Me.LabelCalcoloRitenuta = New System.Windows.Forms.Label()
        Me.LabelCalcoloEnasarco = New System.Windows.Forms.Label()
        Me.LabelCalcoloRitenutaImporto = New System.Windows.Forms.Label()
        Me.LabelCalcoloEnasarcoImporto = New System.Windows.Forms.Label()
        Me.InfoEnasarco = New System.Windows.Forms.PictureBox()
        Me.DataRiferimentoEnasarco = New System.Windows.Forms.TextBox()
        Me.Commessa = New System.Windows.Forms.RadioButton()
        Me.Destinazione = New System.Windows.Forms.RadioButton()
        Me.Intestatario = New System.Windows.Forms.RadioButton()
        Me.CodiceUfficio = New System.Windows.Forms.TextBox()
        Me.PEC = New System.Windows.Forms.TextBox()
        Me.LabelCampoAltro = New System.Windows.Forms.Label()
        Me.GroupBox39 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxIntestatario = New System.Windows.Forms.GroupBox()
        Me.LabelCodiceFiscale = New System.Windows.Forms.Label()
        Me.LabelPartitaIva = New System.Windows.Forms.Label()
        Me.LabelPEC = New System.Windows.Forms.Label()
        Me.LabelCodiceUfficio = New System.Windows.Forms.Label()
        Me.LabelNazione = New System.Windows.Forms.Label()
        Me.LabelProvincia = New System.Windows.Forms.Label()
        Me.LabelComune = New System.Windows.Forms.Label()
        Me.LabelCap = New System.Windows.Forms.Label()
        Me.LabelIndirizzo = New System.Windows.Forms.Label()
        Me.LabelRagioneSociale = New System.Windows.Forms.Label()
        Me.LabelCodiceAnagrafica = New System.Windows.Forms.Label()
        Me.GroupBoxDestinazione = New System.Windows.Forms.GroupBox()
        Me.LabelNoteDestinazione = New System.Windows.Forms.Label()
        Me.LabelTelefonoDestinazione = New System.Windows.Forms.Label()
        Me.LabelStatoDestinazione = New System.Windows.Forms.Label()
        Me.LabelProvinciaDestinazione = New System.Windows.Forms.Label()
        Me.LabelComuneDestinazione = New System.Windows.Forms.Label()
        Me.LabelCapDestinazione = New System.Windows.Forms.Label()
        Me.LabelRagioneSocialeDestinazione = New System.Windows.Forms.Label()
        Me.LabelIndirizzoDestinazione = New System.Windows.Forms.Label()
        Me.GroupBoxCommessa = New System.Windows.Forms.GroupBox()
        Me.LabelCodiceCommessa = New System.Windows.Forms.Label()
        Me.LabelAnnotazioniCommessa = New System.Windows.Forms.Label()
        Me.InviaFatturaElettronica = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImmagineInviaFatturaElettronica1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineInviaFatturaElettronica0 = New System.Windows.Forms.PictureBox()
        Me.GroupBoxStatoInvioFE = New System.Windows.Forms.GroupBox()
        Me.LabelStatoFE = New System.Windows.Forms.Label()
        Me.LabelProgressivoFE = New System.Windows.Forms.Label()
        Me.GroupBox40 = New System.Windows.Forms.GroupBox()
        Me.GroupBox41 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelProgressivoInvioFEInviato = New System.Windows.Forms.Label()
        Me.GroupBox42 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ApriRiferimenti = New System.Windows.Forms.CheckBox()
        Me.ComboRiferimentoDocumento = New System.Windows.Forms.ComboBox()
        Me.GroupBoxDatiAggiuntiviParametriPagamento = New System.Windows.Forms.GroupBox()
        Me.GroupBox43 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GiorniPosticipaDicembre = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox44 = New System.Windows.Forms.GroupBox()
        Me.RateDiDicembre = New System.Windows.Forms.ComboBox()
        Me.GroupBox45 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GiorniPosticipaAgosto = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox46 = New System.Windows.Forms.GroupBox()
        Me.RateDiAgosto = New System.Windows.Forms.ComboBox()
        Me.CercaAnagrafica = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.UtentePrivato = New System.Windows.Forms.RadioButton()
        Me.PubblicaAmministrazione = New System.Windows.Forms.RadioButton()
        Me.AziendaPrivata = New System.Windows.Forms.RadioButton()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Nome = New System.Windows.Forms.TextBox()
        Me.Cognome = New System.Windows.Forms.TextBox()
        Me.LabelNome = New System.Windows.Forms.Label()
        Me.LabelCognome = New System.Windows.Forms.Label()
        Me.CaricaAnagraficaGiaPresente = New System.Windows.Forms.PictureBox()
        Me.ImportaRigheDaExcelXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AggiornaAnagraficaWebService = New System.Windows.Forms.Button()
        Me.TimerAggiornamentoAnagraficaTramiteWebService = New System.Windows.Forms.Timer(Me.components)
        Me.ScontaRigheDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBoxIntestatarioFatturaSemplificata = New System.Windows.Forms.GroupBox()
        Me.CodiceClienteFatturaSemplificata = New System.Windows.Forms.TextBox()
        Me.RagioneSocialeClienteFatturaSemplificata = New System.Windows.Forms.TextBox()
        Me.CodiceFiscaleFatturaSemplificata = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TipoDocumentoFatturaElettronicaTrasforma = New System.Windows.Forms.TextBox()
        Me.TipoFatturaElettronicaSemplificataTrasforma = New System.Windows.Forms.CheckBox()
        Me.TipoFatturaElettronicaSemplificata = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.PECFatturaSemplificata = New System.Windows.Forms.TextBox()
        Me.CodiceUfficioFatturaSemplificata = New System.Windows.Forms.TextBox()
        Me.PartitaIvaFatturaSemplificata = New System.Windows.Forms.TextBox()
        Me.PredefinitoCodiceFiscale = New System.Windows.Forms.RadioButton()
        Me.PredefinitoPartitaIva = New System.Windows.Forms.RadioButton()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.SiglaNazioneFatturaSemplificata = New System.Windows.Forms.TextBox()
        Me.CaricaDatiUltimoDocumento = New System.Windows.Forms.Button()
        Me.InformazioniScontoNettoDaPagare = New System.Windows.Forms.PictureBox()
        Me.LabelNettoDaPagare = New System.Windows.Forms.Label()
        Me.PercentualeScontoNettoDaPagare = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.AbilitaScontoNettoDaPagare = New System.Windows.Forms.CheckBox()
        Me.Etichette = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaEtichettaIntestatario = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaEtichettaDestinazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.StampaEtichettaRigheDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBoxAltriDati = New System.Windows.Forms.GroupBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.GrigliaAltriDati = New System.Windows.Forms.DataGridView()
        Me.CodiceDestinazione = New System.Windows.Forms.TextBox()
        Me.TabPageFatturazioneElettronica = New System.Windows.Forms.TabPage()
        Me.GroupBoxAltriDatiGestionali = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.RiferimentoNumero = New System.Windows.Forms.TextBox()
        Me.TipoDato = New System.Windows.Forms.TextBox()
        Me.RiferimentoData = New System.Windows.Forms.TextBox()
        Me.Stato = New System.Windows.Forms.TextBox()
        Me.CodiceAnagrafica = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.AggiornaAnagraficaNo = New System.Windows.Forms.RadioButton()
        Me.AggiornaAnagraficaSi = New System.Windows.Forms.RadioButton()
        Me.InserisciBanca = New System.Windows.Forms.Button()
        Me.IndiceScadenza = New System.Windows.Forms.TextBox()
        Me.NoteDocumento = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Aspetto = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Causale = New System.Windows.Forms.ComboBox()
        Me.OraInizioTrasporto = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TrasportoAMezzoDi = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.DataInizioTrasporto = New System.Windows.Forms.TextBox()
        Me.Peso = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Colli = New System.Windows.Forms.TextBox()
        Me.Proprietario = New System.Windows.Forms.TextBox()
        Me.Targa = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Modello = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.CodiceAutomezzo = New System.Windows.Forms.ComboBox()
        Me.GruppoNumerazione = New System.Windows.Forms.TextBox()
        Me.ReportDocumento = New System.Windows.Forms.TextBox()
        Me.RagioneSocialeDestinazione = New System.Windows.Forms.ComboBox()
        Me.NoteDestinazione = New System.Windows.Forms.TextBox()
        Me.TelefonoDestinazione = New System.Windows.Forms.TextBox()
        Me.ProvinciaDestinazione = New System.Windows.Forms.TextBox()
        Me.ComuneDestinazione = New System.Windows.Forms.TextBox()
        Me.CapDestinazione = New System.Windows.Forms.TextBox()
        Me.DescrizioneBollo = New System.Windows.Forms.ComboBox()
        Me.ImportoSottraiAggiungi = New System.Windows.Forms.TextBox()
        Me.DescrizioneSottraiAggiungi = New System.Windows.Forms.ComboBox()
        Me.IvaSpese = New System.Windows.Forms.ComboBox()
        Me.ApriPagamento = New System.Windows.Forms.Button()
        Me.LabelStatoPagamento = New System.Windows.Forms.Label()
        Me.Righe = New Sollerix.DataGridViewEnterChangeCellAndNotRow()
        Me.ReimpostaLarghezzaColonne = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.SelezionaRitenute = New System.Windows.Forms.Button()
        Me.DeselezionaRitenute = New System.Windows.Forms.Button()
        Me.GroupBoxArticoli = New System.Windows.Forms.GroupBox()
        Me.InfoRighe = New System.Windows.Forms.Label()
        Me.GroupBoxListinoInUso = New System.Windows.Forms.GroupBox()
        Me.ListinoVendita5 = New System.Windows.Forms.Button()
        Me.ListinoVendita4 = New System.Windows.Forms.Button()
        Me.ListinoVendita3 = New System.Windows.Forms.Button()
        Me.ListinoVendita2 = New System.Windows.Forms.Button()
        Me.ListinoVendita1 = New System.Windows.Forms.Button()
        Me.ListinoAcquisto = New System.Windows.Forms.Button()
        Me.GrigliaArticoli = New System.Windows.Forms.DataGridView()
        Me.GroupBoxCampiRinominabili = New System.Windows.Forms.GroupBox()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.DescrizioneRic = New System.Windows.Forms.TextBox()
        Me.CodiceRic = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.ApriMagazzino = New System.Windows.Forms.Button()
        Me.TimerColonnaDescrizione = New System.Windows.Forms.Timer(Me.components)
        Me.AggiungiArticolo = New System.Windows.Forms.Button()
        Me.InserisciArticolo = New System.Windows.Forms.Button()
        Me.CodiceArticolo = New System.Windows.Forms.TextBox()
        Me.QtaInserimentoArticoloInGriglia = New System.Windows.Forms.TextBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.DeselezionaEvaso = New System.Windows.Forms.Button()
        Me.SelezionaEvaso = New System.Windows.Forms.Button()
        Me.Fatturato = New System.Windows.Forms.CheckBox()
        Me.ResetCampiAnagrafica = New System.Windows.Forms.Button()
        Me.LabelNumeroDocumentoRiferimento = New System.Windows.Forms.Label()
        Me.LabelDataDocumentoRiferimento = New System.Windows.Forms.Label()
        Me.NumeroRiferimento = New System.Windows.Forms.TextBox()
        Me.DataRiferimento = New System.Windows.Forms.TextBox()
        Me.IvaBollo = New System.Windows.Forms.ComboBox()
        Me.NascondiScadenzeInStampa = New System.Windows.Forms.CheckBox()
        Me.TotaleImponibileRitenuta = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.UMPeso = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Porto = New System.Windows.Forms.ComboBox()
        Me.ComuniTrovati2 = New System.Windows.Forms.ListBox()
        Me.ComuneTrovato2 = New System.Windows.Forms.TextBox()
        Me.ProvinciaTrovata2 = New System.Windows.Forms.TextBox()
        Me.CapTrovato2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CopiaInDestinazione = New System.Windows.Forms.Button()
        Me.GroupBoxAggiornaAnagrafica = New System.Windows.Forms.GroupBox()
        Me.StatoDestinazione = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TimerCodiceIva = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxColori = New System.Windows.Forms.GroupBox()
        Me.ColoreIva = New System.Windows.Forms.Panel()
        Me.ColoreInfo = New System.Windows.Forms.Panel()
        Me.ColorePagatoParzialmente = New System.Windows.Forms.Panel()
        Me.ColoreRossoRitenuta = New System.Windows.Forms.Panel()
        Me.PulisciCampiSpese = New System.Windows.Forms.PictureBox()
        Me.PulisciCampiAcconto = New System.Windows.Forms.PictureBox()
        Me.PulisciCampiBollo = New System.Windows.Forms.PictureBox()
        Me.TimerColonnaQta = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxRitenuta = New System.Windows.Forms.GroupBox()
        Me.Viewer1 = New DataDynamics.ActiveReports.Viewer.Viewer()
        Me.PdfExport1 = New DataDynamics.ActiveReports.Export.Pdf.PdfExport()
        Me.ColorePIvaErrata = New System.Windows.Forms.Panel()
        Me.GroupBoxTrasformaIn = New System.Windows.Forms.GroupBox()
        Me.ImpostaComeFatturato = New System.Windows.Forms.CheckBox()
        Me.GruppoNumerazioneTrasforma = New System.Windows.Forms.TextBox()
        Me.Trasforma = New System.Windows.Forms.Button()
        Me.SerieDocumentoTrasforma = New System.Windows.Forms.TextBox()
        Me.NumeroDocumentoTrasforma = New System.Windows.Forms.TextBox()
        Me.DataDocumentoTrasforma = New System.Windows.Forms.TextBox()
        Me.CodiceDocumentoTrasforma = New System.Windows.Forms.ComboBox()
        Me.TipoDocumentoTrasforma = New System.Windows.Forms.TextBox()
        Me.AggiornaPrezziArticoli = New System.Windows.Forms.CheckBox()
        Me.PulisciCampiSottraiAggiungi = New System.Windows.Forms.PictureBox()
        Me.TimerAvvio = New System.Windows.Forms.Timer(Me.components)
        Me.UtilizzaScadenzeManuali = New System.Windows.Forms.CheckBox()
        Me.IncollaAnagrafica = New System.Windows.Forms.Button()
        Me.AnnullaIncolla = New System.Windows.Forms.PictureBox()
        Me.NascondiPrezzoDiAcquisto = New System.Windows.Forms.CheckBox()
        Me.DescrizioneBancaCliente = New System.Windows.Forms.TextBox()
        Me.AgenziaBancaCliente = New System.Windows.Forms.TextBox()
        Me.IbanBancaCliente = New System.Windows.Forms.TextBox()
        Me.BicBancaCliente = New System.Windows.Forms.TextBox()
        Me.NoteBancaCliente = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Doc = New System.Windows.Forms.ComboBox()
        Me.DocTrasforma = New System.Windows.Forms.ComboBox()
        Me.GroupBoxInfoAnagrafica = New System.Windows.Forms.GroupBox()
        Me.LabelCodiceIvaAssociatoAnagrafica = New System.Windows.Forms.Label()
        Me.InformazioniRiferimento = New System.Windows.Forms.PictureBox()
        Me.GroupBoxAgente = New System.Windows.Forms.GroupBox()
        Me.CodiceAgente = New System.Windows.Forms.ComboBox()
        Me.Agente = New System.Windows.Forms.ComboBox()
        Me.PercentualeProvvigioneAgente = New System.Windows.Forms.TextBox()
        Me.BloccaData = New System.Windows.Forms.CheckBox()
        Me.LabelAnnoNumerazione = New System.Windows.Forms.Label()
        Me.CercaInQualunqueParte = New System.Windows.Forms.RadioButton()
        Me.CercaIniziali = New System.Windows.Forms.RadioButton()
        Me.VisualizzaSeriali = New System.Windows.Forms.CheckBox()
        Me.IndiceDestinazione = New System.Windows.Forms.ComboBox()
        Me.GroupBoxVuotoPagamenti = New System.Windows.Forms.GroupBox()
        Me.LabelSelezionaPagamento = New System.Windows.Forms.Label()
        Me.TimerTooltipNumerazione = New System.Windows.Forms.Timer(Me.components)
        Me.PagamentoAcconto = New System.Windows.Forms.ComboBox()
        Me.CodicePagamentoAcconto = New System.Windows.Forms.TextBox()
        Me.TabPageRiferimenti = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.PanelInserimentoManualeScadenze = New System.Windows.Forms.GroupBox()
        Me.DataScadenza = New System.Windows.Forms.TextBox()
        Me.InserisciScadenza = New System.Windows.Forms.Button()
        Me.ImportoScadenza = New System.Windows.Forms.TextBox()
        Me.AnnullaSelezioneScadenza = New System.Windows.Forms.Button()
        Me.CancellaScadenzeVisualizzate = New System.Windows.Forms.Button()
        Me.GroupBoxBancaPropria = New System.Windows.Forms.GroupBox()
        Me.GroupBoxBancaCliente = New System.Windows.Forms.GroupBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.GrigliaRiferimenti = New System.Windows.Forms.DataGridView()
        Me.InserisciRiferimento = New System.Windows.Forms.Button()
        Me.NumeroDocumentoRiferimento = New System.Windows.Forms.TextBox()
        Me.DataDocumentoRiferimento = New System.Windows.Forms.TextBox()
        Me.RiferimentoDocumento = New System.Windows.Forms.TextBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.StampaTuttiRiferimenti = New System.Windows.Forms.RadioButton()
        Me.StampaUltimoRiferimento = New System.Windows.Forms.RadioButton()
        Me.NonStampareRiferimenti = New System.Windows.Forms.RadioButton()
        Me.LabelAgentiDisabilitato = New System.Windows.Forms.Label()
        Me.PanelOFT = New System.Windows.Forms.Panel()
        Me.GroupBoxOggettoOFT = New System.Windows.Forms.GroupBox()
        Me.LabelCopriOggettoOFT = New System.Windows.Forms.Label()
        Me.OggettoOFT = New System.Windows.Forms.TextBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.PulsanteCancellaRigaOFT = New System.Windows.Forms.Button()
        Me.PulsanteAggiungiRigaOFT = New System.Windows.Forms.Button()
        Me.GrigliaOFT = New System.Windows.Forms.DataGridView()
        Me.ScrollBarRigheOFT = New System.Windows.Forms.VScrollBar()
        Me.GroupBoxTotaliRiga = New System.Windows.Forms.GroupBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.LabelPrezzoUnitario = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.QtaOFT = New System.Windows.Forms.TextBox()
        Me.CodiceIvaOFT = New System.Windows.Forms.ComboBox()
        Me.PrezzoUnitarioOFT = New System.Windows.Forms.TextBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.TotaleOFT = New System.Windows.Forms.TextBox()
        Me.GroupBoxAnnotazioniOFT = New System.Windows.Forms.GroupBox()
        Me.LabelCopriAnnotazioniOFT = New System.Windows.Forms.Label()
        Me.AnnotazioniOFT = New System.Windows.Forms.TextBox()
        Me.ModelloX = New System.Windows.Forms.CheckBox()
        Me.ColoreSelezioneSezione = New System.Windows.Forms.Panel()
        Me.ModelloDocumento = New System.Windows.Forms.TextBox()
        Me.IvaInclusa = New System.Windows.Forms.CheckBox()
        Me.LabelPrezziIvaInclusaOFT = New System.Windows.Forms.Label()
        Me.GroupBoxParametriDocumento = New System.Windows.Forms.GroupBox()
        Me.OrdinaAFornitore = New System.Windows.Forms.CheckBox()
        Me.OrdinaPerCliente = New System.Windows.Forms.CheckBox()
        Me.Impegna = New System.Windows.Forms.CheckBox()
        Me.Carica = New System.Windows.Forms.CheckBox()
        Me.Scarica = New System.Windows.Forms.CheckBox()
        Me.Evaso = New System.Windows.Forms.CheckBox()
        Me.Agenti = New System.Windows.Forms.CheckBox()
        Me.ProponiDataEOraInizioTrasporto = New System.Windows.Forms.Button()
        Me.TempoRegistrazione = New System.Windows.Forms.Label()
        Me.CreaCreditoDebito = New System.Windows.Forms.TextBox()
        Me.DaTerzi = New System.Windows.Forms.CheckBox()
        Me.TipologiaParametriDocumento = New System.Windows.Forms.TextBox()
        Me.CreaAutomaticamenteAnagraficaArticolo = New System.Windows.Forms.CheckBox()
        Me.Seriali = New System.Windows.Forms.CheckBox()
        Me.DocumentoAFornitore = New System.Windows.Forms.CheckBox()
        Me.DocumentoACliente = New System.Windows.Forms.CheckBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.pagMesiDaPrimaRata = New System.Windows.Forms.TextBox()
        Me.PagRipartizioneIva = New System.Windows.Forms.TextBox()
        Me.pagDecorrenzaRate = New System.Windows.Forms.TextBox()
        Me.pagGiorniDaPrimaRata = New System.Windows.Forms.TextBox()
        Me.pagGiorniDaFineMese = New System.Windows.Forms.TextBox()
        Me.pagMesiTraRate = New System.Windows.Forms.TextBox()
        Me.pagNumeroRate = New System.Windows.Forms.TextBox()
        Me.pagGiorniTraRate = New System.Windows.Forms.TextBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.TimerGrigliaArticoli = New System.Windows.Forms.Timer(Me.components)
        Me.VisualizzaOpzioniDocumento = New System.Windows.Forms.PictureBox()
        Me.ImmagineChiudiParametriDocumento = New System.Windows.Forms.PictureBox()
        Me.ImmagineApriParametriDocumento = New System.Windows.Forms.PictureBox()
        Me.LabelParametriDocumento = New System.Windows.Forms.Label()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.CreaCredito = New System.Windows.Forms.CheckBox()
        Me.CreaDebito = New System.Windows.Forms.CheckBox()
        Me.NumeroBollo = New System.Windows.Forms.TextBox()
        Me.NettoDaPagare = New System.Windows.Forms.Label()
        Me.TotaleDocumento = New System.Windows.Forms.Label()
        Me.TotaleIva = New System.Windows.Forms.Label()
        Me.TotaleImponibile = New System.Windows.Forms.Label()
        Me.EsportazioneXML = New System.Windows.Forms.CheckBox()
        Me.ImpostaDocumentoComePagato = New System.Windows.Forms.CheckBox()
        Me.AbilitaMessaggioFineDocumento = New System.Windows.Forms.CheckBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.DatiAccompagnatori = New System.Windows.Forms.CheckBox()
        Me.ResetCampiDestinazione = New System.Windows.Forms.Button()
        Me.StampaFoglioAdesivoPerPacchi = New System.Windows.Forms.Button()
        Me.GroupBoxSpeseIncasso = New System.Windows.Forms.GroupBox()
        Me.ImportoSpeseIncasso = New System.Windows.Forms.TextBox()
        Me.DescrizioneSpeseIncasso = New System.Windows.Forms.TextBox()
        Me.LabelDescrizioneSpeseIncasso = New System.Windows.Forms.Label()
        Me.LabelImportoSpeseIncasso = New System.Windows.Forms.Label()
        Me.LabelImportoDescrizioneIncasso = New System.Windows.Forms.Label()
        Me.LabelCodiceIvaSpeseIncasso = New System.Windows.Forms.Label()
        Me.CodiceIvaSpeseIncasso = New System.Windows.Forms.ComboBox()
        Me.LabelModalitaPrezzi = New System.Windows.Forms.Label()
        Me.ResetCampiSpeseIncasso = New System.Windows.Forms.Button()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.PercentualeCalcoloRitenuta = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.LabelEsigibilitaIva = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.VisualizzaMagazziniInRighe = New System.Windows.Forms.CheckBox()
        Me.GrigliaTotaliImporti = New System.Windows.Forms.DataGridView()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.GrigliaTotaliQuantita = New System.Windows.Forms.DataGridView()
        Me.VisualizzaLotti = New System.Windows.Forms.CheckBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Lotti = New System.Windows.Forms.CheckBox()
        Me.CreaAutomaticamenteLotto = New System.Windows.Forms.CheckBox()
        Me.TipoPagamento = New System.Windows.Forms.TextBox()
        Me.SplitPayment = New System.Windows.Forms.CheckBox()
        Me.PanelCorpo = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrLeft = New System.Windows.Forms.ToolStripButton()
        Me.tbrCenter = New System.Windows.Forms.ToolStripButton()
        Me.tbrRight = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrElenchiPuntati = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrColore = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrBold = New System.Windows.Forms.ToolStripButton()
        Me.tbrItalic = New System.Windows.Forms.ToolStripButton()
        Me.tbrUnderline = New System.Windows.Forms.ToolStripButton()
        Me.tbrOpzioniSelezionate = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrCopia = New System.Windows.Forms.ToolStripButton()
        Me.tbrTaglia = New System.Windows.Forms.ToolStripButton()
        Me.tbrIncolla = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tbrFont = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RigaOFT = New System.Windows.Forms.RichTextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TagliaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncollaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.DataLiquidazioneIva = New System.Windows.Forms.TextBox()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.TabControlTotali = New System.Windows.Forms.TabControl()
        Me.TabPageImporti = New System.Windows.Forms.TabPage()
        Me.TabPageQuantita = New System.Windows.Forms.TabPage()
        Me.InfoArticoloNonDisponibile = New System.Windows.Forms.Label()
        Me.TimerArticoloNonDisponibile = New System.Windows.Forms.Timer(Me.components)
        Me.RiBaPagamentoManuale = New System.Windows.Forms.CheckBox()
        Me.SezioneTotaliInStampa = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TipoSottraiAggiungi = New System.Windows.Forms.ComboBox()
        Me.LabelDescrizioneAnticipazioni = New System.Windows.Forms.Label()
        Me.LabelDescrizioneBollo = New System.Windows.Forms.Label()
        Me.LabelDescrizioneAcconto = New System.Windows.Forms.Label()
        Me.LabelDescrizioneSpese = New System.Windows.Forms.Label()
        Me.LabelCodiceIvaSpese = New System.Windows.Forms.Label()
        Me.LabelNumeroBollo = New System.Windows.Forms.Label()
        Me.ColoreSoldi = New System.Windows.Forms.Panel()
        Me.LabelImportoAnticipazione = New System.Windows.Forms.Label()
        Me.LabelImportoBollo = New System.Windows.Forms.Label()
        Me.LabelImportoAcconto = New System.Windows.Forms.Label()
        Me.LabelImportoSpese = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FormatoStampa = New System.Windows.Forms.TextBox()
        Me.RegistroIva = New System.Windows.Forms.TextBox()
        Me.TipoPercentualeAgente = New System.Windows.Forms.TextBox()
        Me.AnnotazioniCommessa = New System.Windows.Forms.TextBox()
        Me.DescrizioneCommessa = New System.Windows.Forms.ComboBox()
        Me.CodiceCommessa = New System.Windows.Forms.TextBox()
        Me.IndiceCommessa = New System.Windows.Forms.ComboBox()
        Me.ResetCampiCommessa = New System.Windows.Forms.Button()
        Me.ApriCommessa = New System.Windows.Forms.Button()
        Me.InserisciCodiceArticoloFornitore = New System.Windows.Forms.CheckBox()
        Me.TipoDocumentoFatturaElettronica = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.EsistenzaProvvigioniPerGruppo = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LabelSelezionaAgente = New System.Windows.Forms.Label()
        Me.RitenutaSuSpese = New System.Windows.Forms.CheckBox()
        Me.RitenutaPagata = New System.Windows.Forms.CheckBox()
        Me.Altro = New System.Windows.Forms.TextBox()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Allegati = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancellaDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovoDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.Indietro = New System.Windows.Forms.ToolStripMenuItem()
        Me.Avanti = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.ImmagineDuplica1 = New System.Windows.Forms.PictureBox()
        Me.ImmaginePubblicaInAnnuncio0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineAllegati = New System.Windows.Forms.PictureBox()
        Me.ImmaginePubblicaInAnnuncio1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineCancella1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineMovimenti0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineCancella0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineMovimenti1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineAllegati1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineDuplica0 = New System.Windows.Forms.PictureBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelNumeroDocumento = New System.Windows.Forms.Label()
        Me.DataDocumento = New System.Windows.Forms.TextBox()
        Me.GroupBoxRiferimento = New System.Windows.Forms.GroupBox()
        Me.LabelRiferimento = New System.Windows.Forms.Label()
        Me.NumeroDocumento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Riferimento = New System.Windows.Forms.TextBox()
        Me.Indice = New System.Windows.Forms.TextBox()
        Me.CodiceDocumento = New System.Windows.Forms.ComboBox()
        Me.TipoDocumento = New System.Windows.Forms.TextBox()
        Me.SerieDocumento = New System.Windows.Forms.TextBox()
        Me.IndiceAnagrafica = New System.Windows.Forms.ComboBox()
        Me.ComuniTrovati = New System.Windows.Forms.ListBox()
        Me.ProvinciaTrovata = New System.Windows.Forms.TextBox()
        Me.CapTrovato = New System.Windows.Forms.TextBox()
        Me.ComuneTrovato = New System.Windows.Forms.TextBox()
        Me.InfoAnagrafica = New System.Windows.Forms.Label()
        Me.RagioneSociale = New System.Windows.Forms.ComboBox()
        Me.CodiceFiscale = New System.Windows.Forms.TextBox()
        Me.PartitaIva = New System.Windows.Forms.TextBox()
        Me.Provincia = New System.Windows.Forms.TextBox()
        Me.Comune = New System.Windows.Forms.TextBox()
        Me.Cap = New System.Windows.Forms.TextBox()
        Me.Indirizzo = New System.Windows.Forms.TextBox()
        Me.Pagamento = New System.Windows.Forms.ComboBox()
        Me.CodicePagamento = New System.Windows.Forms.TextBox()
        Me.CodiceBanca = New System.Windows.Forms.ComboBox()
        Me.Bic = New System.Windows.Forms.TextBox()
        Me.Iban = New System.Windows.Forms.TextBox()
        Me.Agenzia = New System.Windows.Forms.TextBox()
        Me.Banca = New System.Windows.Forms.TextBox()
        Me.TabBancaPagamento = New System.Windows.Forms.TabControl()
        Me.TabPagePagamento = New System.Windows.Forms.TabPage()
        Me.IndirizzoDestinazione = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.NumeroIscrizioneAlboVettore = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.PartitaIvaVettore = New System.Windows.Forms.TextBox()
        Me.ProvinciaVettore = New System.Windows.Forms.TextBox()
        Me.ComuneVettore = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.CapVettore = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.IndirizzoVettore = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.RagioneSocialeVettore = New System.Windows.Forms.ComboBox()
        Me.CodiceVettore = New System.Windows.Forms.TextBox()
        Me.IndiceVettore = New System.Windows.Forms.ComboBox()
        Me.DescrizioneAutomezzo = New System.Windows.Forms.TextBox()
        Me.ResetCampiVettore = New System.Windows.Forms.Button()
        Me.ResetCampiAutomezzo = New System.Windows.Forms.Button()
        Me.ApriSchedaAnagrafica = New System.Windows.Forms.Button()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.TotaleRitenuta = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.PercentualeRitenuta = New System.Windows.Forms.TextBox()
        Me.GrigliaIvaDocumento = New System.Windows.Forms.DataGridView()
        Me.AbilitaRitenuta = New System.Windows.Forms.CheckBox()
        Me.ImportoSpese = New System.Windows.Forms.TextBox()
        Me.DescrizioneSpese = New System.Windows.Forms.ComboBox()
        Me.ImportoAcconto = New System.Windows.Forms.TextBox()
        Me.DescrizioneAcconto = New System.Windows.Forms.ComboBox()
        Me.ImportoBollo = New System.Windows.Forms.TextBox()
        Me.RiferimentoTesto = New System.Windows.Forms.TextBox()
        Me.GroupBox47 = New System.Windows.Forms.GroupBox()
        Me.CausaleFE = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.EsportaArticoliInVenditaAlBancoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InserisciTotaleScontoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaricaDatiFEUltimoDocumento = New System.Windows.Forms.Button()
        Me.LucidatriceLPL80108ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SuspendLayout()
        Me.Etichette.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StampaEtichettaIntestatario, Me.StampaEtichettaDestinazione, Me.ToolStripMenuItem3, Me.StampaEtichettaRigheDocumento})
        Me.Stampa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StampaDocumento, Me.StampaDirettaDocumento, Me.VisualizzaAnteprima, Me.ToolStripMenuItem1, Me.OpzioniStampaDocumentoToolStripMenuItem, Me.StampaFoglioAdesivoPerPaccoToolStripMenuItem, Me.Etichette})
        Me.Esporta.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StampaPdf, Me.InviaEmail, Me.InviaFatturaElettronica})
        Me.UtilityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TrasformaDocumento, Me.QRCode, Me.ToolStripMenuItem2, Me.ImportaRigheDaExcelXMLToolStripMenuItem, Me.ScontaRigheDocumentoToolStripMenuItem, Me.InserisciTotaleScontoToolStripMenuItem, Me.ToolStripMenuItem4, Me.StampaEtichetteToolStripMenuItem, Me.CalcolaGuadagnoToolStripMenuItem, Me.EsportaArticoliInVenditaAlBancoToolStripMenuItem, Me.ToolStripMenuItem5, Me.LucidatriceLPL80108ToolStripMenuItem})
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.NuovoDocumento, Me.SalvaDocumento, Me.CancellaDocumento, Me.Indietro, Me.Avanti, Me.Stampa, Me.Esporta, Me.Allegati, Me.UtilityToolStripMenuItem})
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrLeft, Me.tbrCenter, Me.tbrRight, Me.ToolStripSeparator1, Me.tbrElenchiPuntati, Me.ToolStripSeparator2, Me.tbrColore, Me.ToolStripSeparator4, Me.tbrBold, Me.tbrItalic, Me.tbrUnderline, Me.ToolStripButton2, Me.tbrCopia, Me.tbrTaglia, Me.tbrIncolla, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.tbrFont, Me.ToolStripSeparator5, Me.tbrOpzioniSelezionate, Me.ToolStripSeparator6})
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopiaToolStripMenuItem, Me.TagliaToolStripMenuItem, Me.IncollaToolStripMenuItem})
        Me.StampaDirettaDocumento.Name = "StampaDirettaDocumento"
        Me.StampaDirettaDocumento.Text = "StampaDirettaDocumento"
        Me.StampaDocumento.Name = "StampaDocumento"
        Me.StampaDocumento.Text = "StampaDocumento"
        Me.VisualizzaAnteprima.Name = "VisualizzaAnteprima"
        Me.VisualizzaAnteprima.Text = "VisualizzaAnteprima"
        Me.VisualizzaAnteprima.CheckOnClick = True
        Me.Esporta.Name = "Esporta"
        Me.Esporta.Text = "Esporta"
        Me.StampaPdf.Name = "StampaPdf"
        Me.StampaPdf.Text = "StampaPdf"
        Me.InviaEmail.Name = "InviaEmail"
        Me.InviaEmail.Text = "InviaEmail"
        Me.UtilityToolStripMenuItem.Name = "UtilityToolStripMenuItem"
        Me.UtilityToolStripMenuItem.Text = "Utility"
        Me.StampaEtichetteToolStripMenuItem.Name = "StampaEtichetteToolStripMenuItem"
        Me.StampaEtichetteToolStripMenuItem.Text = "StampaEtichetteToolStripMenuItem"
        Me.CalcolaGuadagnoToolStripMenuItem.Name = "CalcolaGuadagnoToolStripMenuItem"
        Me.CalcolaGuadagnoToolStripMenuItem.Text = "CalcolaGuadagnoToolStripMenuItem"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.StampaFoglioAdesivoPerPaccoToolStripMenuItem.Name = "StampaFoglioAdesivoPerPaccoToolStripMenuItem"
        Me.StampaFoglioAdesivoPerPaccoToolStripMenuItem.Text = "StampaFoglioAdesivoPerPaccoToolStripMenuItem"
        Me.OpzioniStampaDocumentoToolStripMenuItem.Name = "OpzioniStampaDocumentoToolStripMenuItem"
        Me.OpzioniStampaDocumentoToolStripMenuItem.Text = "OpzioniStampaDocumentoToolStripMenuItem"
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.TrasformaDocumento.Name = "TrasformaDocumento"
        Me.TrasformaDocumento.Text = "TrasformaDocumento"
        Me.QRCode.Name = "QRCode"
        Me.QRCode.Text = "QRCode"
        Me.InviaFatturaElettronica.Name = "InviaFatturaElettronica"
        Me.InviaFatturaElettronica.Text = "InviaFatturaElettronica"
        Me.ImportaRigheDaExcelXMLToolStripMenuItem.Name = "ImportaRigheDaExcelXMLToolStripMenuItem"
        Me.ImportaRigheDaExcelXMLToolStripMenuItem.Text = "ImportaRigheDaExcelXMLToolStripMenuItem"
        Me.ScontaRigheDocumentoToolStripMenuItem.Name = "ScontaRigheDocumentoToolStripMenuItem"
        Me.ScontaRigheDocumentoToolStripMenuItem.Text = "ScontaRigheDocumentoToolStripMenuItem"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.Etichette.Name = "Etichette"
        Me.Etichette.Text = "Etichette"
        Me.StampaEtichettaIntestatario.Name = "StampaEtichettaIntestatario"
        Me.StampaEtichettaIntestatario.Text = "StampaEtichettaIntestatario"
        Me.StampaEtichettaDestinazione.Name = "StampaEtichettaDestinazione"
        Me.StampaEtichettaDestinazione.Text = "StampaEtichettaDestinazione"
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.StampaEtichettaRigheDocumento.Name = "StampaEtichettaRigheDocumento"
        Me.StampaEtichettaRigheDocumento.Text = "StampaEtichettaRigheDocumento"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.tbrLeft.Name = "tbrLeft"
        Me.tbrLeft.Text = "tbrLeft"
        Me.tbrCenter.Name = "tbrCenter"
        Me.tbrCenter.Text = "tbrCenter"
        Me.tbrRight.Name = "tbrRight"
        Me.tbrRight.Text = "tbrRight"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.tbrElenchiPuntati.Name = "tbrElenchiPuntati"
        Me.tbrElenchiPuntati.Text = "tbrElenchiPuntati"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.tbrColore.Name = "tbrColore"
        Me.tbrColore.Text = "tbrColore"
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.tbrBold.Name = "tbrBold"
        Me.tbrBold.Text = "tbrBold"
        Me.tbrItalic.Name = "tbrItalic"
        Me.tbrItalic.Text = "tbrItalic"
        Me.tbrUnderline.Name = "tbrUnderline"
        Me.tbrUnderline.Text = "tbrUnderline"
        Me.tbrOpzioniSelezionate.Name = "tbrOpzioniSelezionate"
        Me.tbrOpzioniSelezionate.Text = "tbrOpzioniSelezionate"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.tbrCopia.Name = "tbrCopia"
        Me.tbrCopia.Text = "tbrCopia"
        Me.tbrTaglia.Name = "tbrTaglia"
        Me.tbrTaglia.Text = "tbrTaglia"
        Me.tbrIncolla.Name = "tbrIncolla"
        Me.tbrIncolla.Text = "tbrIncolla"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        Me.tbrFont.Name = "tbrFont"
        Me.tbrFont.Text = "tbrFont"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.CopiaToolStripMenuItem.Name = "CopiaToolStripMenuItem"
        Me.CopiaToolStripMenuItem.Text = "CopiaToolStripMenuItem"
        Me.TagliaToolStripMenuItem.Name = "TagliaToolStripMenuItem"
        Me.TagliaToolStripMenuItem.Text = "TagliaToolStripMenuItem"
        Me.IncollaToolStripMenuItem.Name = "IncollaToolStripMenuItem"
        Me.IncollaToolStripMenuItem.Text = "IncollaToolStripMenuItem"
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        Me.Allegati.Name = "Allegati"
        Me.Allegati.Text = "Allegati"
        Me.SalvaDocumento.Name = "SalvaDocumento"
        Me.SalvaDocumento.Text = "SalvaDocumento"
        Me.CancellaDocumento.Name = "CancellaDocumento"
        Me.CancellaDocumento.Text = "CancellaDocumento"
        Me.NuovoDocumento.Name = "NuovoDocumento"
        Me.NuovoDocumento.Text = "NuovoDocumento"
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Text = "Stampa"
        Me.Indietro.Name = "Indietro"
        Me.Indietro.Text = "Indietro"
        Me.Avanti.Name = "Avanti"
        Me.Avanti.Text = "Avanti"
        Me.EsportaArticoliInVenditaAlBancoToolStripMenuItem.Name = "EsportaArticoliInVenditaAlBancoToolStripMenuItem"
        Me.EsportaArticoliInVenditaAlBancoToolStripMenuItem.Text = "EsportaArticoliInVenditaAlBancoToolStripMenuItem"
        Me.InserisciTotaleScontoToolStripMenuItem.Name = "InserisciTotaleScontoToolStripMenuItem"
        Me.InserisciTotaleScontoToolStripMenuItem.Text = "InserisciTotaleScontoToolStripMenuItem"
        Me.LucidatriceLPL80108ToolStripMenuItem.Name = "LucidatriceLPL80108ToolStripMenuItem"
        Me.LucidatriceLPL80108ToolStripMenuItem.Text = "LucidatriceLPL80108ToolStripMenuItem"
        Me.LucidatriceLPL80108ToolStripMenuItem.Visible = False
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'ImmagineAllegati0
        '
        Me.ImmagineAllegati0.Name = "ImmagineAllegati0"
        Me.ImmagineAllegati0.Location = New System.Drawing.Point(5, 340)
        Me.ImmagineAllegati0.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineAllegati0)
        '
        'ImmagineRicerca1
        '
        Me.ImmagineRicerca1.Name = "ImmagineRicerca1"
        Me.ImmagineRicerca1.Location = New System.Drawing.Point(33, 340)
        Me.ImmagineRicerca1.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineRicerca1)
        '
        'ImmagineRicerca0
        '
        Me.ImmagineRicerca0.Name = "ImmagineRicerca0"
        Me.ImmagineRicerca0.Location = New System.Drawing.Point(61, 340)
        Me.ImmagineRicerca0.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineRicerca0)
        '
        'ImmagineStampa0
        '
        Me.ImmagineStampa0.Name = "ImmagineStampa0"
        Me.ImmagineStampa0.Location = New System.Drawing.Point(89, 340)
        Me.ImmagineStampa0.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineStampa0)
        '
        'ImmagineStampa1
        '
        Me.ImmagineStampa1.Name = "ImmagineStampa1"
        Me.ImmagineStampa1.Location = New System.Drawing.Point(117, 340)
        Me.ImmagineStampa1.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineStampa1)
        '
        'ImmagineEsporta0
        '
        Me.ImmagineEsporta0.Name = "ImmagineEsporta0"
        Me.ImmagineEsporta0.Location = New System.Drawing.Point(145, 340)
        Me.ImmagineEsporta0.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineEsporta0)
        '
        'ImmagineEsporta1
        '
        Me.ImmagineEsporta1.Name = "ImmagineEsporta1"
        Me.ImmagineEsporta1.Location = New System.Drawing.Point(173, 340)
        Me.ImmagineEsporta1.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineEsporta1)
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Location = New System.Drawing.Point(201, 340)
        Me.ProgressBarMenu.Size = New System.Drawing.Size(200, 16)
        Me.Controls.Add(Me.ProgressBarMenu)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(405, 340)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Text = "Label2"
        Me.Label2.AutoSize = False
        Me.Controls.Add(Me.Label2)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(519, 340)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Text = "Label1"
        Me.Label1.AutoSize = False
        Me.Controls.Add(Me.Label1)
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Location = New System.Drawing.Point(633, 340)
        Me.GroupBox1.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox1.Text = "GroupBox1"
        Me.Controls.Add(Me.GroupBox1)
        '
        'GroupBox7
        '
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Location = New System.Drawing.Point(857, 340)
        Me.GroupBox7.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox7.Text = "GroupBox7"
        Me.Controls.Add(Me.GroupBox7)
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.Location = New System.Drawing.Point(1081, 340)
        Me.Label26.Size = New System.Drawing.Size(110, 20)
        Me.Label26.Text = "Label26"
        Me.Label26.AutoSize = False
        Me.Controls.Add(Me.Label26)
        '
        'GroupBoxBloccaDocumento
        '
        Me.GroupBoxBloccaDocumento.Name = "GroupBoxBloccaDocumento"
        Me.GroupBoxBloccaDocumento.Location = New System.Drawing.Point(5, 384)
        Me.GroupBoxBloccaDocumento.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxBloccaDocumento.Text = "GroupBoxBloccaDocumento"
        Me.Controls.Add(Me.GroupBoxBloccaDocumento)
        '
        'DocumentoBloccato
        '
        Me.DocumentoBloccato.Name = "DocumentoBloccato"
        Me.DocumentoBloccato.Location = New System.Drawing.Point(229, 384)
        Me.DocumentoBloccato.Size = New System.Drawing.Size(160, 22)
        Me.DocumentoBloccato.Text = "DocumentoBloccato"
        Me.Controls.Add(Me.DocumentoBloccato)
        '
        'ImmagineLucchettoAperto
        '
        Me.ImmagineLucchettoAperto.Name = "ImmagineLucchettoAperto"
        Me.ImmagineLucchettoAperto.Location = New System.Drawing.Point(393, 384)
        Me.ImmagineLucchettoAperto.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineLucchettoAperto)
        '
        'ImmagineLucchettoChiuso
        '
        Me.ImmagineLucchettoChiuso.Name = "ImmagineLucchettoChiuso"
        Me.ImmagineLucchettoChiuso.Location = New System.Drawing.Point(421, 384)
        Me.ImmagineLucchettoChiuso.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineLucchettoChiuso)
        '
        'TabControlVarie
        '
        Me.TabControlVarie.Name = "TabControlVarie"
        Me.TabControlVarie.Location = New System.Drawing.Point(449, 384)
        Me.TabControlVarie.Size = New System.Drawing.Size(620, 230)
        Me.Controls.Add(Me.TabControlVarie)
        '
        'TabPageVarie
        '
        Me.TabPageVarie.Name = "TabPageVarie"
        Me.TabPageVarie.Text = "Varie"
        Me.TabPageVarie.AutoScroll = True
        '
        'TabPageBanca
        '
        Me.TabPageBanca.Name = "TabPageBanca"
        Me.TabPageBanca.Text = "Banca"
        Me.TabPageBanca.AutoScroll = True
        '
        'TabPageBancaCliente
        '
        Me.TabPageBancaCliente.Name = "TabPageBancaCliente"
        Me.TabPageBancaCliente.Text = "BancaCliente"
        Me.TabPageBancaCliente.AutoScroll = True
        '
        'CancellaDatiBanca
        '
        Me.CancellaDatiBanca.Name = "CancellaDatiBanca"
        Me.CancellaDatiBanca.Location = New System.Drawing.Point(5, 5)
        Me.CancellaDatiBanca.Size = New System.Drawing.Size(90, 25)
        Me.CancellaDatiBanca.Text = "CancellaDatiBanca"
        Me.TabPageBanca.Controls.Add(Me.CancellaDatiBanca)
        '
        'LabelCodiceBanca
        '
        Me.LabelCodiceBanca.Name = "LabelCodiceBanca"
        Me.LabelCodiceBanca.Location = New System.Drawing.Point(99, 5)
        Me.LabelCodiceBanca.Size = New System.Drawing.Size(110, 20)
        Me.LabelCodiceBanca.Text = "CodiceBanca"
        Me.LabelCodiceBanca.AutoSize = False
        Me.TabPageBanca.Controls.Add(Me.LabelCodiceBanca)
        '
        'LabelBicBanca
        '
        Me.LabelBicBanca.Name = "LabelBicBanca"
        Me.LabelBicBanca.Location = New System.Drawing.Point(213, 5)
        Me.LabelBicBanca.Size = New System.Drawing.Size(110, 20)
        Me.LabelBicBanca.Text = "BicBanca"
        Me.LabelBicBanca.AutoSize = False
        Me.TabPageBanca.Controls.Add(Me.LabelBicBanca)
        '
        'LabelIbanBanca
        '
        Me.LabelIbanBanca.Name = "LabelIbanBanca"
        Me.LabelIbanBanca.Location = New System.Drawing.Point(327, 5)
        Me.LabelIbanBanca.Size = New System.Drawing.Size(110, 20)
        Me.LabelIbanBanca.Text = "IbanBanca"
        Me.LabelIbanBanca.AutoSize = False
        Me.TabPageBanca.Controls.Add(Me.LabelIbanBanca)
        '
        'LabelAgenziaBanca
        '
        Me.LabelAgenziaBanca.Name = "LabelAgenziaBanca"
        Me.LabelAgenziaBanca.Location = New System.Drawing.Point(441, 5)
        Me.LabelAgenziaBanca.Size = New System.Drawing.Size(110, 20)
        Me.LabelAgenziaBanca.Text = "AgenziaBanca"
        Me.LabelAgenziaBanca.AutoSize = False
        Me.TabPageBanca.Controls.Add(Me.LabelAgenziaBanca)
        '
        'LabelBancaBanca
        '
        Me.LabelBancaBanca.Name = "LabelBancaBanca"
        Me.LabelBancaBanca.Location = New System.Drawing.Point(5, 34)
        Me.LabelBancaBanca.Size = New System.Drawing.Size(110, 20)
        Me.LabelBancaBanca.Text = "BancaBanca"
        Me.LabelBancaBanca.AutoSize = False
        Me.TabPageBanca.Controls.Add(Me.LabelBancaBanca)
        '
        'CancellaDatiBancaCliente
        '
        Me.CancellaDatiBancaCliente.Name = "CancellaDatiBancaCliente"
        Me.CancellaDatiBancaCliente.Location = New System.Drawing.Point(5, 5)
        Me.CancellaDatiBancaCliente.Size = New System.Drawing.Size(90, 25)
        Me.CancellaDatiBancaCliente.Text = "CancellaDatiBancaCliente"
        Me.TabPageBancaCliente.Controls.Add(Me.CancellaDatiBancaCliente)
        '
        'LabelNoteBancaCliente
        '
        Me.LabelNoteBancaCliente.Name = "LabelNoteBancaCliente"
        Me.LabelNoteBancaCliente.Location = New System.Drawing.Point(99, 5)
        Me.LabelNoteBancaCliente.Size = New System.Drawing.Size(110, 20)
        Me.LabelNoteBancaCliente.Text = "NoteBancaCliente"
        Me.LabelNoteBancaCliente.AutoSize = False
        Me.TabPageBancaCliente.Controls.Add(Me.LabelNoteBancaCliente)
        '
        'LabelBicBancaCliente
        '
        Me.LabelBicBancaCliente.Name = "LabelBicBancaCliente"
        Me.LabelBicBancaCliente.Location = New System.Drawing.Point(213, 5)
        Me.LabelBicBancaCliente.Size = New System.Drawing.Size(110, 20)
        Me.LabelBicBancaCliente.Text = "BicBancaCliente"
        Me.LabelBicBancaCliente.AutoSize = False
        Me.TabPageBancaCliente.Controls.Add(Me.LabelBicBancaCliente)
        '
        'LabelIbanBancaCliente
        '
        Me.LabelIbanBancaCliente.Name = "LabelIbanBancaCliente"
        Me.LabelIbanBancaCliente.Location = New System.Drawing.Point(327, 5)
        Me.LabelIbanBancaCliente.Size = New System.Drawing.Size(110, 20)
        Me.LabelIbanBancaCliente.Text = "IbanBancaCliente"
        Me.LabelIbanBancaCliente.AutoSize = False
        Me.TabPageBancaCliente.Controls.Add(Me.LabelIbanBancaCliente)
        '
        'LabelAgenziaBancaCliente
        '
        Me.LabelAgenziaBancaCliente.Name = "LabelAgenziaBancaCliente"
        Me.LabelAgenziaBancaCliente.Location = New System.Drawing.Point(441, 5)
        Me.LabelAgenziaBancaCliente.Size = New System.Drawing.Size(110, 20)
        Me.LabelAgenziaBancaCliente.Text = "AgenziaBancaCliente"
        Me.LabelAgenziaBancaCliente.AutoSize = False
        Me.TabPageBancaCliente.Controls.Add(Me.LabelAgenziaBancaCliente)
        '
        'LabelDescrizioneBancaCliente
        '
        Me.LabelDescrizioneBancaCliente.Name = "LabelDescrizioneBancaCliente"
        Me.LabelDescrizioneBancaCliente.Location = New System.Drawing.Point(5, 34)
        Me.LabelDescrizioneBancaCliente.Size = New System.Drawing.Size(110, 20)
        Me.LabelDescrizioneBancaCliente.Text = "DescrizioneBancaCliente"
        Me.LabelDescrizioneBancaCliente.AutoSize = False
        Me.TabPageBancaCliente.Controls.Add(Me.LabelDescrizioneBancaCliente)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(1073, 384)
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Text = "Label6"
        Me.Label6.AutoSize = False
        Me.Controls.Add(Me.Label6)
        '
        'GroupBox12
        '
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Location = New System.Drawing.Point(5, 618)
        Me.GroupBox12.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox12.Text = "GroupBox12"
        Me.Controls.Add(Me.GroupBox12)
        '
        'ScadenzeAutomatiche
        '
        Me.ScadenzeAutomatiche.Name = "ScadenzeAutomatiche"
        Me.ScadenzeAutomatiche.Location = New System.Drawing.Point(5, 5)
        Me.ScadenzeAutomatiche.Size = New System.Drawing.Size(140, 22)
        Me.ScadenzeAutomatiche.Text = "ScadenzeAutomatiche"
        Me.TabPagePagamento.Controls.Add(Me.ScadenzeAutomatiche)
        '
        'CreaScadenzeAutomaticamente
        '
        Me.CreaScadenzeAutomaticamente.Name = "CreaScadenzeAutomaticamente"
        Me.CreaScadenzeAutomaticamente.Location = New System.Drawing.Point(149, 5)
        Me.CreaScadenzeAutomaticamente.Size = New System.Drawing.Size(90, 25)
        Me.CreaScadenzeAutomaticamente.Text = "CreaScadenzeAutomaticamente"
        Me.TabPagePagamento.Controls.Add(Me.CreaScadenzeAutomaticamente)
        '
        'ScadenzeManuali
        '
        Me.ScadenzeManuali.Name = "ScadenzeManuali"
        Me.ScadenzeManuali.Location = New System.Drawing.Point(243, 5)
        Me.ScadenzeManuali.Size = New System.Drawing.Size(140, 22)
        Me.ScadenzeManuali.Text = "ScadenzeManuali"
        Me.TabPagePagamento.Controls.Add(Me.ScadenzeManuali)
        '
        'PulsantePerImmagine
        '
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(229, 618)
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(90, 25)
        Me.PulsantePerImmagine.Text = "PulsantePerImmagine"
        Me.Controls.Add(Me.PulsantePerImmagine)
        '
        'GrigliaScadenze
        '
        Me.GrigliaScadenze.Name = "GrigliaScadenze"
        Me.GrigliaScadenze.Location = New System.Drawing.Point(5, 34)
        Me.GrigliaScadenze.Size = New System.Drawing.Size(620, 150)
        Me.GrigliaScadenze.AllowUserToAddRows = False
        Me.GrigliaScadenze.RowHeadersWidth = 24
        Me.TabPagePagamento.Controls.Add(Me.GrigliaScadenze)
        '
        'PulisciCampiRiferimento
        '
        Me.PulisciCampiRiferimento.Name = "PulisciCampiRiferimento"
        Me.PulisciCampiRiferimento.Location = New System.Drawing.Point(5, 5)
        Me.PulisciCampiRiferimento.Size = New System.Drawing.Size(90, 25)
        Me.PulisciCampiRiferimento.Text = "PulisciCampiRiferimento"
        Me.TabPageRiferimenti.Controls.Add(Me.PulisciCampiRiferimento)
        '
        'ImmagineGeneraDocumento0
        '
        Me.ImmagineGeneraDocumento0.Name = "ImmagineGeneraDocumento0"
        Me.ImmagineGeneraDocumento0.Location = New System.Drawing.Point(323, 618)
        Me.ImmagineGeneraDocumento0.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineGeneraDocumento0)
        '
        'ImmagineGeneraDocumento1
        '
        Me.ImmagineGeneraDocumento1.Name = "ImmagineGeneraDocumento1"
        Me.ImmagineGeneraDocumento1.Location = New System.Drawing.Point(351, 618)
        Me.ImmagineGeneraDocumento1.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineGeneraDocumento1)
        '
        'ChiudiGeneraDocumento
        '
        Me.ChiudiGeneraDocumento.Name = "ChiudiGeneraDocumento"
        Me.ChiudiGeneraDocumento.Location = New System.Drawing.Point(379, 618)
        Me.ChiudiGeneraDocumento.Size = New System.Drawing.Size(90, 25)
        Me.ChiudiGeneraDocumento.Text = "ChiudiGeneraDocumento"
        Me.Controls.Add(Me.ChiudiGeneraDocumento)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Location = New System.Drawing.Point(473, 618)
        Me.Label9.Size = New System.Drawing.Size(110, 20)
        Me.Label9.Text = "Label9"
        Me.Label9.AutoSize = False
        Me.Controls.Add(Me.Label9)
        '
        'GroupBox13
        '
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Location = New System.Drawing.Point(587, 618)
        Me.GroupBox13.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox13.Text = "GroupBox13"
        Me.Controls.Add(Me.GroupBox13)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Location = New System.Drawing.Point(811, 618)
        Me.Label11.Size = New System.Drawing.Size(110, 20)
        Me.Label11.Text = "Label11"
        Me.Label11.AutoSize = False
        Me.Controls.Add(Me.Label11)
        '
        'GroupBox27
        '
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Location = New System.Drawing.Point(925, 618)
        Me.GroupBox27.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox27.Text = "GroupBox27"
        Me.Controls.Add(Me.GroupBox27)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Location = New System.Drawing.Point(1149, 618)
        Me.Label13.Size = New System.Drawing.Size(110, 20)
        Me.Label13.Text = "Label13"
        Me.Label13.AutoSize = False
        Me.Controls.Add(Me.Label13)
        '
        'GroupBoxMagazzino
        '
        Me.GroupBoxMagazzino.Name = "GroupBoxMagazzino"
        Me.GroupBoxMagazzino.Location = New System.Drawing.Point(5, 662)
        Me.GroupBoxMagazzino.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxMagazzino.Text = "GroupBoxMagazzino"
        Me.Controls.Add(Me.GroupBoxMagazzino)
        '
        'Magazzino
        '
        Me.Magazzino.Name = "Magazzino"
        Me.Magazzino.Location = New System.Drawing.Point(229, 662)
        Me.Magazzino.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Magazzino)
        '
        'CodiceMagazzino
        '
        Me.CodiceMagazzino.Name = "CodiceMagazzino"
        Me.CodiceMagazzino.Location = New System.Drawing.Point(363, 662)
        Me.CodiceMagazzino.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.CodiceMagazzino)
        '
        'GroupBox28
        '
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Location = New System.Drawing.Point(497, 662)
        Me.GroupBox28.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox28.Text = "GroupBox28"
        Me.Controls.Add(Me.GroupBox28)
        '
        'LabelListinoInUso
        '
        Me.LabelListinoInUso.Name = "LabelListinoInUso"
        Me.LabelListinoInUso.Location = New System.Drawing.Point(721, 662)
        Me.LabelListinoInUso.Size = New System.Drawing.Size(220, 20)
        Me.LabelListinoInUso.Text = "Listino in uso: "" Vendita 1 """
        Me.Controls.Add(Me.LabelListinoInUso)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Location = New System.Drawing.Point(945, 662)
        Me.Label18.Size = New System.Drawing.Size(110, 20)
        Me.Label18.Text = "Label18"
        Me.Label18.AutoSize = False
        Me.Controls.Add(Me.Label18)
        '
        'ComboPrezziIvaInclusa
        '
        Me.ComboPrezziIvaInclusa.Name = "ComboPrezziIvaInclusa"
        Me.ComboPrezziIvaInclusa.Location = New System.Drawing.Point(1059, 662)
        Me.ComboPrezziIvaInclusa.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.ComboPrezziIvaInclusa)
        '
        'LabelCampo4
        '
        Me.LabelCampo4.Name = "LabelCampo4"
        Me.LabelCampo4.Location = New System.Drawing.Point(5, 706)
        Me.LabelCampo4.Size = New System.Drawing.Size(110, 20)
        Me.LabelCampo4.Text = "Campo4"
        Me.LabelCampo4.AutoSize = False
        Me.Controls.Add(Me.LabelCampo4)
        '
        'LabelCampo3
        '
        Me.LabelCampo3.Name = "LabelCampo3"
        Me.LabelCampo3.Location = New System.Drawing.Point(119, 706)
        Me.LabelCampo3.Size = New System.Drawing.Size(110, 20)
        Me.LabelCampo3.Text = "Campo3"
        Me.LabelCampo3.AutoSize = False
        Me.Controls.Add(Me.LabelCampo3)
        '
        'LabelCampo2
        '
        Me.LabelCampo2.Name = "LabelCampo2"
        Me.LabelCampo2.Location = New System.Drawing.Point(233, 706)
        Me.LabelCampo2.Size = New System.Drawing.Size(110, 20)
        Me.LabelCampo2.Text = "Campo2"
        Me.LabelCampo2.AutoSize = False
        Me.Controls.Add(Me.LabelCampo2)
        '
        'LabelCampo1
        '
        Me.LabelCampo1.Name = "LabelCampo1"
        Me.LabelCampo1.Location = New System.Drawing.Point(347, 706)
        Me.LabelCampo1.Size = New System.Drawing.Size(110, 20)
        Me.LabelCampo1.Text = "Campo1"
        Me.LabelCampo1.AutoSize = False
        Me.Controls.Add(Me.LabelCampo1)
        '
        'Campo4
        '
        Me.Campo4.Name = "Campo4"
        Me.Campo4.Location = New System.Drawing.Point(461, 706)
        Me.Campo4.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Campo4)
        '
        'Campo3
        '
        Me.Campo3.Name = "Campo3"
        Me.Campo3.Location = New System.Drawing.Point(595, 706)
        Me.Campo3.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Campo3)
        '
        'Campo2
        '
        Me.Campo2.Name = "Campo2"
        Me.Campo2.Location = New System.Drawing.Point(729, 706)
        Me.Campo2.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Campo2)
        '
        'Campo1
        '
        Me.Campo1.Name = "Campo1"
        Me.Campo1.Location = New System.Drawing.Point(863, 706)
        Me.Campo1.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Campo1)
        '
        'GroupBox32
        '
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Location = New System.Drawing.Point(997, 706)
        Me.GroupBox32.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox32.Text = "GroupBox32"
        Me.Controls.Add(Me.GroupBox32)
        '
        'GroupBox29
        '
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Location = New System.Drawing.Point(5, 750)
        Me.GroupBox29.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox29.Text = "GroupBox29"
        Me.Controls.Add(Me.GroupBox29)
        '
        'FunzioniRighe
        '
        Me.FunzioniRighe.Name = "FunzioniRighe"
        Me.FunzioniRighe.Location = New System.Drawing.Point(229, 750)
        Me.FunzioniRighe.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.FunzioniRighe)
        '
        'GroupBox33
        '
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Location = New System.Drawing.Point(363, 750)
        Me.GroupBox33.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox33.Text = "GroupBox33"
        Me.Controls.Add(Me.GroupBox33)
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Location = New System.Drawing.Point(587, 750)
        Me.Label27.Size = New System.Drawing.Size(110, 20)
        Me.Label27.Text = "Label27"
        Me.Label27.AutoSize = False
        Me.Controls.Add(Me.Label27)
        '
        'TabControl1
        '
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Location = New System.Drawing.Point(5, 794)
        Me.TabControl1.Size = New System.Drawing.Size(620, 230)
        Me.Controls.Add(Me.TabControl1)
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "1"
        Me.TabPage1.AutoScroll = True
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "2"
        Me.TabPage2.AutoScroll = True
        '
        'LabelMagazzino
        '
        Me.LabelMagazzino.Name = "LabelMagazzino"
        Me.LabelMagazzino.Location = New System.Drawing.Point(629, 794)
        Me.LabelMagazzino.Size = New System.Drawing.Size(110, 20)
        Me.LabelMagazzino.Text = "Magazzino"
        Me.LabelMagazzino.AutoSize = False
        Me.Controls.Add(Me.LabelMagazzino)
        '
        'GroupBox34
        '
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Location = New System.Drawing.Point(743, 794)
        Me.GroupBox34.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox34.Text = "GroupBox34"
        Me.Controls.Add(Me.GroupBox34)
        '
        'GroupBoxDatiAccompagnatori
        '
        Me.GroupBoxDatiAccompagnatori.Name = "GroupBoxDatiAccompagnatori"
        Me.GroupBoxDatiAccompagnatori.Location = New System.Drawing.Point(967, 794)
        Me.GroupBoxDatiAccompagnatori.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxDatiAccompagnatori.Text = "GroupBoxDatiAccompagnatori"
        Me.Controls.Add(Me.GroupBoxDatiAccompagnatori)
        '
        'Label31
        '
        Me.Label31.Name = "Label31"
        Me.Label31.Location = New System.Drawing.Point(5, 1028)
        Me.Label31.Size = New System.Drawing.Size(110, 20)
        Me.Label31.Text = "Label31"
        Me.Label31.AutoSize = False
        Me.Controls.Add(Me.Label31)
        '
        'GroupBoxNoteDocumento
        '
        Me.GroupBoxNoteDocumento.Name = "GroupBoxNoteDocumento"
        Me.GroupBoxNoteDocumento.Location = New System.Drawing.Point(119, 1028)
        Me.GroupBoxNoteDocumento.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxNoteDocumento.Text = "GroupBoxNoteDocumento"
        Me.Controls.Add(Me.GroupBoxNoteDocumento)
        '
        'Label67
        '
        Me.Label67.Name = "Label67"
        Me.Label67.Location = New System.Drawing.Point(343, 1028)
        Me.Label67.Size = New System.Drawing.Size(110, 20)
        Me.Label67.Text = "Label67"
        Me.Label67.AutoSize = False
        Me.Controls.Add(Me.Label67)
        '
        'VisualizzaDatiAccompagnatori
        '
        Me.VisualizzaDatiAccompagnatori.Name = "VisualizzaDatiAccompagnatori"
        Me.VisualizzaDatiAccompagnatori.Location = New System.Drawing.Point(457, 1028)
        Me.VisualizzaDatiAccompagnatori.Size = New System.Drawing.Size(90, 25)
        Me.VisualizzaDatiAccompagnatori.Text = "VisualizzaDatiAccompagnatori"
        Me.Controls.Add(Me.VisualizzaDatiAccompagnatori)
        '
        'VisualizzaNote
        '
        Me.VisualizzaNote.Name = "VisualizzaNote"
        Me.VisualizzaNote.Location = New System.Drawing.Point(551, 1028)
        Me.VisualizzaNote.Size = New System.Drawing.Size(90, 25)
        Me.VisualizzaNote.Text = "VisualizzaNote"
        Me.Controls.Add(Me.VisualizzaNote)
        '
        'GroupBox8
        '
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Location = New System.Drawing.Point(645, 1028)
        Me.GroupBox8.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox8.Text = "GroupBox8"
        Me.Controls.Add(Me.GroupBox8)
        '
        'GroupBox35
        '
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Location = New System.Drawing.Point(869, 1028)
        Me.GroupBox35.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox35.Text = "GroupBox35"
        Me.Controls.Add(Me.GroupBox35)
        '
        'Label35
        '
        Me.Label35.Name = "Label35"
        Me.Label35.Location = New System.Drawing.Point(1093, 1028)
        Me.Label35.Size = New System.Drawing.Size(110, 20)
        Me.Label35.Text = "Label35"
        Me.Label35.AutoSize = False
        Me.Controls.Add(Me.Label35)
        '
        'Label32
        '
        Me.Label32.Name = "Label32"
        Me.Label32.Location = New System.Drawing.Point(5, 1072)
        Me.Label32.Size = New System.Drawing.Size(110, 20)
        Me.Label32.Text = "Label32"
        Me.Label32.AutoSize = False
        Me.Controls.Add(Me.Label32)
        '
        'Label33
        '
        Me.Label33.Name = "Label33"
        Me.Label33.Location = New System.Drawing.Point(119, 1072)
        Me.Label33.Size = New System.Drawing.Size(110, 20)
        Me.Label33.Text = "Label33"
        Me.Label33.AutoSize = False
        Me.Controls.Add(Me.Label33)
        '
        'GroupBox36
        '
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Location = New System.Drawing.Point(233, 1072)
        Me.GroupBox36.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox36.Text = "GroupBox36"
        Me.Controls.Add(Me.GroupBox36)
        '
        'ImmagineSalva1
        '
        Me.ImmagineSalva1.Name = "ImmagineSalva1"
        Me.ImmagineSalva1.Location = New System.Drawing.Point(457, 1072)
        Me.ImmagineSalva1.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineSalva1)
        '
        'ImmagineSalva0
        '
        Me.ImmagineSalva0.Name = "ImmagineSalva0"
        Me.ImmagineSalva0.Location = New System.Drawing.Point(485, 1072)
        Me.ImmagineSalva0.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineSalva0)
        '
        'LabelSplitPayment
        '
        Me.LabelSplitPayment.Name = "LabelSplitPayment"
        Me.LabelSplitPayment.Location = New System.Drawing.Point(513, 1072)
        Me.LabelSplitPayment.Size = New System.Drawing.Size(110, 20)
        Me.LabelSplitPayment.Text = "SplitPayment"
        Me.LabelSplitPayment.AutoSize = False
        Me.Controls.Add(Me.LabelSplitPayment)
        '
        'LinkLabelChiudiAnteprimaDocumento
        '
        Me.LinkLabelChiudiAnteprimaDocumento.Name = "LinkLabelChiudiAnteprimaDocumento"
        Me.LinkLabelChiudiAnteprimaDocumento.Location = New System.Drawing.Point(627, 1072)
        Me.LinkLabelChiudiAnteprimaDocumento.Size = New System.Drawing.Size(130, 20)
        Me.LinkLabelChiudiAnteprimaDocumento.Text = "LinkLabelChiudiAnteprimaDocumento"
        Me.Controls.Add(Me.LinkLabelChiudiAnteprimaDocumento)
        '
        'Label43
        '
        Me.Label43.Name = "Label43"
        Me.Label43.Location = New System.Drawing.Point(761, 1072)
        Me.Label43.Size = New System.Drawing.Size(110, 20)
        Me.Label43.Text = "Label43"
        Me.Label43.AutoSize = False
        Me.Controls.Add(Me.Label43)
        '
        'BonificoPagamentoManuale
        '
        Me.BonificoPagamentoManuale.Name = "BonificoPagamentoManuale"
        Me.BonificoPagamentoManuale.Location = New System.Drawing.Point(5, 188)
        Me.BonificoPagamentoManuale.Size = New System.Drawing.Size(160, 22)
        Me.BonificoPagamentoManuale.Text = "BonificoPagamentoManuale"
        Me.TabPagePagamento.Controls.Add(Me.BonificoPagamentoManuale)
        '
        'Label44
        '
        Me.Label44.Name = "Label44"
        Me.Label44.Location = New System.Drawing.Point(875, 1072)
        Me.Label44.Size = New System.Drawing.Size(110, 20)
        Me.Label44.Text = "Label44"
        Me.Label44.AutoSize = False
        Me.Controls.Add(Me.Label44)
        '
        'GroupBox37
        '
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Location = New System.Drawing.Point(989, 1072)
        Me.GroupBox37.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox37.Text = "GroupBox37"
        Me.Controls.Add(Me.GroupBox37)
        '
        'AbilitaEnasarco
        '
        Me.AbilitaEnasarco.Name = "AbilitaEnasarco"
        Me.AbilitaEnasarco.Location = New System.Drawing.Point(5, 1116)
        Me.AbilitaEnasarco.Size = New System.Drawing.Size(160, 22)
        Me.AbilitaEnasarco.Text = "AbilitaEnasarco"
        Me.Controls.Add(Me.AbilitaEnasarco)
        '
        'GroupBox38
        '
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Location = New System.Drawing.Point(169, 1116)
        Me.GroupBox38.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox38.Text = "GroupBox38"
        Me.Controls.Add(Me.GroupBox38)
        '
        'EnasarcoPagato
        '
        Me.EnasarcoPagato.Name = "EnasarcoPagato"
        Me.EnasarcoPagato.Location = New System.Drawing.Point(393, 1116)
        Me.EnasarcoPagato.Size = New System.Drawing.Size(160, 22)
        Me.EnasarcoPagato.Text = "EnasarcoPagato"
        Me.Controls.Add(Me.EnasarcoPagato)
        '
        'GroupBoxEnasarco
        '
        Me.GroupBoxEnasarco.Name = "GroupBoxEnasarco"
        Me.GroupBoxEnasarco.Location = New System.Drawing.Point(557, 1116)
        Me.GroupBoxEnasarco.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxEnasarco.Text = "GroupBoxEnasarco"
        Me.Controls.Add(Me.GroupBoxEnasarco)
        '
        'PercentualeCalcoloEnasarco
        '
        Me.PercentualeCalcoloEnasarco.Name = "PercentualeCalcoloEnasarco"
        Me.PercentualeCalcoloEnasarco.Location = New System.Drawing.Point(781, 1116)
        Me.PercentualeCalcoloEnasarco.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.PercentualeCalcoloEnasarco)
        '
        'TotaleEnasarco
        '
        Me.TotaleEnasarco.Name = "TotaleEnasarco"
        Me.TotaleEnasarco.Location = New System.Drawing.Point(895, 1116)
        Me.TotaleEnasarco.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TotaleEnasarco)
        '
        'TotaleImponibileEnasarco
        '
        Me.TotaleImponibileEnasarco.Name = "TotaleImponibileEnasarco"
        Me.TotaleImponibileEnasarco.Location = New System.Drawing.Point(1009, 1116)
        Me.TotaleImponibileEnasarco.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TotaleImponibileEnasarco)
        '
        'PercentualeEnasarco
        '
        Me.PercentualeEnasarco.Name = "PercentualeEnasarco"
        Me.PercentualeEnasarco.Location = New System.Drawing.Point(1123, 1116)
        Me.PercentualeEnasarco.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.PercentualeEnasarco)
        '
        'Label45
        '
        Me.Label45.Name = "Label45"
        Me.Label45.Location = New System.Drawing.Point(5, 1160)
        Me.Label45.Size = New System.Drawing.Size(110, 20)
        Me.Label45.Text = "Label45"
        Me.Label45.AutoSize = False
        Me.Controls.Add(Me.Label45)
        '
        'Label46
        '
        Me.Label46.Name = "Label46"
        Me.Label46.Location = New System.Drawing.Point(119, 1160)
        Me.Label46.Size = New System.Drawing.Size(110, 20)
        Me.Label46.Text = "Label46"
        Me.Label46.AutoSize = False
        Me.Controls.Add(Me.Label46)
        '
        'Label54
        '
        Me.Label54.Name = "Label54"
        Me.Label54.Location = New System.Drawing.Point(233, 1160)
        Me.Label54.Size = New System.Drawing.Size(110, 20)
        Me.Label54.Text = "Label54"
        Me.Label54.AutoSize = False
        Me.Controls.Add(Me.Label54)
        '
        'SelezionaEnasarco
        '
        Me.SelezionaEnasarco.Name = "SelezionaEnasarco"
        Me.SelezionaEnasarco.Location = New System.Drawing.Point(347, 1160)
        Me.SelezionaEnasarco.Size = New System.Drawing.Size(90, 25)
        Me.SelezionaEnasarco.Text = "SelezionaEnasarco"
        Me.Controls.Add(Me.SelezionaEnasarco)
        '
        'DeselezionaEnasarco
        '
        Me.DeselezionaEnasarco.Name = "DeselezionaEnasarco"
        Me.DeselezionaEnasarco.Location = New System.Drawing.Point(441, 1160)
        Me.DeselezionaEnasarco.Size = New System.Drawing.Size(90, 25)
        Me.DeselezionaEnasarco.Text = "DeselezionaEnasarco"
        Me.Controls.Add(Me.DeselezionaEnasarco)
        '
        'LabelCalcoloRitenuta
        '
        Me.LabelCalcoloRitenuta.Name = "LabelCalcoloRitenuta"
        Me.LabelCalcoloRitenuta.Location = New System.Drawing.Point(535, 1160)
        Me.LabelCalcoloRitenuta.Size = New System.Drawing.Size(110, 20)
        Me.LabelCalcoloRitenuta.Text = "CalcoloRitenuta"
        Me.LabelCalcoloRitenuta.AutoSize = False
        Me.Controls.Add(Me.LabelCalcoloRitenuta)
        '
        'LabelCalcoloEnasarco
        '
        Me.LabelCalcoloEnasarco.Name = "LabelCalcoloEnasarco"
        Me.LabelCalcoloEnasarco.Location = New System.Drawing.Point(649, 1160)
        Me.LabelCalcoloEnasarco.Size = New System.Drawing.Size(110, 20)
        Me.LabelCalcoloEnasarco.Text = "CalcoloEnasarco"
        Me.LabelCalcoloEnasarco.AutoSize = False
        Me.Controls.Add(Me.LabelCalcoloEnasarco)
        '
        'LabelCalcoloRitenutaImporto
        '
        Me.LabelCalcoloRitenutaImporto.Name = "LabelCalcoloRitenutaImporto"
        Me.LabelCalcoloRitenutaImporto.Location = New System.Drawing.Point(763, 1160)
        Me.LabelCalcoloRitenutaImporto.Size = New System.Drawing.Size(110, 20)
        Me.LabelCalcoloRitenutaImporto.Text = "CalcoloRitenutaImporto"
        Me.LabelCalcoloRitenutaImporto.AutoSize = False
        Me.Controls.Add(Me.LabelCalcoloRitenutaImporto)
        '
        'LabelCalcoloEnasarcoImporto
        '
        Me.LabelCalcoloEnasarcoImporto.Name = "LabelCalcoloEnasarcoImporto"
        Me.LabelCalcoloEnasarcoImporto.Location = New System.Drawing.Point(877, 1160)
        Me.LabelCalcoloEnasarcoImporto.Size = New System.Drawing.Size(110, 20)
        Me.LabelCalcoloEnasarcoImporto.Text = "CalcoloEnasarcoImporto"
        Me.LabelCalcoloEnasarcoImporto.AutoSize = False
        Me.Controls.Add(Me.LabelCalcoloEnasarcoImporto)
        '
        'InfoEnasarco
        '
        Me.InfoEnasarco.Name = "InfoEnasarco"
        Me.InfoEnasarco.Location = New System.Drawing.Point(991, 1160)
        Me.InfoEnasarco.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.InfoEnasarco)
        '
        'DataRiferimentoEnasarco
        '
        Me.DataRiferimentoEnasarco.Name = "DataRiferimentoEnasarco"
        Me.DataRiferimentoEnasarco.Location = New System.Drawing.Point(1019, 1160)
        Me.DataRiferimentoEnasarco.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.DataRiferimentoEnasarco)
        '
        'Commessa
        '
        Me.Commessa.Name = "Commessa"
        Me.Commessa.Location = New System.Drawing.Point(5, 1189)
        Me.Commessa.Size = New System.Drawing.Size(140, 22)
        Me.Commessa.Text = "Commessa"
        Me.Controls.Add(Me.Commessa)
        '
        'Destinazione
        '
        Me.Destinazione.Name = "Destinazione"
        Me.Destinazione.Location = New System.Drawing.Point(149, 1189)
        Me.Destinazione.Size = New System.Drawing.Size(140, 22)
        Me.Destinazione.Text = "Destinazione"
        Me.Controls.Add(Me.Destinazione)
        '
        'Intestatario
        '
        Me.Intestatario.Name = "Intestatario"
        Me.Intestatario.Location = New System.Drawing.Point(293, 1189)
        Me.Intestatario.Size = New System.Drawing.Size(140, 22)
        Me.Intestatario.Text = "Intestatario"
        Me.Controls.Add(Me.Intestatario)
        '
        'CodiceUfficio
        '
        Me.CodiceUfficio.Name = "CodiceUfficio"
        Me.CodiceUfficio.Location = New System.Drawing.Point(437, 1189)
        Me.CodiceUfficio.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodiceUfficio)
        '
        'PEC
        '
        Me.PEC.Name = "PEC"
        Me.PEC.Location = New System.Drawing.Point(551, 1189)
        Me.PEC.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.PEC)
        '
        'LabelCampoAltro
        '
        Me.LabelCampoAltro.Name = "LabelCampoAltro"
        Me.LabelCampoAltro.Location = New System.Drawing.Point(665, 1189)
        Me.LabelCampoAltro.Size = New System.Drawing.Size(110, 20)
        Me.LabelCampoAltro.Text = "CampoAltro"
        Me.LabelCampoAltro.AutoSize = False
        Me.Controls.Add(Me.LabelCampoAltro)
        '
        'GroupBox39
        '
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Location = New System.Drawing.Point(779, 1189)
        Me.GroupBox39.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox39.Text = "GroupBox39"
        Me.Controls.Add(Me.GroupBox39)
        '
        'GroupBoxIntestatario
        '
        Me.GroupBoxIntestatario.Name = "GroupBoxIntestatario"
        Me.GroupBoxIntestatario.Location = New System.Drawing.Point(1003, 1189)
        Me.GroupBoxIntestatario.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxIntestatario.Text = "GroupBoxIntestatario"
        Me.Controls.Add(Me.GroupBoxIntestatario)
        '
        'LabelCodiceFiscale
        '
        Me.LabelCodiceFiscale.Name = "LabelCodiceFiscale"
        Me.LabelCodiceFiscale.Location = New System.Drawing.Point(5, 1233)
        Me.LabelCodiceFiscale.Size = New System.Drawing.Size(110, 20)
        Me.LabelCodiceFiscale.Text = "CodiceFiscale"
        Me.LabelCodiceFiscale.AutoSize = False
        Me.Controls.Add(Me.LabelCodiceFiscale)
        '
        'LabelPartitaIva
        '
        Me.LabelPartitaIva.Name = "LabelPartitaIva"
        Me.LabelPartitaIva.Location = New System.Drawing.Point(119, 1233)
        Me.LabelPartitaIva.Size = New System.Drawing.Size(110, 20)
        Me.LabelPartitaIva.Text = "PartitaIva"
        Me.LabelPartitaIva.AutoSize = False
        Me.Controls.Add(Me.LabelPartitaIva)
        '
        'LabelPEC
        '
        Me.LabelPEC.Name = "LabelPEC"
        Me.LabelPEC.Location = New System.Drawing.Point(233, 1233)
        Me.LabelPEC.Size = New System.Drawing.Size(110, 20)
        Me.LabelPEC.Text = "PEC"
        Me.LabelPEC.AutoSize = False
        Me.Controls.Add(Me.LabelPEC)
        '
        'LabelCodiceUfficio
        '
        Me.LabelCodiceUfficio.Name = "LabelCodiceUfficio"
        Me.LabelCodiceUfficio.Location = New System.Drawing.Point(347, 1233)
        Me.LabelCodiceUfficio.Size = New System.Drawing.Size(110, 20)
        Me.LabelCodiceUfficio.Text = "CodiceUfficio"
        Me.LabelCodiceUfficio.AutoSize = False
        Me.Controls.Add(Me.LabelCodiceUfficio)
        '
        'LabelNazione
        '
        Me.LabelNazione.Name = "LabelNazione"
        Me.LabelNazione.Location = New System.Drawing.Point(461, 1233)
        Me.LabelNazione.Size = New System.Drawing.Size(110, 20)
        Me.LabelNazione.Text = "Nazione"
        Me.LabelNazione.AutoSize = False
        Me.Controls.Add(Me.LabelNazione)
        '
        'LabelProvincia
        '
        Me.LabelProvincia.Name = "LabelProvincia"
        Me.LabelProvincia.Location = New System.Drawing.Point(575, 1233)
        Me.LabelProvincia.Size = New System.Drawing.Size(110, 20)
        Me.LabelProvincia.Text = "Provincia"
        Me.LabelProvincia.AutoSize = False
        Me.Controls.Add(Me.LabelProvincia)
        '
        'LabelComune
        '
        Me.LabelComune.Name = "LabelComune"
        Me.LabelComune.Location = New System.Drawing.Point(689, 1233)
        Me.LabelComune.Size = New System.Drawing.Size(110, 20)
        Me.LabelComune.Text = "Comune"
        Me.LabelComune.AutoSize = False
        Me.Controls.Add(Me.LabelComune)
        '
        'LabelCap
        '
        Me.LabelCap.Name = "LabelCap"
        Me.LabelCap.Location = New System.Drawing.Point(803, 1233)
        Me.LabelCap.Size = New System.Drawing.Size(110, 20)
        Me.LabelCap.Text = "Cap"
        Me.LabelCap.AutoSize = False
        Me.Controls.Add(Me.LabelCap)
        '
        'LabelIndirizzo
        '
        Me.LabelIndirizzo.Name = "LabelIndirizzo"
        Me.LabelIndirizzo.Location = New System.Drawing.Point(917, 1233)
        Me.LabelIndirizzo.Size = New System.Drawing.Size(110, 20)
        Me.LabelIndirizzo.Text = "Indirizzo"
        Me.LabelIndirizzo.AutoSize = False
        Me.Controls.Add(Me.LabelIndirizzo)
        '
        'LabelRagioneSociale
        '
        Me.LabelRagioneSociale.Name = "LabelRagioneSociale"
        Me.LabelRagioneSociale.Location = New System.Drawing.Point(1031, 1233)
        Me.LabelRagioneSociale.Size = New System.Drawing.Size(110, 20)
        Me.LabelRagioneSociale.Text = "RagioneSociale"
        Me.LabelRagioneSociale.AutoSize = False
        Me.Controls.Add(Me.LabelRagioneSociale)
        '
        'LabelCodiceAnagrafica
        '
        Me.LabelCodiceAnagrafica.Name = "LabelCodiceAnagrafica"
        Me.LabelCodiceAnagrafica.Location = New System.Drawing.Point(1145, 1233)
        Me.LabelCodiceAnagrafica.Size = New System.Drawing.Size(110, 20)
        Me.LabelCodiceAnagrafica.Text = "CodiceAnagrafica"
        Me.LabelCodiceAnagrafica.AutoSize = False
        Me.Controls.Add(Me.LabelCodiceAnagrafica)
        '
        'GroupBoxDestinazione
        '
        Me.GroupBoxDestinazione.Name = "GroupBoxDestinazione"
        Me.GroupBoxDestinazione.Location = New System.Drawing.Point(5, 1257)
        Me.GroupBoxDestinazione.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxDestinazione.Text = "GroupBoxDestinazione"
        Me.Controls.Add(Me.GroupBoxDestinazione)
        '
        'LabelNoteDestinazione
        '
        Me.LabelNoteDestinazione.Name = "LabelNoteDestinazione"
        Me.LabelNoteDestinazione.Location = New System.Drawing.Point(229, 1257)
        Me.LabelNoteDestinazione.Size = New System.Drawing.Size(110, 20)
        Me.LabelNoteDestinazione.Text = "NoteDestinazione"
        Me.LabelNoteDestinazione.AutoSize = False
        Me.Controls.Add(Me.LabelNoteDestinazione)
        '
        'LabelTelefonoDestinazione
        '
        Me.LabelTelefonoDestinazione.Name = "LabelTelefonoDestinazione"
        Me.LabelTelefonoDestinazione.Location = New System.Drawing.Point(343, 1257)
        Me.LabelTelefonoDestinazione.Size = New System.Drawing.Size(110, 20)
        Me.LabelTelefonoDestinazione.Text = "TelefonoDestinazione"
        Me.LabelTelefonoDestinazione.AutoSize = False
        Me.Controls.Add(Me.LabelTelefonoDestinazione)
        '
        'LabelStatoDestinazione
        '
        Me.LabelStatoDestinazione.Name = "LabelStatoDestinazione"
        Me.LabelStatoDestinazione.Location = New System.Drawing.Point(457, 1257)
        Me.LabelStatoDestinazione.Size = New System.Drawing.Size(110, 20)
        Me.LabelStatoDestinazione.Text = "StatoDestinazione"
        Me.LabelStatoDestinazione.AutoSize = False
        Me.Controls.Add(Me.LabelStatoDestinazione)
        '
        'LabelProvinciaDestinazione
        '
        Me.LabelProvinciaDestinazione.Name = "LabelProvinciaDestinazione"
        Me.LabelProvinciaDestinazione.Location = New System.Drawing.Point(571, 1257)
        Me.LabelProvinciaDestinazione.Size = New System.Drawing.Size(110, 20)
        Me.LabelProvinciaDestinazione.Text = "ProvinciaDestinazione"
        Me.LabelProvinciaDestinazione.AutoSize = False
        Me.Controls.Add(Me.LabelProvinciaDestinazione)
        '
        'LabelComuneDestinazione
        '
        Me.LabelComuneDestinazione.Name = "LabelComuneDestinazione"
        Me.LabelComuneDestinazione.Location = New System.Drawing.Point(685, 1257)
        Me.LabelComuneDestinazione.Size = New System.Drawing.Size(110, 20)
        Me.LabelComuneDestinazione.Text = "ComuneDestinazione"
        Me.LabelComuneDestinazione.AutoSize = False
        Me.Controls.Add(Me.LabelComuneDestinazione)
        '
        'LabelCapDestinazione
        '
        Me.LabelCapDestinazione.Name = "LabelCapDestinazione"
        Me.LabelCapDestinazione.Location = New System.Drawing.Point(799, 1257)
        Me.LabelCapDestinazione.Size = New System.Drawing.Size(110, 20)
        Me.LabelCapDestinazione.Text = "CapDestinazione"
        Me.LabelCapDestinazione.AutoSize = False
        Me.Controls.Add(Me.LabelCapDestinazione)
        '
        'LabelRagioneSocialeDestinazione
        '
        Me.LabelRagioneSocialeDestinazione.Name = "LabelRagioneSocialeDestinazione"
        Me.LabelRagioneSocialeDestinazione.Location = New System.Drawing.Point(913, 1257)
        Me.LabelRagioneSocialeDestinazione.Size = New System.Drawing.Size(110, 20)
        Me.LabelRagioneSocialeDestinazione.Text = "RagioneSocialeDestinazione"
        Me.LabelRagioneSocialeDestinazione.AutoSize = False
        Me.Controls.Add(Me.LabelRagioneSocialeDestinazione)
        '
        'LabelIndirizzoDestinazione
        '
        Me.LabelIndirizzoDestinazione.Name = "LabelIndirizzoDestinazione"
        Me.LabelIndirizzoDestinazione.Location = New System.Drawing.Point(1027, 1257)
        Me.LabelIndirizzoDestinazione.Size = New System.Drawing.Size(110, 20)
        Me.LabelIndirizzoDestinazione.Text = "IndirizzoDestinazione"
        Me.LabelIndirizzoDestinazione.AutoSize = False
        Me.Controls.Add(Me.LabelIndirizzoDestinazione)
        '
        'GroupBoxCommessa
        '
        Me.GroupBoxCommessa.Name = "GroupBoxCommessa"
        Me.GroupBoxCommessa.Location = New System.Drawing.Point(5, 1301)
        Me.GroupBoxCommessa.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxCommessa.Text = "GroupBoxCommessa"
        Me.Controls.Add(Me.GroupBoxCommessa)
        '
        'LabelCodiceCommessa
        '
        Me.LabelCodiceCommessa.Name = "LabelCodiceCommessa"
        Me.LabelCodiceCommessa.Location = New System.Drawing.Point(229, 1301)
        Me.LabelCodiceCommessa.Size = New System.Drawing.Size(110, 20)
        Me.LabelCodiceCommessa.Text = "CodiceCommessa"
        Me.LabelCodiceCommessa.AutoSize = False
        Me.Controls.Add(Me.LabelCodiceCommessa)
        '
        'LabelAnnotazioniCommessa
        '
        Me.LabelAnnotazioniCommessa.Name = "LabelAnnotazioniCommessa"
        Me.LabelAnnotazioniCommessa.Location = New System.Drawing.Point(343, 1301)
        Me.LabelAnnotazioniCommessa.Size = New System.Drawing.Size(110, 20)
        Me.LabelAnnotazioniCommessa.Text = "AnnotazioniCommessa"
        Me.LabelAnnotazioniCommessa.AutoSize = False
        Me.Controls.Add(Me.LabelAnnotazioniCommessa)
        '
        'ImmagineInviaFatturaElettronica1
        '
        Me.ImmagineInviaFatturaElettronica1.Name = "ImmagineInviaFatturaElettronica1"
        Me.ImmagineInviaFatturaElettronica1.Location = New System.Drawing.Point(457, 1301)
        Me.ImmagineInviaFatturaElettronica1.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineInviaFatturaElettronica1)
        '
        'ImmagineInviaFatturaElettronica0
        '
        Me.ImmagineInviaFatturaElettronica0.Name = "ImmagineInviaFatturaElettronica0"
        Me.ImmagineInviaFatturaElettronica0.Location = New System.Drawing.Point(485, 1301)
        Me.ImmagineInviaFatturaElettronica0.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineInviaFatturaElettronica0)
        '
        'GroupBoxStatoInvioFE
        '
        Me.GroupBoxStatoInvioFE.Name = "GroupBoxStatoInvioFE"
        Me.GroupBoxStatoInvioFE.Location = New System.Drawing.Point(5, 5)
        Me.GroupBoxStatoInvioFE.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxStatoInvioFE.Text = "GroupBoxStatoInvioFE"
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.GroupBoxStatoInvioFE)
        '
        'LabelStatoFE
        '
        Me.LabelStatoFE.Name = "LabelStatoFE"
        Me.LabelStatoFE.Location = New System.Drawing.Point(513, 1301)
        Me.LabelStatoFE.Size = New System.Drawing.Size(110, 20)
        Me.LabelStatoFE.Text = "StatoFE"
        Me.LabelStatoFE.AutoSize = False
        Me.Controls.Add(Me.LabelStatoFE)
        '
        'LabelProgressivoFE
        '
        Me.LabelProgressivoFE.Name = "LabelProgressivoFE"
        Me.LabelProgressivoFE.Location = New System.Drawing.Point(229, 5)
        Me.LabelProgressivoFE.Size = New System.Drawing.Size(110, 20)
        Me.LabelProgressivoFE.Text = "ProgressivoFE"
        Me.LabelProgressivoFE.AutoSize = False
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.LabelProgressivoFE)
        '
        'GroupBox40
        '
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Location = New System.Drawing.Point(627, 1301)
        Me.GroupBox40.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox40.Text = "GroupBox40"
        Me.Controls.Add(Me.GroupBox40)
        '
        'GroupBox41
        '
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Location = New System.Drawing.Point(851, 1301)
        Me.GroupBox41.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox41.Text = "GroupBox41"
        Me.Controls.Add(Me.GroupBox41)
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Location = New System.Drawing.Point(5, 1345)
        Me.Panel1.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.Panel1)
        '
        'LabelProgressivoInvioFEInviato
        '
        Me.LabelProgressivoInvioFEInviato.Name = "LabelProgressivoInvioFEInviato"
        Me.LabelProgressivoInvioFEInviato.Location = New System.Drawing.Point(343, 5)
        Me.LabelProgressivoInvioFEInviato.Size = New System.Drawing.Size(110, 20)
        Me.LabelProgressivoInvioFEInviato.Text = "ProgressivoInvioFEInviato"
        Me.LabelProgressivoInvioFEInviato.AutoSize = False
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.LabelProgressivoInvioFEInviato)
        '
        'GroupBox42
        '
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Location = New System.Drawing.Point(229, 1345)
        Me.GroupBox42.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox42.Text = "GroupBox42"
        Me.Controls.Add(Me.GroupBox42)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(453, 1345)
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.Text = "Label7"
        Me.Label7.AutoSize = False
        Me.Controls.Add(Me.Label7)
        '
        'ApriRiferimenti
        '
        Me.ApriRiferimenti.Name = "ApriRiferimenti"
        Me.ApriRiferimenti.Location = New System.Drawing.Point(567, 1345)
        Me.ApriRiferimenti.Size = New System.Drawing.Size(160, 22)
        Me.ApriRiferimenti.Text = "ApriRiferimenti"
        Me.Controls.Add(Me.ApriRiferimenti)
        '
        'ComboRiferimentoDocumento
        '
        Me.ComboRiferimentoDocumento.Name = "ComboRiferimentoDocumento"
        Me.ComboRiferimentoDocumento.Location = New System.Drawing.Point(731, 1345)
        Me.ComboRiferimentoDocumento.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.ComboRiferimentoDocumento)
        '
        'GroupBoxDatiAggiuntiviParametriPagamento
        '
        Me.GroupBoxDatiAggiuntiviParametriPagamento.Name = "GroupBoxDatiAggiuntiviParametriPagamento"
        Me.GroupBoxDatiAggiuntiviParametriPagamento.Location = New System.Drawing.Point(169, 188)
        Me.GroupBoxDatiAggiuntiviParametriPagamento.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxDatiAggiuntiviParametriPagamento.Text = "GroupBoxDatiAggiuntiviParametriPagamento"
        Me.TabPagePagamento.Controls.Add(Me.GroupBoxDatiAggiuntiviParametriPagamento)
        '
        'GroupBox43
        '
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Location = New System.Drawing.Point(865, 1345)
        Me.GroupBox43.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox43.Text = "GroupBox43"
        Me.Controls.Add(Me.GroupBox43)
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Location = New System.Drawing.Point(1089, 1345)
        Me.Label8.Size = New System.Drawing.Size(110, 20)
        Me.Label8.Text = "Label8"
        Me.Label8.AutoSize = False
        Me.Controls.Add(Me.Label8)
        '
        'GiorniPosticipaDicembre
        '
        Me.GiorniPosticipaDicembre.Name = "GiorniPosticipaDicembre"
        Me.GiorniPosticipaDicembre.Location = New System.Drawing.Point(5, 1389)
        Me.GiorniPosticipaDicembre.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.GiorniPosticipaDicembre)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Location = New System.Drawing.Point(119, 1389)
        Me.Label10.Size = New System.Drawing.Size(110, 20)
        Me.Label10.Text = "Label10"
        Me.Label10.AutoSize = False
        Me.Controls.Add(Me.Label10)
        '
        'GroupBox44
        '
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Location = New System.Drawing.Point(233, 1389)
        Me.GroupBox44.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox44.Text = "GroupBox44"
        Me.Controls.Add(Me.GroupBox44)
        '
        'RateDiDicembre
        '
        Me.RateDiDicembre.Name = "RateDiDicembre"
        Me.RateDiDicembre.Location = New System.Drawing.Point(457, 1389)
        Me.RateDiDicembre.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.RateDiDicembre)
        '
        'GroupBox45
        '
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Location = New System.Drawing.Point(591, 1389)
        Me.GroupBox45.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox45.Text = "GroupBox45"
        Me.Controls.Add(Me.GroupBox45)
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Location = New System.Drawing.Point(815, 1389)
        Me.Label14.Size = New System.Drawing.Size(110, 20)
        Me.Label14.Text = "Label14"
        Me.Label14.AutoSize = False
        Me.Controls.Add(Me.Label14)
        '
        'GiorniPosticipaAgosto
        '
        Me.GiorniPosticipaAgosto.Name = "GiorniPosticipaAgosto"
        Me.GiorniPosticipaAgosto.Location = New System.Drawing.Point(929, 1389)
        Me.GiorniPosticipaAgosto.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.GiorniPosticipaAgosto)
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Location = New System.Drawing.Point(1043, 1389)
        Me.Label16.Size = New System.Drawing.Size(110, 20)
        Me.Label16.Text = "Label16"
        Me.Label16.AutoSize = False
        Me.Controls.Add(Me.Label16)
        '
        'GroupBox46
        '
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Location = New System.Drawing.Point(5, 1433)
        Me.GroupBox46.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox46.Text = "GroupBox46"
        Me.Controls.Add(Me.GroupBox46)
        '
        'RateDiAgosto
        '
        Me.RateDiAgosto.Name = "RateDiAgosto"
        Me.RateDiAgosto.Location = New System.Drawing.Point(229, 1433)
        Me.RateDiAgosto.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.RateDiAgosto)
        '
        'CercaAnagrafica
        '
        Me.CercaAnagrafica.Name = "CercaAnagrafica"
        Me.CercaAnagrafica.Location = New System.Drawing.Point(363, 1433)
        Me.CercaAnagrafica.Size = New System.Drawing.Size(90, 25)
        Me.CercaAnagrafica.Text = "CercaAnagrafica"
        Me.Controls.Add(Me.CercaAnagrafica)
        '
        'Panel2
        '
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Location = New System.Drawing.Point(457, 1433)
        Me.Panel2.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.Panel2)
        '
        'UtentePrivato
        '
        Me.UtentePrivato.Name = "UtentePrivato"
        Me.UtentePrivato.Location = New System.Drawing.Point(681, 1433)
        Me.UtentePrivato.Size = New System.Drawing.Size(140, 22)
        Me.UtentePrivato.Text = "UtentePrivato"
        Me.Controls.Add(Me.UtentePrivato)
        '
        'PubblicaAmministrazione
        '
        Me.PubblicaAmministrazione.Name = "PubblicaAmministrazione"
        Me.PubblicaAmministrazione.Location = New System.Drawing.Point(825, 1433)
        Me.PubblicaAmministrazione.Size = New System.Drawing.Size(140, 22)
        Me.PubblicaAmministrazione.Text = "PubblicaAmministrazione"
        Me.Controls.Add(Me.PubblicaAmministrazione)
        '
        'AziendaPrivata
        '
        Me.AziendaPrivata.Name = "AziendaPrivata"
        Me.AziendaPrivata.Location = New System.Drawing.Point(969, 1433)
        Me.AziendaPrivata.Size = New System.Drawing.Size(140, 22)
        Me.AziendaPrivata.Text = "AziendaPrivata"
        Me.Controls.Add(Me.AziendaPrivata)
        '
        'Label30
        '
        Me.Label30.Name = "Label30"
        Me.Label30.Location = New System.Drawing.Point(1113, 1433)
        Me.Label30.Size = New System.Drawing.Size(110, 20)
        Me.Label30.Text = "Label30"
        Me.Label30.AutoSize = False
        Me.Controls.Add(Me.Label30)
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Location = New System.Drawing.Point(5, 1477)
        Me.Label17.Size = New System.Drawing.Size(110, 20)
        Me.Label17.Text = "Label17"
        Me.Label17.AutoSize = False
        Me.Controls.Add(Me.Label17)
        '
        'Nome
        '
        Me.Nome.Name = "Nome"
        Me.Nome.Location = New System.Drawing.Point(119, 1477)
        Me.Nome.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.Nome)
        '
        'Cognome
        '
        Me.Cognome.Name = "Cognome"
        Me.Cognome.Location = New System.Drawing.Point(233, 1477)
        Me.Cognome.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.Cognome)
        '
        'LabelNome
        '
        Me.LabelNome.Name = "LabelNome"
        Me.LabelNome.Location = New System.Drawing.Point(347, 1477)
        Me.LabelNome.Size = New System.Drawing.Size(110, 20)
        Me.LabelNome.Text = "Nome"
        Me.LabelNome.AutoSize = False
        Me.Controls.Add(Me.LabelNome)
        '
        'LabelCognome
        '
        Me.LabelCognome.Name = "LabelCognome"
        Me.LabelCognome.Location = New System.Drawing.Point(461, 1477)
        Me.LabelCognome.Size = New System.Drawing.Size(110, 20)
        Me.LabelCognome.Text = "Cognome"
        Me.LabelCognome.AutoSize = False
        Me.Controls.Add(Me.LabelCognome)
        '
        'CaricaAnagraficaGiaPresente
        '
        Me.CaricaAnagraficaGiaPresente.Name = "CaricaAnagraficaGiaPresente"
        Me.CaricaAnagraficaGiaPresente.Location = New System.Drawing.Point(575, 1477)
        Me.CaricaAnagraficaGiaPresente.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.CaricaAnagraficaGiaPresente)
        '
        'AggiornaAnagraficaWebService
        '
        Me.AggiornaAnagraficaWebService.Name = "AggiornaAnagraficaWebService"
        Me.AggiornaAnagraficaWebService.Location = New System.Drawing.Point(603, 1477)
        Me.AggiornaAnagraficaWebService.Size = New System.Drawing.Size(90, 25)
        Me.AggiornaAnagraficaWebService.Text = "AggiornaAnagraficaWebService"
        Me.Controls.Add(Me.AggiornaAnagraficaWebService)
        '
        'GroupBoxIntestatarioFatturaSemplificata
        '
        Me.GroupBoxIntestatarioFatturaSemplificata.Name = "GroupBoxIntestatarioFatturaSemplificata"
        Me.GroupBoxIntestatarioFatturaSemplificata.Location = New System.Drawing.Point(697, 1477)
        Me.GroupBoxIntestatarioFatturaSemplificata.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxIntestatarioFatturaSemplificata.Text = "GroupBoxIntestatarioFatturaSemplificata"
        Me.Controls.Add(Me.GroupBoxIntestatarioFatturaSemplificata)
        '
        'CodiceClienteFatturaSemplificata
        '
        Me.CodiceClienteFatturaSemplificata.Name = "CodiceClienteFatturaSemplificata"
        Me.CodiceClienteFatturaSemplificata.Location = New System.Drawing.Point(921, 1477)
        Me.CodiceClienteFatturaSemplificata.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodiceClienteFatturaSemplificata)
        '
        'RagioneSocialeClienteFatturaSemplificata
        '
        Me.RagioneSocialeClienteFatturaSemplificata.Name = "RagioneSocialeClienteFatturaSemplificata"
        Me.RagioneSocialeClienteFatturaSemplificata.Location = New System.Drawing.Point(1035, 1477)
        Me.RagioneSocialeClienteFatturaSemplificata.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.RagioneSocialeClienteFatturaSemplificata)
        '
        'CodiceFiscaleFatturaSemplificata
        '
        Me.CodiceFiscaleFatturaSemplificata.Name = "CodiceFiscaleFatturaSemplificata"
        Me.CodiceFiscaleFatturaSemplificata.Location = New System.Drawing.Point(1149, 1477)
        Me.CodiceFiscaleFatturaSemplificata.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodiceFiscaleFatturaSemplificata)
        '
        'Label38
        '
        Me.Label38.Name = "Label38"
        Me.Label38.Location = New System.Drawing.Point(5, 1521)
        Me.Label38.Size = New System.Drawing.Size(110, 20)
        Me.Label38.Text = "Label38"
        Me.Label38.AutoSize = False
        Me.Controls.Add(Me.Label38)
        '
        'TipoDocumentoFatturaElettronicaTrasforma
        '
        Me.TipoDocumentoFatturaElettronicaTrasforma.Name = "TipoDocumentoFatturaElettronicaTrasforma"
        Me.TipoDocumentoFatturaElettronicaTrasforma.Location = New System.Drawing.Point(119, 1521)
        Me.TipoDocumentoFatturaElettronicaTrasforma.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TipoDocumentoFatturaElettronicaTrasforma)
        '
        'TipoFatturaElettronicaSemplificataTrasforma
        '
        Me.TipoFatturaElettronicaSemplificataTrasforma.Name = "TipoFatturaElettronicaSemplificataTrasforma"
        Me.TipoFatturaElettronicaSemplificataTrasforma.Location = New System.Drawing.Point(233, 1521)
        Me.TipoFatturaElettronicaSemplificataTrasforma.Size = New System.Drawing.Size(160, 22)
        Me.TipoFatturaElettronicaSemplificataTrasforma.Text = "TipoFatturaElettronicaSemplificataTrasforma"
        Me.Controls.Add(Me.TipoFatturaElettronicaSemplificataTrasforma)
        '
        'TipoFatturaElettronicaSemplificata
        '
        Me.TipoFatturaElettronicaSemplificata.Name = "TipoFatturaElettronicaSemplificata"
        Me.TipoFatturaElettronicaSemplificata.Location = New System.Drawing.Point(397, 1521)
        Me.TipoFatturaElettronicaSemplificata.Size = New System.Drawing.Size(160, 22)
        Me.TipoFatturaElettronicaSemplificata.Text = "TipoFatturaElettronicaSemplificata"
        Me.Controls.Add(Me.TipoFatturaElettronicaSemplificata)
        '
        'Label39
        '
        Me.Label39.Name = "Label39"
        Me.Label39.Location = New System.Drawing.Point(561, 1521)
        Me.Label39.Size = New System.Drawing.Size(110, 20)
        Me.Label39.Text = "Label39"
        Me.Label39.AutoSize = False
        Me.Controls.Add(Me.Label39)
        '
        'PECFatturaSemplificata
        '
        Me.PECFatturaSemplificata.Name = "PECFatturaSemplificata"
        Me.PECFatturaSemplificata.Location = New System.Drawing.Point(675, 1521)
        Me.PECFatturaSemplificata.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.PECFatturaSemplificata)
        '
        'CodiceUfficioFatturaSemplificata
        '
        Me.CodiceUfficioFatturaSemplificata.Name = "CodiceUfficioFatturaSemplificata"
        Me.CodiceUfficioFatturaSemplificata.Location = New System.Drawing.Point(789, 1521)
        Me.CodiceUfficioFatturaSemplificata.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodiceUfficioFatturaSemplificata)
        '
        'PartitaIvaFatturaSemplificata
        '
        Me.PartitaIvaFatturaSemplificata.Name = "PartitaIvaFatturaSemplificata"
        Me.PartitaIvaFatturaSemplificata.Location = New System.Drawing.Point(903, 1521)
        Me.PartitaIvaFatturaSemplificata.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.PartitaIvaFatturaSemplificata)
        '
        'PredefinitoCodiceFiscale
        '
        Me.PredefinitoCodiceFiscale.Name = "PredefinitoCodiceFiscale"
        Me.PredefinitoCodiceFiscale.Location = New System.Drawing.Point(1017, 1521)
        Me.PredefinitoCodiceFiscale.Size = New System.Drawing.Size(140, 22)
        Me.PredefinitoCodiceFiscale.Text = "PredefinitoCodiceFiscale"
        Me.Controls.Add(Me.PredefinitoCodiceFiscale)
        '
        'PredefinitoPartitaIva
        '
        Me.PredefinitoPartitaIva.Name = "PredefinitoPartitaIva"
        Me.PredefinitoPartitaIva.Location = New System.Drawing.Point(5, 1548)
        Me.PredefinitoPartitaIva.Size = New System.Drawing.Size(140, 22)
        Me.PredefinitoPartitaIva.Text = "PredefinitoPartitaIva"
        Me.Controls.Add(Me.PredefinitoPartitaIva)
        '
        'Label40
        '
        Me.Label40.Name = "Label40"
        Me.Label40.Location = New System.Drawing.Point(149, 1548)
        Me.Label40.Size = New System.Drawing.Size(110, 20)
        Me.Label40.Text = "Label40"
        Me.Label40.AutoSize = False
        Me.Controls.Add(Me.Label40)
        '
        'SiglaNazioneFatturaSemplificata
        '
        Me.SiglaNazioneFatturaSemplificata.Name = "SiglaNazioneFatturaSemplificata"
        Me.SiglaNazioneFatturaSemplificata.Location = New System.Drawing.Point(263, 1548)
        Me.SiglaNazioneFatturaSemplificata.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.SiglaNazioneFatturaSemplificata)
        '
        'CaricaDatiUltimoDocumento
        '
        Me.CaricaDatiUltimoDocumento.Name = "CaricaDatiUltimoDocumento"
        Me.CaricaDatiUltimoDocumento.Location = New System.Drawing.Point(377, 1548)
        Me.CaricaDatiUltimoDocumento.Size = New System.Drawing.Size(90, 25)
        Me.CaricaDatiUltimoDocumento.Text = "CaricaDatiUltimoDocumento"
        Me.Controls.Add(Me.CaricaDatiUltimoDocumento)
        '
        'InformazioniScontoNettoDaPagare
        '
        Me.InformazioniScontoNettoDaPagare.Name = "InformazioniScontoNettoDaPagare"
        Me.InformazioniScontoNettoDaPagare.Location = New System.Drawing.Point(471, 1548)
        Me.InformazioniScontoNettoDaPagare.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.InformazioniScontoNettoDaPagare)
        '
        'LabelNettoDaPagare
        '
        Me.LabelNettoDaPagare.Name = "LabelNettoDaPagare"
        Me.LabelNettoDaPagare.Location = New System.Drawing.Point(499, 1548)
        Me.LabelNettoDaPagare.Size = New System.Drawing.Size(110, 20)
        Me.LabelNettoDaPagare.Text = "NettoDaPagare"
        Me.LabelNettoDaPagare.AutoSize = False
        Me.Controls.Add(Me.LabelNettoDaPagare)
        '
        'PercentualeScontoNettoDaPagare
        '
        Me.PercentualeScontoNettoDaPagare.Name = "PercentualeScontoNettoDaPagare"
        Me.PercentualeScontoNettoDaPagare.Location = New System.Drawing.Point(613, 1548)
        Me.PercentualeScontoNettoDaPagare.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.PercentualeScontoNettoDaPagare)
        '
        'Label41
        '
        Me.Label41.Name = "Label41"
        Me.Label41.Location = New System.Drawing.Point(727, 1548)
        Me.Label41.Size = New System.Drawing.Size(110, 20)
        Me.Label41.Text = "Label41"
        Me.Label41.AutoSize = False
        Me.Controls.Add(Me.Label41)
        '
        'AbilitaScontoNettoDaPagare
        '
        Me.AbilitaScontoNettoDaPagare.Name = "AbilitaScontoNettoDaPagare"
        Me.AbilitaScontoNettoDaPagare.Location = New System.Drawing.Point(841, 1548)
        Me.AbilitaScontoNettoDaPagare.Size = New System.Drawing.Size(160, 22)
        Me.AbilitaScontoNettoDaPagare.Text = "AbilitaScontoNettoDaPagare"
        Me.Controls.Add(Me.AbilitaScontoNettoDaPagare)
        '
        'GroupBoxAltriDati
        '
        Me.GroupBoxAltriDati.Name = "GroupBoxAltriDati"
        Me.GroupBoxAltriDati.Location = New System.Drawing.Point(5, 49)
        Me.GroupBoxAltriDati.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxAltriDati.Text = "GroupBoxAltriDati"
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.GroupBoxAltriDati)
        '
        'Label57
        '
        Me.Label57.Name = "Label57"
        Me.Label57.Location = New System.Drawing.Point(1005, 1548)
        Me.Label57.Size = New System.Drawing.Size(110, 20)
        Me.Label57.Text = "Label57"
        Me.Label57.AutoSize = False
        Me.Controls.Add(Me.Label57)
        '
        'GrigliaAltriDati
        '
        Me.GrigliaAltriDati.Name = "GrigliaAltriDati"
        Me.GrigliaAltriDati.Location = New System.Drawing.Point(5, 93)
        Me.GrigliaAltriDati.Size = New System.Drawing.Size(620, 150)
        Me.GrigliaAltriDati.AllowUserToAddRows = False
        Me.GrigliaAltriDati.RowHeadersWidth = 24
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.GrigliaAltriDati)
        '
        'CodiceDestinazione
        '
        Me.CodiceDestinazione.Name = "CodiceDestinazione"
        Me.CodiceDestinazione.Location = New System.Drawing.Point(1119, 1548)
        Me.CodiceDestinazione.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodiceDestinazione)
        '
        'TabPageFatturazioneElettronica
        '
        Me.TabPageFatturazioneElettronica.Name = "TabPageFatturazioneElettronica"
        Me.TabPageFatturazioneElettronica.Text = "FatturazioneElettronica"
        Me.TabPageFatturazioneElettronica.AutoScroll = True
        '
        'GroupBoxAltriDatiGestionali
        '
        Me.GroupBoxAltriDatiGestionali.Name = "GroupBoxAltriDatiGestionali"
        Me.GroupBoxAltriDatiGestionali.Location = New System.Drawing.Point(5, 247)
        Me.GroupBoxAltriDatiGestionali.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxAltriDatiGestionali.Text = "GroupBoxAltriDatiGestionali"
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.GroupBoxAltriDatiGestionali)
        '
        'Label42
        '
        Me.Label42.Name = "Label42"
        Me.Label42.Location = New System.Drawing.Point(5, 1577)
        Me.Label42.Size = New System.Drawing.Size(110, 20)
        Me.Label42.Text = "Label42"
        Me.Label42.AutoSize = False
        Me.Controls.Add(Me.Label42)
        '
        'Label55
        '
        Me.Label55.Name = "Label55"
        Me.Label55.Location = New System.Drawing.Point(119, 1577)
        Me.Label55.Size = New System.Drawing.Size(110, 20)
        Me.Label55.Text = "Label55"
        Me.Label55.AutoSize = False
        Me.Controls.Add(Me.Label55)
        '
        'Label58
        '
        Me.Label58.Name = "Label58"
        Me.Label58.Location = New System.Drawing.Point(233, 1577)
        Me.Label58.Size = New System.Drawing.Size(110, 20)
        Me.Label58.Text = "Label58"
        Me.Label58.AutoSize = False
        Me.Controls.Add(Me.Label58)
        '
        'Label59
        '
        Me.Label59.Name = "Label59"
        Me.Label59.Location = New System.Drawing.Point(347, 1577)
        Me.Label59.Size = New System.Drawing.Size(110, 20)
        Me.Label59.Text = "Label59"
        Me.Label59.AutoSize = False
        Me.Controls.Add(Me.Label59)
        '
        'Label60
        '
        Me.Label60.Name = "Label60"
        Me.Label60.Location = New System.Drawing.Point(461, 1577)
        Me.Label60.Size = New System.Drawing.Size(110, 20)
        Me.Label60.Text = "Label60"
        Me.Label60.AutoSize = False
        Me.Controls.Add(Me.Label60)
        '
        'RiferimentoNumero
        '
        Me.RiferimentoNumero.Name = "RiferimentoNumero"
        Me.RiferimentoNumero.Location = New System.Drawing.Point(229, 247)
        Me.RiferimentoNumero.Size = New System.Drawing.Size(110, 23)
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.RiferimentoNumero)
        '
        'TipoDato
        '
        Me.TipoDato.Name = "TipoDato"
        Me.TipoDato.Location = New System.Drawing.Point(343, 247)
        Me.TipoDato.Size = New System.Drawing.Size(110, 23)
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.TipoDato)
        '
        'RiferimentoData
        '
        Me.RiferimentoData.Name = "RiferimentoData"
        Me.RiferimentoData.Location = New System.Drawing.Point(457, 247)
        Me.RiferimentoData.Size = New System.Drawing.Size(110, 23)
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.RiferimentoData)
        '
        'Stato
        '
        Me.Stato.Name = "Stato"
        Me.Stato.Location = New System.Drawing.Point(575, 1577)
        Me.Stato.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.Stato)
        '
        'CodiceAnagrafica
        '
        Me.CodiceAnagrafica.Name = "CodiceAnagrafica"
        Me.CodiceAnagrafica.Location = New System.Drawing.Point(689, 1577)
        Me.CodiceAnagrafica.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodiceAnagrafica)
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Location = New System.Drawing.Point(803, 1577)
        Me.Label12.Size = New System.Drawing.Size(110, 20)
        Me.Label12.Text = "Label12"
        Me.Label12.AutoSize = False
        Me.Controls.Add(Me.Label12)
        '
        'AggiornaAnagraficaNo
        '
        Me.AggiornaAnagraficaNo.Name = "AggiornaAnagraficaNo"
        Me.AggiornaAnagraficaNo.Location = New System.Drawing.Point(917, 1577)
        Me.AggiornaAnagraficaNo.Size = New System.Drawing.Size(140, 22)
        Me.AggiornaAnagraficaNo.Text = "AggiornaAnagraficaNo"
        Me.Controls.Add(Me.AggiornaAnagraficaNo)
        '
        'AggiornaAnagraficaSi
        '
        Me.AggiornaAnagraficaSi.Name = "AggiornaAnagraficaSi"
        Me.AggiornaAnagraficaSi.Location = New System.Drawing.Point(1061, 1577)
        Me.AggiornaAnagraficaSi.Size = New System.Drawing.Size(140, 22)
        Me.AggiornaAnagraficaSi.Text = "AggiornaAnagraficaSi"
        Me.Controls.Add(Me.AggiornaAnagraficaSi)
        '
        'InserisciBanca
        '
        Me.InserisciBanca.Name = "InserisciBanca"
        Me.InserisciBanca.Location = New System.Drawing.Point(119, 34)
        Me.InserisciBanca.Size = New System.Drawing.Size(90, 25)
        Me.InserisciBanca.Text = "InserisciBanca"
        Me.TabPageBanca.Controls.Add(Me.InserisciBanca)
        '
        'IndiceScadenza
        '
        Me.IndiceScadenza.Name = "IndiceScadenza"
        Me.IndiceScadenza.Location = New System.Drawing.Point(393, 188)
        Me.IndiceScadenza.Size = New System.Drawing.Size(110, 23)
        Me.TabPagePagamento.Controls.Add(Me.IndiceScadenza)
        '
        'NoteDocumento
        '
        Me.NoteDocumento.Name = "NoteDocumento"
        Me.NoteDocumento.Location = New System.Drawing.Point(5, 1604)
        Me.NoteDocumento.Size = New System.Drawing.Size(300, 60)
        Me.NoteDocumento.Multiline = True
        Me.Controls.Add(Me.NoteDocumento)
        '
        'GroupBox6
        '
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Location = New System.Drawing.Point(309, 1604)
        Me.GroupBox6.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox6.Text = "GroupBox6"
        Me.Controls.Add(Me.GroupBox6)
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Location = New System.Drawing.Point(533, 1604)
        Me.GroupBox3.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox3.Text = "GroupBox3"
        Me.Controls.Add(Me.GroupBox3)
        '
        'Aspetto
        '
        Me.Aspetto.Name = "Aspetto"
        Me.Aspetto.Location = New System.Drawing.Point(5, 5)
        Me.Aspetto.Size = New System.Drawing.Size(130, 23)
        Me.TabPageVarie.Controls.Add(Me.Aspetto)
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Location = New System.Drawing.Point(757, 1604)
        Me.Label23.Size = New System.Drawing.Size(110, 20)
        Me.Label23.Text = "Label23"
        Me.Label23.AutoSize = False
        Me.Controls.Add(Me.Label23)
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Location = New System.Drawing.Point(871, 1604)
        Me.Label22.Size = New System.Drawing.Size(110, 20)
        Me.Label22.Text = "Label22"
        Me.Label22.AutoSize = False
        Me.Controls.Add(Me.Label22)
        '
        'Causale
        '
        Me.Causale.Name = "Causale"
        Me.Causale.Location = New System.Drawing.Point(139, 5)
        Me.Causale.Size = New System.Drawing.Size(130, 23)
        Me.TabPageVarie.Controls.Add(Me.Causale)
        '
        'OraInizioTrasporto
        '
        Me.OraInizioTrasporto.Name = "OraInizioTrasporto"
        Me.OraInizioTrasporto.Location = New System.Drawing.Point(273, 5)
        Me.OraInizioTrasporto.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.OraInizioTrasporto)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Location = New System.Drawing.Point(985, 1604)
        Me.Label21.Size = New System.Drawing.Size(110, 20)
        Me.Label21.Text = "Label21"
        Me.Label21.AutoSize = False
        Me.Controls.Add(Me.Label21)
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Location = New System.Drawing.Point(1099, 1604)
        Me.Label20.Size = New System.Drawing.Size(110, 20)
        Me.Label20.Text = "Label20"
        Me.Label20.AutoSize = False
        Me.Controls.Add(Me.Label20)
        '
        'TrasportoAMezzoDi
        '
        Me.TrasportoAMezzoDi.Name = "TrasportoAMezzoDi"
        Me.TrasportoAMezzoDi.Location = New System.Drawing.Point(387, 5)
        Me.TrasportoAMezzoDi.Size = New System.Drawing.Size(130, 23)
        Me.TabPageVarie.Controls.Add(Me.TrasportoAMezzoDi)
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Location = New System.Drawing.Point(5, 1668)
        Me.Label19.Size = New System.Drawing.Size(110, 20)
        Me.Label19.Text = "Label19"
        Me.Label19.AutoSize = False
        Me.Controls.Add(Me.Label19)
        '
        'DataInizioTrasporto
        '
        Me.DataInizioTrasporto.Name = "DataInizioTrasporto"
        Me.DataInizioTrasporto.Location = New System.Drawing.Point(5, 32)
        Me.DataInizioTrasporto.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.DataInizioTrasporto)
        '
        'Peso
        '
        Me.Peso.Name = "Peso"
        Me.Peso.Location = New System.Drawing.Point(119, 32)
        Me.Peso.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.Peso)
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Location = New System.Drawing.Point(119, 1668)
        Me.Label24.Size = New System.Drawing.Size(110, 20)
        Me.Label24.Text = "Label24"
        Me.Label24.AutoSize = False
        Me.Controls.Add(Me.Label24)
        '
        'Colli
        '
        Me.Colli.Name = "Colli"
        Me.Colli.Location = New System.Drawing.Point(233, 32)
        Me.Colli.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.Colli)
        '
        'Proprietario
        '
        Me.Proprietario.Name = "Proprietario"
        Me.Proprietario.Location = New System.Drawing.Point(347, 32)
        Me.Proprietario.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.Proprietario)
        '
        'Targa
        '
        Me.Targa.Name = "Targa"
        Me.Targa.Location = New System.Drawing.Point(461, 32)
        Me.Targa.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.Targa)
        '
        'Label37
        '
        Me.Label37.Name = "Label37"
        Me.Label37.Location = New System.Drawing.Point(233, 1668)
        Me.Label37.Size = New System.Drawing.Size(110, 20)
        Me.Label37.Text = "Label37"
        Me.Label37.AutoSize = False
        Me.Controls.Add(Me.Label37)
        '
        'Modello
        '
        Me.Modello.Name = "Modello"
        Me.Modello.Location = New System.Drawing.Point(5, 59)
        Me.Modello.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.Modello)
        '
        'Label36
        '
        Me.Label36.Name = "Label36"
        Me.Label36.Location = New System.Drawing.Point(347, 1668)
        Me.Label36.Size = New System.Drawing.Size(110, 20)
        Me.Label36.Text = "Label36"
        Me.Label36.AutoSize = False
        Me.Controls.Add(Me.Label36)
        '
        'CodiceAutomezzo
        '
        Me.CodiceAutomezzo.Name = "CodiceAutomezzo"
        Me.CodiceAutomezzo.Location = New System.Drawing.Point(119, 59)
        Me.CodiceAutomezzo.Size = New System.Drawing.Size(130, 23)
        Me.TabPageVarie.Controls.Add(Me.CodiceAutomezzo)
        '
        'GruppoNumerazione
        '
        Me.GruppoNumerazione.Name = "GruppoNumerazione"
        Me.GruppoNumerazione.Location = New System.Drawing.Point(461, 1668)
        Me.GruppoNumerazione.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.GruppoNumerazione)
        '
        'ReportDocumento
        '
        Me.ReportDocumento.Name = "ReportDocumento"
        Me.ReportDocumento.Location = New System.Drawing.Point(575, 1668)
        Me.ReportDocumento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.ReportDocumento)
        '
        'RagioneSocialeDestinazione
        '
        Me.RagioneSocialeDestinazione.Name = "RagioneSocialeDestinazione"
        Me.RagioneSocialeDestinazione.Location = New System.Drawing.Point(689, 1668)
        Me.RagioneSocialeDestinazione.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.RagioneSocialeDestinazione)
        '
        'NoteDestinazione
        '
        Me.NoteDestinazione.Name = "NoteDestinazione"
        Me.NoteDestinazione.Location = New System.Drawing.Point(823, 1668)
        Me.NoteDestinazione.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.NoteDestinazione)
        '
        'TelefonoDestinazione
        '
        Me.TelefonoDestinazione.Name = "TelefonoDestinazione"
        Me.TelefonoDestinazione.Location = New System.Drawing.Point(937, 1668)
        Me.TelefonoDestinazione.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TelefonoDestinazione)
        '
        'ProvinciaDestinazione
        '
        Me.ProvinciaDestinazione.Name = "ProvinciaDestinazione"
        Me.ProvinciaDestinazione.Location = New System.Drawing.Point(1051, 1668)
        Me.ProvinciaDestinazione.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.ProvinciaDestinazione)
        '
        'ComuneDestinazione
        '
        Me.ComuneDestinazione.Name = "ComuneDestinazione"
        Me.ComuneDestinazione.Location = New System.Drawing.Point(5, 1695)
        Me.ComuneDestinazione.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.ComuneDestinazione)
        '
        'CapDestinazione
        '
        Me.CapDestinazione.Name = "CapDestinazione"
        Me.CapDestinazione.Location = New System.Drawing.Point(119, 1695)
        Me.CapDestinazione.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CapDestinazione)
        '
        'DescrizioneBollo
        '
        Me.DescrizioneBollo.Name = "DescrizioneBollo"
        Me.DescrizioneBollo.Location = New System.Drawing.Point(233, 1695)
        Me.DescrizioneBollo.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.DescrizioneBollo)
        '
        'ImportoSottraiAggiungi
        '
        Me.ImportoSottraiAggiungi.Name = "ImportoSottraiAggiungi"
        Me.ImportoSottraiAggiungi.Location = New System.Drawing.Point(367, 1695)
        Me.ImportoSottraiAggiungi.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.ImportoSottraiAggiungi)
        '
        'DescrizioneSottraiAggiungi
        '
        Me.DescrizioneSottraiAggiungi.Name = "DescrizioneSottraiAggiungi"
        Me.DescrizioneSottraiAggiungi.Location = New System.Drawing.Point(481, 1695)
        Me.DescrizioneSottraiAggiungi.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.DescrizioneSottraiAggiungi)
        '
        'IvaSpese
        '
        Me.IvaSpese.Name = "IvaSpese"
        Me.IvaSpese.Location = New System.Drawing.Point(615, 1695)
        Me.IvaSpese.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.IvaSpese)
        '
        'ApriPagamento
        '
        Me.ApriPagamento.Name = "ApriPagamento"
        Me.ApriPagamento.Location = New System.Drawing.Point(507, 188)
        Me.ApriPagamento.Size = New System.Drawing.Size(90, 25)
        Me.ApriPagamento.Text = "ApriPagamento"
        Me.TabPagePagamento.Controls.Add(Me.ApriPagamento)
        '
        'LabelStatoPagamento
        '
        Me.LabelStatoPagamento.Name = "LabelStatoPagamento"
        Me.LabelStatoPagamento.Location = New System.Drawing.Point(749, 1695)
        Me.LabelStatoPagamento.Size = New System.Drawing.Size(110, 20)
        Me.LabelStatoPagamento.Text = "StatoPagamento"
        Me.LabelStatoPagamento.AutoSize = False
        Me.Controls.Add(Me.LabelStatoPagamento)
        '
        'Righe
        '
        Me.Righe.Name = "Righe"
        Me.Righe.Location = New System.Drawing.Point(5, 30)
        Me.Righe.Size = New System.Drawing.Size(1265, 300)
        Me.Righe.RowHeadersWidth = 24
        Me.Controls.Add(Me.Righe)
        '
        'ReimpostaLarghezzaColonne
        '
        Me.ReimpostaLarghezzaColonne.Name = "ReimpostaLarghezzaColonne"
        Me.ReimpostaLarghezzaColonne.Location = New System.Drawing.Point(863, 1695)
        Me.ReimpostaLarghezzaColonne.Size = New System.Drawing.Size(90, 25)
        Me.ReimpostaLarghezzaColonne.Text = "ReimpostaLarghezzaColonne"
        Me.Controls.Add(Me.ReimpostaLarghezzaColonne)
        '
        'Label28
        '
        Me.Label28.Name = "Label28"
        Me.Label28.Location = New System.Drawing.Point(957, 1695)
        Me.Label28.Size = New System.Drawing.Size(110, 20)
        Me.Label28.Text = "Label28"
        Me.Label28.AutoSize = False
        Me.Controls.Add(Me.Label28)
        '
        'SelezionaRitenute
        '
        Me.SelezionaRitenute.Name = "SelezionaRitenute"
        Me.SelezionaRitenute.Location = New System.Drawing.Point(1071, 1695)
        Me.SelezionaRitenute.Size = New System.Drawing.Size(90, 25)
        Me.SelezionaRitenute.Text = "SelezionaRitenute"
        Me.Controls.Add(Me.SelezionaRitenute)
        '
        'DeselezionaRitenute
        '
        Me.DeselezionaRitenute.Name = "DeselezionaRitenute"
        Me.DeselezionaRitenute.Location = New System.Drawing.Point(1165, 1695)
        Me.DeselezionaRitenute.Size = New System.Drawing.Size(90, 25)
        Me.DeselezionaRitenute.Text = "DeselezionaRitenute"
        Me.Controls.Add(Me.DeselezionaRitenute)
        '
        'GroupBoxArticoli
        '
        Me.GroupBoxArticoli.Name = "GroupBoxArticoli"
        Me.GroupBoxArticoli.Location = New System.Drawing.Point(5, 1724)
        Me.GroupBoxArticoli.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxArticoli.Text = "GroupBoxArticoli"
        Me.Controls.Add(Me.GroupBoxArticoli)
        '
        'InfoRighe
        '
        Me.InfoRighe.Name = "InfoRighe"
        Me.InfoRighe.Location = New System.Drawing.Point(229, 1724)
        Me.InfoRighe.Size = New System.Drawing.Size(110, 20)
        Me.InfoRighe.Text = ""
        Me.InfoRighe.AutoSize = False
        Me.Controls.Add(Me.InfoRighe)
        '
        'GroupBoxListinoInUso
        '
        Me.GroupBoxListinoInUso.Name = "GroupBoxListinoInUso"
        Me.GroupBoxListinoInUso.Location = New System.Drawing.Point(343, 1724)
        Me.GroupBoxListinoInUso.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxListinoInUso.Text = "GroupBoxListinoInUso"
        Me.Controls.Add(Me.GroupBoxListinoInUso)
        '
        'ListinoVendita5
        '
        Me.ListinoVendita5.Name = "ListinoVendita5"
        Me.ListinoVendita5.Location = New System.Drawing.Point(567, 1724)
        Me.ListinoVendita5.Size = New System.Drawing.Size(90, 25)
        Me.ListinoVendita5.Text = "ListinoVendita5"
        Me.Controls.Add(Me.ListinoVendita5)
        '
        'ListinoVendita4
        '
        Me.ListinoVendita4.Name = "ListinoVendita4"
        Me.ListinoVendita4.Location = New System.Drawing.Point(661, 1724)
        Me.ListinoVendita4.Size = New System.Drawing.Size(90, 25)
        Me.ListinoVendita4.Text = "ListinoVendita4"
        Me.Controls.Add(Me.ListinoVendita4)
        '
        'ListinoVendita3
        '
        Me.ListinoVendita3.Name = "ListinoVendita3"
        Me.ListinoVendita3.Location = New System.Drawing.Point(755, 1724)
        Me.ListinoVendita3.Size = New System.Drawing.Size(90, 25)
        Me.ListinoVendita3.Text = "ListinoVendita3"
        Me.Controls.Add(Me.ListinoVendita3)
        '
        'ListinoVendita2
        '
        Me.ListinoVendita2.Name = "ListinoVendita2"
        Me.ListinoVendita2.Location = New System.Drawing.Point(849, 1724)
        Me.ListinoVendita2.Size = New System.Drawing.Size(90, 25)
        Me.ListinoVendita2.Text = "ListinoVendita2"
        Me.Controls.Add(Me.ListinoVendita2)
        '
        'ListinoVendita1
        '
        Me.ListinoVendita1.Name = "ListinoVendita1"
        Me.ListinoVendita1.Location = New System.Drawing.Point(943, 1724)
        Me.ListinoVendita1.Size = New System.Drawing.Size(90, 25)
        Me.ListinoVendita1.Text = "ListinoVendita1"
        Me.Controls.Add(Me.ListinoVendita1)
        '
        'ListinoAcquisto
        '
        Me.ListinoAcquisto.Name = "ListinoAcquisto"
        Me.ListinoAcquisto.Location = New System.Drawing.Point(1037, 1724)
        Me.ListinoAcquisto.Size = New System.Drawing.Size(90, 25)
        Me.ListinoAcquisto.Text = "ListinoAcquisto"
        Me.Controls.Add(Me.ListinoAcquisto)
        '
        'GrigliaArticoli
        '
        Me.GrigliaArticoli.Name = "GrigliaArticoli"
        Me.GrigliaArticoli.Location = New System.Drawing.Point(5, 1768)
        Me.GrigliaArticoli.Size = New System.Drawing.Size(620, 150)
        Me.GrigliaArticoli.AllowUserToAddRows = False
        Me.GrigliaArticoli.RowHeadersWidth = 24
        Me.Controls.Add(Me.GrigliaArticoli)
        '
        'GroupBoxCampiRinominabili
        '
        Me.GroupBoxCampiRinominabili.Name = "GroupBoxCampiRinominabili"
        Me.GroupBoxCampiRinominabili.Location = New System.Drawing.Point(629, 1768)
        Me.GroupBoxCampiRinominabili.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxCampiRinominabili.Text = "GroupBoxCampiRinominabili"
        Me.Controls.Add(Me.GroupBoxCampiRinominabili)
        '
        'Combo5
        '
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Location = New System.Drawing.Point(853, 1768)
        Me.Combo5.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Combo5)
        '
        'Combo4
        '
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Location = New System.Drawing.Point(987, 1768)
        Me.Combo4.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Combo4)
        '
        'DescrizioneRic
        '
        Me.DescrizioneRic.Name = "DescrizioneRic"
        Me.DescrizioneRic.Location = New System.Drawing.Point(1121, 1768)
        Me.DescrizioneRic.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.DescrizioneRic)
        '
        'CodiceRic
        '
        Me.CodiceRic.Name = "CodiceRic"
        Me.CodiceRic.Location = New System.Drawing.Point(5, 1922)
        Me.CodiceRic.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodiceRic)
        '
        'Label68
        '
        Me.Label68.Name = "Label68"
        Me.Label68.Location = New System.Drawing.Point(119, 1922)
        Me.Label68.Size = New System.Drawing.Size(110, 20)
        Me.Label68.Text = "Label68"
        Me.Label68.AutoSize = False
        Me.Controls.Add(Me.Label68)
        '
        'ApriMagazzino
        '
        Me.ApriMagazzino.Name = "ApriMagazzino"
        Me.ApriMagazzino.Location = New System.Drawing.Point(233, 1922)
        Me.ApriMagazzino.Size = New System.Drawing.Size(90, 25)
        Me.ApriMagazzino.Text = "ApriMagazzino"
        Me.Controls.Add(Me.ApriMagazzino)
        '
        'AggiungiArticolo
        '
        Me.AggiungiArticolo.Name = "AggiungiArticolo"
        Me.AggiungiArticolo.Location = New System.Drawing.Point(327, 1922)
        Me.AggiungiArticolo.Size = New System.Drawing.Size(90, 25)
        Me.AggiungiArticolo.Text = "AggiungiArticolo"
        Me.Controls.Add(Me.AggiungiArticolo)
        '
        'InserisciArticolo
        '
        Me.InserisciArticolo.Name = "InserisciArticolo"
        Me.InserisciArticolo.Location = New System.Drawing.Point(421, 1922)
        Me.InserisciArticolo.Size = New System.Drawing.Size(90, 25)
        Me.InserisciArticolo.Text = "InserisciArticolo"
        Me.Controls.Add(Me.InserisciArticolo)
        '
        'CodiceArticolo
        '
        Me.CodiceArticolo.Name = "CodiceArticolo"
        Me.CodiceArticolo.Location = New System.Drawing.Point(515, 1922)
        Me.CodiceArticolo.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodiceArticolo)
        '
        'QtaInserimentoArticoloInGriglia
        '
        Me.QtaInserimentoArticoloInGriglia.Name = "QtaInserimentoArticoloInGriglia"
        Me.QtaInserimentoArticoloInGriglia.Location = New System.Drawing.Point(629, 1922)
        Me.QtaInserimentoArticoloInGriglia.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.QtaInserimentoArticoloInGriglia)
        '
        'GroupBox14
        '
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Location = New System.Drawing.Point(743, 1922)
        Me.GroupBox14.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox14.Text = "GroupBox14"
        Me.Controls.Add(Me.GroupBox14)
        '
        'DeselezionaEvaso
        '
        Me.DeselezionaEvaso.Name = "DeselezionaEvaso"
        Me.DeselezionaEvaso.Location = New System.Drawing.Point(967, 1922)
        Me.DeselezionaEvaso.Size = New System.Drawing.Size(90, 25)
        Me.DeselezionaEvaso.Text = "DeselezionaEvaso"
        Me.Controls.Add(Me.DeselezionaEvaso)
        '
        'SelezionaEvaso
        '
        Me.SelezionaEvaso.Name = "SelezionaEvaso"
        Me.SelezionaEvaso.Location = New System.Drawing.Point(1061, 1922)
        Me.SelezionaEvaso.Size = New System.Drawing.Size(90, 25)
        Me.SelezionaEvaso.Text = "SelezionaEvaso"
        Me.Controls.Add(Me.SelezionaEvaso)
        '
        'Fatturato
        '
        Me.Fatturato.Name = "Fatturato"
        Me.Fatturato.Location = New System.Drawing.Point(5, 1966)
        Me.Fatturato.Size = New System.Drawing.Size(160, 22)
        Me.Fatturato.Text = "Fatturato"
        Me.Controls.Add(Me.Fatturato)
        '
        'ResetCampiAnagrafica
        '
        Me.ResetCampiAnagrafica.Name = "ResetCampiAnagrafica"
        Me.ResetCampiAnagrafica.Location = New System.Drawing.Point(169, 1966)
        Me.ResetCampiAnagrafica.Size = New System.Drawing.Size(90, 25)
        Me.ResetCampiAnagrafica.Text = "ResetCampiAnagrafica"
        Me.Controls.Add(Me.ResetCampiAnagrafica)
        '
        'LabelNumeroDocumentoRiferimento
        '
        Me.LabelNumeroDocumentoRiferimento.Name = "LabelNumeroDocumentoRiferimento"
        Me.LabelNumeroDocumentoRiferimento.Location = New System.Drawing.Point(99, 5)
        Me.LabelNumeroDocumentoRiferimento.Size = New System.Drawing.Size(110, 20)
        Me.LabelNumeroDocumentoRiferimento.Text = "NumeroDocumentoRiferimento"
        Me.LabelNumeroDocumentoRiferimento.AutoSize = False
        Me.TabPageRiferimenti.Controls.Add(Me.LabelNumeroDocumentoRiferimento)
        '
        'LabelDataDocumentoRiferimento
        '
        Me.LabelDataDocumentoRiferimento.Name = "LabelDataDocumentoRiferimento"
        Me.LabelDataDocumentoRiferimento.Location = New System.Drawing.Point(213, 5)
        Me.LabelDataDocumentoRiferimento.Size = New System.Drawing.Size(110, 20)
        Me.LabelDataDocumentoRiferimento.Text = "DataDocumentoRiferimento"
        Me.LabelDataDocumentoRiferimento.AutoSize = False
        Me.TabPageRiferimenti.Controls.Add(Me.LabelDataDocumentoRiferimento)
        '
        'NumeroRiferimento
        '
        Me.NumeroRiferimento.Name = "NumeroRiferimento"
        Me.NumeroRiferimento.Location = New System.Drawing.Point(263, 1966)
        Me.NumeroRiferimento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.NumeroRiferimento)
        '
        'DataRiferimento
        '
        Me.DataRiferimento.Name = "DataRiferimento"
        Me.DataRiferimento.Location = New System.Drawing.Point(377, 1966)
        Me.DataRiferimento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.DataRiferimento)
        '
        'IvaBollo
        '
        Me.IvaBollo.Name = "IvaBollo"
        Me.IvaBollo.Location = New System.Drawing.Point(491, 1966)
        Me.IvaBollo.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.IvaBollo)
        '
        'NascondiScadenzeInStampa
        '
        Me.NascondiScadenzeInStampa.Name = "NascondiScadenzeInStampa"
        Me.NascondiScadenzeInStampa.Location = New System.Drawing.Point(5, 232)
        Me.NascondiScadenzeInStampa.Size = New System.Drawing.Size(160, 22)
        Me.NascondiScadenzeInStampa.Text = "NascondiScadenzeInStampa"
        Me.TabPagePagamento.Controls.Add(Me.NascondiScadenzeInStampa)
        '
        'TotaleImponibileRitenuta
        '
        Me.TotaleImponibileRitenuta.Name = "TotaleImponibileRitenuta"
        Me.TotaleImponibileRitenuta.Location = New System.Drawing.Point(625, 1966)
        Me.TotaleImponibileRitenuta.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TotaleImponibileRitenuta)
        '
        'Label78
        '
        Me.Label78.Name = "Label78"
        Me.Label78.Location = New System.Drawing.Point(739, 1966)
        Me.Label78.Size = New System.Drawing.Size(110, 20)
        Me.Label78.Text = "Label78"
        Me.Label78.AutoSize = False
        Me.Controls.Add(Me.Label78)
        '
        'UMPeso
        '
        Me.UMPeso.Name = "UMPeso"
        Me.UMPeso.Location = New System.Drawing.Point(253, 59)
        Me.UMPeso.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.UMPeso)
        '
        'Label79
        '
        Me.Label79.Name = "Label79"
        Me.Label79.Location = New System.Drawing.Point(853, 1966)
        Me.Label79.Size = New System.Drawing.Size(110, 20)
        Me.Label79.Text = "Label79"
        Me.Label79.AutoSize = False
        Me.Controls.Add(Me.Label79)
        '
        'Porto
        '
        Me.Porto.Name = "Porto"
        Me.Porto.Location = New System.Drawing.Point(367, 59)
        Me.Porto.Size = New System.Drawing.Size(130, 23)
        Me.TabPageVarie.Controls.Add(Me.Porto)
        '
        'ComuniTrovati2
        '
        Me.ComuniTrovati2.Name = "ComuniTrovati2"
        Me.ComuniTrovati2.Location = New System.Drawing.Point(967, 1966)
        Me.ComuniTrovati2.Size = New System.Drawing.Size(150, 60)
        Me.Controls.Add(Me.ComuniTrovati2)
        '
        'ComuneTrovato2
        '
        Me.ComuneTrovato2.Name = "ComuneTrovato2"
        Me.ComuneTrovato2.Location = New System.Drawing.Point(1121, 1966)
        Me.ComuneTrovato2.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.ComuneTrovato2)
        '
        'ProvinciaTrovata2
        '
        Me.ProvinciaTrovata2.Name = "ProvinciaTrovata2"
        Me.ProvinciaTrovata2.Location = New System.Drawing.Point(5, 2030)
        Me.ProvinciaTrovata2.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.ProvinciaTrovata2)
        '
        'CapTrovato2
        '
        Me.CapTrovato2.Name = "CapTrovato2"
        Me.CapTrovato2.Location = New System.Drawing.Point(119, 2030)
        Me.CapTrovato2.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CapTrovato2)
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Location = New System.Drawing.Point(233, 2030)
        Me.Label15.Size = New System.Drawing.Size(110, 20)
        Me.Label15.Text = "Label15"
        Me.Label15.AutoSize = False
        Me.Controls.Add(Me.Label15)
        '
        'CopiaInDestinazione
        '
        Me.CopiaInDestinazione.Name = "CopiaInDestinazione"
        Me.CopiaInDestinazione.Location = New System.Drawing.Point(347, 2030)
        Me.CopiaInDestinazione.Size = New System.Drawing.Size(90, 25)
        Me.CopiaInDestinazione.Text = "CopiaInDestinazione"
        Me.Controls.Add(Me.CopiaInDestinazione)
        '
        'GroupBoxAggiornaAnagrafica
        '
        Me.GroupBoxAggiornaAnagrafica.Name = "GroupBoxAggiornaAnagrafica"
        Me.GroupBoxAggiornaAnagrafica.Location = New System.Drawing.Point(441, 2030)
        Me.GroupBoxAggiornaAnagrafica.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxAggiornaAnagrafica.Text = "GroupBoxAggiornaAnagrafica"
        Me.Controls.Add(Me.GroupBoxAggiornaAnagrafica)
        '
        'StatoDestinazione
        '
        Me.StatoDestinazione.Name = "StatoDestinazione"
        Me.StatoDestinazione.Location = New System.Drawing.Point(665, 2030)
        Me.StatoDestinazione.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.StatoDestinazione)
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Location = New System.Drawing.Point(779, 2030)
        Me.GroupBox4.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox4.Text = "GroupBox4"
        Me.Controls.Add(Me.GroupBox4)
        '
        'GroupBoxColori
        '
        Me.GroupBoxColori.Name = "GroupBoxColori"
        Me.GroupBoxColori.Location = New System.Drawing.Point(1003, 2030)
        Me.GroupBoxColori.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxColori.Text = "GroupBoxColori"
        Me.Controls.Add(Me.GroupBoxColori)
        '
        'ColoreIva
        '
        Me.ColoreIva.Name = "ColoreIva"
        Me.ColoreIva.Location = New System.Drawing.Point(5, 2074)
        Me.ColoreIva.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColoreIva)
        '
        'ColoreInfo
        '
        Me.ColoreInfo.Name = "ColoreInfo"
        Me.ColoreInfo.Location = New System.Drawing.Point(229, 2074)
        Me.ColoreInfo.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColoreInfo)
        '
        'ColorePagatoParzialmente
        '
        Me.ColorePagatoParzialmente.Name = "ColorePagatoParzialmente"
        Me.ColorePagatoParzialmente.Location = New System.Drawing.Point(453, 2074)
        Me.ColorePagatoParzialmente.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColorePagatoParzialmente)
        '
        'ColoreRossoRitenuta
        '
        Me.ColoreRossoRitenuta.Name = "ColoreRossoRitenuta"
        Me.ColoreRossoRitenuta.Location = New System.Drawing.Point(677, 2074)
        Me.ColoreRossoRitenuta.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColoreRossoRitenuta)
        '
        'PulisciCampiSpese
        '
        Me.PulisciCampiSpese.Name = "PulisciCampiSpese"
        Me.PulisciCampiSpese.Location = New System.Drawing.Point(901, 2074)
        Me.PulisciCampiSpese.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.PulisciCampiSpese)
        '
        'PulisciCampiAcconto
        '
        Me.PulisciCampiAcconto.Name = "PulisciCampiAcconto"
        Me.PulisciCampiAcconto.Location = New System.Drawing.Point(929, 2074)
        Me.PulisciCampiAcconto.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.PulisciCampiAcconto)
        '
        'PulisciCampiBollo
        '
        Me.PulisciCampiBollo.Name = "PulisciCampiBollo"
        Me.PulisciCampiBollo.Location = New System.Drawing.Point(957, 2074)
        Me.PulisciCampiBollo.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.PulisciCampiBollo)
        '
        'GroupBoxRitenuta
        '
        Me.GroupBoxRitenuta.Name = "GroupBoxRitenuta"
        Me.GroupBoxRitenuta.Location = New System.Drawing.Point(985, 2074)
        Me.GroupBoxRitenuta.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxRitenuta.Text = "GroupBoxRitenuta"
        Me.Controls.Add(Me.GroupBoxRitenuta)
        '
        'Viewer1
        '
        Me.Viewer1.Name = "Viewer1"
        Me.Viewer1.Location = New System.Drawing.Point(5, 2118)
        Me.Viewer1.Size = New System.Drawing.Size(620, 300)
        Me.Controls.Add(Me.Viewer1)
        '
        'ColorePIvaErrata
        '
        Me.ColorePIvaErrata.Name = "ColorePIvaErrata"
        Me.ColorePIvaErrata.Location = New System.Drawing.Point(629, 2118)
        Me.ColorePIvaErrata.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColorePIvaErrata)
        '
        'GroupBoxTrasformaIn
        '
        Me.GroupBoxTrasformaIn.Name = "GroupBoxTrasformaIn"
        Me.GroupBoxTrasformaIn.Location = New System.Drawing.Point(853, 2118)
        Me.GroupBoxTrasformaIn.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxTrasformaIn.Text = "GroupBoxTrasformaIn"
        Me.Controls.Add(Me.GroupBoxTrasformaIn)
        '
        'ImpostaComeFatturato
        '
        Me.ImpostaComeFatturato.Name = "ImpostaComeFatturato"
        Me.ImpostaComeFatturato.Location = New System.Drawing.Point(1077, 2118)
        Me.ImpostaComeFatturato.Size = New System.Drawing.Size(160, 22)
        Me.ImpostaComeFatturato.Text = "ImpostaComeFatturato"
        Me.Controls.Add(Me.ImpostaComeFatturato)
        '
        'GruppoNumerazioneTrasforma
        '
        Me.GruppoNumerazioneTrasforma.Name = "GruppoNumerazioneTrasforma"
        Me.GruppoNumerazioneTrasforma.Location = New System.Drawing.Point(5, 2422)
        Me.GruppoNumerazioneTrasforma.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.GruppoNumerazioneTrasforma)
        '
        'Trasforma
        '
        Me.Trasforma.Name = "Trasforma"
        Me.Trasforma.Location = New System.Drawing.Point(119, 2422)
        Me.Trasforma.Size = New System.Drawing.Size(90, 25)
        Me.Trasforma.Text = "Trasforma"
        Me.Controls.Add(Me.Trasforma)
        '
        'SerieDocumentoTrasforma
        '
        Me.SerieDocumentoTrasforma.Name = "SerieDocumentoTrasforma"
        Me.SerieDocumentoTrasforma.Location = New System.Drawing.Point(213, 2422)
        Me.SerieDocumentoTrasforma.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.SerieDocumentoTrasforma)
        '
        'NumeroDocumentoTrasforma
        '
        Me.NumeroDocumentoTrasforma.Name = "NumeroDocumentoTrasforma"
        Me.NumeroDocumentoTrasforma.Location = New System.Drawing.Point(327, 2422)
        Me.NumeroDocumentoTrasforma.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.NumeroDocumentoTrasforma)
        '
        'DataDocumentoTrasforma
        '
        Me.DataDocumentoTrasforma.Name = "DataDocumentoTrasforma"
        Me.DataDocumentoTrasforma.Location = New System.Drawing.Point(441, 2422)
        Me.DataDocumentoTrasforma.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.DataDocumentoTrasforma)
        '
        'CodiceDocumentoTrasforma
        '
        Me.CodiceDocumentoTrasforma.Name = "CodiceDocumentoTrasforma"
        Me.CodiceDocumentoTrasforma.Location = New System.Drawing.Point(555, 2422)
        Me.CodiceDocumentoTrasforma.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.CodiceDocumentoTrasforma)
        '
        'TipoDocumentoTrasforma
        '
        Me.TipoDocumentoTrasforma.Name = "TipoDocumentoTrasforma"
        Me.TipoDocumentoTrasforma.Location = New System.Drawing.Point(689, 2422)
        Me.TipoDocumentoTrasforma.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TipoDocumentoTrasforma)
        '
        'AggiornaPrezziArticoli
        '
        Me.AggiornaPrezziArticoli.Name = "AggiornaPrezziArticoli"
        Me.AggiornaPrezziArticoli.Location = New System.Drawing.Point(803, 2422)
        Me.AggiornaPrezziArticoli.Size = New System.Drawing.Size(160, 22)
        Me.AggiornaPrezziArticoli.Text = "AggiornaPrezziArticoli"
        Me.Controls.Add(Me.AggiornaPrezziArticoli)
        '
        'PulisciCampiSottraiAggiungi
        '
        Me.PulisciCampiSottraiAggiungi.Name = "PulisciCampiSottraiAggiungi"
        Me.PulisciCampiSottraiAggiungi.Location = New System.Drawing.Point(967, 2422)
        Me.PulisciCampiSottraiAggiungi.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.PulisciCampiSottraiAggiungi)
        '
        'UtilizzaScadenzeManuali
        '
        Me.UtilizzaScadenzeManuali.Name = "UtilizzaScadenzeManuali"
        Me.UtilizzaScadenzeManuali.Location = New System.Drawing.Point(169, 232)
        Me.UtilizzaScadenzeManuali.Size = New System.Drawing.Size(160, 22)
        Me.UtilizzaScadenzeManuali.Text = "UtilizzaScadenzeManuali"
        Me.TabPagePagamento.Controls.Add(Me.UtilizzaScadenzeManuali)
        '
        'IncollaAnagrafica
        '
        Me.IncollaAnagrafica.Name = "IncollaAnagrafica"
        Me.IncollaAnagrafica.Location = New System.Drawing.Point(995, 2422)
        Me.IncollaAnagrafica.Size = New System.Drawing.Size(90, 25)
        Me.IncollaAnagrafica.Text = "IncollaAnagrafica"
        Me.Controls.Add(Me.IncollaAnagrafica)
        '
        'AnnullaIncolla
        '
        Me.AnnullaIncolla.Name = "AnnullaIncolla"
        Me.AnnullaIncolla.Location = New System.Drawing.Point(1089, 2422)
        Me.AnnullaIncolla.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.AnnullaIncolla)
        '
        'NascondiPrezzoDiAcquisto
        '
        Me.NascondiPrezzoDiAcquisto.Name = "NascondiPrezzoDiAcquisto"
        Me.NascondiPrezzoDiAcquisto.Location = New System.Drawing.Point(5, 2451)
        Me.NascondiPrezzoDiAcquisto.Size = New System.Drawing.Size(160, 22)
        Me.NascondiPrezzoDiAcquisto.Text = "NascondiPrezzoDiAcquisto"
        Me.Controls.Add(Me.NascondiPrezzoDiAcquisto)
        '
        'DescrizioneBancaCliente
        '
        Me.DescrizioneBancaCliente.Name = "DescrizioneBancaCliente"
        Me.DescrizioneBancaCliente.Location = New System.Drawing.Point(119, 34)
        Me.DescrizioneBancaCliente.Size = New System.Drawing.Size(110, 23)
        Me.TabPageBancaCliente.Controls.Add(Me.DescrizioneBancaCliente)
        '
        'AgenziaBancaCliente
        '
        Me.AgenziaBancaCliente.Name = "AgenziaBancaCliente"
        Me.AgenziaBancaCliente.Location = New System.Drawing.Point(233, 34)
        Me.AgenziaBancaCliente.Size = New System.Drawing.Size(110, 23)
        Me.TabPageBancaCliente.Controls.Add(Me.AgenziaBancaCliente)
        '
        'IbanBancaCliente
        '
        Me.IbanBancaCliente.Name = "IbanBancaCliente"
        Me.IbanBancaCliente.Location = New System.Drawing.Point(347, 34)
        Me.IbanBancaCliente.Size = New System.Drawing.Size(110, 23)
        Me.TabPageBancaCliente.Controls.Add(Me.IbanBancaCliente)
        '
        'BicBancaCliente
        '
        Me.BicBancaCliente.Name = "BicBancaCliente"
        Me.BicBancaCliente.Location = New System.Drawing.Point(461, 34)
        Me.BicBancaCliente.Size = New System.Drawing.Size(110, 23)
        Me.TabPageBancaCliente.Controls.Add(Me.BicBancaCliente)
        '
        'NoteBancaCliente
        '
        Me.NoteBancaCliente.Name = "NoteBancaCliente"
        Me.NoteBancaCliente.Location = New System.Drawing.Point(5, 61)
        Me.NoteBancaCliente.Size = New System.Drawing.Size(110, 23)
        Me.TabPageBancaCliente.Controls.Add(Me.NoteBancaCliente)
        '
        'Label76
        '
        Me.Label76.Name = "Label76"
        Me.Label76.Location = New System.Drawing.Point(169, 2451)
        Me.Label76.Size = New System.Drawing.Size(110, 20)
        Me.Label76.Text = "Label76"
        Me.Label76.AutoSize = False
        Me.Controls.Add(Me.Label76)
        '
        'Label84
        '
        Me.Label84.Name = "Label84"
        Me.Label84.Location = New System.Drawing.Point(283, 2451)
        Me.Label84.Size = New System.Drawing.Size(110, 20)
        Me.Label84.Text = "Label84"
        Me.Label84.AutoSize = False
        Me.Controls.Add(Me.Label84)
        '
        'Doc
        '
        Me.Doc.Name = "Doc"
        Me.Doc.Location = New System.Drawing.Point(397, 2451)
        Me.Doc.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Doc)
        '
        'DocTrasforma
        '
        Me.DocTrasforma.Name = "DocTrasforma"
        Me.DocTrasforma.Location = New System.Drawing.Point(531, 2451)
        Me.DocTrasforma.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.DocTrasforma)
        '
        'GroupBoxInfoAnagrafica
        '
        Me.GroupBoxInfoAnagrafica.Name = "GroupBoxInfoAnagrafica"
        Me.GroupBoxInfoAnagrafica.Location = New System.Drawing.Point(665, 2451)
        Me.GroupBoxInfoAnagrafica.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxInfoAnagrafica.Text = "GroupBoxInfoAnagrafica"
        Me.Controls.Add(Me.GroupBoxInfoAnagrafica)
        '
        'LabelCodiceIvaAssociatoAnagrafica
        '
        Me.LabelCodiceIvaAssociatoAnagrafica.Name = "LabelCodiceIvaAssociatoAnagrafica"
        Me.LabelCodiceIvaAssociatoAnagrafica.Location = New System.Drawing.Point(889, 2451)
        Me.LabelCodiceIvaAssociatoAnagrafica.Size = New System.Drawing.Size(110, 20)
        Me.LabelCodiceIvaAssociatoAnagrafica.Text = "CodiceIvaAssociatoAnagrafica"
        Me.LabelCodiceIvaAssociatoAnagrafica.AutoSize = False
        Me.Controls.Add(Me.LabelCodiceIvaAssociatoAnagrafica)
        '
        'InformazioniRiferimento
        '
        Me.InformazioniRiferimento.Name = "InformazioniRiferimento"
        Me.InformazioniRiferimento.Location = New System.Drawing.Point(1003, 2451)
        Me.InformazioniRiferimento.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.InformazioniRiferimento)
        '
        'GroupBoxAgente
        '
        Me.GroupBoxAgente.Name = "GroupBoxAgente"
        Me.GroupBoxAgente.Location = New System.Drawing.Point(1031, 2451)
        Me.GroupBoxAgente.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxAgente.Text = "GroupBoxAgente"
        Me.Controls.Add(Me.GroupBoxAgente)
        '
        'CodiceAgente
        '
        Me.CodiceAgente.Name = "CodiceAgente"
        Me.CodiceAgente.Location = New System.Drawing.Point(5, 2495)
        Me.CodiceAgente.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.CodiceAgente)
        '
        'Agente
        '
        Me.Agente.Name = "Agente"
        Me.Agente.Location = New System.Drawing.Point(139, 2495)
        Me.Agente.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Agente)
        '
        'PercentualeProvvigioneAgente
        '
        Me.PercentualeProvvigioneAgente.Name = "PercentualeProvvigioneAgente"
        Me.PercentualeProvvigioneAgente.Location = New System.Drawing.Point(273, 2495)
        Me.PercentualeProvvigioneAgente.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.PercentualeProvvigioneAgente)
        '
        'BloccaData
        '
        Me.BloccaData.Name = "BloccaData"
        Me.BloccaData.Location = New System.Drawing.Point(387, 2495)
        Me.BloccaData.Size = New System.Drawing.Size(160, 22)
        Me.BloccaData.Text = "BloccaData"
        Me.Controls.Add(Me.BloccaData)
        '
        'LabelAnnoNumerazione
        '
        Me.LabelAnnoNumerazione.Name = "LabelAnnoNumerazione"
        Me.LabelAnnoNumerazione.Location = New System.Drawing.Point(551, 2495)
        Me.LabelAnnoNumerazione.Size = New System.Drawing.Size(110, 20)
        Me.LabelAnnoNumerazione.Text = ""
        Me.LabelAnnoNumerazione.AutoSize = False
        Me.LabelAnnoNumerazione.Visible = False
        Me.Controls.Add(Me.LabelAnnoNumerazione)
        '
        'CercaInQualunqueParte
        '
        Me.CercaInQualunqueParte.Name = "CercaInQualunqueParte"
        Me.CercaInQualunqueParte.Location = New System.Drawing.Point(665, 2495)
        Me.CercaInQualunqueParte.Size = New System.Drawing.Size(140, 22)
        Me.CercaInQualunqueParte.Text = "CercaInQualunqueParte"
        Me.Controls.Add(Me.CercaInQualunqueParte)
        '
        'CercaIniziali
        '
        Me.CercaIniziali.Name = "CercaIniziali"
        Me.CercaIniziali.Location = New System.Drawing.Point(809, 2495)
        Me.CercaIniziali.Size = New System.Drawing.Size(140, 22)
        Me.CercaIniziali.Text = "CercaIniziali"
        Me.Controls.Add(Me.CercaIniziali)
        '
        'VisualizzaSeriali
        '
        Me.VisualizzaSeriali.Name = "VisualizzaSeriali"
        Me.VisualizzaSeriali.Location = New System.Drawing.Point(953, 2495)
        Me.VisualizzaSeriali.Size = New System.Drawing.Size(160, 22)
        Me.VisualizzaSeriali.Text = "VisualizzaSeriali"
        Me.Controls.Add(Me.VisualizzaSeriali)
        '
        'IndiceDestinazione
        '
        Me.IndiceDestinazione.Name = "IndiceDestinazione"
        Me.IndiceDestinazione.Location = New System.Drawing.Point(1117, 2495)
        Me.IndiceDestinazione.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.IndiceDestinazione)
        '
        'GroupBoxVuotoPagamenti
        '
        Me.GroupBoxVuotoPagamenti.Name = "GroupBoxVuotoPagamenti"
        Me.GroupBoxVuotoPagamenti.Location = New System.Drawing.Point(333, 232)
        Me.GroupBoxVuotoPagamenti.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxVuotoPagamenti.Text = "GroupBoxVuotoPagamenti"
        Me.TabPagePagamento.Controls.Add(Me.GroupBoxVuotoPagamenti)
        '
        'LabelSelezionaPagamento
        '
        Me.LabelSelezionaPagamento.Name = "LabelSelezionaPagamento"
        Me.LabelSelezionaPagamento.Location = New System.Drawing.Point(5, 276)
        Me.LabelSelezionaPagamento.Size = New System.Drawing.Size(110, 20)
        Me.LabelSelezionaPagamento.Text = "SelezionaPagamento"
        Me.LabelSelezionaPagamento.AutoSize = False
        Me.TabPagePagamento.Controls.Add(Me.LabelSelezionaPagamento)
        '
        'PagamentoAcconto
        '
        Me.PagamentoAcconto.Name = "PagamentoAcconto"
        Me.PagamentoAcconto.Location = New System.Drawing.Point(5, 2522)
        Me.PagamentoAcconto.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.PagamentoAcconto)
        '
        'CodicePagamentoAcconto
        '
        Me.CodicePagamentoAcconto.Name = "CodicePagamentoAcconto"
        Me.CodicePagamentoAcconto.Location = New System.Drawing.Point(139, 2522)
        Me.CodicePagamentoAcconto.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodicePagamentoAcconto)
        '
        'TabPageRiferimenti
        '
        Me.TabPageRiferimenti.Name = "TabPageRiferimenti"
        Me.TabPageRiferimenti.Text = "Riferimenti"
        Me.TabPageRiferimenti.AutoScroll = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Location = New System.Drawing.Point(253, 2522)
        Me.GroupBox15.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox15.Text = "GroupBox15"
        Me.Controls.Add(Me.GroupBox15)
        '
        'PanelInserimentoManualeScadenze
        '
        Me.PanelInserimentoManualeScadenze.Name = "PanelInserimentoManualeScadenze"
        Me.PanelInserimentoManualeScadenze.Location = New System.Drawing.Point(119, 276)
        Me.PanelInserimentoManualeScadenze.Size = New System.Drawing.Size(220, 40)
        Me.PanelInserimentoManualeScadenze.Text = "PanelInserimentoManualeScadenze"
        Me.TabPagePagamento.Controls.Add(Me.PanelInserimentoManualeScadenze)
        '
        'DataScadenza
        '
        Me.DataScadenza.Name = "DataScadenza"
        Me.DataScadenza.Location = New System.Drawing.Point(343, 276)
        Me.DataScadenza.Size = New System.Drawing.Size(110, 23)
        Me.TabPagePagamento.Controls.Add(Me.DataScadenza)
        '
        'InserisciScadenza
        '
        Me.InserisciScadenza.Name = "InserisciScadenza"
        Me.InserisciScadenza.Location = New System.Drawing.Point(457, 276)
        Me.InserisciScadenza.Size = New System.Drawing.Size(90, 25)
        Me.InserisciScadenza.Text = "InserisciScadenza"
        Me.TabPagePagamento.Controls.Add(Me.InserisciScadenza)
        '
        'ImportoScadenza
        '
        Me.ImportoScadenza.Name = "ImportoScadenza"
        Me.ImportoScadenza.Location = New System.Drawing.Point(5, 320)
        Me.ImportoScadenza.Size = New System.Drawing.Size(110, 23)
        Me.TabPagePagamento.Controls.Add(Me.ImportoScadenza)
        '
        'AnnullaSelezioneScadenza
        '
        Me.AnnullaSelezioneScadenza.Name = "AnnullaSelezioneScadenza"
        Me.AnnullaSelezioneScadenza.Location = New System.Drawing.Point(119, 320)
        Me.AnnullaSelezioneScadenza.Size = New System.Drawing.Size(90, 25)
        Me.AnnullaSelezioneScadenza.Text = "AnnullaSelezioneScadenza"
        Me.TabPagePagamento.Controls.Add(Me.AnnullaSelezioneScadenza)
        '
        'CancellaScadenzeVisualizzate
        '
        Me.CancellaScadenzeVisualizzate.Name = "CancellaScadenzeVisualizzate"
        Me.CancellaScadenzeVisualizzate.Location = New System.Drawing.Point(213, 320)
        Me.CancellaScadenzeVisualizzate.Size = New System.Drawing.Size(90, 25)
        Me.CancellaScadenzeVisualizzate.Text = "CancellaScadenzeVisualizzate"
        Me.TabPagePagamento.Controls.Add(Me.CancellaScadenzeVisualizzate)
        '
        'GroupBoxBancaPropria
        '
        Me.GroupBoxBancaPropria.Name = "GroupBoxBancaPropria"
        Me.GroupBoxBancaPropria.Location = New System.Drawing.Point(213, 34)
        Me.GroupBoxBancaPropria.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxBancaPropria.Text = "GroupBoxBancaPropria"
        Me.TabPageBanca.Controls.Add(Me.GroupBoxBancaPropria)
        '
        'GroupBoxBancaCliente
        '
        Me.GroupBoxBancaCliente.Name = "GroupBoxBancaCliente"
        Me.GroupBoxBancaCliente.Location = New System.Drawing.Point(119, 61)
        Me.GroupBoxBancaCliente.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxBancaCliente.Text = "GroupBoxBancaCliente"
        Me.TabPageBancaCliente.Controls.Add(Me.GroupBoxBancaCliente)
        '
        'GroupBox16
        '
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Location = New System.Drawing.Point(477, 2522)
        Me.GroupBox16.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox16.Text = "GroupBox16"
        Me.Controls.Add(Me.GroupBox16)
        '
        'GrigliaRiferimenti
        '
        Me.GrigliaRiferimenti.Name = "GrigliaRiferimenti"
        Me.GrigliaRiferimenti.Location = New System.Drawing.Point(5, 34)
        Me.GrigliaRiferimenti.Size = New System.Drawing.Size(620, 150)
        Me.GrigliaRiferimenti.AllowUserToAddRows = False
        Me.GrigliaRiferimenti.RowHeadersWidth = 24
        Me.TabPageRiferimenti.Controls.Add(Me.GrigliaRiferimenti)
        '
        'InserisciRiferimento
        '
        Me.InserisciRiferimento.Name = "InserisciRiferimento"
        Me.InserisciRiferimento.Location = New System.Drawing.Point(5, 188)
        Me.InserisciRiferimento.Size = New System.Drawing.Size(90, 25)
        Me.InserisciRiferimento.Text = "InserisciRiferimento"
        Me.TabPageRiferimenti.Controls.Add(Me.InserisciRiferimento)
        '
        'NumeroDocumentoRiferimento
        '
        Me.NumeroDocumentoRiferimento.Name = "NumeroDocumentoRiferimento"
        Me.NumeroDocumentoRiferimento.Location = New System.Drawing.Point(99, 188)
        Me.NumeroDocumentoRiferimento.Size = New System.Drawing.Size(110, 23)
        Me.TabPageRiferimenti.Controls.Add(Me.NumeroDocumentoRiferimento)
        '
        'DataDocumentoRiferimento
        '
        Me.DataDocumentoRiferimento.Name = "DataDocumentoRiferimento"
        Me.DataDocumentoRiferimento.Location = New System.Drawing.Point(213, 188)
        Me.DataDocumentoRiferimento.Size = New System.Drawing.Size(110, 23)
        Me.TabPageRiferimenti.Controls.Add(Me.DataDocumentoRiferimento)
        '
        'RiferimentoDocumento
        '
        Me.RiferimentoDocumento.Name = "RiferimentoDocumento"
        Me.RiferimentoDocumento.Location = New System.Drawing.Point(327, 188)
        Me.RiferimentoDocumento.Size = New System.Drawing.Size(110, 23)
        Me.TabPageRiferimenti.Controls.Add(Me.RiferimentoDocumento)
        '
        'GroupBox17
        '
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Location = New System.Drawing.Point(701, 2522)
        Me.GroupBox17.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox17.Text = "GroupBox17"
        Me.Controls.Add(Me.GroupBox17)
        '
        'Label88
        '
        Me.Label88.Name = "Label88"
        Me.Label88.Location = New System.Drawing.Point(925, 2522)
        Me.Label88.Size = New System.Drawing.Size(110, 20)
        Me.Label88.Text = "Label88"
        Me.Label88.AutoSize = False
        Me.Controls.Add(Me.Label88)
        '
        'Label87
        '
        Me.Label87.Name = "Label87"
        Me.Label87.Location = New System.Drawing.Point(1039, 2522)
        Me.Label87.Size = New System.Drawing.Size(110, 20)
        Me.Label87.Text = "Label87"
        Me.Label87.AutoSize = False
        Me.Controls.Add(Me.Label87)
        '
        'StampaTuttiRiferimenti
        '
        Me.StampaTuttiRiferimenti.Name = "StampaTuttiRiferimenti"
        Me.StampaTuttiRiferimenti.Location = New System.Drawing.Point(5, 2566)
        Me.StampaTuttiRiferimenti.Size = New System.Drawing.Size(140, 22)
        Me.StampaTuttiRiferimenti.Text = "StampaTuttiRiferimenti"
        Me.Controls.Add(Me.StampaTuttiRiferimenti)
        '
        'StampaUltimoRiferimento
        '
        Me.StampaUltimoRiferimento.Name = "StampaUltimoRiferimento"
        Me.StampaUltimoRiferimento.Location = New System.Drawing.Point(149, 2566)
        Me.StampaUltimoRiferimento.Size = New System.Drawing.Size(140, 22)
        Me.StampaUltimoRiferimento.Text = "StampaUltimoRiferimento"
        Me.Controls.Add(Me.StampaUltimoRiferimento)
        '
        'NonStampareRiferimenti
        '
        Me.NonStampareRiferimenti.Name = "NonStampareRiferimenti"
        Me.NonStampareRiferimenti.Location = New System.Drawing.Point(293, 2566)
        Me.NonStampareRiferimenti.Size = New System.Drawing.Size(140, 22)
        Me.NonStampareRiferimenti.Text = "NonStampareRiferimenti"
        Me.Controls.Add(Me.NonStampareRiferimenti)
        '
        'LabelAgentiDisabilitato
        '
        Me.LabelAgentiDisabilitato.Name = "LabelAgentiDisabilitato"
        Me.LabelAgentiDisabilitato.Location = New System.Drawing.Point(437, 2566)
        Me.LabelAgentiDisabilitato.Size = New System.Drawing.Size(110, 20)
        Me.LabelAgentiDisabilitato.Text = "AgentiDisabilitato"
        Me.LabelAgentiDisabilitato.AutoSize = False
        Me.Controls.Add(Me.LabelAgentiDisabilitato)
        '
        'PanelOFT
        '
        Me.PanelOFT.Name = "PanelOFT"
        Me.PanelOFT.Location = New System.Drawing.Point(551, 2566)
        Me.PanelOFT.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.PanelOFT)
        '
        'GroupBoxOggettoOFT
        '
        Me.GroupBoxOggettoOFT.Name = "GroupBoxOggettoOFT"
        Me.GroupBoxOggettoOFT.Location = New System.Drawing.Point(775, 2566)
        Me.GroupBoxOggettoOFT.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxOggettoOFT.Text = "GroupBoxOggettoOFT"
        Me.Controls.Add(Me.GroupBoxOggettoOFT)
        '
        'LabelCopriOggettoOFT
        '
        Me.LabelCopriOggettoOFT.Name = "LabelCopriOggettoOFT"
        Me.LabelCopriOggettoOFT.Location = New System.Drawing.Point(999, 2566)
        Me.LabelCopriOggettoOFT.Size = New System.Drawing.Size(110, 20)
        Me.LabelCopriOggettoOFT.Text = "CopriOggettoOFT"
        Me.LabelCopriOggettoOFT.AutoSize = False
        Me.Controls.Add(Me.LabelCopriOggettoOFT)
        '
        'OggettoOFT
        '
        Me.OggettoOFT.Name = "OggettoOFT"
        Me.OggettoOFT.Location = New System.Drawing.Point(1113, 2566)
        Me.OggettoOFT.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.OggettoOFT)
        '
        'GroupBox18
        '
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Location = New System.Drawing.Point(5, 2610)
        Me.GroupBox18.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox18.Text = "GroupBox18"
        Me.Controls.Add(Me.GroupBox18)
        '
        'PulsanteCancellaRigaOFT
        '
        Me.PulsanteCancellaRigaOFT.Name = "PulsanteCancellaRigaOFT"
        Me.PulsanteCancellaRigaOFT.Location = New System.Drawing.Point(229, 2610)
        Me.PulsanteCancellaRigaOFT.Size = New System.Drawing.Size(90, 25)
        Me.PulsanteCancellaRigaOFT.Text = "PulsanteCancellaRigaOFT"
        Me.Controls.Add(Me.PulsanteCancellaRigaOFT)
        '
        'PulsanteAggiungiRigaOFT
        '
        Me.PulsanteAggiungiRigaOFT.Name = "PulsanteAggiungiRigaOFT"
        Me.PulsanteAggiungiRigaOFT.Location = New System.Drawing.Point(323, 2610)
        Me.PulsanteAggiungiRigaOFT.Size = New System.Drawing.Size(90, 25)
        Me.PulsanteAggiungiRigaOFT.Text = "PulsanteAggiungiRigaOFT"
        Me.Controls.Add(Me.PulsanteAggiungiRigaOFT)
        '
        'GrigliaOFT
        '
        Me.GrigliaOFT.Name = "GrigliaOFT"
        Me.GrigliaOFT.Location = New System.Drawing.Point(417, 2610)
        Me.GrigliaOFT.Size = New System.Drawing.Size(620, 150)
        Me.GrigliaOFT.AllowUserToAddRows = False
        Me.GrigliaOFT.RowHeadersWidth = 24
        Me.Controls.Add(Me.GrigliaOFT)
        '
        'ScrollBarRigheOFT
        '
        Me.ScrollBarRigheOFT.Name = "ScrollBarRigheOFT"
        Me.ScrollBarRigheOFT.Location = New System.Drawing.Point(1041, 2610)
        Me.ScrollBarRigheOFT.Size = New System.Drawing.Size(17, 80)
        Me.Controls.Add(Me.ScrollBarRigheOFT)
        '
        'GroupBoxTotaliRiga
        '
        Me.GroupBoxTotaliRiga.Name = "GroupBoxTotaliRiga"
        Me.GroupBoxTotaliRiga.Location = New System.Drawing.Point(5, 2764)
        Me.GroupBoxTotaliRiga.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxTotaliRiga.Text = "GroupBoxTotaliRiga"
        Me.Controls.Add(Me.GroupBoxTotaliRiga)
        '
        'Label90
        '
        Me.Label90.Name = "Label90"
        Me.Label90.Location = New System.Drawing.Point(229, 2764)
        Me.Label90.Size = New System.Drawing.Size(110, 20)
        Me.Label90.Text = "Label90"
        Me.Label90.AutoSize = False
        Me.Controls.Add(Me.Label90)
        '
        'LabelPrezzoUnitario
        '
        Me.LabelPrezzoUnitario.Name = "LabelPrezzoUnitario"
        Me.LabelPrezzoUnitario.Location = New System.Drawing.Point(343, 2764)
        Me.LabelPrezzoUnitario.Size = New System.Drawing.Size(110, 20)
        Me.LabelPrezzoUnitario.Text = "PrezzoUnitario"
        Me.LabelPrezzoUnitario.AutoSize = False
        Me.Controls.Add(Me.LabelPrezzoUnitario)
        '
        'Label92
        '
        Me.Label92.Name = "Label92"
        Me.Label92.Location = New System.Drawing.Point(457, 2764)
        Me.Label92.Size = New System.Drawing.Size(110, 20)
        Me.Label92.Text = "Label92"
        Me.Label92.AutoSize = False
        Me.Controls.Add(Me.Label92)
        '
        'QtaOFT
        '
        Me.QtaOFT.Name = "QtaOFT"
        Me.QtaOFT.Location = New System.Drawing.Point(571, 2764)
        Me.QtaOFT.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.QtaOFT)
        '
        'CodiceIvaOFT
        '
        Me.CodiceIvaOFT.Name = "CodiceIvaOFT"
        Me.CodiceIvaOFT.Location = New System.Drawing.Point(685, 2764)
        Me.CodiceIvaOFT.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.CodiceIvaOFT)
        '
        'PrezzoUnitarioOFT
        '
        Me.PrezzoUnitarioOFT.Name = "PrezzoUnitarioOFT"
        Me.PrezzoUnitarioOFT.Location = New System.Drawing.Point(819, 2764)
        Me.PrezzoUnitarioOFT.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.PrezzoUnitarioOFT)
        '
        'GroupBox19
        '
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Location = New System.Drawing.Point(933, 2764)
        Me.GroupBox19.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox19.Text = "GroupBox19"
        Me.Controls.Add(Me.GroupBox19)
        '
        'TotaleOFT
        '
        Me.TotaleOFT.Name = "TotaleOFT"
        Me.TotaleOFT.Location = New System.Drawing.Point(5, 2808)
        Me.TotaleOFT.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TotaleOFT)
        '
        'GroupBoxAnnotazioniOFT
        '
        Me.GroupBoxAnnotazioniOFT.Name = "GroupBoxAnnotazioniOFT"
        Me.GroupBoxAnnotazioniOFT.Location = New System.Drawing.Point(119, 2808)
        Me.GroupBoxAnnotazioniOFT.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxAnnotazioniOFT.Text = "GroupBoxAnnotazioniOFT"
        Me.Controls.Add(Me.GroupBoxAnnotazioniOFT)
        '
        'LabelCopriAnnotazioniOFT
        '
        Me.LabelCopriAnnotazioniOFT.Name = "LabelCopriAnnotazioniOFT"
        Me.LabelCopriAnnotazioniOFT.Location = New System.Drawing.Point(343, 2808)
        Me.LabelCopriAnnotazioniOFT.Size = New System.Drawing.Size(110, 20)
        Me.LabelCopriAnnotazioniOFT.Text = "CopriAnnotazioniOFT"
        Me.LabelCopriAnnotazioniOFT.AutoSize = False
        Me.Controls.Add(Me.LabelCopriAnnotazioniOFT)
        '
        'AnnotazioniOFT
        '
        Me.AnnotazioniOFT.Name = "AnnotazioniOFT"
        Me.AnnotazioniOFT.Location = New System.Drawing.Point(457, 2808)
        Me.AnnotazioniOFT.Size = New System.Drawing.Size(110, 23)
        Me.AnnotazioniOFT.Multiline = True
        Me.Controls.Add(Me.AnnotazioniOFT)
        '
        'ModelloX
        '
        Me.ModelloX.Name = "ModelloX"
        Me.ModelloX.Location = New System.Drawing.Point(571, 2808)
        Me.ModelloX.Size = New System.Drawing.Size(160, 22)
        Me.ModelloX.Text = "ModelloX"
        Me.Controls.Add(Me.ModelloX)
        '
        'ColoreSelezioneSezione
        '
        Me.ColoreSelezioneSezione.Name = "ColoreSelezioneSezione"
        Me.ColoreSelezioneSezione.Location = New System.Drawing.Point(735, 2808)
        Me.ColoreSelezioneSezione.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColoreSelezioneSezione)
        '
        'ModelloDocumento
        '
        Me.ModelloDocumento.Name = "ModelloDocumento"
        Me.ModelloDocumento.Location = New System.Drawing.Point(959, 2808)
        Me.ModelloDocumento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.ModelloDocumento)
        '
        'IvaInclusa
        '
        Me.IvaInclusa.Name = "IvaInclusa"
        Me.IvaInclusa.Location = New System.Drawing.Point(1073, 2808)
        Me.IvaInclusa.Size = New System.Drawing.Size(160, 22)
        Me.IvaInclusa.Text = "IvaInclusa"
        Me.Controls.Add(Me.IvaInclusa)
        '
        'LabelPrezziIvaInclusaOFT
        '
        Me.LabelPrezziIvaInclusaOFT.Name = "LabelPrezziIvaInclusaOFT"
        Me.LabelPrezziIvaInclusaOFT.Location = New System.Drawing.Point(5, 2852)
        Me.LabelPrezziIvaInclusaOFT.Size = New System.Drawing.Size(110, 20)
        Me.LabelPrezziIvaInclusaOFT.Text = "PrezziIvaInclusaOFT"
        Me.LabelPrezziIvaInclusaOFT.AutoSize = False
        Me.Controls.Add(Me.LabelPrezziIvaInclusaOFT)
        '
        'GroupBoxParametriDocumento
        '
        Me.GroupBoxParametriDocumento.Name = "GroupBoxParametriDocumento"
        Me.GroupBoxParametriDocumento.Location = New System.Drawing.Point(119, 2852)
        Me.GroupBoxParametriDocumento.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxParametriDocumento.Text = "GroupBoxParametriDocumento"
        Me.Controls.Add(Me.GroupBoxParametriDocumento)
        '
        'OrdinaAFornitore
        '
        Me.OrdinaAFornitore.Name = "OrdinaAFornitore"
        Me.OrdinaAFornitore.Location = New System.Drawing.Point(343, 2852)
        Me.OrdinaAFornitore.Size = New System.Drawing.Size(160, 22)
        Me.OrdinaAFornitore.Text = "OrdinaAFornitore"
        Me.Controls.Add(Me.OrdinaAFornitore)
        '
        'OrdinaPerCliente
        '
        Me.OrdinaPerCliente.Name = "OrdinaPerCliente"
        Me.OrdinaPerCliente.Location = New System.Drawing.Point(507, 2852)
        Me.OrdinaPerCliente.Size = New System.Drawing.Size(160, 22)
        Me.OrdinaPerCliente.Text = "OrdinaPerCliente"
        Me.Controls.Add(Me.OrdinaPerCliente)
        '
        'Impegna
        '
        Me.Impegna.Name = "Impegna"
        Me.Impegna.Location = New System.Drawing.Point(671, 2852)
        Me.Impegna.Size = New System.Drawing.Size(160, 22)
        Me.Impegna.Text = "Impegna"
        Me.Controls.Add(Me.Impegna)
        '
        'Carica
        '
        Me.Carica.Name = "Carica"
        Me.Carica.Location = New System.Drawing.Point(835, 2852)
        Me.Carica.Size = New System.Drawing.Size(160, 22)
        Me.Carica.Text = "Carica"
        Me.Controls.Add(Me.Carica)
        '
        'Scarica
        '
        Me.Scarica.Name = "Scarica"
        Me.Scarica.Location = New System.Drawing.Point(999, 2852)
        Me.Scarica.Size = New System.Drawing.Size(160, 22)
        Me.Scarica.Text = "Scarica"
        Me.Controls.Add(Me.Scarica)
        '
        'Evaso
        '
        Me.Evaso.Name = "Evaso"
        Me.Evaso.Location = New System.Drawing.Point(5, 2896)
        Me.Evaso.Size = New System.Drawing.Size(160, 22)
        Me.Evaso.Text = "Evaso"
        Me.Controls.Add(Me.Evaso)
        '
        'Agenti
        '
        Me.Agenti.Name = "Agenti"
        Me.Agenti.Location = New System.Drawing.Point(169, 2896)
        Me.Agenti.Size = New System.Drawing.Size(160, 22)
        Me.Agenti.Text = "Agenti"
        Me.Controls.Add(Me.Agenti)
        '
        'ProponiDataEOraInizioTrasporto
        '
        Me.ProponiDataEOraInizioTrasporto.Name = "ProponiDataEOraInizioTrasporto"
        Me.ProponiDataEOraInizioTrasporto.Location = New System.Drawing.Point(501, 59)
        Me.ProponiDataEOraInizioTrasporto.Size = New System.Drawing.Size(90, 25)
        Me.ProponiDataEOraInizioTrasporto.Text = "ProponiDataEOraInizioTrasporto"
        Me.TabPageVarie.Controls.Add(Me.ProponiDataEOraInizioTrasporto)
        '
        'TempoRegistrazione
        '
        Me.TempoRegistrazione.Name = "TempoRegistrazione"
        Me.TempoRegistrazione.Location = New System.Drawing.Point(333, 2896)
        Me.TempoRegistrazione.Size = New System.Drawing.Size(110, 20)
        Me.TempoRegistrazione.Text = ""
        Me.TempoRegistrazione.AutoSize = False
        Me.Controls.Add(Me.TempoRegistrazione)
        '
        'CreaCreditoDebito
        '
        Me.CreaCreditoDebito.Name = "CreaCreditoDebito"
        Me.CreaCreditoDebito.Location = New System.Drawing.Point(447, 2896)
        Me.CreaCreditoDebito.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CreaCreditoDebito)
        '
        'DaTerzi
        '
        Me.DaTerzi.Name = "DaTerzi"
        Me.DaTerzi.Location = New System.Drawing.Point(561, 2896)
        Me.DaTerzi.Size = New System.Drawing.Size(160, 22)
        Me.DaTerzi.Text = "DaTerzi"
        Me.Controls.Add(Me.DaTerzi)
        '
        'TipologiaParametriDocumento
        '
        Me.TipologiaParametriDocumento.Name = "TipologiaParametriDocumento"
        Me.TipologiaParametriDocumento.Location = New System.Drawing.Point(725, 2896)
        Me.TipologiaParametriDocumento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TipologiaParametriDocumento)
        '
        'CreaAutomaticamenteAnagraficaArticolo
        '
        Me.CreaAutomaticamenteAnagraficaArticolo.Name = "CreaAutomaticamenteAnagraficaArticolo"
        Me.CreaAutomaticamenteAnagraficaArticolo.Location = New System.Drawing.Point(839, 2896)
        Me.CreaAutomaticamenteAnagraficaArticolo.Size = New System.Drawing.Size(160, 22)
        Me.CreaAutomaticamenteAnagraficaArticolo.Text = "CreaAutomaticamenteAnagraficaArticolo"
        Me.Controls.Add(Me.CreaAutomaticamenteAnagraficaArticolo)
        '
        'Seriali
        '
        Me.Seriali.Name = "Seriali"
        Me.Seriali.Location = New System.Drawing.Point(1003, 2896)
        Me.Seriali.Size = New System.Drawing.Size(160, 22)
        Me.Seriali.Text = "Seriali"
        Me.Controls.Add(Me.Seriali)
        '
        'DocumentoAFornitore
        '
        Me.DocumentoAFornitore.Name = "DocumentoAFornitore"
        Me.DocumentoAFornitore.Location = New System.Drawing.Point(5, 2923)
        Me.DocumentoAFornitore.Size = New System.Drawing.Size(160, 22)
        Me.DocumentoAFornitore.Text = "DocumentoAFornitore"
        Me.Controls.Add(Me.DocumentoAFornitore)
        '
        'DocumentoACliente
        '
        Me.DocumentoACliente.Name = "DocumentoACliente"
        Me.DocumentoACliente.Location = New System.Drawing.Point(169, 2923)
        Me.DocumentoACliente.Size = New System.Drawing.Size(160, 22)
        Me.DocumentoACliente.Text = "DocumentoACliente"
        Me.Controls.Add(Me.DocumentoACliente)
        '
        'GroupBox21
        '
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Location = New System.Drawing.Point(333, 2923)
        Me.GroupBox21.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox21.Text = "GroupBox21"
        Me.Controls.Add(Me.GroupBox21)
        '
        'pagMesiDaPrimaRata
        '
        Me.pagMesiDaPrimaRata.Name = "pagMesiDaPrimaRata"
        Me.pagMesiDaPrimaRata.Location = New System.Drawing.Point(557, 2923)
        Me.pagMesiDaPrimaRata.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.pagMesiDaPrimaRata)
        '
        'PagRipartizioneIva
        '
        Me.PagRipartizioneIva.Name = "PagRipartizioneIva"
        Me.PagRipartizioneIva.Location = New System.Drawing.Point(671, 2923)
        Me.PagRipartizioneIva.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.PagRipartizioneIva)
        '
        'pagDecorrenzaRate
        '
        Me.pagDecorrenzaRate.Name = "pagDecorrenzaRate"
        Me.pagDecorrenzaRate.Location = New System.Drawing.Point(785, 2923)
        Me.pagDecorrenzaRate.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.pagDecorrenzaRate)
        '
        'pagGiorniDaPrimaRata
        '
        Me.pagGiorniDaPrimaRata.Name = "pagGiorniDaPrimaRata"
        Me.pagGiorniDaPrimaRata.Location = New System.Drawing.Point(899, 2923)
        Me.pagGiorniDaPrimaRata.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.pagGiorniDaPrimaRata)
        '
        'pagGiorniDaFineMese
        '
        Me.pagGiorniDaFineMese.Name = "pagGiorniDaFineMese"
        Me.pagGiorniDaFineMese.Location = New System.Drawing.Point(1013, 2923)
        Me.pagGiorniDaFineMese.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.pagGiorniDaFineMese)
        '
        'pagMesiTraRate
        '
        Me.pagMesiTraRate.Name = "pagMesiTraRate"
        Me.pagMesiTraRate.Location = New System.Drawing.Point(1127, 2923)
        Me.pagMesiTraRate.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.pagMesiTraRate)
        '
        'pagNumeroRate
        '
        Me.pagNumeroRate.Name = "pagNumeroRate"
        Me.pagNumeroRate.Location = New System.Drawing.Point(5, 2967)
        Me.pagNumeroRate.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.pagNumeroRate)
        '
        'pagGiorniTraRate
        '
        Me.pagGiorniTraRate.Name = "pagGiorniTraRate"
        Me.pagGiorniTraRate.Location = New System.Drawing.Point(119, 2967)
        Me.pagGiorniTraRate.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.pagGiorniTraRate)
        '
        'VisualizzaOpzioniDocumento
        '
        Me.VisualizzaOpzioniDocumento.Name = "VisualizzaOpzioniDocumento"
        Me.VisualizzaOpzioniDocumento.Location = New System.Drawing.Point(233, 2967)
        Me.VisualizzaOpzioniDocumento.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.VisualizzaOpzioniDocumento)
        '
        'ImmagineChiudiParametriDocumento
        '
        Me.ImmagineChiudiParametriDocumento.Name = "ImmagineChiudiParametriDocumento"
        Me.ImmagineChiudiParametriDocumento.Location = New System.Drawing.Point(261, 2967)
        Me.ImmagineChiudiParametriDocumento.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineChiudiParametriDocumento)
        '
        'ImmagineApriParametriDocumento
        '
        Me.ImmagineApriParametriDocumento.Name = "ImmagineApriParametriDocumento"
        Me.ImmagineApriParametriDocumento.Location = New System.Drawing.Point(289, 2967)
        Me.ImmagineApriParametriDocumento.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineApriParametriDocumento)
        '
        'LabelParametriDocumento
        '
        Me.LabelParametriDocumento.Name = "LabelParametriDocumento"
        Me.LabelParametriDocumento.Location = New System.Drawing.Point(317, 2967)
        Me.LabelParametriDocumento.Size = New System.Drawing.Size(110, 20)
        Me.LabelParametriDocumento.Text = "ParametriDocumento"
        Me.LabelParametriDocumento.AutoSize = False
        Me.Controls.Add(Me.LabelParametriDocumento)
        '
        'GroupBox23
        '
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Location = New System.Drawing.Point(431, 2967)
        Me.GroupBox23.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox23.Text = "GroupBox23"
        Me.Controls.Add(Me.GroupBox23)
        '
        'GroupBox22
        '
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Location = New System.Drawing.Point(655, 2967)
        Me.GroupBox22.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox22.Text = "GroupBox22"
        Me.Controls.Add(Me.GroupBox22)
        '
        'GroupBox20
        '
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Location = New System.Drawing.Point(879, 2967)
        Me.GroupBox20.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox20.Text = "GroupBox20"
        Me.Controls.Add(Me.GroupBox20)
        '
        'GroupBox24
        '
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Location = New System.Drawing.Point(5, 3011)
        Me.GroupBox24.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox24.Text = "GroupBox24"
        Me.Controls.Add(Me.GroupBox24)
        '
        'CreaCredito
        '
        Me.CreaCredito.Name = "CreaCredito"
        Me.CreaCredito.Location = New System.Drawing.Point(229, 3011)
        Me.CreaCredito.Size = New System.Drawing.Size(160, 22)
        Me.CreaCredito.Text = "CreaCredito"
        Me.Controls.Add(Me.CreaCredito)
        '
        'CreaDebito
        '
        Me.CreaDebito.Name = "CreaDebito"
        Me.CreaDebito.Location = New System.Drawing.Point(393, 3011)
        Me.CreaDebito.Size = New System.Drawing.Size(160, 22)
        Me.CreaDebito.Text = "CreaDebito"
        Me.Controls.Add(Me.CreaDebito)
        '
        'NumeroBollo
        '
        Me.NumeroBollo.Name = "NumeroBollo"
        Me.NumeroBollo.Location = New System.Drawing.Point(557, 3011)
        Me.NumeroBollo.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.NumeroBollo)
        '
        'NettoDaPagare
        '
        Me.NettoDaPagare.Name = "NettoDaPagare"
        Me.NettoDaPagare.Location = New System.Drawing.Point(671, 3011)
        Me.NettoDaPagare.Size = New System.Drawing.Size(110, 20)
        Me.NettoDaPagare.Text = "NettoDaPagare"
        Me.NettoDaPagare.AutoSize = False
        Me.Controls.Add(Me.NettoDaPagare)
        '
        'TotaleDocumento
        '
        Me.TotaleDocumento.Name = "TotaleDocumento"
        Me.TotaleDocumento.Location = New System.Drawing.Point(785, 3011)
        Me.TotaleDocumento.Size = New System.Drawing.Size(110, 20)
        Me.TotaleDocumento.Text = "TotaleDocumento"
        Me.TotaleDocumento.AutoSize = False
        Me.Controls.Add(Me.TotaleDocumento)
        '
        'TotaleIva
        '
        Me.TotaleIva.Name = "TotaleIva"
        Me.TotaleIva.Location = New System.Drawing.Point(899, 3011)
        Me.TotaleIva.Size = New System.Drawing.Size(110, 20)
        Me.TotaleIva.Text = "TotaleIva"
        Me.TotaleIva.AutoSize = False
        Me.Controls.Add(Me.TotaleIva)
        '
        'TotaleImponibile
        '
        Me.TotaleImponibile.Name = "TotaleImponibile"
        Me.TotaleImponibile.Location = New System.Drawing.Point(1013, 3011)
        Me.TotaleImponibile.Size = New System.Drawing.Size(110, 20)
        Me.TotaleImponibile.Text = "TotaleImponibile"
        Me.TotaleImponibile.AutoSize = False
        Me.Controls.Add(Me.TotaleImponibile)
        '
        'EsportazioneXML
        '
        Me.EsportazioneXML.Name = "EsportazioneXML"
        Me.EsportazioneXML.Location = New System.Drawing.Point(5, 3055)
        Me.EsportazioneXML.Size = New System.Drawing.Size(160, 22)
        Me.EsportazioneXML.Text = "EsportazioneXML"
        Me.Controls.Add(Me.EsportazioneXML)
        '
        'ImpostaDocumentoComePagato
        '
        Me.ImpostaDocumentoComePagato.Name = "ImpostaDocumentoComePagato"
        Me.ImpostaDocumentoComePagato.Location = New System.Drawing.Point(169, 3055)
        Me.ImpostaDocumentoComePagato.Size = New System.Drawing.Size(160, 22)
        Me.ImpostaDocumentoComePagato.Text = "ImpostaDocumentoComePagato"
        Me.Controls.Add(Me.ImpostaDocumentoComePagato)
        '
        'AbilitaMessaggioFineDocumento
        '
        Me.AbilitaMessaggioFineDocumento.Name = "AbilitaMessaggioFineDocumento"
        Me.AbilitaMessaggioFineDocumento.Location = New System.Drawing.Point(333, 3055)
        Me.AbilitaMessaggioFineDocumento.Size = New System.Drawing.Size(160, 22)
        Me.AbilitaMessaggioFineDocumento.Text = "AbilitaMessaggioFineDocumento"
        Me.Controls.Add(Me.AbilitaMessaggioFineDocumento)
        '
        'GroupBox25
        '
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Location = New System.Drawing.Point(497, 3055)
        Me.GroupBox25.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox25.Text = "GroupBox25"
        Me.Controls.Add(Me.GroupBox25)
        '
        'DatiAccompagnatori
        '
        Me.DatiAccompagnatori.Name = "DatiAccompagnatori"
        Me.DatiAccompagnatori.Location = New System.Drawing.Point(721, 3055)
        Me.DatiAccompagnatori.Size = New System.Drawing.Size(160, 22)
        Me.DatiAccompagnatori.Text = "DatiAccompagnatori"
        Me.Controls.Add(Me.DatiAccompagnatori)
        '
        'ResetCampiDestinazione
        '
        Me.ResetCampiDestinazione.Name = "ResetCampiDestinazione"
        Me.ResetCampiDestinazione.Location = New System.Drawing.Point(885, 3055)
        Me.ResetCampiDestinazione.Size = New System.Drawing.Size(90, 25)
        Me.ResetCampiDestinazione.Text = "ResetCampiDestinazione"
        Me.Controls.Add(Me.ResetCampiDestinazione)
        '
        'StampaFoglioAdesivoPerPacchi
        '
        Me.StampaFoglioAdesivoPerPacchi.Name = "StampaFoglioAdesivoPerPacchi"
        Me.StampaFoglioAdesivoPerPacchi.Location = New System.Drawing.Point(979, 3055)
        Me.StampaFoglioAdesivoPerPacchi.Size = New System.Drawing.Size(90, 25)
        Me.StampaFoglioAdesivoPerPacchi.Text = "StampaFoglioAdesivoPerPacchi"
        Me.Controls.Add(Me.StampaFoglioAdesivoPerPacchi)
        '
        'GroupBoxSpeseIncasso
        '
        Me.GroupBoxSpeseIncasso.Name = "GroupBoxSpeseIncasso"
        Me.GroupBoxSpeseIncasso.Location = New System.Drawing.Point(5, 3099)
        Me.GroupBoxSpeseIncasso.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxSpeseIncasso.Text = "GroupBoxSpeseIncasso"
        Me.Controls.Add(Me.GroupBoxSpeseIncasso)
        '
        'ImportoSpeseIncasso
        '
        Me.ImportoSpeseIncasso.Name = "ImportoSpeseIncasso"
        Me.ImportoSpeseIncasso.Location = New System.Drawing.Point(229, 3099)
        Me.ImportoSpeseIncasso.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.ImportoSpeseIncasso)
        '
        'DescrizioneSpeseIncasso
        '
        Me.DescrizioneSpeseIncasso.Name = "DescrizioneSpeseIncasso"
        Me.DescrizioneSpeseIncasso.Location = New System.Drawing.Point(343, 3099)
        Me.DescrizioneSpeseIncasso.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.DescrizioneSpeseIncasso)
        '
        'LabelDescrizioneSpeseIncasso
        '
        Me.LabelDescrizioneSpeseIncasso.Name = "LabelDescrizioneSpeseIncasso"
        Me.LabelDescrizioneSpeseIncasso.Location = New System.Drawing.Point(457, 3099)
        Me.LabelDescrizioneSpeseIncasso.Size = New System.Drawing.Size(110, 20)
        Me.LabelDescrizioneSpeseIncasso.Text = "DescrizioneSpeseIncasso"
        Me.LabelDescrizioneSpeseIncasso.AutoSize = False
        Me.Controls.Add(Me.LabelDescrizioneSpeseIncasso)
        '
        'LabelImportoSpeseIncasso
        '
        Me.LabelImportoSpeseIncasso.Name = "LabelImportoSpeseIncasso"
        Me.LabelImportoSpeseIncasso.Location = New System.Drawing.Point(571, 3099)
        Me.LabelImportoSpeseIncasso.Size = New System.Drawing.Size(110, 20)
        Me.LabelImportoSpeseIncasso.Text = "ImportoSpeseIncasso"
        Me.LabelImportoSpeseIncasso.AutoSize = False
        Me.Controls.Add(Me.LabelImportoSpeseIncasso)
        '
        'LabelImportoDescrizioneIncasso
        '
        Me.LabelImportoDescrizioneIncasso.Name = "LabelImportoDescrizioneIncasso"
        Me.LabelImportoDescrizioneIncasso.Location = New System.Drawing.Point(685, 3099)
        Me.LabelImportoDescrizioneIncasso.Size = New System.Drawing.Size(110, 20)
        Me.LabelImportoDescrizioneIncasso.Text = "ImportoDescrizioneIncasso"
        Me.LabelImportoDescrizioneIncasso.AutoSize = False
        Me.Controls.Add(Me.LabelImportoDescrizioneIncasso)
        '
        'LabelCodiceIvaSpeseIncasso
        '
        Me.LabelCodiceIvaSpeseIncasso.Name = "LabelCodiceIvaSpeseIncasso"
        Me.LabelCodiceIvaSpeseIncasso.Location = New System.Drawing.Point(799, 3099)
        Me.LabelCodiceIvaSpeseIncasso.Size = New System.Drawing.Size(110, 20)
        Me.LabelCodiceIvaSpeseIncasso.Text = "CodiceIvaSpeseIncasso"
        Me.LabelCodiceIvaSpeseIncasso.AutoSize = False
        Me.Controls.Add(Me.LabelCodiceIvaSpeseIncasso)
        '
        'CodiceIvaSpeseIncasso
        '
        Me.CodiceIvaSpeseIncasso.Name = "CodiceIvaSpeseIncasso"
        Me.CodiceIvaSpeseIncasso.Location = New System.Drawing.Point(913, 3099)
        Me.CodiceIvaSpeseIncasso.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.CodiceIvaSpeseIncasso)
        '
        'LabelModalitaPrezzi
        '
        Me.LabelModalitaPrezzi.Name = "LabelModalitaPrezzi"
        Me.LabelModalitaPrezzi.Location = New System.Drawing.Point(1047, 3099)
        Me.LabelModalitaPrezzi.Size = New System.Drawing.Size(110, 20)
        Me.LabelModalitaPrezzi.Text = "ModalitaPrezzi"
        Me.LabelModalitaPrezzi.AutoSize = False
        Me.Controls.Add(Me.LabelModalitaPrezzi)
        '
        'ResetCampiSpeseIncasso
        '
        Me.ResetCampiSpeseIncasso.Name = "ResetCampiSpeseIncasso"
        Me.ResetCampiSpeseIncasso.Location = New System.Drawing.Point(1161, 3099)
        Me.ResetCampiSpeseIncasso.Size = New System.Drawing.Size(90, 25)
        Me.ResetCampiSpeseIncasso.Text = "ResetCampiSpeseIncasso"
        Me.Controls.Add(Me.ResetCampiSpeseIncasso)
        '
        'Label95
        '
        Me.Label95.Name = "Label95"
        Me.Label95.Location = New System.Drawing.Point(5, 3143)
        Me.Label95.Size = New System.Drawing.Size(110, 20)
        Me.Label95.Text = "Label95"
        Me.Label95.AutoSize = False
        Me.Controls.Add(Me.Label95)
        '
        'PercentualeCalcoloRitenuta
        '
        Me.PercentualeCalcoloRitenuta.Name = "PercentualeCalcoloRitenuta"
        Me.PercentualeCalcoloRitenuta.Location = New System.Drawing.Point(119, 3143)
        Me.PercentualeCalcoloRitenuta.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.PercentualeCalcoloRitenuta)
        '
        'Label81
        '
        Me.Label81.Name = "Label81"
        Me.Label81.Location = New System.Drawing.Point(233, 3143)
        Me.Label81.Size = New System.Drawing.Size(110, 20)
        Me.Label81.Text = "Label81"
        Me.Label81.AutoSize = False
        Me.Controls.Add(Me.Label81)
        '
        'Label96
        '
        Me.Label96.Name = "Label96"
        Me.Label96.Location = New System.Drawing.Point(347, 3143)
        Me.Label96.Size = New System.Drawing.Size(110, 20)
        Me.Label96.Text = "Label96"
        Me.Label96.AutoSize = False
        Me.Controls.Add(Me.Label96)
        '
        'LabelEsigibilitaIva
        '
        Me.LabelEsigibilitaIva.Name = "LabelEsigibilitaIva"
        Me.LabelEsigibilitaIva.Location = New System.Drawing.Point(461, 3143)
        Me.LabelEsigibilitaIva.Size = New System.Drawing.Size(110, 20)
        Me.LabelEsigibilitaIva.Text = """IMMEDIATA"""
        Me.LabelEsigibilitaIva.AutoSize = False
        Me.Controls.Add(Me.LabelEsigibilitaIva)
        '
        'Label99
        '
        Me.Label99.Name = "Label99"
        Me.Label99.Location = New System.Drawing.Point(575, 3143)
        Me.Label99.Size = New System.Drawing.Size(110, 20)
        Me.Label99.Text = "Label99"
        Me.Label99.AutoSize = False
        Me.Controls.Add(Me.Label99)
        '
        'VisualizzaMagazziniInRighe
        '
        Me.VisualizzaMagazziniInRighe.Name = "VisualizzaMagazziniInRighe"
        Me.VisualizzaMagazziniInRighe.Location = New System.Drawing.Point(689, 3143)
        Me.VisualizzaMagazziniInRighe.Size = New System.Drawing.Size(160, 22)
        Me.VisualizzaMagazziniInRighe.Text = "VisualizzaMagazziniInRighe"
        Me.Controls.Add(Me.VisualizzaMagazziniInRighe)
        '
        'GrigliaTotaliImporti
        '
        Me.GrigliaTotaliImporti.Name = "GrigliaTotaliImporti"
        Me.GrigliaTotaliImporti.Location = New System.Drawing.Point(5, 5)
        Me.GrigliaTotaliImporti.Size = New System.Drawing.Size(620, 150)
        Me.GrigliaTotaliImporti.AllowUserToAddRows = False
        Me.GrigliaTotaliImporti.RowHeadersWidth = 24
        Me.TabPageImporti.Controls.Add(Me.GrigliaTotaliImporti)
        '
        'GroupBox26
        '
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Location = New System.Drawing.Point(853, 3143)
        Me.GroupBox26.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox26.Text = "GroupBox26"
        Me.Controls.Add(Me.GroupBox26)
        '
        'GrigliaTotaliQuantita
        '
        Me.GrigliaTotaliQuantita.Name = "GrigliaTotaliQuantita"
        Me.GrigliaTotaliQuantita.Location = New System.Drawing.Point(5, 5)
        Me.GrigliaTotaliQuantita.Size = New System.Drawing.Size(620, 150)
        Me.GrigliaTotaliQuantita.AllowUserToAddRows = False
        Me.GrigliaTotaliQuantita.RowHeadersWidth = 24
        Me.TabPageQuantita.Controls.Add(Me.GrigliaTotaliQuantita)
        '
        'VisualizzaLotti
        '
        Me.VisualizzaLotti.Name = "VisualizzaLotti"
        Me.VisualizzaLotti.Location = New System.Drawing.Point(1077, 3143)
        Me.VisualizzaLotti.Size = New System.Drawing.Size(160, 22)
        Me.VisualizzaLotti.Text = "VisualizzaLotti"
        Me.Controls.Add(Me.VisualizzaLotti)
        '
        'Label69
        '
        Me.Label69.Name = "Label69"
        Me.Label69.Location = New System.Drawing.Point(5, 3187)
        Me.Label69.Size = New System.Drawing.Size(110, 20)
        Me.Label69.Text = "Label69"
        Me.Label69.AutoSize = False
        Me.Controls.Add(Me.Label69)
        '
        'Lotti
        '
        Me.Lotti.Name = "Lotti"
        Me.Lotti.Location = New System.Drawing.Point(119, 3187)
        Me.Lotti.Size = New System.Drawing.Size(160, 22)
        Me.Lotti.Text = "Lotti"
        Me.Controls.Add(Me.Lotti)
        '
        'CreaAutomaticamenteLotto
        '
        Me.CreaAutomaticamenteLotto.Name = "CreaAutomaticamenteLotto"
        Me.CreaAutomaticamenteLotto.Location = New System.Drawing.Point(283, 3187)
        Me.CreaAutomaticamenteLotto.Size = New System.Drawing.Size(160, 22)
        Me.CreaAutomaticamenteLotto.Text = "CreaAutomaticamenteLotto"
        Me.Controls.Add(Me.CreaAutomaticamenteLotto)
        '
        'TipoPagamento
        '
        Me.TipoPagamento.Name = "TipoPagamento"
        Me.TipoPagamento.Location = New System.Drawing.Point(447, 3187)
        Me.TipoPagamento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TipoPagamento)
        '
        'SplitPayment
        '
        Me.SplitPayment.Name = "SplitPayment"
        Me.SplitPayment.Location = New System.Drawing.Point(561, 3187)
        Me.SplitPayment.Size = New System.Drawing.Size(160, 22)
        Me.SplitPayment.Text = "SplitPayment"
        Me.Controls.Add(Me.SplitPayment)
        '
        'PanelCorpo
        '
        Me.PanelCorpo.Name = "PanelCorpo"
        Me.PanelCorpo.Location = New System.Drawing.Point(725, 3187)
        Me.PanelCorpo.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.PanelCorpo)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Location = New System.Drawing.Point(5, 3231)
        Me.ToolStrip1.Size = New System.Drawing.Size(620, 25)
        Me.Controls.Add(Me.ToolStrip1)
        '
        'RigaOFT
        '
        Me.RigaOFT.Name = "RigaOFT"
        Me.RigaOFT.Location = New System.Drawing.Point(629, 3231)
        Me.RigaOFT.Size = New System.Drawing.Size(620, 120)
        Me.Controls.Add(Me.RigaOFT)
        '
        'GroupBox30
        '
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Location = New System.Drawing.Point(5, 3355)
        Me.GroupBox30.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox30.Text = "GroupBox30"
        Me.Controls.Add(Me.GroupBox30)
        '
        'DataLiquidazioneIva
        '
        Me.DataLiquidazioneIva.Name = "DataLiquidazioneIva"
        Me.DataLiquidazioneIva.Location = New System.Drawing.Point(229, 3355)
        Me.DataLiquidazioneIva.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.DataLiquidazioneIva)
        '
        'GroupBox31
        '
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Location = New System.Drawing.Point(343, 3355)
        Me.GroupBox31.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox31.Text = "GroupBox31"
        Me.Controls.Add(Me.GroupBox31)
        '
        'TabControlTotali
        '
        Me.TabControlTotali.Name = "TabControlTotali"
        Me.TabControlTotali.Location = New System.Drawing.Point(567, 3355)
        Me.TabControlTotali.Size = New System.Drawing.Size(620, 230)
        Me.Controls.Add(Me.TabControlTotali)
        '
        'TabPageImporti
        '
        Me.TabPageImporti.Name = "TabPageImporti"
        Me.TabPageImporti.Text = "Importi"
        Me.TabPageImporti.AutoScroll = True
        '
        'TabPageQuantita
        '
        Me.TabPageQuantita.Name = "TabPageQuantita"
        Me.TabPageQuantita.Text = "Quantita"
        Me.TabPageQuantita.AutoScroll = True
        '
        'InfoArticoloNonDisponibile
        '
        Me.InfoArticoloNonDisponibile.Name = "InfoArticoloNonDisponibile"
        Me.InfoArticoloNonDisponibile.Location = New System.Drawing.Point(5, 3589)
        Me.InfoArticoloNonDisponibile.Size = New System.Drawing.Size(110, 20)
        Me.InfoArticoloNonDisponibile.Text = "InfoArticoloNonDisponibile"
        Me.InfoArticoloNonDisponibile.AutoSize = False
        Me.Controls.Add(Me.InfoArticoloNonDisponibile)
        '
        'RiBaPagamentoManuale
        '
        Me.RiBaPagamentoManuale.Name = "RiBaPagamentoManuale"
        Me.RiBaPagamentoManuale.Location = New System.Drawing.Point(307, 320)
        Me.RiBaPagamentoManuale.Size = New System.Drawing.Size(160, 22)
        Me.RiBaPagamentoManuale.Text = "RiBaPagamentoManuale"
        Me.TabPagePagamento.Controls.Add(Me.RiBaPagamentoManuale)
        '
        'SezioneTotaliInStampa
        '
        Me.SezioneTotaliInStampa.Name = "SezioneTotaliInStampa"
        Me.SezioneTotaliInStampa.Location = New System.Drawing.Point(119, 3589)
        Me.SezioneTotaliInStampa.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.SezioneTotaliInStampa)
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Location = New System.Drawing.Point(233, 3589)
        Me.GroupBox2.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox2.Text = "GroupBox2"
        Me.Controls.Add(Me.GroupBox2)
        '
        'TipoSottraiAggiungi
        '
        Me.TipoSottraiAggiungi.Name = "TipoSottraiAggiungi"
        Me.TipoSottraiAggiungi.Location = New System.Drawing.Point(457, 3589)
        Me.TipoSottraiAggiungi.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.TipoSottraiAggiungi)
        '
        'LabelDescrizioneAnticipazioni
        '
        Me.LabelDescrizioneAnticipazioni.Name = "LabelDescrizioneAnticipazioni"
        Me.LabelDescrizioneAnticipazioni.Location = New System.Drawing.Point(591, 3589)
        Me.LabelDescrizioneAnticipazioni.Size = New System.Drawing.Size(110, 20)
        Me.LabelDescrizioneAnticipazioni.Text = "DescrizioneAnticipazioni"
        Me.LabelDescrizioneAnticipazioni.AutoSize = False
        Me.Controls.Add(Me.LabelDescrizioneAnticipazioni)
        '
        'LabelDescrizioneBollo
        '
        Me.LabelDescrizioneBollo.Name = "LabelDescrizioneBollo"
        Me.LabelDescrizioneBollo.Location = New System.Drawing.Point(705, 3589)
        Me.LabelDescrizioneBollo.Size = New System.Drawing.Size(110, 20)
        Me.LabelDescrizioneBollo.Text = "DescrizioneBollo"
        Me.LabelDescrizioneBollo.AutoSize = False
        Me.Controls.Add(Me.LabelDescrizioneBollo)
        '
        'LabelDescrizioneAcconto
        '
        Me.LabelDescrizioneAcconto.Name = "LabelDescrizioneAcconto"
        Me.LabelDescrizioneAcconto.Location = New System.Drawing.Point(819, 3589)
        Me.LabelDescrizioneAcconto.Size = New System.Drawing.Size(110, 20)
        Me.LabelDescrizioneAcconto.Text = "DescrizioneAcconto"
        Me.LabelDescrizioneAcconto.AutoSize = False
        Me.Controls.Add(Me.LabelDescrizioneAcconto)
        '
        'LabelDescrizioneSpese
        '
        Me.LabelDescrizioneSpese.Name = "LabelDescrizioneSpese"
        Me.LabelDescrizioneSpese.Location = New System.Drawing.Point(933, 3589)
        Me.LabelDescrizioneSpese.Size = New System.Drawing.Size(110, 20)
        Me.LabelDescrizioneSpese.Text = "DescrizioneSpese"
        Me.LabelDescrizioneSpese.AutoSize = False
        Me.Controls.Add(Me.LabelDescrizioneSpese)
        '
        'LabelCodiceIvaSpese
        '
        Me.LabelCodiceIvaSpese.Name = "LabelCodiceIvaSpese"
        Me.LabelCodiceIvaSpese.Location = New System.Drawing.Point(1047, 3589)
        Me.LabelCodiceIvaSpese.Size = New System.Drawing.Size(110, 20)
        Me.LabelCodiceIvaSpese.Text = "CodiceIvaSpese"
        Me.LabelCodiceIvaSpese.AutoSize = False
        Me.Controls.Add(Me.LabelCodiceIvaSpese)
        '
        'LabelNumeroBollo
        '
        Me.LabelNumeroBollo.Name = "LabelNumeroBollo"
        Me.LabelNumeroBollo.Location = New System.Drawing.Point(5, 3633)
        Me.LabelNumeroBollo.Size = New System.Drawing.Size(110, 20)
        Me.LabelNumeroBollo.Text = "NumeroBollo"
        Me.LabelNumeroBollo.AutoSize = False
        Me.Controls.Add(Me.LabelNumeroBollo)
        '
        'ColoreSoldi
        '
        Me.ColoreSoldi.Name = "ColoreSoldi"
        Me.ColoreSoldi.Location = New System.Drawing.Point(119, 3633)
        Me.ColoreSoldi.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColoreSoldi)
        '
        'LabelImportoAnticipazione
        '
        Me.LabelImportoAnticipazione.Name = "LabelImportoAnticipazione"
        Me.LabelImportoAnticipazione.Location = New System.Drawing.Point(343, 3633)
        Me.LabelImportoAnticipazione.Size = New System.Drawing.Size(110, 20)
        Me.LabelImportoAnticipazione.Text = "ImportoAnticipazione"
        Me.LabelImportoAnticipazione.AutoSize = False
        Me.Controls.Add(Me.LabelImportoAnticipazione)
        '
        'LabelImportoBollo
        '
        Me.LabelImportoBollo.Name = "LabelImportoBollo"
        Me.LabelImportoBollo.Location = New System.Drawing.Point(457, 3633)
        Me.LabelImportoBollo.Size = New System.Drawing.Size(110, 20)
        Me.LabelImportoBollo.Text = "ImportoBollo"
        Me.LabelImportoBollo.AutoSize = False
        Me.Controls.Add(Me.LabelImportoBollo)
        '
        'LabelImportoAcconto
        '
        Me.LabelImportoAcconto.Name = "LabelImportoAcconto"
        Me.LabelImportoAcconto.Location = New System.Drawing.Point(571, 3633)
        Me.LabelImportoAcconto.Size = New System.Drawing.Size(110, 20)
        Me.LabelImportoAcconto.Text = "ImportoAcconto"
        Me.LabelImportoAcconto.AutoSize = False
        Me.Controls.Add(Me.LabelImportoAcconto)
        '
        'LabelImportoSpese
        '
        Me.LabelImportoSpese.Name = "LabelImportoSpese"
        Me.LabelImportoSpese.Location = New System.Drawing.Point(685, 3633)
        Me.LabelImportoSpese.Size = New System.Drawing.Size(110, 20)
        Me.LabelImportoSpese.Text = "ImportoSpese"
        Me.LabelImportoSpese.AutoSize = False
        Me.Controls.Add(Me.LabelImportoSpese)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(799, 3633)
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Text = "Label4"
        Me.Label4.AutoSize = False
        Me.Controls.Add(Me.Label4)
        '
        'FormatoStampa
        '
        Me.FormatoStampa.Name = "FormatoStampa"
        Me.FormatoStampa.Location = New System.Drawing.Point(913, 3633)
        Me.FormatoStampa.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.FormatoStampa)
        '
        'RegistroIva
        '
        Me.RegistroIva.Name = "RegistroIva"
        Me.RegistroIva.Location = New System.Drawing.Point(1027, 3633)
        Me.RegistroIva.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.RegistroIva)
        '
        'TipoPercentualeAgente
        '
        Me.TipoPercentualeAgente.Name = "TipoPercentualeAgente"
        Me.TipoPercentualeAgente.Location = New System.Drawing.Point(1141, 3633)
        Me.TipoPercentualeAgente.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TipoPercentualeAgente)
        '
        'AnnotazioniCommessa
        '
        Me.AnnotazioniCommessa.Name = "AnnotazioniCommessa"
        Me.AnnotazioniCommessa.Location = New System.Drawing.Point(5, 3677)
        Me.AnnotazioniCommessa.Size = New System.Drawing.Size(110, 23)
        Me.AnnotazioniCommessa.Multiline = True
        Me.Controls.Add(Me.AnnotazioniCommessa)
        '
        'DescrizioneCommessa
        '
        Me.DescrizioneCommessa.Name = "DescrizioneCommessa"
        Me.DescrizioneCommessa.Location = New System.Drawing.Point(119, 3677)
        Me.DescrizioneCommessa.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.DescrizioneCommessa)
        '
        'CodiceCommessa
        '
        Me.CodiceCommessa.Name = "CodiceCommessa"
        Me.CodiceCommessa.Location = New System.Drawing.Point(253, 3677)
        Me.CodiceCommessa.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodiceCommessa)
        '
        'IndiceCommessa
        '
        Me.IndiceCommessa.Name = "IndiceCommessa"
        Me.IndiceCommessa.Location = New System.Drawing.Point(367, 3677)
        Me.IndiceCommessa.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.IndiceCommessa)
        '
        'ResetCampiCommessa
        '
        Me.ResetCampiCommessa.Name = "ResetCampiCommessa"
        Me.ResetCampiCommessa.Location = New System.Drawing.Point(501, 3677)
        Me.ResetCampiCommessa.Size = New System.Drawing.Size(90, 25)
        Me.ResetCampiCommessa.Text = "ResetCampiCommessa"
        Me.Controls.Add(Me.ResetCampiCommessa)
        '
        'ApriCommessa
        '
        Me.ApriCommessa.Name = "ApriCommessa"
        Me.ApriCommessa.Location = New System.Drawing.Point(595, 3677)
        Me.ApriCommessa.Size = New System.Drawing.Size(90, 25)
        Me.ApriCommessa.Text = "ApriCommessa"
        Me.Controls.Add(Me.ApriCommessa)
        '
        'InserisciCodiceArticoloFornitore
        '
        Me.InserisciCodiceArticoloFornitore.Name = "InserisciCodiceArticoloFornitore"
        Me.InserisciCodiceArticoloFornitore.Location = New System.Drawing.Point(689, 3677)
        Me.InserisciCodiceArticoloFornitore.Size = New System.Drawing.Size(160, 22)
        Me.InserisciCodiceArticoloFornitore.Text = "InserisciCodiceArticoloFornitore"
        Me.Controls.Add(Me.InserisciCodiceArticoloFornitore)
        '
        'TipoDocumentoFatturaElettronica
        '
        Me.TipoDocumentoFatturaElettronica.Name = "TipoDocumentoFatturaElettronica"
        Me.TipoDocumentoFatturaElettronica.Location = New System.Drawing.Point(853, 3677)
        Me.TipoDocumentoFatturaElettronica.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TipoDocumentoFatturaElettronica)
        '
        'Label25
        '
        Me.Label25.Name = "Label25"
        Me.Label25.Location = New System.Drawing.Point(967, 3677)
        Me.Label25.Size = New System.Drawing.Size(110, 20)
        Me.Label25.Text = "Label25"
        Me.Label25.AutoSize = False
        Me.Controls.Add(Me.Label25)
        '
        'EsistenzaProvvigioniPerGruppo
        '
        Me.EsistenzaProvvigioniPerGruppo.Name = "EsistenzaProvvigioniPerGruppo"
        Me.EsistenzaProvvigioniPerGruppo.Location = New System.Drawing.Point(1081, 3677)
        Me.EsistenzaProvvigioniPerGruppo.Size = New System.Drawing.Size(160, 22)
        Me.EsistenzaProvvigioniPerGruppo.Text = "EsistenzaProvvigioniPerGruppo"
        Me.Controls.Add(Me.EsistenzaProvvigioniPerGruppo)
        '
        'Label34
        '
        Me.Label34.Name = "Label34"
        Me.Label34.Location = New System.Drawing.Point(5, 3706)
        Me.Label34.Size = New System.Drawing.Size(110, 20)
        Me.Label34.Text = "Label34"
        Me.Label34.AutoSize = False
        Me.Controls.Add(Me.Label34)
        '
        'LabelSelezionaAgente
        '
        Me.LabelSelezionaAgente.Name = "LabelSelezionaAgente"
        Me.LabelSelezionaAgente.Location = New System.Drawing.Point(119, 3706)
        Me.LabelSelezionaAgente.Size = New System.Drawing.Size(110, 20)
        Me.LabelSelezionaAgente.Text = "SelezionaAgente"
        Me.LabelSelezionaAgente.AutoSize = False
        Me.Controls.Add(Me.LabelSelezionaAgente)
        '
        'RitenutaSuSpese
        '
        Me.RitenutaSuSpese.Name = "RitenutaSuSpese"
        Me.RitenutaSuSpese.Location = New System.Drawing.Point(233, 3706)
        Me.RitenutaSuSpese.Size = New System.Drawing.Size(160, 22)
        Me.RitenutaSuSpese.Text = "RitenutaSuSpese"
        Me.Controls.Add(Me.RitenutaSuSpese)
        '
        'RitenutaPagata
        '
        Me.RitenutaPagata.Name = "RitenutaPagata"
        Me.RitenutaPagata.Location = New System.Drawing.Point(397, 3706)
        Me.RitenutaPagata.Size = New System.Drawing.Size(160, 22)
        Me.RitenutaPagata.Text = "RitenutaPagata"
        Me.Controls.Add(Me.RitenutaPagata)
        '
        'Altro
        '
        Me.Altro.Name = "Altro"
        Me.Altro.Location = New System.Drawing.Point(561, 3706)
        Me.Altro.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.Altro)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Dock = System.Windows.Forms.DockStyle.Top
        '
        'GroupBox10
        '
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Location = New System.Drawing.Point(675, 3706)
        Me.GroupBox10.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox10.Text = "GroupBox10"
        Me.Controls.Add(Me.GroupBox10)
        '
        'ImmagineDuplica1
        '
        Me.ImmagineDuplica1.Name = "ImmagineDuplica1"
        Me.ImmagineDuplica1.Location = New System.Drawing.Point(899, 3706)
        Me.ImmagineDuplica1.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineDuplica1)
        '
        'ImmaginePubblicaInAnnuncio0
        '
        Me.ImmaginePubblicaInAnnuncio0.Name = "ImmaginePubblicaInAnnuncio0"
        Me.ImmaginePubblicaInAnnuncio0.Location = New System.Drawing.Point(927, 3706)
        Me.ImmaginePubblicaInAnnuncio0.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmaginePubblicaInAnnuncio0)
        '
        'ImmagineAllegati
        '
        Me.ImmagineAllegati.Name = "ImmagineAllegati"
        Me.ImmagineAllegati.Location = New System.Drawing.Point(955, 3706)
        Me.ImmagineAllegati.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineAllegati)
        '
        'ImmaginePubblicaInAnnuncio1
        '
        Me.ImmaginePubblicaInAnnuncio1.Name = "ImmaginePubblicaInAnnuncio1"
        Me.ImmaginePubblicaInAnnuncio1.Location = New System.Drawing.Point(983, 3706)
        Me.ImmaginePubblicaInAnnuncio1.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmaginePubblicaInAnnuncio1)
        '
        'ImmagineCancella1
        '
        Me.ImmagineCancella1.Name = "ImmagineCancella1"
        Me.ImmagineCancella1.Location = New System.Drawing.Point(1011, 3706)
        Me.ImmagineCancella1.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineCancella1)
        '
        'ImmagineMovimenti0
        '
        Me.ImmagineMovimenti0.Name = "ImmagineMovimenti0"
        Me.ImmagineMovimenti0.Location = New System.Drawing.Point(1039, 3706)
        Me.ImmagineMovimenti0.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineMovimenti0)
        '
        'ImmagineCancella0
        '
        Me.ImmagineCancella0.Name = "ImmagineCancella0"
        Me.ImmagineCancella0.Location = New System.Drawing.Point(1067, 3706)
        Me.ImmagineCancella0.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineCancella0)
        '
        'ImmagineMovimenti1
        '
        Me.ImmagineMovimenti1.Name = "ImmagineMovimenti1"
        Me.ImmagineMovimenti1.Location = New System.Drawing.Point(1095, 3706)
        Me.ImmagineMovimenti1.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineMovimenti1)
        '
        'ImmagineAllegati1
        '
        Me.ImmagineAllegati1.Name = "ImmagineAllegati1"
        Me.ImmagineAllegati1.Location = New System.Drawing.Point(1123, 3706)
        Me.ImmagineAllegati1.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineAllegati1)
        '
        'ImmagineDuplica0
        '
        Me.ImmagineDuplica0.Name = "ImmagineDuplica0"
        Me.ImmagineDuplica0.Location = New System.Drawing.Point(1151, 3706)
        Me.ImmagineDuplica0.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.ImmagineDuplica0)
        '
        'GroupBox5
        '
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Location = New System.Drawing.Point(5, 3750)
        Me.GroupBox5.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox5.Text = "GroupBox5"
        Me.Controls.Add(Me.GroupBox5)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(229, 3750)
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Text = "Label3"
        Me.Label3.AutoSize = False
        Me.Controls.Add(Me.Label3)
        '
        'LabelNumeroDocumento
        '
        Me.LabelNumeroDocumento.Name = "LabelNumeroDocumento"
        Me.LabelNumeroDocumento.Location = New System.Drawing.Point(343, 3750)
        Me.LabelNumeroDocumento.Size = New System.Drawing.Size(110, 20)
        Me.LabelNumeroDocumento.Text = "NumeroDocumento"
        Me.LabelNumeroDocumento.AutoSize = False
        Me.Controls.Add(Me.LabelNumeroDocumento)
        '
        'DataDocumento
        '
        Me.DataDocumento.Name = "DataDocumento"
        Me.DataDocumento.Location = New System.Drawing.Point(457, 3750)
        Me.DataDocumento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.DataDocumento)
        '
        'GroupBoxRiferimento
        '
        Me.GroupBoxRiferimento.Name = "GroupBoxRiferimento"
        Me.GroupBoxRiferimento.Location = New System.Drawing.Point(571, 3750)
        Me.GroupBoxRiferimento.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxRiferimento.Text = "GroupBoxRiferimento"
        Me.Controls.Add(Me.GroupBoxRiferimento)
        '
        'LabelRiferimento
        '
        Me.LabelRiferimento.Name = "LabelRiferimento"
        Me.LabelRiferimento.Location = New System.Drawing.Point(795, 3750)
        Me.LabelRiferimento.Size = New System.Drawing.Size(110, 20)
        Me.LabelRiferimento.Text = "Riferimento"
        Me.LabelRiferimento.AutoSize = False
        Me.Controls.Add(Me.LabelRiferimento)
        '
        'NumeroDocumento
        '
        Me.NumeroDocumento.Name = "NumeroDocumento"
        Me.NumeroDocumento.Location = New System.Drawing.Point(909, 3750)
        Me.NumeroDocumento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.NumeroDocumento)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(1023, 3750)
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.Text = "Label5"
        Me.Label5.AutoSize = False
        Me.Controls.Add(Me.Label5)
        '
        'Riferimento
        '
        Me.Riferimento.Name = "Riferimento"
        Me.Riferimento.Location = New System.Drawing.Point(1137, 3750)
        Me.Riferimento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.Riferimento)
        '
        'Indice
        '
        Me.Indice.Name = "Indice"
        Me.Indice.Location = New System.Drawing.Point(5, 3794)
        Me.Indice.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.Indice)
        '
        'CodiceDocumento
        '
        Me.CodiceDocumento.Name = "CodiceDocumento"
        Me.CodiceDocumento.Location = New System.Drawing.Point(119, 3794)
        Me.CodiceDocumento.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.CodiceDocumento)
        '
        'TipoDocumento
        '
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.Location = New System.Drawing.Point(253, 3794)
        Me.TipoDocumento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TipoDocumento)
        '
        'SerieDocumento
        '
        Me.SerieDocumento.Name = "SerieDocumento"
        Me.SerieDocumento.Location = New System.Drawing.Point(367, 3794)
        Me.SerieDocumento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.SerieDocumento)
        '
        'IndiceAnagrafica
        '
        Me.IndiceAnagrafica.Name = "IndiceAnagrafica"
        Me.IndiceAnagrafica.Location = New System.Drawing.Point(481, 3794)
        Me.IndiceAnagrafica.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.IndiceAnagrafica)
        '
        'ComuniTrovati
        '
        Me.ComuniTrovati.Name = "ComuniTrovati"
        Me.ComuniTrovati.Location = New System.Drawing.Point(615, 3794)
        Me.ComuniTrovati.Size = New System.Drawing.Size(150, 60)
        Me.Controls.Add(Me.ComuniTrovati)
        '
        'ProvinciaTrovata
        '
        Me.ProvinciaTrovata.Name = "ProvinciaTrovata"
        Me.ProvinciaTrovata.Location = New System.Drawing.Point(769, 3794)
        Me.ProvinciaTrovata.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.ProvinciaTrovata)
        '
        'CapTrovato
        '
        Me.CapTrovato.Name = "CapTrovato"
        Me.CapTrovato.Location = New System.Drawing.Point(883, 3794)
        Me.CapTrovato.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CapTrovato)
        '
        'ComuneTrovato
        '
        Me.ComuneTrovato.Name = "ComuneTrovato"
        Me.ComuneTrovato.Location = New System.Drawing.Point(997, 3794)
        Me.ComuneTrovato.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.ComuneTrovato)
        '
        'InfoAnagrafica
        '
        Me.InfoAnagrafica.Name = "InfoAnagrafica"
        Me.InfoAnagrafica.Location = New System.Drawing.Point(1111, 3794)
        Me.InfoAnagrafica.Size = New System.Drawing.Size(110, 20)
        Me.InfoAnagrafica.Text = "InfoAnagrafica"
        Me.InfoAnagrafica.AutoSize = False
        Me.Controls.Add(Me.InfoAnagrafica)
        '
        'RagioneSociale
        '
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Location = New System.Drawing.Point(5, 3858)
        Me.RagioneSociale.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.RagioneSociale)
        '
        'CodiceFiscale
        '
        Me.CodiceFiscale.Name = "CodiceFiscale"
        Me.CodiceFiscale.Location = New System.Drawing.Point(139, 3858)
        Me.CodiceFiscale.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodiceFiscale)
        '
        'PartitaIva
        '
        Me.PartitaIva.Name = "PartitaIva"
        Me.PartitaIva.Location = New System.Drawing.Point(253, 3858)
        Me.PartitaIva.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.PartitaIva)
        '
        'Provincia
        '
        Me.Provincia.Name = "Provincia"
        Me.Provincia.Location = New System.Drawing.Point(367, 3858)
        Me.Provincia.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.Provincia)
        '
        'Comune
        '
        Me.Comune.Name = "Comune"
        Me.Comune.Location = New System.Drawing.Point(481, 3858)
        Me.Comune.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.Comune)
        '
        'Cap
        '
        Me.Cap.Name = "Cap"
        Me.Cap.Location = New System.Drawing.Point(595, 3858)
        Me.Cap.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.Cap)
        '
        'Indirizzo
        '
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Location = New System.Drawing.Point(709, 3858)
        Me.Indirizzo.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.Indirizzo)
        '
        'Pagamento
        '
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.Location = New System.Drawing.Point(471, 320)
        Me.Pagamento.Size = New System.Drawing.Size(130, 23)
        Me.TabPagePagamento.Controls.Add(Me.Pagamento)
        '
        'CodicePagamento
        '
        Me.CodicePagamento.Name = "CodicePagamento"
        Me.CodicePagamento.Location = New System.Drawing.Point(5, 349)
        Me.CodicePagamento.Size = New System.Drawing.Size(110, 23)
        Me.TabPagePagamento.Controls.Add(Me.CodicePagamento)
        '
        'CodiceBanca
        '
        Me.CodiceBanca.Name = "CodiceBanca"
        Me.CodiceBanca.Location = New System.Drawing.Point(437, 34)
        Me.CodiceBanca.Size = New System.Drawing.Size(130, 23)
        Me.TabPageBanca.Controls.Add(Me.CodiceBanca)
        '
        'Bic
        '
        Me.Bic.Name = "Bic"
        Me.Bic.Location = New System.Drawing.Point(5, 78)
        Me.Bic.Size = New System.Drawing.Size(110, 23)
        Me.TabPageBanca.Controls.Add(Me.Bic)
        '
        'Iban
        '
        Me.Iban.Name = "Iban"
        Me.Iban.Location = New System.Drawing.Point(119, 78)
        Me.Iban.Size = New System.Drawing.Size(110, 23)
        Me.TabPageBanca.Controls.Add(Me.Iban)
        '
        'Agenzia
        '
        Me.Agenzia.Name = "Agenzia"
        Me.Agenzia.Location = New System.Drawing.Point(233, 78)
        Me.Agenzia.Size = New System.Drawing.Size(110, 23)
        Me.TabPageBanca.Controls.Add(Me.Agenzia)
        '
        'Banca
        '
        Me.Banca.Name = "Banca"
        Me.Banca.Location = New System.Drawing.Point(347, 78)
        Me.Banca.Size = New System.Drawing.Size(110, 23)
        Me.TabPageBanca.Controls.Add(Me.Banca)
        '
        'TabBancaPagamento
        '
        Me.TabBancaPagamento.Name = "TabBancaPagamento"
        Me.TabBancaPagamento.Location = New System.Drawing.Point(5, 3885)
        Me.TabBancaPagamento.Size = New System.Drawing.Size(620, 230)
        Me.Controls.Add(Me.TabBancaPagamento)
        '
        'TabPagePagamento
        '
        Me.TabPagePagamento.Name = "TabPagePagamento"
        Me.TabPagePagamento.Text = "Pagamento"
        Me.TabPagePagamento.AutoScroll = True
        '
        'IndirizzoDestinazione
        '
        Me.IndirizzoDestinazione.Name = "IndirizzoDestinazione"
        Me.IndirizzoDestinazione.Location = New System.Drawing.Point(629, 3885)
        Me.IndirizzoDestinazione.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.IndirizzoDestinazione)
        '
        'GroupBox9
        '
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Location = New System.Drawing.Point(743, 3885)
        Me.GroupBox9.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox9.Text = "GroupBox9"
        Me.Controls.Add(Me.GroupBox9)
        '
        'NumeroIscrizioneAlboVettore
        '
        Me.NumeroIscrizioneAlboVettore.Name = "NumeroIscrizioneAlboVettore"
        Me.NumeroIscrizioneAlboVettore.Location = New System.Drawing.Point(5, 88)
        Me.NumeroIscrizioneAlboVettore.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.NumeroIscrizioneAlboVettore)
        '
        'Label47
        '
        Me.Label47.Name = "Label47"
        Me.Label47.Location = New System.Drawing.Point(967, 3885)
        Me.Label47.Size = New System.Drawing.Size(110, 20)
        Me.Label47.Text = "Label47"
        Me.Label47.AutoSize = False
        Me.Controls.Add(Me.Label47)
        '
        'PartitaIvaVettore
        '
        Me.PartitaIvaVettore.Name = "PartitaIvaVettore"
        Me.PartitaIvaVettore.Location = New System.Drawing.Point(119, 88)
        Me.PartitaIvaVettore.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.PartitaIvaVettore)
        '
        'ProvinciaVettore
        '
        Me.ProvinciaVettore.Name = "ProvinciaVettore"
        Me.ProvinciaVettore.Location = New System.Drawing.Point(233, 88)
        Me.ProvinciaVettore.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.ProvinciaVettore)
        '
        'ComuneVettore
        '
        Me.ComuneVettore.Name = "ComuneVettore"
        Me.ComuneVettore.Location = New System.Drawing.Point(347, 88)
        Me.ComuneVettore.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.ComuneVettore)
        '
        'Label48
        '
        Me.Label48.Name = "Label48"
        Me.Label48.Location = New System.Drawing.Point(1081, 3885)
        Me.Label48.Size = New System.Drawing.Size(110, 20)
        Me.Label48.Text = "Label48"
        Me.Label48.AutoSize = False
        Me.Controls.Add(Me.Label48)
        '
        'CapVettore
        '
        Me.CapVettore.Name = "CapVettore"
        Me.CapVettore.Location = New System.Drawing.Point(461, 88)
        Me.CapVettore.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.CapVettore)
        '
        'Label49
        '
        Me.Label49.Name = "Label49"
        Me.Label49.Location = New System.Drawing.Point(5, 4119)
        Me.Label49.Size = New System.Drawing.Size(110, 20)
        Me.Label49.Text = "Label49"
        Me.Label49.AutoSize = False
        Me.Controls.Add(Me.Label49)
        '
        'IndirizzoVettore
        '
        Me.IndirizzoVettore.Name = "IndirizzoVettore"
        Me.IndirizzoVettore.Location = New System.Drawing.Point(5, 115)
        Me.IndirizzoVettore.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.IndirizzoVettore)
        '
        'Label50
        '
        Me.Label50.Name = "Label50"
        Me.Label50.Location = New System.Drawing.Point(119, 4119)
        Me.Label50.Size = New System.Drawing.Size(110, 20)
        Me.Label50.Text = "Label50"
        Me.Label50.AutoSize = False
        Me.Controls.Add(Me.Label50)
        '
        'RagioneSocialeVettore
        '
        Me.RagioneSocialeVettore.Name = "RagioneSocialeVettore"
        Me.RagioneSocialeVettore.Location = New System.Drawing.Point(119, 115)
        Me.RagioneSocialeVettore.Size = New System.Drawing.Size(130, 23)
        Me.TabPageVarie.Controls.Add(Me.RagioneSocialeVettore)
        '
        'CodiceVettore
        '
        Me.CodiceVettore.Name = "CodiceVettore"
        Me.CodiceVettore.Location = New System.Drawing.Point(253, 115)
        Me.CodiceVettore.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.CodiceVettore)
        '
        'IndiceVettore
        '
        Me.IndiceVettore.Name = "IndiceVettore"
        Me.IndiceVettore.Location = New System.Drawing.Point(367, 115)
        Me.IndiceVettore.Size = New System.Drawing.Size(130, 23)
        Me.TabPageVarie.Controls.Add(Me.IndiceVettore)
        '
        'DescrizioneAutomezzo
        '
        Me.DescrizioneAutomezzo.Name = "DescrizioneAutomezzo"
        Me.DescrizioneAutomezzo.Location = New System.Drawing.Point(5, 142)
        Me.DescrizioneAutomezzo.Size = New System.Drawing.Size(110, 23)
        Me.TabPageVarie.Controls.Add(Me.DescrizioneAutomezzo)
        '
        'ResetCampiVettore
        '
        Me.ResetCampiVettore.Name = "ResetCampiVettore"
        Me.ResetCampiVettore.Location = New System.Drawing.Point(119, 142)
        Me.ResetCampiVettore.Size = New System.Drawing.Size(90, 25)
        Me.ResetCampiVettore.Text = "ResetCampiVettore"
        Me.TabPageVarie.Controls.Add(Me.ResetCampiVettore)
        '
        'ResetCampiAutomezzo
        '
        Me.ResetCampiAutomezzo.Name = "ResetCampiAutomezzo"
        Me.ResetCampiAutomezzo.Location = New System.Drawing.Point(213, 142)
        Me.ResetCampiAutomezzo.Size = New System.Drawing.Size(90, 25)
        Me.ResetCampiAutomezzo.Text = "ResetCampiAutomezzo"
        Me.TabPageVarie.Controls.Add(Me.ResetCampiAutomezzo)
        '
        'ApriSchedaAnagrafica
        '
        Me.ApriSchedaAnagrafica.Name = "ApriSchedaAnagrafica"
        Me.ApriSchedaAnagrafica.Location = New System.Drawing.Point(233, 4119)
        Me.ApriSchedaAnagrafica.Size = New System.Drawing.Size(90, 25)
        Me.ApriSchedaAnagrafica.Text = "ApriSchedaAnagrafica"
        Me.Controls.Add(Me.ApriSchedaAnagrafica)
        '
        'Label52
        '
        Me.Label52.Name = "Label52"
        Me.Label52.Location = New System.Drawing.Point(327, 4119)
        Me.Label52.Size = New System.Drawing.Size(110, 20)
        Me.Label52.Text = "Label52"
        Me.Label52.AutoSize = False
        Me.Controls.Add(Me.Label52)
        '
        'Label51
        '
        Me.Label51.Name = "Label51"
        Me.Label51.Location = New System.Drawing.Point(441, 4119)
        Me.Label51.Size = New System.Drawing.Size(110, 20)
        Me.Label51.Text = "Label51"
        Me.Label51.AutoSize = False
        Me.Controls.Add(Me.Label51)
        '
        'Label29
        '
        Me.Label29.Name = "Label29"
        Me.Label29.Location = New System.Drawing.Point(555, 4119)
        Me.Label29.Size = New System.Drawing.Size(110, 20)
        Me.Label29.Text = "Label29"
        Me.Label29.AutoSize = False
        Me.Controls.Add(Me.Label29)
        '
        'GroupBox11
        '
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Location = New System.Drawing.Point(669, 4119)
        Me.GroupBox11.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox11.Text = "GroupBox11"
        Me.Controls.Add(Me.GroupBox11)
        '
        'Label56
        '
        Me.Label56.Name = "Label56"
        Me.Label56.Location = New System.Drawing.Point(893, 4119)
        Me.Label56.Size = New System.Drawing.Size(110, 20)
        Me.Label56.Text = "Label56"
        Me.Label56.AutoSize = False
        Me.Controls.Add(Me.Label56)
        '
        'TotaleRitenuta
        '
        Me.TotaleRitenuta.Name = "TotaleRitenuta"
        Me.TotaleRitenuta.Location = New System.Drawing.Point(1007, 4119)
        Me.TotaleRitenuta.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TotaleRitenuta)
        '
        'Label53
        '
        Me.Label53.Name = "Label53"
        Me.Label53.Location = New System.Drawing.Point(1121, 4119)
        Me.Label53.Size = New System.Drawing.Size(110, 20)
        Me.Label53.Text = "Label53"
        Me.Label53.AutoSize = False
        Me.Controls.Add(Me.Label53)
        '
        'PercentualeRitenuta
        '
        Me.PercentualeRitenuta.Name = "PercentualeRitenuta"
        Me.PercentualeRitenuta.Location = New System.Drawing.Point(5, 4163)
        Me.PercentualeRitenuta.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.PercentualeRitenuta)
        '
        'GrigliaIvaDocumento
        '
        Me.GrigliaIvaDocumento.Name = "GrigliaIvaDocumento"
        Me.GrigliaIvaDocumento.Location = New System.Drawing.Point(119, 4163)
        Me.GrigliaIvaDocumento.Size = New System.Drawing.Size(620, 150)
        Me.GrigliaIvaDocumento.AllowUserToAddRows = False
        Me.GrigliaIvaDocumento.RowHeadersWidth = 24
        Me.Controls.Add(Me.GrigliaIvaDocumento)
        '
        'AbilitaRitenuta
        '
        Me.AbilitaRitenuta.Name = "AbilitaRitenuta"
        Me.AbilitaRitenuta.Location = New System.Drawing.Point(743, 4163)
        Me.AbilitaRitenuta.Size = New System.Drawing.Size(160, 22)
        Me.AbilitaRitenuta.Text = "AbilitaRitenuta"
        Me.Controls.Add(Me.AbilitaRitenuta)
        '
        'ImportoSpese
        '
        Me.ImportoSpese.Name = "ImportoSpese"
        Me.ImportoSpese.Location = New System.Drawing.Point(907, 4163)
        Me.ImportoSpese.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.ImportoSpese)
        '
        'DescrizioneSpese
        '
        Me.DescrizioneSpese.Name = "DescrizioneSpese"
        Me.DescrizioneSpese.Location = New System.Drawing.Point(1021, 4163)
        Me.DescrizioneSpese.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.DescrizioneSpese)
        '
        'ImportoAcconto
        '
        Me.ImportoAcconto.Name = "ImportoAcconto"
        Me.ImportoAcconto.Location = New System.Drawing.Point(5, 4317)
        Me.ImportoAcconto.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.ImportoAcconto)
        '
        'DescrizioneAcconto
        '
        Me.DescrizioneAcconto.Name = "DescrizioneAcconto"
        Me.DescrizioneAcconto.Location = New System.Drawing.Point(119, 4317)
        Me.DescrizioneAcconto.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.DescrizioneAcconto)
        '
        'ImportoBollo
        '
        Me.ImportoBollo.Name = "ImportoBollo"
        Me.ImportoBollo.Location = New System.Drawing.Point(253, 4317)
        Me.ImportoBollo.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.ImportoBollo)
        '
        'RiferimentoTesto
        '
        Me.RiferimentoTesto.Name = "RiferimentoTesto"
        Me.RiferimentoTesto.Location = New System.Drawing.Point(5, 291)
        Me.RiferimentoTesto.Size = New System.Drawing.Size(110, 23)
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.RiferimentoTesto)
        '
        'GroupBox47
        '
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Location = New System.Drawing.Point(367, 4317)
        Me.GroupBox47.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox47.Text = "GroupBox47"
        Me.Controls.Add(Me.GroupBox47)
        '
        'CausaleFE
        '
        Me.CausaleFE.Name = "CausaleFE"
        Me.CausaleFE.Location = New System.Drawing.Point(119, 291)
        Me.CausaleFE.Size = New System.Drawing.Size(110, 23)
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.CausaleFE)
        '
        'Label61
        '
        Me.Label61.Name = "Label61"
        Me.Label61.Location = New System.Drawing.Point(591, 4317)
        Me.Label61.Size = New System.Drawing.Size(110, 20)
        Me.Label61.Text = "Label61"
        Me.Label61.AutoSize = False
        Me.Controls.Add(Me.Label61)
        '
        'Label62
        '
        Me.Label62.Name = "Label62"
        Me.Label62.Location = New System.Drawing.Point(705, 4317)
        Me.Label62.Size = New System.Drawing.Size(110, 20)
        Me.Label62.Text = "Label62"
        Me.Label62.AutoSize = False
        Me.Controls.Add(Me.Label62)
        '
        'CaricaDatiFEUltimoDocumento
        '
        Me.CaricaDatiFEUltimoDocumento.Name = "CaricaDatiFEUltimoDocumento"
        Me.CaricaDatiFEUltimoDocumento.Location = New System.Drawing.Point(233, 291)
        Me.CaricaDatiFEUltimoDocumento.Size = New System.Drawing.Size(90, 25)
        Me.CaricaDatiFEUltimoDocumento.Text = "CaricaDatiFEUltimoDocumento"
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.CaricaDatiFEUltimoDocumento)
        Me.TabBancaPagamento.Controls.Add(Me.TabPagePagamento)
        Me.TabBancaPagamento.Controls.Add(Me.TabPageRiferimenti)
        Me.TabBancaPagamento.Controls.Add(Me.TabPageFatturazioneElettronica)
        Me.TabControlVarie.Controls.Add(Me.TabPageVarie)
        Me.TabControlVarie.Controls.Add(Me.TabPageBanca)
        Me.TabControlVarie.Controls.Add(Me.TabPageBancaCliente)
        Me.TabControlTotali.Controls.Add(Me.TabPageImporti)
        Me.TabControlTotali.Controls.Add(Me.TabPageQuantita)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.Controls.Add(Me.MenuStrip2)
        Me.MainMenuStrip = Me.MenuStrip2
        RaggruppaOpzioni(Me.ScadenzeAutomatiche, Me.ScadenzeManuali)
        RaggruppaOpzioni(Me.Intestatario, Me.Destinazione, Me.Commessa)
        RaggruppaOpzioni(Me.AziendaPrivata, Me.UtentePrivato, Me.PubblicaAmministrazione)
        RaggruppaOpzioni(Me.PredefinitoPartitaIva, Me.PredefinitoCodiceFiscale)
        RaggruppaOpzioni(Me.AggiornaAnagraficaNo, Me.AggiornaAnagraficaSi)
        RaggruppaOpzioni(Me.CercaIniziali, Me.CercaInQualunqueParte)
        RaggruppaOpzioni(Me.StampaTuttiRiferimenti, Me.StampaUltimoRiferimento, Me.NonStampareRiferimenti)
        '
        'F_Documenti
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1280, 725)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.KeyPreview = True
        Me.Name = "F_Documenti"
        Me.Text = "Documenti"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' Puts the option buttons of one choice side by side in a panel of their own, where the first
    ''' stood, so that they exclude only each other; the first one is the choice made at start.
    ''' </summary>
    Private Sub RaggruppaOpzioni(ByVal ParamArray Opzioni() As System.Windows.Forms.RadioButton)
        Dim Gruppo As New System.Windows.Forms.Panel
        Gruppo.Location = Opzioni(0).Location
        Opzioni(0).Parent.Controls.Add(Gruppo)
        For Each Opzione In Opzioni
            Opzione.Location = New System.Drawing.Point(If(Gruppo.Controls.Count = 0, 0, Gruppo.Width), 0)
            Gruppo.Controls.Add(Opzione)
            Gruppo.Size = New System.Drawing.Size(Opzione.Right + 4, Opzione.Height)
        Next
        Opzioni(0).Checked = True
    End Sub

End Class
