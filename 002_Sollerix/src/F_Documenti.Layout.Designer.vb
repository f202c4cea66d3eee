Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>The timers and other components go with the form, so none ticks on a closed editor.</summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Creates every control the pieces of this form declare, for a 1280 x 725 form (the size the
    ''' code's own arithmetic assumes): under the menus, the document data, the holder / destination /
    ''' job (one shown at a time) and the payment, reference and e-invoice tabs; the lines grid with
    ''' its tools and totals at the right; VAT summary, expenses and withholdings at the bottom. The
    ''' panels the code opens (item list, notes, transport, parameters, transformation, simplified
    ''' body, preview) stand where the code places them, hidden until opened. A hint label sits
    ''' inside its box, where the code moves it; stores of images and colours and internal indexes
    ''' are kept out of sight.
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
        Me.StampaDirettaDocumento.Text = "Stampa diretta"
        Me.StampaDocumento.Name = "StampaDocumento"
        Me.StampaDocumento.Text = "Stampa"
        Me.VisualizzaAnteprima.Name = "VisualizzaAnteprima"
        Me.VisualizzaAnteprima.Text = "Anteprima"
        Me.Esporta.Name = "Esporta"
        Me.Esporta.Text = "Esporta"
        Me.StampaPdf.Name = "StampaPdf"
        Me.StampaPdf.Text = "PDF"
        Me.InviaEmail.Name = "InviaEmail"
        Me.InviaEmail.Text = "Invia e-mail"
        Me.UtilityToolStripMenuItem.Name = "UtilityToolStripMenuItem"
        Me.UtilityToolStripMenuItem.Text = "Utility"
        Me.StampaEtichetteToolStripMenuItem.Name = "StampaEtichetteToolStripMenuItem"
        Me.StampaEtichetteToolStripMenuItem.Text = "Stampa etichette articoli"
        Me.CalcolaGuadagnoToolStripMenuItem.Name = "CalcolaGuadagnoToolStripMenuItem"
        Me.CalcolaGuadagnoToolStripMenuItem.Text = "Calcola guadagno"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.StampaFoglioAdesivoPerPaccoToolStripMenuItem.Name = "StampaFoglioAdesivoPerPaccoToolStripMenuItem"
        Me.StampaFoglioAdesivoPerPaccoToolStripMenuItem.Text = "Foglio adesivo per pacco"
        Me.OpzioniStampaDocumentoToolStripMenuItem.Name = "OpzioniStampaDocumentoToolStripMenuItem"
        Me.OpzioniStampaDocumentoToolStripMenuItem.Text = "Opzioni di stampa"
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.TrasformaDocumento.Name = "TrasformaDocumento"
        Me.TrasformaDocumento.Text = "Trasforma documento"
        Me.QRCode.Name = "QRCode"
        Me.QRCode.Text = "QR code"
        Me.InviaFatturaElettronica.Name = "InviaFatturaElettronica"
        Me.InviaFatturaElettronica.Text = "Invia fattura elettronica"
        Me.ImportaRigheDaExcelXMLToolStripMenuItem.Name = "ImportaRigheDaExcelXMLToolStripMenuItem"
        Me.ImportaRigheDaExcelXMLToolStripMenuItem.Text = "Importa righe da Excel / XML"
        Me.ScontaRigheDocumentoToolStripMenuItem.Name = "ScontaRigheDocumentoToolStripMenuItem"
        Me.ScontaRigheDocumentoToolStripMenuItem.Text = "Sconta righe"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.Etichette.Name = "Etichette"
        Me.Etichette.Text = "Etichette"
        Me.StampaEtichettaIntestatario.Name = "StampaEtichettaIntestatario"
        Me.StampaEtichettaIntestatario.Text = "Etichetta intestatario"
        Me.StampaEtichettaDestinazione.Name = "StampaEtichettaDestinazione"
        Me.StampaEtichettaDestinazione.Text = "Etichetta destinazione"
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.StampaEtichettaRigheDocumento.Name = "StampaEtichettaRigheDocumento"
        Me.StampaEtichettaRigheDocumento.Text = "Etichette righe documento"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.tbrLeft.Name = "tbrLeft"
        Me.tbrLeft.Text = "Allinea a sinistra"
        Me.tbrCenter.Name = "tbrCenter"
        Me.tbrCenter.Text = "Centra"
        Me.tbrRight.Name = "tbrRight"
        Me.tbrRight.Text = "Allinea a destra"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.tbrElenchiPuntati.Name = "tbrElenchiPuntati"
        Me.tbrElenchiPuntati.Text = "Elenco puntato"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.tbrColore.Name = "tbrColore"
        Me.tbrColore.Text = "Colore"
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.tbrBold.Name = "tbrBold"
        Me.tbrBold.Text = "G"
        Me.tbrItalic.Name = "tbrItalic"
        Me.tbrItalic.Text = "C"
        Me.tbrUnderline.Name = "tbrUnderline"
        Me.tbrUnderline.Text = "S"
        Me.tbrOpzioniSelezionate.Name = "tbrOpzioniSelezionate"
        Me.tbrOpzioniSelezionate.Text = ""
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.tbrCopia.Name = "tbrCopia"
        Me.tbrCopia.Text = "Copia"
        Me.tbrTaglia.Name = "tbrTaglia"
        Me.tbrTaglia.Text = "Taglia"
        Me.tbrIncolla.Name = "tbrIncolla"
        Me.tbrIncolla.Text = "Incolla"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Carattere:"
        Me.tbrFont.Name = "tbrFont"
        Me.tbrFont.Text = "Font"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.CopiaToolStripMenuItem.Name = "CopiaToolStripMenuItem"
        Me.CopiaToolStripMenuItem.Text = "Copia"
        Me.TagliaToolStripMenuItem.Name = "TagliaToolStripMenuItem"
        Me.TagliaToolStripMenuItem.Text = "Taglia"
        Me.IncollaToolStripMenuItem.Name = "IncollaToolStripMenuItem"
        Me.IncollaToolStripMenuItem.Text = "Incolla"
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        Me.Allegati.Name = "Allegati"
        Me.Allegati.Text = "Allegati"
        Me.SalvaDocumento.Name = "SalvaDocumento"
        Me.SalvaDocumento.Text = "Salva"
        Me.CancellaDocumento.Name = "CancellaDocumento"
        Me.CancellaDocumento.Text = "Cancella"
        Me.NuovoDocumento.Name = "NuovoDocumento"
        Me.NuovoDocumento.Text = "Nuovo"
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Text = "Stampa"
        Me.Indietro.Name = "Indietro"
        Me.Indietro.Text = "Indietro"
        Me.Avanti.Name = "Avanti"
        Me.Avanti.Text = "Avanti"
        Me.EsportaArticoliInVenditaAlBancoToolStripMenuItem.Name = "EsportaArticoliInVenditaAlBancoToolStripMenuItem"
        Me.EsportaArticoliInVenditaAlBancoToolStripMenuItem.Text = "Esporta articoli in vendita al banco"
        Me.InserisciTotaleScontoToolStripMenuItem.Name = "InserisciTotaleScontoToolStripMenuItem"
        Me.InserisciTotaleScontoToolStripMenuItem.Text = "Inserisci totale sconto"
        Me.LucidatriceLPL80108ToolStripMenuItem.Name = "LucidatriceLPL80108ToolStripMenuItem"
        Me.LucidatriceLPL80108ToolStripMenuItem.Text = "Lucidatrice LPL80108"
        Me.LucidatriceLPL80108ToolStripMenuItem.Visible = False
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'Viewer1
        '
        Me.Viewer1.Name = "Viewer1"
        Me.Viewer1.Location = New System.Drawing.Point(4, 272)
        Me.Viewer1.Size = New System.Drawing.Size(1051, 391)
        Me.Viewer1.Visible = False
        Me.Viewer1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.Viewer1)
        '
        'LinkLabelChiudiAnteprimaDocumento
        '
        Me.LinkLabelChiudiAnteprimaDocumento.Name = "LinkLabelChiudiAnteprimaDocumento"
        Me.LinkLabelChiudiAnteprimaDocumento.Location = New System.Drawing.Point(925, 274)
        Me.LinkLabelChiudiAnteprimaDocumento.Size = New System.Drawing.Size(126, 16)
        Me.LinkLabelChiudiAnteprimaDocumento.Text = "Chiudi anteprima"
        Me.LinkLabelChiudiAnteprimaDocumento.Visible = False
        Me.LinkLabelChiudiAnteprimaDocumento.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.LinkLabelChiudiAnteprimaDocumento)
        '
        'GroupBoxTrasformaIn
        '
        Me.GroupBoxTrasformaIn.Name = "GroupBoxTrasformaIn"
        Me.GroupBoxTrasformaIn.Location = New System.Drawing.Point(497, 54)
        Me.GroupBoxTrasformaIn.Size = New System.Drawing.Size(558, 214)
        Me.GroupBoxTrasformaIn.Text = "Trasforma in"
        Me.GroupBoxTrasformaIn.Visible = False
        Me.GroupBoxTrasformaIn.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.GroupBoxTrasformaIn)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(10, 25)
        Me.Label2.Size = New System.Drawing.Size(90, 15)
        Me.Label2.Text = "Documento"
        Me.Label2.AutoSize = False
        Me.GroupBoxTrasformaIn.Controls.Add(Me.Label2)
        '
        'DocTrasforma
        '
        Me.DocTrasforma.Name = "DocTrasforma"
        Me.DocTrasforma.Location = New System.Drawing.Point(104, 22)
        Me.DocTrasforma.Size = New System.Drawing.Size(250, 23)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.DocTrasforma)
        '
        'CodiceDocumentoTrasforma
        '
        Me.CodiceDocumentoTrasforma.Name = "CodiceDocumentoTrasforma"
        Me.CodiceDocumentoTrasforma.Location = New System.Drawing.Point(358, 22)
        Me.CodiceDocumentoTrasforma.Size = New System.Drawing.Size(70, 23)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.CodiceDocumentoTrasforma)
        '
        'TipoDocumentoTrasforma
        '
        Me.TipoDocumentoTrasforma.Name = "TipoDocumentoTrasforma"
        Me.TipoDocumentoTrasforma.Location = New System.Drawing.Point(432, 22)
        Me.TipoDocumentoTrasforma.Size = New System.Drawing.Size(116, 21)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.TipoDocumentoTrasforma)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(10, 53)
        Me.Label3.Size = New System.Drawing.Size(90, 15)
        Me.Label3.Text = "N° / Serie / Data"
        Me.Label3.AutoSize = False
        Me.GroupBoxTrasformaIn.Controls.Add(Me.Label3)
        '
        'NumeroDocumentoTrasforma
        '
        Me.NumeroDocumentoTrasforma.Name = "NumeroDocumentoTrasforma"
        Me.NumeroDocumentoTrasforma.Location = New System.Drawing.Point(104, 50)
        Me.NumeroDocumentoTrasforma.Size = New System.Drawing.Size(70, 21)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.NumeroDocumentoTrasforma)
        '
        'SerieDocumentoTrasforma
        '
        Me.SerieDocumentoTrasforma.Name = "SerieDocumentoTrasforma"
        Me.SerieDocumentoTrasforma.Location = New System.Drawing.Point(178, 50)
        Me.SerieDocumentoTrasforma.Size = New System.Drawing.Size(40, 21)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.SerieDocumentoTrasforma)
        '
        'DataDocumentoTrasforma
        '
        Me.DataDocumentoTrasforma.Name = "DataDocumentoTrasforma"
        Me.DataDocumentoTrasforma.Location = New System.Drawing.Point(222, 50)
        Me.DataDocumentoTrasforma.Size = New System.Drawing.Size(90, 21)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.DataDocumentoTrasforma)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(10, 81)
        Me.Label4.Size = New System.Drawing.Size(90, 15)
        Me.Label4.Text = "Numerazione"
        Me.Label4.AutoSize = False
        Me.GroupBoxTrasformaIn.Controls.Add(Me.Label4)
        '
        'GruppoNumerazioneTrasforma
        '
        Me.GruppoNumerazioneTrasforma.Name = "GruppoNumerazioneTrasforma"
        Me.GruppoNumerazioneTrasforma.Location = New System.Drawing.Point(104, 78)
        Me.GruppoNumerazioneTrasforma.Size = New System.Drawing.Size(70, 21)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.GruppoNumerazioneTrasforma)
        '
        'TipoDocumentoFatturaElettronicaTrasforma
        '
        Me.TipoDocumentoFatturaElettronicaTrasforma.Name = "TipoDocumentoFatturaElettronicaTrasforma"
        Me.TipoDocumentoFatturaElettronicaTrasforma.Location = New System.Drawing.Point(178, 78)
        Me.TipoDocumentoFatturaElettronicaTrasforma.Size = New System.Drawing.Size(134, 21)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.TipoDocumentoFatturaElettronicaTrasforma)
        '
        'TipoFatturaElettronicaSemplificataTrasforma
        '
        Me.TipoFatturaElettronicaSemplificataTrasforma.Name = "TipoFatturaElettronicaSemplificataTrasforma"
        Me.TipoFatturaElettronicaSemplificataTrasforma.Location = New System.Drawing.Point(104, 104)
        Me.TipoFatturaElettronicaSemplificataTrasforma.Size = New System.Drawing.Size(300, 20)
        Me.TipoFatturaElettronicaSemplificataTrasforma.Text = "Fattura elettronica semplificata"
        Me.GroupBoxTrasformaIn.Controls.Add(Me.TipoFatturaElettronicaSemplificataTrasforma)
        '
        'ImpostaComeFatturato
        '
        Me.ImpostaComeFatturato.Name = "ImpostaComeFatturato"
        Me.ImpostaComeFatturato.Location = New System.Drawing.Point(104, 126)
        Me.ImpostaComeFatturato.Size = New System.Drawing.Size(300, 20)
        Me.ImpostaComeFatturato.Text = "Imposta il documento di partenza come fatturato"
        Me.GroupBoxTrasformaIn.Controls.Add(Me.ImpostaComeFatturato)
        '
        'AggiornaPrezziArticoli
        '
        Me.AggiornaPrezziArticoli.Name = "AggiornaPrezziArticoli"
        Me.AggiornaPrezziArticoli.Location = New System.Drawing.Point(104, 148)
        Me.AggiornaPrezziArticoli.Size = New System.Drawing.Size(300, 20)
        Me.AggiornaPrezziArticoli.Text = "Aggiorna i prezzi degli articoli"
        Me.GroupBoxTrasformaIn.Controls.Add(Me.AggiornaPrezziArticoli)
        '
        'Trasforma
        '
        Me.Trasforma.Name = "Trasforma"
        Me.Trasforma.Location = New System.Drawing.Point(104, 176)
        Me.Trasforma.Size = New System.Drawing.Size(120, 25)
        Me.Trasforma.Text = "Trasforma »"
        Me.GroupBoxTrasformaIn.Controls.Add(Me.Trasforma)
        '
        'ChiudiGeneraDocumento
        '
        Me.ChiudiGeneraDocumento.Name = "ChiudiGeneraDocumento"
        Me.ChiudiGeneraDocumento.Location = New System.Drawing.Point(228, 176)
        Me.ChiudiGeneraDocumento.Size = New System.Drawing.Size(90, 25)
        Me.ChiudiGeneraDocumento.Text = "Chiudi"
        Me.GroupBoxTrasformaIn.Controls.Add(Me.ChiudiGeneraDocumento)
        '
        'ImmagineGeneraDocumento0
        '
        Me.ImmagineGeneraDocumento0.Name = "ImmagineGeneraDocumento0"
        Me.ImmagineGeneraDocumento0.Location = New System.Drawing.Point(500, 176)
        Me.ImmagineGeneraDocumento0.Size = New System.Drawing.Size(20, 20)
        Me.ImmagineGeneraDocumento0.Visible = False
        Me.GroupBoxTrasformaIn.Controls.Add(Me.ImmagineGeneraDocumento0)
        '
        'ImmagineGeneraDocumento1
        '
        Me.ImmagineGeneraDocumento1.Name = "ImmagineGeneraDocumento1"
        Me.ImmagineGeneraDocumento1.Location = New System.Drawing.Point(524, 176)
        Me.ImmagineGeneraDocumento1.Size = New System.Drawing.Size(20, 20)
        Me.ImmagineGeneraDocumento1.Visible = False
        Me.GroupBoxTrasformaIn.Controls.Add(Me.ImmagineGeneraDocumento1)
        '
        'GroupBoxParametriDocumento
        '
        Me.GroupBoxParametriDocumento.Name = "GroupBoxParametriDocumento"
        Me.GroupBoxParametriDocumento.Location = New System.Drawing.Point(497, 54)
        Me.GroupBoxParametriDocumento.Size = New System.Drawing.Size(558, 214)
        Me.GroupBoxParametriDocumento.Text = "Parametri del documento"
        Me.GroupBoxParametriDocumento.Visible = False
        Me.GroupBoxParametriDocumento.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.GroupBoxParametriDocumento)
        '
        'DaTerzi
        '
        Me.DaTerzi.Name = "DaTerzi"
        Me.DaTerzi.Location = New System.Drawing.Point(8, 16)
        Me.DaTerzi.Size = New System.Drawing.Size(108, 20)
        Me.DaTerzi.Text = "Da terzi"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.DaTerzi)
        '
        'DocumentoACliente
        '
        Me.DocumentoACliente.Name = "DocumentoACliente"
        Me.DocumentoACliente.Location = New System.Drawing.Point(117, 16)
        Me.DocumentoACliente.Size = New System.Drawing.Size(108, 20)
        Me.DocumentoACliente.Text = "A cliente"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.DocumentoACliente)
        '
        'DocumentoAFornitore
        '
        Me.DocumentoAFornitore.Name = "DocumentoAFornitore"
        Me.DocumentoAFornitore.Location = New System.Drawing.Point(226, 16)
        Me.DocumentoAFornitore.Size = New System.Drawing.Size(108, 20)
        Me.DocumentoAFornitore.Text = "A fornitore"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.DocumentoAFornitore)
        '
        'CreaCredito
        '
        Me.CreaCredito.Name = "CreaCredito"
        Me.CreaCredito.Location = New System.Drawing.Point(335, 16)
        Me.CreaCredito.Size = New System.Drawing.Size(108, 20)
        Me.CreaCredito.Text = "Crea credito"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.CreaCredito)
        '
        'CreaDebito
        '
        Me.CreaDebito.Name = "CreaDebito"
        Me.CreaDebito.Location = New System.Drawing.Point(444, 16)
        Me.CreaDebito.Size = New System.Drawing.Size(108, 20)
        Me.CreaDebito.Text = "Crea debito"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.CreaDebito)
        '
        'Carica
        '
        Me.Carica.Name = "Carica"
        Me.Carica.Location = New System.Drawing.Point(8, 36)
        Me.Carica.Size = New System.Drawing.Size(108, 20)
        Me.Carica.Text = "Carica"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.Carica)
        '
        'Scarica
        '
        Me.Scarica.Name = "Scarica"
        Me.Scarica.Location = New System.Drawing.Point(117, 36)
        Me.Scarica.Size = New System.Drawing.Size(108, 20)
        Me.Scarica.Text = "Scarica"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.Scarica)
        '
        'Impegna
        '
        Me.Impegna.Name = "Impegna"
        Me.Impegna.Location = New System.Drawing.Point(226, 36)
        Me.Impegna.Size = New System.Drawing.Size(108, 20)
        Me.Impegna.Text = "Impegna"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.Impegna)
        '
        'OrdinaPerCliente
        '
        Me.OrdinaPerCliente.Name = "OrdinaPerCliente"
        Me.OrdinaPerCliente.Location = New System.Drawing.Point(335, 36)
        Me.OrdinaPerCliente.Size = New System.Drawing.Size(108, 20)
        Me.OrdinaPerCliente.Text = "Ordina cliente"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.OrdinaPerCliente)
        '
        'OrdinaAFornitore
        '
        Me.OrdinaAFornitore.Name = "OrdinaAFornitore"
        Me.OrdinaAFornitore.Location = New System.Drawing.Point(444, 36)
        Me.OrdinaAFornitore.Size = New System.Drawing.Size(108, 20)
        Me.OrdinaAFornitore.Text = "Ordina fornit."
        Me.GroupBoxParametriDocumento.Controls.Add(Me.OrdinaAFornitore)
        '
        'Evaso
        '
        Me.Evaso.Name = "Evaso"
        Me.Evaso.Location = New System.Drawing.Point(8, 56)
        Me.Evaso.Size = New System.Drawing.Size(108, 20)
        Me.Evaso.Text = "Evaso"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.Evaso)
        '
        'Agenti
        '
        Me.Agenti.Name = "Agenti"
        Me.Agenti.Location = New System.Drawing.Point(117, 56)
        Me.Agenti.Size = New System.Drawing.Size(108, 20)
        Me.Agenti.Text = "Agenti"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.Agenti)
        '
        'EsportazioneXML
        '
        Me.EsportazioneXML.Name = "EsportazioneXML"
        Me.EsportazioneXML.Location = New System.Drawing.Point(226, 56)
        Me.EsportazioneXML.Size = New System.Drawing.Size(108, 20)
        Me.EsportazioneXML.Text = "Fatt. elettr."
        Me.GroupBoxParametriDocumento.Controls.Add(Me.EsportazioneXML)
        '
        'TipoFatturaElettronicaSemplificata
        '
        Me.TipoFatturaElettronicaSemplificata.Name = "TipoFatturaElettronicaSemplificata"
        Me.TipoFatturaElettronicaSemplificata.Location = New System.Drawing.Point(335, 56)
        Me.TipoFatturaElettronicaSemplificata.Size = New System.Drawing.Size(108, 20)
        Me.TipoFatturaElettronicaSemplificata.Text = "F.E. sempl."
        Me.GroupBoxParametriDocumento.Controls.Add(Me.TipoFatturaElettronicaSemplificata)
        '
        'DatiAccompagnatori
        '
        Me.DatiAccompagnatori.Name = "DatiAccompagnatori"
        Me.DatiAccompagnatori.Location = New System.Drawing.Point(444, 56)
        Me.DatiAccompagnatori.Size = New System.Drawing.Size(108, 20)
        Me.DatiAccompagnatori.Text = "Trasporto"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.DatiAccompagnatori)
        '
        'Lotti
        '
        Me.Lotti.Name = "Lotti"
        Me.Lotti.Location = New System.Drawing.Point(8, 76)
        Me.Lotti.Size = New System.Drawing.Size(108, 20)
        Me.Lotti.Text = "Lotti"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.Lotti)
        '
        'Seriali
        '
        Me.Seriali.Name = "Seriali"
        Me.Seriali.Location = New System.Drawing.Point(117, 76)
        Me.Seriali.Size = New System.Drawing.Size(108, 20)
        Me.Seriali.Text = "Seriali"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.Seriali)
        '
        'CreaAutomaticamenteLotto
        '
        Me.CreaAutomaticamenteLotto.Name = "CreaAutomaticamenteLotto"
        Me.CreaAutomaticamenteLotto.Location = New System.Drawing.Point(226, 76)
        Me.CreaAutomaticamenteLotto.Size = New System.Drawing.Size(108, 20)
        Me.CreaAutomaticamenteLotto.Text = "Crea lotto"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.CreaAutomaticamenteLotto)
        '
        'CreaAutomaticamenteAnagraficaArticolo
        '
        Me.CreaAutomaticamenteAnagraficaArticolo.Name = "CreaAutomaticamenteAnagraficaArticolo"
        Me.CreaAutomaticamenteAnagraficaArticolo.Location = New System.Drawing.Point(335, 76)
        Me.CreaAutomaticamenteAnagraficaArticolo.Size = New System.Drawing.Size(108, 20)
        Me.CreaAutomaticamenteAnagraficaArticolo.Text = "Crea articolo"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.CreaAutomaticamenteAnagraficaArticolo)
        '
        'InserisciCodiceArticoloFornitore
        '
        Me.InserisciCodiceArticoloFornitore.Name = "InserisciCodiceArticoloFornitore"
        Me.InserisciCodiceArticoloFornitore.Location = New System.Drawing.Point(444, 76)
        Me.InserisciCodiceArticoloFornitore.Size = New System.Drawing.Size(108, 20)
        Me.InserisciCodiceArticoloFornitore.Text = "Cod. fornitore"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.InserisciCodiceArticoloFornitore)
        '
        'AbilitaMessaggioFineDocumento
        '
        Me.AbilitaMessaggioFineDocumento.Name = "AbilitaMessaggioFineDocumento"
        Me.AbilitaMessaggioFineDocumento.Location = New System.Drawing.Point(8, 96)
        Me.AbilitaMessaggioFineDocumento.Size = New System.Drawing.Size(108, 20)
        Me.AbilitaMessaggioFineDocumento.Text = "Msg. finale"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.AbilitaMessaggioFineDocumento)
        '
        'ModelloX
        '
        Me.ModelloX.Name = "ModelloX"
        Me.ModelloX.Location = New System.Drawing.Point(117, 96)
        Me.ModelloX.Size = New System.Drawing.Size(108, 20)
        Me.ModelloX.Text = "Semplificato"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.ModelloX)
        '
        'IvaInclusa
        '
        Me.IvaInclusa.Name = "IvaInclusa"
        Me.IvaInclusa.Location = New System.Drawing.Point(226, 96)
        Me.IvaInclusa.Size = New System.Drawing.Size(108, 20)
        Me.IvaInclusa.Text = "IVA inclusa"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.IvaInclusa)
        '
        'EsistenzaProvvigioniPerGruppo
        '
        Me.EsistenzaProvvigioniPerGruppo.Name = "EsistenzaProvvigioniPerGruppo"
        Me.EsistenzaProvvigioniPerGruppo.Location = New System.Drawing.Point(335, 96)
        Me.EsistenzaProvvigioniPerGruppo.Size = New System.Drawing.Size(108, 20)
        Me.EsistenzaProvvigioniPerGruppo.Text = "Provv. gruppo"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.EsistenzaProvvigioniPerGruppo)
        '
        'ImpostaDocumentoComePagato
        '
        Me.ImpostaDocumentoComePagato.Name = "ImpostaDocumentoComePagato"
        Me.ImpostaDocumentoComePagato.Location = New System.Drawing.Point(444, 96)
        Me.ImpostaDocumentoComePagato.Size = New System.Drawing.Size(108, 20)
        Me.ImpostaDocumentoComePagato.Text = "Già pagato"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.ImpostaDocumentoComePagato)
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Location = New System.Drawing.Point(6, 118)
        Me.GroupBox1.Size = New System.Drawing.Size(89, 44)
        Me.GroupBox1.Text = "Tipologia"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.GroupBox1)
        '
        'TipologiaParametriDocumento
        '
        Me.TipologiaParametriDocumento.Name = "TipologiaParametriDocumento"
        Me.TipologiaParametriDocumento.Location = New System.Drawing.Point(4, 17)
        Me.TipologiaParametriDocumento.Size = New System.Drawing.Size(81, 21)
        Me.GroupBox1.Controls.Add(Me.TipologiaParametriDocumento)
        '
        'GroupBox7
        '
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Location = New System.Drawing.Point(97, 118)
        Me.GroupBox7.Size = New System.Drawing.Size(89, 44)
        Me.GroupBox7.Text = "Credito/debito"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.GroupBox7)
        '
        'CreaCreditoDebito
        '
        Me.CreaCreditoDebito.Name = "CreaCreditoDebito"
        Me.CreaCreditoDebito.Location = New System.Drawing.Point(4, 17)
        Me.CreaCreditoDebito.Size = New System.Drawing.Size(81, 21)
        Me.GroupBox7.Controls.Add(Me.CreaCreditoDebito)
        '
        'GroupBox10
        '
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Location = New System.Drawing.Point(188, 118)
        Me.GroupBox10.Size = New System.Drawing.Size(89, 44)
        Me.GroupBox10.Text = "Modello"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.GroupBox10)
        '
        'ModelloDocumento
        '
        Me.ModelloDocumento.Name = "ModelloDocumento"
        Me.ModelloDocumento.Location = New System.Drawing.Point(4, 17)
        Me.ModelloDocumento.Size = New System.Drawing.Size(81, 21)
        Me.GroupBox10.Controls.Add(Me.ModelloDocumento)
        '
        'GroupBox16
        '
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Location = New System.Drawing.Point(279, 118)
        Me.GroupBox16.Size = New System.Drawing.Size(89, 44)
        Me.GroupBox16.Text = "Formato"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.GroupBox16)
        '
        'FormatoStampa
        '
        Me.FormatoStampa.Name = "FormatoStampa"
        Me.FormatoStampa.Location = New System.Drawing.Point(4, 17)
        Me.FormatoStampa.Size = New System.Drawing.Size(81, 21)
        Me.GroupBox16.Controls.Add(Me.FormatoStampa)
        '
        'GroupBox28
        '
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Location = New System.Drawing.Point(370, 118)
        Me.GroupBox28.Size = New System.Drawing.Size(89, 44)
        Me.GroupBox28.Text = "Registro IVA"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.GroupBox28)
        '
        'RegistroIva
        '
        Me.RegistroIva.Name = "RegistroIva"
        Me.RegistroIva.Location = New System.Drawing.Point(4, 17)
        Me.RegistroIva.Size = New System.Drawing.Size(81, 21)
        Me.GroupBox28.Controls.Add(Me.RegistroIva)
        '
        'GroupBox34
        '
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Location = New System.Drawing.Point(461, 118)
        Me.GroupBox34.Size = New System.Drawing.Size(89, 44)
        Me.GroupBox34.Text = "Numerazione"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.GroupBox34)
        '
        'GruppoNumerazione
        '
        Me.GruppoNumerazione.Name = "GruppoNumerazione"
        Me.GruppoNumerazione.Location = New System.Drawing.Point(4, 17)
        Me.GruppoNumerazione.Size = New System.Drawing.Size(81, 21)
        Me.GroupBox34.Controls.Add(Me.GruppoNumerazione)
        '
        'GroupBox38
        '
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Location = New System.Drawing.Point(6, 164)
        Me.GroupBox38.Size = New System.Drawing.Size(89, 44)
        Me.GroupBox38.Text = "Report"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.GroupBox38)
        '
        'ReportDocumento
        '
        Me.ReportDocumento.Name = "ReportDocumento"
        Me.ReportDocumento.Location = New System.Drawing.Point(4, 17)
        Me.ReportDocumento.Size = New System.Drawing.Size(81, 21)
        Me.GroupBox38.Controls.Add(Me.ReportDocumento)
        '
        'GroupBox40
        '
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Location = New System.Drawing.Point(97, 164)
        Me.GroupBox40.Size = New System.Drawing.Size(89, 44)
        Me.GroupBox40.Text = "Totali stampa"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.GroupBox40)
        '
        'SezioneTotaliInStampa
        '
        Me.SezioneTotaliInStampa.Name = "SezioneTotaliInStampa"
        Me.SezioneTotaliInStampa.Location = New System.Drawing.Point(4, 17)
        Me.SezioneTotaliInStampa.Size = New System.Drawing.Size(81, 21)
        Me.GroupBox40.Controls.Add(Me.SezioneTotaliInStampa)
        '
        'GroupBox41
        '
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Location = New System.Drawing.Point(188, 164)
        Me.GroupBox41.Size = New System.Drawing.Size(89, 44)
        Me.GroupBox41.Text = "Tipo F.E."
        Me.GroupBoxParametriDocumento.Controls.Add(Me.GroupBox41)
        '
        'TipoDocumentoFatturaElettronica
        '
        Me.TipoDocumentoFatturaElettronica.Name = "TipoDocumentoFatturaElettronica"
        Me.TipoDocumentoFatturaElettronica.Location = New System.Drawing.Point(4, 17)
        Me.TipoDocumentoFatturaElettronica.Size = New System.Drawing.Size(81, 21)
        Me.GroupBox41.Controls.Add(Me.TipoDocumentoFatturaElettronica)
        '
        'GroupBox44
        '
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Location = New System.Drawing.Point(279, 164)
        Me.GroupBox44.Size = New System.Drawing.Size(89, 44)
        Me.GroupBox44.Text = "Tipo pagam."
        Me.GroupBoxParametriDocumento.Controls.Add(Me.GroupBox44)
        '
        'TipoPagamento
        '
        Me.TipoPagamento.Name = "TipoPagamento"
        Me.TipoPagamento.Location = New System.Drawing.Point(4, 17)
        Me.TipoPagamento.Size = New System.Drawing.Size(81, 21)
        Me.GroupBox44.Controls.Add(Me.TipoPagamento)
        '
        'GroupBox46
        '
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Location = New System.Drawing.Point(370, 164)
        Me.GroupBox46.Size = New System.Drawing.Size(89, 44)
        Me.GroupBox46.Text = "% agente"
        Me.GroupBoxParametriDocumento.Controls.Add(Me.GroupBox46)
        '
        'TipoPercentualeAgente
        '
        Me.TipoPercentualeAgente.Name = "TipoPercentualeAgente"
        Me.TipoPercentualeAgente.Location = New System.Drawing.Point(4, 17)
        Me.TipoPercentualeAgente.Size = New System.Drawing.Size(81, 21)
        Me.GroupBox46.Controls.Add(Me.TipoPercentualeAgente)
        '
        'GroupBoxArticoli
        '
        Me.GroupBoxArticoli.Name = "GroupBoxArticoli"
        Me.GroupBoxArticoli.Location = New System.Drawing.Point(4, 54)
        Me.GroupBoxArticoli.Size = New System.Drawing.Size(1051, 215)
        Me.GroupBoxArticoli.Text = "Elenco articoli"
        Me.GroupBoxArticoli.Visible = False
        Me.GroupBoxArticoli.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.GroupBoxArticoli)
        '
        'GrigliaArticoli
        '
        Me.GrigliaArticoli.Name = "GrigliaArticoli"
        Me.GrigliaArticoli.Location = New System.Drawing.Point(6, 18)
        Me.GrigliaArticoli.Size = New System.Drawing.Size(815, 172)
        Me.GrigliaArticoli.AllowUserToAddRows = False
        Me.GrigliaArticoli.RowHeadersWidth = 24
        Me.GrigliaArticoli.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxArticoli.Controls.Add(Me.GrigliaArticoli)
        '
        'GroupBox14
        '
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Location = New System.Drawing.Point(826, 12)
        Me.GroupBox14.Size = New System.Drawing.Size(219, 92)
        Me.GroupBox14.Text = "Ricerca"
        Me.GroupBox14.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxArticoli.Controls.Add(Me.GroupBox14)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(6, 17)
        Me.Label6.Size = New System.Drawing.Size(70, 15)
        Me.Label6.Text = "Codice"
        Me.Label6.AutoSize = False
        Me.GroupBox14.Controls.Add(Me.Label6)
        '
        'CodiceRic
        '
        Me.CodiceRic.Name = "CodiceRic"
        Me.CodiceRic.Location = New System.Drawing.Point(78, 14)
        Me.CodiceRic.Size = New System.Drawing.Size(135, 21)
        Me.GroupBox14.Controls.Add(Me.CodiceRic)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(6, 41)
        Me.Label7.Size = New System.Drawing.Size(70, 15)
        Me.Label7.Text = "Descrizione"
        Me.Label7.AutoSize = False
        Me.GroupBox14.Controls.Add(Me.Label7)
        '
        'DescrizioneRic
        '
        Me.DescrizioneRic.Name = "DescrizioneRic"
        Me.DescrizioneRic.Location = New System.Drawing.Point(78, 38)
        Me.DescrizioneRic.Size = New System.Drawing.Size(135, 21)
        Me.GroupBox14.Controls.Add(Me.DescrizioneRic)
        '
        'CercaIniziali
        '
        Me.CercaIniziali.Name = "CercaIniziali"
        Me.CercaIniziali.Location = New System.Drawing.Point(6, 66)
        Me.CercaIniziali.Size = New System.Drawing.Size(70, 20)
        Me.CercaIniziali.Text = "Iniziali"
        Me.GroupBox14.Controls.Add(Me.CercaIniziali)
        '
        'CercaInQualunqueParte
        '
        Me.CercaInQualunqueParte.Name = "CercaInQualunqueParte"
        Me.CercaInQualunqueParte.Location = New System.Drawing.Point(0, 0)
        Me.CercaInQualunqueParte.Size = New System.Drawing.Size(130, 20)
        Me.CercaInQualunqueParte.Text = "In ogni parte"
        Me.GroupBox14.Controls.Add(Me.CercaInQualunqueParte)
        '
        'GroupBoxCampiRinominabili
        '
        Me.GroupBoxCampiRinominabili.Name = "GroupBoxCampiRinominabili"
        Me.GroupBoxCampiRinominabili.Location = New System.Drawing.Point(826, 104)
        Me.GroupBoxCampiRinominabili.Size = New System.Drawing.Size(219, 66)
        Me.GroupBoxCampiRinominabili.Text = "Filtri"
        Me.GroupBoxCampiRinominabili.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxArticoli.Controls.Add(Me.GroupBoxCampiRinominabili)
        '
        'LabelCampo1
        '
        Me.LabelCampo1.Name = "LabelCampo1"
        Me.LabelCampo1.Location = New System.Drawing.Point(7, 19)
        Me.LabelCampo1.Size = New System.Drawing.Size(80, 15)
        Me.LabelCampo1.Text = ""
        Me.LabelCampo1.AutoSize = False
        Me.LabelCampo1.BackColor = System.Drawing.Color.White
        Me.LabelCampo1.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo1)
        '
        'Campo1
        '
        Me.Campo1.Name = "Campo1"
        Me.Campo1.Location = New System.Drawing.Point(6, 16)
        Me.Campo1.Size = New System.Drawing.Size(102, 23)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo1)
        '
        'LabelCampo2
        '
        Me.LabelCampo2.Name = "LabelCampo2"
        Me.LabelCampo2.Location = New System.Drawing.Point(113, 19)
        Me.LabelCampo2.Size = New System.Drawing.Size(80, 15)
        Me.LabelCampo2.Text = ""
        Me.LabelCampo2.AutoSize = False
        Me.LabelCampo2.BackColor = System.Drawing.Color.White
        Me.LabelCampo2.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo2)
        '
        'Campo2
        '
        Me.Campo2.Name = "Campo2"
        Me.Campo2.Location = New System.Drawing.Point(112, 16)
        Me.Campo2.Size = New System.Drawing.Size(102, 23)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo2)
        '
        'LabelCampo3
        '
        Me.LabelCampo3.Name = "LabelCampo3"
        Me.LabelCampo3.Location = New System.Drawing.Point(7, 44)
        Me.LabelCampo3.Size = New System.Drawing.Size(80, 15)
        Me.LabelCampo3.Text = ""
        Me.LabelCampo3.AutoSize = False
        Me.LabelCampo3.BackColor = System.Drawing.Color.White
        Me.LabelCampo3.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo3)
        '
        'Campo3
        '
        Me.Campo3.Name = "Campo3"
        Me.Campo3.Location = New System.Drawing.Point(6, 41)
        Me.Campo3.Size = New System.Drawing.Size(102, 23)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo3)
        '
        'LabelCampo4
        '
        Me.LabelCampo4.Name = "LabelCampo4"
        Me.LabelCampo4.Location = New System.Drawing.Point(113, 44)
        Me.LabelCampo4.Size = New System.Drawing.Size(80, 15)
        Me.LabelCampo4.Text = ""
        Me.LabelCampo4.AutoSize = False
        Me.LabelCampo4.BackColor = System.Drawing.Color.White
        Me.LabelCampo4.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo4)
        '
        'Campo4
        '
        Me.Campo4.Name = "Campo4"
        Me.Campo4.Location = New System.Drawing.Point(112, 41)
        Me.Campo4.Size = New System.Drawing.Size(102, 23)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo4)
        '
        'GroupBox29
        '
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Location = New System.Drawing.Point(826, 170)
        Me.GroupBox29.Size = New System.Drawing.Size(219, 42)
        Me.GroupBox29.Text = "Inserimento"
        Me.GroupBox29.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxArticoli.Controls.Add(Me.GroupBox29)
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Location = New System.Drawing.Point(4, 18)
        Me.Label8.Size = New System.Drawing.Size(30, 15)
        Me.Label8.Text = "Q.tà"
        Me.Label8.AutoSize = False
        Me.GroupBox29.Controls.Add(Me.Label8)
        '
        'QtaInserimentoArticoloInGriglia
        '
        Me.QtaInserimentoArticoloInGriglia.Name = "QtaInserimentoArticoloInGriglia"
        Me.QtaInserimentoArticoloInGriglia.Location = New System.Drawing.Point(34, 15)
        Me.QtaInserimentoArticoloInGriglia.Size = New System.Drawing.Size(36, 21)
        Me.GroupBox29.Controls.Add(Me.QtaInserimentoArticoloInGriglia)
        '
        'InserisciArticolo
        '
        Me.InserisciArticolo.Name = "InserisciArticolo"
        Me.InserisciArticolo.Location = New System.Drawing.Point(74, 14)
        Me.InserisciArticolo.Size = New System.Drawing.Size(66, 23)
        Me.InserisciArticolo.Text = "Inserisci"
        Me.GroupBox29.Controls.Add(Me.InserisciArticolo)
        '
        'AggiungiArticolo
        '
        Me.AggiungiArticolo.Name = "AggiungiArticolo"
        Me.AggiungiArticolo.Location = New System.Drawing.Point(142, 14)
        Me.AggiungiArticolo.Size = New System.Drawing.Size(72, 23)
        Me.AggiungiArticolo.Text = "Nuovo art."
        Me.GroupBox29.Controls.Add(Me.AggiungiArticolo)
        '
        'CodiceArticolo
        '
        Me.CodiceArticolo.Name = "CodiceArticolo"
        Me.CodiceArticolo.Location = New System.Drawing.Point(6, 190)
        Me.CodiceArticolo.Size = New System.Drawing.Size(100, 21)
        Me.CodiceArticolo.Visible = False
        Me.GroupBoxArticoli.Controls.Add(Me.CodiceArticolo)
        '
        'NascondiPrezzoDiAcquisto
        '
        Me.NascondiPrezzoDiAcquisto.Name = "NascondiPrezzoDiAcquisto"
        Me.NascondiPrezzoDiAcquisto.Location = New System.Drawing.Point(680, 192)
        Me.NascondiPrezzoDiAcquisto.Size = New System.Drawing.Size(140, 18)
        Me.NascondiPrezzoDiAcquisto.Text = "Nascondi acquisto"
        Me.GroupBoxArticoli.Controls.Add(Me.NascondiPrezzoDiAcquisto)
        '
        'InfoArticoloNonDisponibile
        '
        Me.InfoArticoloNonDisponibile.Name = "InfoArticoloNonDisponibile"
        Me.InfoArticoloNonDisponibile.Location = New System.Drawing.Point(200, 190)
        Me.InfoArticoloNonDisponibile.Size = New System.Drawing.Size(420, 16)
        Me.InfoArticoloNonDisponibile.Text = ""
        Me.InfoArticoloNonDisponibile.AutoSize = False
        Me.InfoArticoloNonDisponibile.ForeColor = System.Drawing.Color.Red
        Me.InfoArticoloNonDisponibile.Visible = False
        Me.GroupBoxArticoli.Controls.Add(Me.InfoArticoloNonDisponibile)
        '
        'GroupBoxListinoInUso
        '
        Me.GroupBoxListinoInUso.Name = "GroupBoxListinoInUso"
        Me.GroupBoxListinoInUso.Location = New System.Drawing.Point(1059, 30)
        Me.GroupBoxListinoInUso.Size = New System.Drawing.Size(209, 180)
        Me.GroupBoxListinoInUso.Text = "Listino in uso"
        Me.GroupBoxListinoInUso.Visible = False
        Me.GroupBoxListinoInUso.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.GroupBoxListinoInUso)
        '
        'ListinoVendita1
        '
        Me.ListinoVendita1.Name = "ListinoVendita1"
        Me.ListinoVendita1.Location = New System.Drawing.Point(8, 18)
        Me.ListinoVendita1.Size = New System.Drawing.Size(200, 24)
        Me.ListinoVendita1.Text = "Vendita 1"
        Me.GroupBoxListinoInUso.Controls.Add(Me.ListinoVendita1)
        '
        'ListinoVendita2
        '
        Me.ListinoVendita2.Name = "ListinoVendita2"
        Me.ListinoVendita2.Location = New System.Drawing.Point(8, 44)
        Me.ListinoVendita2.Size = New System.Drawing.Size(200, 24)
        Me.ListinoVendita2.Text = "Vendita 2"
        Me.GroupBoxListinoInUso.Controls.Add(Me.ListinoVendita2)
        '
        'ListinoVendita3
        '
        Me.ListinoVendita3.Name = "ListinoVendita3"
        Me.ListinoVendita3.Location = New System.Drawing.Point(8, 70)
        Me.ListinoVendita3.Size = New System.Drawing.Size(200, 24)
        Me.ListinoVendita3.Text = "Vendita 3"
        Me.GroupBoxListinoInUso.Controls.Add(Me.ListinoVendita3)
        '
        'ListinoVendita4
        '
        Me.ListinoVendita4.Name = "ListinoVendita4"
        Me.ListinoVendita4.Location = New System.Drawing.Point(8, 96)
        Me.ListinoVendita4.Size = New System.Drawing.Size(200, 24)
        Me.ListinoVendita4.Text = "Vendita 4"
        Me.GroupBoxListinoInUso.Controls.Add(Me.ListinoVendita4)
        '
        'ListinoVendita5
        '
        Me.ListinoVendita5.Name = "ListinoVendita5"
        Me.ListinoVendita5.Location = New System.Drawing.Point(8, 122)
        Me.ListinoVendita5.Size = New System.Drawing.Size(200, 24)
        Me.ListinoVendita5.Text = "Vendita 5"
        Me.GroupBoxListinoInUso.Controls.Add(Me.ListinoVendita5)
        '
        'ListinoAcquisto
        '
        Me.ListinoAcquisto.Name = "ListinoAcquisto"
        Me.ListinoAcquisto.Location = New System.Drawing.Point(8, 148)
        Me.ListinoAcquisto.Size = New System.Drawing.Size(200, 24)
        Me.ListinoAcquisto.Text = "Acquisto"
        Me.GroupBoxListinoInUso.Controls.Add(Me.ListinoAcquisto)
        '
        'GroupBoxNoteDocumento
        '
        Me.GroupBoxNoteDocumento.Name = "GroupBoxNoteDocumento"
        Me.GroupBoxNoteDocumento.Location = New System.Drawing.Point(4, 269)
        Me.GroupBoxNoteDocumento.Size = New System.Drawing.Size(1051, 284)
        Me.GroupBoxNoteDocumento.Text = "Note del documento"
        Me.GroupBoxNoteDocumento.Visible = False
        Me.GroupBoxNoteDocumento.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.GroupBoxNoteDocumento)
        '
        'NoteDocumento
        '
        Me.NoteDocumento.Name = "NoteDocumento"
        Me.NoteDocumento.Location = New System.Drawing.Point(8, 18)
        Me.NoteDocumento.Size = New System.Drawing.Size(1035, 258)
        Me.NoteDocumento.Multiline = True
        Me.NoteDocumento.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.NoteDocumento.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GroupBoxNoteDocumento.Controls.Add(Me.NoteDocumento)
        '
        'GroupBoxDatiAccompagnatori
        '
        Me.GroupBoxDatiAccompagnatori.Name = "GroupBoxDatiAccompagnatori"
        Me.GroupBoxDatiAccompagnatori.Location = New System.Drawing.Point(4, 269)
        Me.GroupBoxDatiAccompagnatori.Size = New System.Drawing.Size(1051, 284)
        Me.GroupBoxDatiAccompagnatori.Text = "Dati accompagnatori"
        Me.GroupBoxDatiAccompagnatori.Visible = False
        Me.GroupBoxDatiAccompagnatori.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.GroupBoxDatiAccompagnatori)
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Location = New System.Drawing.Point(8, 18)
        Me.GroupBox3.Size = New System.Drawing.Size(340, 258)
        Me.GroupBox3.Text = "Trasporto"
        Me.GroupBoxDatiAccompagnatori.Controls.Add(Me.GroupBox3)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Location = New System.Drawing.Point(8, 21)
        Me.Label9.Size = New System.Drawing.Size(110, 15)
        Me.Label9.Text = "Trasporto a mezzo"
        Me.Label9.AutoSize = False
        Me.GroupBox3.Controls.Add(Me.Label9)
        '
        'TrasportoAMezzoDi
        '
        Me.TrasportoAMezzoDi.Name = "TrasportoAMezzoDi"
        Me.TrasportoAMezzoDi.Location = New System.Drawing.Point(120, 18)
        Me.TrasportoAMezzoDi.Size = New System.Drawing.Size(210, 23)
        Me.GroupBox3.Controls.Add(Me.TrasportoAMezzoDi)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Location = New System.Drawing.Point(8, 47)
        Me.Label10.Size = New System.Drawing.Size(110, 15)
        Me.Label10.Text = "Causale"
        Me.Label10.AutoSize = False
        Me.GroupBox3.Controls.Add(Me.Label10)
        '
        'Causale
        '
        Me.Causale.Name = "Causale"
        Me.Causale.Location = New System.Drawing.Point(120, 44)
        Me.Causale.Size = New System.Drawing.Size(210, 23)
        Me.GroupBox3.Controls.Add(Me.Causale)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Location = New System.Drawing.Point(8, 73)
        Me.Label11.Size = New System.Drawing.Size(110, 15)
        Me.Label11.Text = "Aspetto dei beni"
        Me.Label11.AutoSize = False
        Me.GroupBox3.Controls.Add(Me.Label11)
        '
        'Aspetto
        '
        Me.Aspetto.Name = "Aspetto"
        Me.Aspetto.Location = New System.Drawing.Point(120, 70)
        Me.Aspetto.Size = New System.Drawing.Size(210, 23)
        Me.GroupBox3.Controls.Add(Me.Aspetto)
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Location = New System.Drawing.Point(8, 99)
        Me.Label12.Size = New System.Drawing.Size(110, 15)
        Me.Label12.Text = "Porto"
        Me.Label12.AutoSize = False
        Me.GroupBox3.Controls.Add(Me.Label12)
        '
        'Porto
        '
        Me.Porto.Name = "Porto"
        Me.Porto.Location = New System.Drawing.Point(120, 96)
        Me.Porto.Size = New System.Drawing.Size(210, 23)
        Me.GroupBox3.Controls.Add(Me.Porto)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Location = New System.Drawing.Point(8, 125)
        Me.Label13.Size = New System.Drawing.Size(110, 15)
        Me.Label13.Text = "Colli"
        Me.Label13.AutoSize = False
        Me.GroupBox3.Controls.Add(Me.Label13)
        '
        'Colli
        '
        Me.Colli.Name = "Colli"
        Me.Colli.Location = New System.Drawing.Point(120, 122)
        Me.Colli.Size = New System.Drawing.Size(60, 21)
        Me.GroupBox3.Controls.Add(Me.Colli)
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Location = New System.Drawing.Point(8, 151)
        Me.Label14.Size = New System.Drawing.Size(110, 15)
        Me.Label14.Text = "Peso"
        Me.Label14.AutoSize = False
        Me.GroupBox3.Controls.Add(Me.Label14)
        '
        'Peso
        '
        Me.Peso.Name = "Peso"
        Me.Peso.Location = New System.Drawing.Point(120, 148)
        Me.Peso.Size = New System.Drawing.Size(60, 21)
        Me.GroupBox3.Controls.Add(Me.Peso)
        '
        'UMPeso
        '
        Me.UMPeso.Name = "UMPeso"
        Me.UMPeso.Location = New System.Drawing.Point(184, 148)
        Me.UMPeso.Size = New System.Drawing.Size(40, 21)
        Me.GroupBox3.Controls.Add(Me.UMPeso)
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Location = New System.Drawing.Point(228, 151)
        Me.Label15.Size = New System.Drawing.Size(30, 15)
        Me.Label15.Text = "UM"
        Me.Label15.AutoSize = False
        Me.GroupBox3.Controls.Add(Me.Label15)
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Location = New System.Drawing.Point(8, 177)
        Me.Label16.Size = New System.Drawing.Size(110, 15)
        Me.Label16.Text = "Inizio trasporto"
        Me.Label16.AutoSize = False
        Me.GroupBox3.Controls.Add(Me.Label16)
        '
        'DataInizioTrasporto
        '
        Me.DataInizioTrasporto.Name = "DataInizioTrasporto"
        Me.DataInizioTrasporto.Location = New System.Drawing.Point(120, 174)
        Me.DataInizioTrasporto.Size = New System.Drawing.Size(80, 21)
        Me.GroupBox3.Controls.Add(Me.DataInizioTrasporto)
        '
        'OraInizioTrasporto
        '
        Me.OraInizioTrasporto.Name = "OraInizioTrasporto"
        Me.OraInizioTrasporto.Location = New System.Drawing.Point(204, 174)
        Me.OraInizioTrasporto.Size = New System.Drawing.Size(50, 21)
        Me.GroupBox3.Controls.Add(Me.OraInizioTrasporto)
        '
        'ProponiDataEOraInizioTrasporto
        '
        Me.ProponiDataEOraInizioTrasporto.Name = "ProponiDataEOraInizioTrasporto"
        Me.ProponiDataEOraInizioTrasporto.Location = New System.Drawing.Point(258, 173)
        Me.ProponiDataEOraInizioTrasporto.Size = New System.Drawing.Size(72, 24)
        Me.ProponiDataEOraInizioTrasporto.Text = "Adesso"
        Me.GroupBox3.Controls.Add(Me.ProponiDataEOraInizioTrasporto)
        '
        'GroupBox9
        '
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Location = New System.Drawing.Point(352, 18)
        Me.GroupBox9.Size = New System.Drawing.Size(390, 258)
        Me.GroupBox9.Text = "Vettore"
        Me.GroupBoxDatiAccompagnatori.Controls.Add(Me.GroupBox9)
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Location = New System.Drawing.Point(8, 21)
        Me.Label17.Size = New System.Drawing.Size(90, 15)
        Me.Label17.Text = "Vettore"
        Me.Label17.AutoSize = False
        Me.GroupBox9.Controls.Add(Me.Label17)
        '
        'CodiceVettore
        '
        Me.CodiceVettore.Name = "CodiceVettore"
        Me.CodiceVettore.Location = New System.Drawing.Point(100, 18)
        Me.CodiceVettore.Size = New System.Drawing.Size(60, 21)
        Me.GroupBox9.Controls.Add(Me.CodiceVettore)
        '
        'RagioneSocialeVettore
        '
        Me.RagioneSocialeVettore.Name = "RagioneSocialeVettore"
        Me.RagioneSocialeVettore.Location = New System.Drawing.Point(162, 18)
        Me.RagioneSocialeVettore.Size = New System.Drawing.Size(220, 23)
        Me.GroupBox9.Controls.Add(Me.RagioneSocialeVettore)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Location = New System.Drawing.Point(8, 49)
        Me.Label18.Size = New System.Drawing.Size(90, 15)
        Me.Label18.Text = "Indirizzo"
        Me.Label18.AutoSize = False
        Me.GroupBox9.Controls.Add(Me.Label18)
        '
        'IndirizzoVettore
        '
        Me.IndirizzoVettore.Name = "IndirizzoVettore"
        Me.IndirizzoVettore.Location = New System.Drawing.Point(100, 46)
        Me.IndirizzoVettore.Size = New System.Drawing.Size(282, 21)
        Me.GroupBox9.Controls.Add(Me.IndirizzoVettore)
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Location = New System.Drawing.Point(8, 75)
        Me.Label19.Size = New System.Drawing.Size(90, 15)
        Me.Label19.Text = "CAP / Comune"
        Me.Label19.AutoSize = False
        Me.GroupBox9.Controls.Add(Me.Label19)
        '
        'CapVettore
        '
        Me.CapVettore.Name = "CapVettore"
        Me.CapVettore.Location = New System.Drawing.Point(100, 72)
        Me.CapVettore.Size = New System.Drawing.Size(50, 21)
        Me.GroupBox9.Controls.Add(Me.CapVettore)
        '
        'ComuneVettore
        '
        Me.ComuneVettore.Name = "ComuneVettore"
        Me.ComuneVettore.Location = New System.Drawing.Point(154, 72)
        Me.ComuneVettore.Size = New System.Drawing.Size(190, 21)
        Me.GroupBox9.Controls.Add(Me.ComuneVettore)
        '
        'ProvinciaVettore
        '
        Me.ProvinciaVettore.Name = "ProvinciaVettore"
        Me.ProvinciaVettore.Location = New System.Drawing.Point(348, 72)
        Me.ProvinciaVettore.Size = New System.Drawing.Size(34, 21)
        Me.GroupBox9.Controls.Add(Me.ProvinciaVettore)
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Location = New System.Drawing.Point(8, 101)
        Me.Label20.Size = New System.Drawing.Size(90, 15)
        Me.Label20.Text = "Partita IVA"
        Me.Label20.AutoSize = False
        Me.GroupBox9.Controls.Add(Me.Label20)
        '
        'PartitaIvaVettore
        '
        Me.PartitaIvaVettore.Name = "PartitaIvaVettore"
        Me.PartitaIvaVettore.Location = New System.Drawing.Point(100, 98)
        Me.PartitaIvaVettore.Size = New System.Drawing.Size(150, 21)
        Me.GroupBox9.Controls.Add(Me.PartitaIvaVettore)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Location = New System.Drawing.Point(8, 127)
        Me.Label21.Size = New System.Drawing.Size(90, 15)
        Me.Label21.Text = "Iscrizione albo"
        Me.Label21.AutoSize = False
        Me.GroupBox9.Controls.Add(Me.Label21)
        '
        'NumeroIscrizioneAlboVettore
        '
        Me.NumeroIscrizioneAlboVettore.Name = "NumeroIscrizioneAlboVettore"
        Me.NumeroIscrizioneAlboVettore.Location = New System.Drawing.Point(100, 124)
        Me.NumeroIscrizioneAlboVettore.Size = New System.Drawing.Size(150, 21)
        Me.GroupBox9.Controls.Add(Me.NumeroIscrizioneAlboVettore)
        '
        'ResetCampiVettore
        '
        Me.ResetCampiVettore.Name = "ResetCampiVettore"
        Me.ResetCampiVettore.Location = New System.Drawing.Point(8, 152)
        Me.ResetCampiVettore.Size = New System.Drawing.Size(120, 25)
        Me.ResetCampiVettore.Text = "Pulisci vettore"
        Me.GroupBox9.Controls.Add(Me.ResetCampiVettore)
        '
        'GroupBox6
        '
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Location = New System.Drawing.Point(746, 18)
        Me.GroupBox6.Size = New System.Drawing.Size(297, 258)
        Me.GroupBox6.Text = "Automezzo"
        Me.GroupBoxDatiAccompagnatori.Controls.Add(Me.GroupBox6)
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Location = New System.Drawing.Point(8, 21)
        Me.Label22.Size = New System.Drawing.Size(90, 15)
        Me.Label22.Text = "Automezzo"
        Me.Label22.AutoSize = False
        Me.GroupBox6.Controls.Add(Me.Label22)
        '
        'CodiceAutomezzo
        '
        Me.CodiceAutomezzo.Name = "CodiceAutomezzo"
        Me.CodiceAutomezzo.Location = New System.Drawing.Point(100, 18)
        Me.CodiceAutomezzo.Size = New System.Drawing.Size(188, 23)
        Me.GroupBox6.Controls.Add(Me.CodiceAutomezzo)
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Location = New System.Drawing.Point(8, 49)
        Me.Label23.Size = New System.Drawing.Size(90, 15)
        Me.Label23.Text = "Descrizione"
        Me.Label23.AutoSize = False
        Me.GroupBox6.Controls.Add(Me.Label23)
        '
        'DescrizioneAutomezzo
        '
        Me.DescrizioneAutomezzo.Name = "DescrizioneAutomezzo"
        Me.DescrizioneAutomezzo.Location = New System.Drawing.Point(100, 46)
        Me.DescrizioneAutomezzo.Size = New System.Drawing.Size(188, 21)
        Me.GroupBox6.Controls.Add(Me.DescrizioneAutomezzo)
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Location = New System.Drawing.Point(8, 75)
        Me.Label24.Size = New System.Drawing.Size(90, 15)
        Me.Label24.Text = "Modello"
        Me.Label24.AutoSize = False
        Me.GroupBox6.Controls.Add(Me.Label24)
        '
        'Modello
        '
        Me.Modello.Name = "Modello"
        Me.Modello.Location = New System.Drawing.Point(100, 72)
        Me.Modello.Size = New System.Drawing.Size(188, 21)
        Me.GroupBox6.Controls.Add(Me.Modello)
        '
        'Label25
        '
        Me.Label25.Name = "Label25"
        Me.Label25.Location = New System.Drawing.Point(8, 101)
        Me.Label25.Size = New System.Drawing.Size(90, 15)
        Me.Label25.Text = "Targa"
        Me.Label25.AutoSize = False
        Me.GroupBox6.Controls.Add(Me.Label25)
        '
        'Targa
        '
        Me.Targa.Name = "Targa"
        Me.Targa.Location = New System.Drawing.Point(100, 98)
        Me.Targa.Size = New System.Drawing.Size(188, 21)
        Me.GroupBox6.Controls.Add(Me.Targa)
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.Location = New System.Drawing.Point(8, 127)
        Me.Label26.Size = New System.Drawing.Size(90, 15)
        Me.Label26.Text = "Proprietario"
        Me.Label26.AutoSize = False
        Me.GroupBox6.Controls.Add(Me.Label26)
        '
        'Proprietario
        '
        Me.Proprietario.Name = "Proprietario"
        Me.Proprietario.Location = New System.Drawing.Point(100, 124)
        Me.Proprietario.Size = New System.Drawing.Size(188, 21)
        Me.GroupBox6.Controls.Add(Me.Proprietario)
        '
        'ResetCampiAutomezzo
        '
        Me.ResetCampiAutomezzo.Name = "ResetCampiAutomezzo"
        Me.ResetCampiAutomezzo.Location = New System.Drawing.Point(8, 152)
        Me.ResetCampiAutomezzo.Size = New System.Drawing.Size(130, 25)
        Me.ResetCampiAutomezzo.Text = "Pulisci automezzo"
        Me.GroupBox6.Controls.Add(Me.ResetCampiAutomezzo)
        '
        'PanelOFT
        '
        Me.PanelOFT.Name = "PanelOFT"
        Me.PanelOFT.Location = New System.Drawing.Point(1, 270)
        Me.PanelOFT.Size = New System.Drawing.Size(1263, 414)
        Me.PanelOFT.Visible = False
        Me.PanelOFT.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.PanelOFT)
        '
        'GroupBoxOggettoOFT
        '
        Me.GroupBoxOggettoOFT.Name = "GroupBoxOggettoOFT"
        Me.GroupBoxOggettoOFT.Location = New System.Drawing.Point(4, 0)
        Me.GroupBoxOggettoOFT.Size = New System.Drawing.Size(1255, 44)
        Me.GroupBoxOggettoOFT.Text = "Oggetto"
        Me.PanelOFT.Controls.Add(Me.GroupBoxOggettoOFT)
        '
        'LabelCopriOggettoOFT
        '
        Me.LabelCopriOggettoOFT.Name = "LabelCopriOggettoOFT"
        Me.LabelCopriOggettoOFT.Location = New System.Drawing.Point(9, 19)
        Me.LabelCopriOggettoOFT.Size = New System.Drawing.Size(1235, 15)
        Me.LabelCopriOggettoOFT.Text = "Oggetto del documento ..."
        Me.LabelCopriOggettoOFT.AutoSize = False
        Me.LabelCopriOggettoOFT.BackColor = System.Drawing.Color.White
        Me.LabelCopriOggettoOFT.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxOggettoOFT.Controls.Add(Me.LabelCopriOggettoOFT)
        '
        'OggettoOFT
        '
        Me.OggettoOFT.Name = "OggettoOFT"
        Me.OggettoOFT.Location = New System.Drawing.Point(8, 16)
        Me.OggettoOFT.Size = New System.Drawing.Size(1239, 21)
        Me.OggettoOFT.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxOggettoOFT.Controls.Add(Me.OggettoOFT)
        '
        'GroupBox18
        '
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Location = New System.Drawing.Point(4, 46)
        Me.GroupBox18.Size = New System.Drawing.Size(300, 300)
        Me.GroupBox18.Text = "Sezioni"
        Me.PanelOFT.Controls.Add(Me.GroupBox18)
        '
        'GrigliaOFT
        '
        Me.GrigliaOFT.Name = "GrigliaOFT"
        Me.GrigliaOFT.Location = New System.Drawing.Point(8, 16)
        Me.GrigliaOFT.Size = New System.Drawing.Size(266, 246)
        Me.GrigliaOFT.AllowUserToAddRows = False
        Me.GrigliaOFT.RowHeadersWidth = 24
        Me.GrigliaOFT.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBox18.Controls.Add(Me.GrigliaOFT)
        '
        'ScrollBarRigheOFT
        '
        Me.ScrollBarRigheOFT.Name = "ScrollBarRigheOFT"
        Me.ScrollBarRigheOFT.Location = New System.Drawing.Point(276, 16)
        Me.ScrollBarRigheOFT.Size = New System.Drawing.Size(16, 246)
        Me.GroupBox18.Controls.Add(Me.ScrollBarRigheOFT)
        '
        'PulsanteAggiungiRigaOFT
        '
        Me.PulsanteAggiungiRigaOFT.Name = "PulsanteAggiungiRigaOFT"
        Me.PulsanteAggiungiRigaOFT.Location = New System.Drawing.Point(8, 266)
        Me.PulsanteAggiungiRigaOFT.Size = New System.Drawing.Size(130, 25)
        Me.PulsanteAggiungiRigaOFT.Text = "Aggiungi sezione"
        Me.GroupBox18.Controls.Add(Me.PulsanteAggiungiRigaOFT)
        '
        'PulsanteCancellaRigaOFT
        '
        Me.PulsanteCancellaRigaOFT.Name = "PulsanteCancellaRigaOFT"
        Me.PulsanteCancellaRigaOFT.Location = New System.Drawing.Point(142, 266)
        Me.PulsanteCancellaRigaOFT.Size = New System.Drawing.Size(130, 25)
        Me.PulsanteCancellaRigaOFT.Text = "Cancella sezione"
        Me.GroupBox18.Controls.Add(Me.PulsanteCancellaRigaOFT)
        '
        'PanelCorpo
        '
        Me.PanelCorpo.Name = "PanelCorpo"
        Me.PanelCorpo.Location = New System.Drawing.Point(308, 46)
        Me.PanelCorpo.Size = New System.Drawing.Size(951, 300)
        Me.PanelCorpo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.PanelOFT.Controls.Add(Me.PanelCorpo)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(951, 25)
        Me.PanelCorpo.Controls.Add(Me.ToolStrip1)
        '
        'RigaOFT
        '
        Me.RigaOFT.Name = "RigaOFT"
        Me.RigaOFT.Location = New System.Drawing.Point(0, 27)
        Me.RigaOFT.Size = New System.Drawing.Size(951, 273)
        Me.RigaOFT.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.PanelCorpo.Controls.Add(Me.RigaOFT)
        '
        'GroupBoxTotaliRiga
        '
        Me.GroupBoxTotaliRiga.Name = "GroupBoxTotaliRiga"
        Me.GroupBoxTotaliRiga.Location = New System.Drawing.Point(4, 348)
        Me.GroupBoxTotaliRiga.Size = New System.Drawing.Size(600, 62)
        Me.GroupBoxTotaliRiga.Text = "Importi della sezione"
        Me.PanelOFT.Controls.Add(Me.GroupBoxTotaliRiga)
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Location = New System.Drawing.Point(8, 19)
        Me.Label27.Size = New System.Drawing.Size(60, 15)
        Me.Label27.Text = "Q.tà"
        Me.Label27.AutoSize = False
        Me.GroupBoxTotaliRiga.Controls.Add(Me.Label27)
        '
        'QtaOFT
        '
        Me.QtaOFT.Name = "QtaOFT"
        Me.QtaOFT.Location = New System.Drawing.Point(8, 34)
        Me.QtaOFT.Size = New System.Drawing.Size(60, 21)
        Me.GroupBoxTotaliRiga.Controls.Add(Me.QtaOFT)
        '
        'LabelPrezzoUnitario
        '
        Me.LabelPrezzoUnitario.Name = "LabelPrezzoUnitario"
        Me.LabelPrezzoUnitario.Location = New System.Drawing.Point(74, 19)
        Me.LabelPrezzoUnitario.Size = New System.Drawing.Size(90, 15)
        Me.LabelPrezzoUnitario.Text = "Prezzo unitario"
        Me.LabelPrezzoUnitario.AutoSize = False
        Me.GroupBoxTotaliRiga.Controls.Add(Me.LabelPrezzoUnitario)
        '
        'PrezzoUnitarioOFT
        '
        Me.PrezzoUnitarioOFT.Name = "PrezzoUnitarioOFT"
        Me.PrezzoUnitarioOFT.Location = New System.Drawing.Point(74, 34)
        Me.PrezzoUnitarioOFT.Size = New System.Drawing.Size(90, 21)
        Me.GroupBoxTotaliRiga.Controls.Add(Me.PrezzoUnitarioOFT)
        '
        'LabelPrezziIvaInclusaOFT
        '
        Me.LabelPrezziIvaInclusaOFT.Name = "LabelPrezziIvaInclusaOFT"
        Me.LabelPrezziIvaInclusaOFT.Location = New System.Drawing.Point(170, 37)
        Me.LabelPrezziIvaInclusaOFT.Size = New System.Drawing.Size(60, 15)
        Me.LabelPrezziIvaInclusaOFT.Text = "Impon.:"
        Me.LabelPrezziIvaInclusaOFT.AutoSize = False
        Me.GroupBoxTotaliRiga.Controls.Add(Me.LabelPrezziIvaInclusaOFT)
        '
        'Label28
        '
        Me.Label28.Name = "Label28"
        Me.Label28.Location = New System.Drawing.Point(236, 19)
        Me.Label28.Size = New System.Drawing.Size(70, 15)
        Me.Label28.Text = "IVA"
        Me.Label28.AutoSize = False
        Me.GroupBoxTotaliRiga.Controls.Add(Me.Label28)
        '
        'CodiceIvaOFT
        '
        Me.CodiceIvaOFT.Name = "CodiceIvaOFT"
        Me.CodiceIvaOFT.Location = New System.Drawing.Point(236, 34)
        Me.CodiceIvaOFT.Size = New System.Drawing.Size(70, 23)
        Me.GroupBoxTotaliRiga.Controls.Add(Me.CodiceIvaOFT)
        '
        'GroupBox19
        '
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Location = New System.Drawing.Point(608, 348)
        Me.GroupBox19.Size = New System.Drawing.Size(200, 62)
        Me.GroupBox19.Text = "Totale"
        Me.PanelOFT.Controls.Add(Me.GroupBox19)
        '
        'TotaleOFT
        '
        Me.TotaleOFT.Name = "TotaleOFT"
        Me.TotaleOFT.Location = New System.Drawing.Point(8, 26)
        Me.TotaleOFT.Size = New System.Drawing.Size(184, 21)
        Me.GroupBox19.Controls.Add(Me.TotaleOFT)
        '
        'GroupBoxAnnotazioniOFT
        '
        Me.GroupBoxAnnotazioniOFT.Name = "GroupBoxAnnotazioniOFT"
        Me.GroupBoxAnnotazioniOFT.Location = New System.Drawing.Point(812, 348)
        Me.GroupBoxAnnotazioniOFT.Size = New System.Drawing.Size(447, 62)
        Me.GroupBoxAnnotazioniOFT.Text = "Annotazioni"
        Me.PanelOFT.Controls.Add(Me.GroupBoxAnnotazioniOFT)
        '
        'LabelCopriAnnotazioniOFT
        '
        Me.LabelCopriAnnotazioniOFT.Name = "LabelCopriAnnotazioniOFT"
        Me.LabelCopriAnnotazioniOFT.Location = New System.Drawing.Point(9, 19)
        Me.LabelCopriAnnotazioniOFT.Size = New System.Drawing.Size(427, 15)
        Me.LabelCopriAnnotazioniOFT.Text = "Annotazioni ..."
        Me.LabelCopriAnnotazioniOFT.AutoSize = False
        Me.LabelCopriAnnotazioniOFT.BackColor = System.Drawing.Color.White
        Me.LabelCopriAnnotazioniOFT.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxAnnotazioniOFT.Controls.Add(Me.LabelCopriAnnotazioniOFT)
        '
        'AnnotazioniOFT
        '
        Me.AnnotazioniOFT.Name = "AnnotazioniOFT"
        Me.AnnotazioniOFT.Location = New System.Drawing.Point(8, 16)
        Me.AnnotazioniOFT.Size = New System.Drawing.Size(431, 40)
        Me.AnnotazioniOFT.Multiline = True
        Me.AnnotazioniOFT.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxAnnotazioniOFT.Controls.Add(Me.AnnotazioniOFT)
        '
        'ComboPrezziIvaInclusa
        '
        Me.ComboPrezziIvaInclusa.Name = "ComboPrezziIvaInclusa"
        Me.ComboPrezziIvaInclusa.Location = New System.Drawing.Point(460, 273)
        Me.ComboPrezziIvaInclusa.Size = New System.Drawing.Size(110, 23)
        Me.ComboPrezziIvaInclusa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrezziIvaInclusa.Items.AddRange(New Object() {"Imponibile €", "Iva Inclusa €"})
        Me.Controls.Add(Me.ComboPrezziIvaInclusa)
        '
        'VisualizzaOpzioniDocumento
        '
        Me.VisualizzaOpzioniDocumento.Name = "VisualizzaOpzioniDocumento"
        Me.VisualizzaOpzioniDocumento.Location = New System.Drawing.Point(6, 31)
        Me.VisualizzaOpzioniDocumento.Size = New System.Drawing.Size(20, 20)
        Me.VisualizzaOpzioniDocumento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.VisualizzaOpzioniDocumento)
        '
        'LabelParametriDocumento
        '
        Me.LabelParametriDocumento.Name = "LabelParametriDocumento"
        Me.LabelParametriDocumento.Location = New System.Drawing.Point(30, 34)
        Me.LabelParametriDocumento.Size = New System.Drawing.Size(200, 15)
        Me.LabelParametriDocumento.Text = "Parametri Documento"
        Me.LabelParametriDocumento.AutoSize = False
        Me.Controls.Add(Me.LabelParametriDocumento)
        '
        'GroupBox39
        '
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Location = New System.Drawing.Point(238, 28)
        Me.GroupBox39.Size = New System.Drawing.Size(381, 26)
        Me.GroupBox39.Text = ""
        Me.Controls.Add(Me.GroupBox39)
        '
        'Intestatario
        '
        Me.Intestatario.Name = "Intestatario"
        Me.Intestatario.Location = New System.Drawing.Point(6, 7)
        Me.Intestatario.Size = New System.Drawing.Size(120, 18)
        Me.Intestatario.Text = "Intestatario    »"
        Me.GroupBox39.Controls.Add(Me.Intestatario)
        '
        'Destinazione
        '
        Me.Destinazione.Name = "Destinazione"
        Me.Destinazione.Location = New System.Drawing.Point(0, 0)
        Me.Destinazione.Size = New System.Drawing.Size(120, 18)
        Me.Destinazione.Text = "Destinazione    »"
        Me.GroupBox39.Controls.Add(Me.Destinazione)
        '
        'Commessa
        '
        Me.Commessa.Name = "Commessa"
        Me.Commessa.Location = New System.Drawing.Point(0, 0)
        Me.Commessa.Size = New System.Drawing.Size(110, 18)
        Me.Commessa.Text = "Commessa    »"
        Me.GroupBox39.Controls.Add(Me.Commessa)
        '
        'GroupBox36
        '
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Location = New System.Drawing.Point(624, 28)
        Me.GroupBox36.Size = New System.Drawing.Size(430, 26)
        Me.GroupBox36.Text = ""
        Me.Controls.Add(Me.GroupBox36)
        '
        'LabelStatoPagamento
        '
        Me.LabelStatoPagamento.Name = "LabelStatoPagamento"
        Me.LabelStatoPagamento.Location = New System.Drawing.Point(6, 8)
        Me.LabelStatoPagamento.Size = New System.Drawing.Size(214, 15)
        Me.LabelStatoPagamento.Text = ""
        Me.LabelStatoPagamento.AutoSize = False
        Me.GroupBox36.Controls.Add(Me.LabelStatoPagamento)
        '
        'Label29
        '
        Me.Label29.Name = "Label29"
        Me.Label29.Location = New System.Drawing.Point(226, 8)
        Me.Label29.Size = New System.Drawing.Size(146, 15)
        Me.Label29.Text = "Tempo di registrazione:"
        Me.Label29.AutoSize = False
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.GroupBox36.Controls.Add(Me.Label29)
        '
        'TempoRegistrazione
        '
        Me.TempoRegistrazione.Name = "TempoRegistrazione"
        Me.TempoRegistrazione.Location = New System.Drawing.Point(374, 8)
        Me.TempoRegistrazione.Size = New System.Drawing.Size(50, 15)
        Me.TempoRegistrazione.Text = ""
        Me.TempoRegistrazione.AutoSize = False
        Me.GroupBox36.Controls.Add(Me.TempoRegistrazione)
        '
        'GroupBox5
        '
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox5.Size = New System.Drawing.Size(228, 214)
        Me.GroupBox5.Text = "Documento"
        Me.Controls.Add(Me.GroupBox5)
        '
        'CodiceDocumento
        '
        Me.CodiceDocumento.Name = "CodiceDocumento"
        Me.CodiceDocumento.Location = New System.Drawing.Point(4, 16)
        Me.CodiceDocumento.Size = New System.Drawing.Size(48, 23)
        Me.GroupBox5.Controls.Add(Me.CodiceDocumento)
        '
        'Doc
        '
        Me.Doc.Name = "Doc"
        Me.Doc.Location = New System.Drawing.Point(54, 16)
        Me.Doc.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox5.Controls.Add(Me.Doc)
        '
        'LabelNumeroDocumento
        '
        Me.LabelNumeroDocumento.Name = "LabelNumeroDocumento"
        Me.LabelNumeroDocumento.Location = New System.Drawing.Point(4, 42)
        Me.LabelNumeroDocumento.Size = New System.Drawing.Size(87, 15)
        Me.LabelNumeroDocumento.Text = "N°"
        Me.LabelNumeroDocumento.AutoSize = False
        Me.GroupBox5.Controls.Add(Me.LabelNumeroDocumento)
        '
        'InformazioniRiferimento
        '
        Me.InformazioniRiferimento.Name = "InformazioniRiferimento"
        Me.InformazioniRiferimento.Location = New System.Drawing.Point(74, 40)
        Me.InformazioniRiferimento.Size = New System.Drawing.Size(17, 17)
        Me.GroupBox5.Controls.Add(Me.InformazioniRiferimento)
        '
        'Label30
        '
        Me.Label30.Name = "Label30"
        Me.Label30.Location = New System.Drawing.Point(126, 42)
        Me.Label30.Size = New System.Drawing.Size(90, 15)
        Me.Label30.Text = "Data"
        Me.Label30.AutoSize = False
        Me.GroupBox5.Controls.Add(Me.Label30)
        '
        'NumeroDocumento
        '
        Me.NumeroDocumento.Name = "NumeroDocumento"
        Me.NumeroDocumento.Location = New System.Drawing.Point(4, 58)
        Me.NumeroDocumento.Size = New System.Drawing.Size(87, 21)
        Me.GroupBox5.Controls.Add(Me.NumeroDocumento)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(57, 61)
        Me.Label5.Size = New System.Drawing.Size(12, 15)
        Me.Label5.Text = "/"
        Me.Label5.AutoSize = False
        Me.GroupBox5.Controls.Add(Me.Label5)
        '
        'SerieDocumento
        '
        Me.SerieDocumento.Name = "SerieDocumento"
        Me.SerieDocumento.Location = New System.Drawing.Point(69, 58)
        Me.SerieDocumento.Size = New System.Drawing.Size(22, 21)
        Me.GroupBox5.Controls.Add(Me.SerieDocumento)
        '
        'LabelAnnoNumerazione
        '
        Me.LabelAnnoNumerazione.Name = "LabelAnnoNumerazione"
        Me.LabelAnnoNumerazione.Location = New System.Drawing.Point(92, 61)
        Me.LabelAnnoNumerazione.Size = New System.Drawing.Size(32, 15)
        Me.LabelAnnoNumerazione.Text = ""
        Me.LabelAnnoNumerazione.AutoSize = False
        Me.LabelAnnoNumerazione.Visible = False
        Me.GroupBox5.Controls.Add(Me.LabelAnnoNumerazione)
        '
        'DataDocumento
        '
        Me.DataDocumento.Name = "DataDocumento"
        Me.DataDocumento.Location = New System.Drawing.Point(126, 58)
        Me.DataDocumento.Size = New System.Drawing.Size(98, 21)
        Me.GroupBox5.Controls.Add(Me.DataDocumento)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(4, 81)
        Me.Label1.Size = New System.Drawing.Size(120, 15)
        Me.Label1.Text = ""
        Me.Label1.AutoSize = False
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox5.Controls.Add(Me.Label1)
        '
        'TipoDocumento
        '
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.Location = New System.Drawing.Point(126, 81)
        Me.TipoDocumento.Size = New System.Drawing.Size(98, 21)
        Me.TipoDocumento.ReadOnly = True
        Me.GroupBox5.Controls.Add(Me.TipoDocumento)
        '
        'GroupBoxRiferimento
        '
        Me.GroupBoxRiferimento.Name = "GroupBoxRiferimento"
        Me.GroupBoxRiferimento.Location = New System.Drawing.Point(4, 104)
        Me.GroupBoxRiferimento.Size = New System.Drawing.Size(220, 46)
        Me.GroupBoxRiferimento.Text = "Riferimento del fornitore"
        Me.GroupBox5.Controls.Add(Me.GroupBoxRiferimento)
        '
        'LabelRiferimento
        '
        Me.LabelRiferimento.Name = "LabelRiferimento"
        Me.LabelRiferimento.Location = New System.Drawing.Point(4, 12)
        Me.LabelRiferimento.Size = New System.Drawing.Size(70, 12)
        Me.LabelRiferimento.Text = "Documento"
        Me.LabelRiferimento.AutoSize = False
        Me.LabelRiferimento.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.GroupBoxRiferimento.Controls.Add(Me.LabelRiferimento)
        '
        'Riferimento
        '
        Me.Riferimento.Name = "Riferimento"
        Me.Riferimento.Location = New System.Drawing.Point(4, 24)
        Me.Riferimento.Size = New System.Drawing.Size(70, 21)
        Me.GroupBoxRiferimento.Controls.Add(Me.Riferimento)
        '
        'Label31
        '
        Me.Label31.Name = "Label31"
        Me.Label31.Location = New System.Drawing.Point(76, 12)
        Me.Label31.Size = New System.Drawing.Size(62, 12)
        Me.Label31.Text = "Numero"
        Me.Label31.AutoSize = False
        Me.Label31.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.GroupBoxRiferimento.Controls.Add(Me.Label31)
        '
        'NumeroRiferimento
        '
        Me.NumeroRiferimento.Name = "NumeroRiferimento"
        Me.NumeroRiferimento.Location = New System.Drawing.Point(76, 24)
        Me.NumeroRiferimento.Size = New System.Drawing.Size(62, 21)
        Me.GroupBoxRiferimento.Controls.Add(Me.NumeroRiferimento)
        '
        'Label32
        '
        Me.Label32.Name = "Label32"
        Me.Label32.Location = New System.Drawing.Point(140, 12)
        Me.Label32.Size = New System.Drawing.Size(76, 12)
        Me.Label32.Text = "Data"
        Me.Label32.AutoSize = False
        Me.Label32.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.GroupBoxRiferimento.Controls.Add(Me.Label32)
        '
        'DataRiferimento
        '
        Me.DataRiferimento.Name = "DataRiferimento"
        Me.DataRiferimento.Location = New System.Drawing.Point(140, 24)
        Me.DataRiferimento.Size = New System.Drawing.Size(76, 21)
        Me.GroupBoxRiferimento.Controls.Add(Me.DataRiferimento)
        '
        'Fatturato
        '
        Me.Fatturato.Name = "Fatturato"
        Me.Fatturato.Location = New System.Drawing.Point(6, 154)
        Me.Fatturato.Size = New System.Drawing.Size(96, 18)
        Me.Fatturato.Text = "Fatturato"
        Me.GroupBox5.Controls.Add(Me.Fatturato)
        '
        'GroupBoxBloccaDocumento
        '
        Me.GroupBoxBloccaDocumento.Name = "GroupBoxBloccaDocumento"
        Me.GroupBoxBloccaDocumento.Location = New System.Drawing.Point(104, 150)
        Me.GroupBoxBloccaDocumento.Size = New System.Drawing.Size(120, 24)
        Me.GroupBoxBloccaDocumento.Text = ""
        Me.GroupBox5.Controls.Add(Me.GroupBoxBloccaDocumento)
        '
        'DocumentoBloccato
        '
        Me.DocumentoBloccato.Name = "DocumentoBloccato"
        Me.DocumentoBloccato.Location = New System.Drawing.Point(4, 5)
        Me.DocumentoBloccato.Size = New System.Drawing.Size(112, 17)
        Me.DocumentoBloccato.Text = "Bloccato"
        Me.GroupBoxBloccaDocumento.Controls.Add(Me.DocumentoBloccato)
        '
        'GroupBoxMagazzino
        '
        Me.GroupBoxMagazzino.Name = "GroupBoxMagazzino"
        Me.GroupBoxMagazzino.Location = New System.Drawing.Point(4, 174)
        Me.GroupBoxMagazzino.Size = New System.Drawing.Size(220, 38)
        Me.GroupBoxMagazzino.Text = ""
        Me.GroupBox5.Controls.Add(Me.GroupBoxMagazzino)
        '
        'LabelMagazzino
        '
        Me.LabelMagazzino.Name = "LabelMagazzino"
        Me.LabelMagazzino.Location = New System.Drawing.Point(6, 0)
        Me.LabelMagazzino.Size = New System.Drawing.Size(64, 14)
        Me.LabelMagazzino.Text = "Magazzino"
        Me.LabelMagazzino.AutoSize = False
        Me.GroupBoxMagazzino.Controls.Add(Me.LabelMagazzino)
        '
        'CodiceMagazzino
        '
        Me.CodiceMagazzino.Name = "CodiceMagazzino"
        Me.CodiceMagazzino.Location = New System.Drawing.Point(4, 13)
        Me.CodiceMagazzino.Size = New System.Drawing.Size(48, 23)
        Me.GroupBoxMagazzino.Controls.Add(Me.CodiceMagazzino)
        '
        'Magazzino
        '
        Me.Magazzino.Name = "Magazzino"
        Me.Magazzino.Location = New System.Drawing.Point(54, 13)
        Me.Magazzino.Size = New System.Drawing.Size(162, 23)
        Me.GroupBoxMagazzino.Controls.Add(Me.Magazzino)
        '
        'GroupBoxIntestatario
        '
        Me.GroupBoxIntestatario.Name = "GroupBoxIntestatario"
        Me.GroupBoxIntestatario.Location = New System.Drawing.Point(238, 54)
        Me.GroupBoxIntestatario.Size = New System.Drawing.Size(381, 214)
        Me.GroupBoxIntestatario.Text = ""
        Me.Controls.Add(Me.GroupBoxIntestatario)
        '
        'ComuniTrovati
        '
        Me.ComuniTrovati.Name = "ComuniTrovati"
        Me.ComuniTrovati.Location = New System.Drawing.Point(46, 16)
        Me.ComuniTrovati.Size = New System.Drawing.Size(220, 62)
        Me.ComuniTrovati.Visible = False
        Me.GroupBoxIntestatario.Controls.Add(Me.ComuniTrovati)
        '
        'CapTrovato
        '
        Me.CapTrovato.Name = "CapTrovato"
        Me.CapTrovato.Location = New System.Drawing.Point(3, 77)
        Me.CapTrovato.Size = New System.Drawing.Size(42, 21)
        Me.CapTrovato.Visible = False
        Me.GroupBoxIntestatario.Controls.Add(Me.CapTrovato)
        '
        'ComuneTrovato
        '
        Me.ComuneTrovato.Name = "ComuneTrovato"
        Me.ComuneTrovato.Location = New System.Drawing.Point(46, 77)
        Me.ComuneTrovato.Size = New System.Drawing.Size(220, 21)
        Me.ComuneTrovato.Visible = False
        Me.GroupBoxIntestatario.Controls.Add(Me.ComuneTrovato)
        '
        'ProvinciaTrovata
        '
        Me.ProvinciaTrovata.Name = "ProvinciaTrovata"
        Me.ProvinciaTrovata.Location = New System.Drawing.Point(267, 77)
        Me.ProvinciaTrovata.Size = New System.Drawing.Size(26, 21)
        Me.ProvinciaTrovata.Visible = False
        Me.GroupBoxIntestatario.Controls.Add(Me.ProvinciaTrovata)
        '
        'Panel2
        '
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Size = New System.Drawing.Size(186, 29)
        Me.GroupBoxIntestatario.Controls.Add(Me.Panel2)
        '
        'LabelCodiceAnagrafica
        '
        Me.LabelCodiceAnagrafica.Name = "LabelCodiceAnagrafica"
        Me.LabelCodiceAnagrafica.Location = New System.Drawing.Point(4, 9)
        Me.LabelCodiceAnagrafica.Size = New System.Drawing.Size(95, 15)
        Me.LabelCodiceAnagrafica.Text = "Codice ..."
        Me.LabelCodiceAnagrafica.AutoSize = False
        Me.LabelCodiceAnagrafica.BackColor = System.Drawing.Color.White
        Me.LabelCodiceAnagrafica.ForeColor = System.Drawing.Color.Gray
        Me.Panel2.Controls.Add(Me.LabelCodiceAnagrafica)
        '
        'CodiceAnagrafica
        '
        Me.CodiceAnagrafica.Name = "CodiceAnagrafica"
        Me.CodiceAnagrafica.Location = New System.Drawing.Point(3, 6)
        Me.CodiceAnagrafica.Size = New System.Drawing.Size(99, 21)
        Me.Panel2.Controls.Add(Me.CodiceAnagrafica)
        '
        'ApriSchedaAnagrafica
        '
        Me.ApriSchedaAnagrafica.Name = "ApriSchedaAnagrafica"
        Me.ApriSchedaAnagrafica.Location = New System.Drawing.Point(104, 5)
        Me.ApriSchedaAnagrafica.Size = New System.Drawing.Size(25, 23)
        Me.ApriSchedaAnagrafica.Text = "..."
        Me.Panel2.Controls.Add(Me.ApriSchedaAnagrafica)
        '
        'ResetCampiAnagrafica
        '
        Me.ResetCampiAnagrafica.Name = "ResetCampiAnagrafica"
        Me.ResetCampiAnagrafica.Location = New System.Drawing.Point(131, 5)
        Me.ResetCampiAnagrafica.Size = New System.Drawing.Size(25, 23)
        Me.ResetCampiAnagrafica.Text = "X"
        Me.Panel2.Controls.Add(Me.ResetCampiAnagrafica)
        '
        'AziendaPrivata
        '
        Me.AziendaPrivata.Name = "AziendaPrivata"
        Me.AziendaPrivata.Location = New System.Drawing.Point(188, 6)
        Me.AziendaPrivata.Size = New System.Drawing.Size(68, 18)
        Me.AziendaPrivata.Text = "Azienda"
        Me.GroupBoxIntestatario.Controls.Add(Me.AziendaPrivata)
        '
        'UtentePrivato
        '
        Me.UtentePrivato.Name = "UtentePrivato"
        Me.UtentePrivato.Location = New System.Drawing.Point(0, 0)
        Me.UtentePrivato.Size = New System.Drawing.Size(62, 18)
        Me.UtentePrivato.Text = "Privato"
        Me.GroupBoxIntestatario.Controls.Add(Me.UtentePrivato)
        '
        'PubblicaAmministrazione
        '
        Me.PubblicaAmministrazione.Name = "PubblicaAmministrazione"
        Me.PubblicaAmministrazione.Location = New System.Drawing.Point(0, 0)
        Me.PubblicaAmministrazione.Size = New System.Drawing.Size(50, 18)
        Me.PubblicaAmministrazione.Text = "P.A."
        Me.GroupBoxIntestatario.Controls.Add(Me.PubblicaAmministrazione)
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Location = New System.Drawing.Point(0, 28)
        Me.GroupBox4.Size = New System.Drawing.Size(381, 25)
        Me.GroupBox4.Text = ""
        Me.GroupBoxIntestatario.Controls.Add(Me.GroupBox4)
        '
        'IncollaAnagrafica
        '
        Me.IncollaAnagrafica.Name = "IncollaAnagrafica"
        Me.IncollaAnagrafica.Location = New System.Drawing.Point(3, 2)
        Me.IncollaAnagrafica.Size = New System.Drawing.Size(143, 23)
        Me.IncollaAnagrafica.Text = "Incolla anagrafica"
        Me.IncollaAnagrafica.Visible = False
        Me.GroupBox4.Controls.Add(Me.IncollaAnagrafica)
        '
        'AnnullaIncolla
        '
        Me.AnnullaIncolla.Name = "AnnullaIncolla"
        Me.AnnullaIncolla.Location = New System.Drawing.Point(149, 5)
        Me.AnnullaIncolla.Size = New System.Drawing.Size(17, 17)
        Me.AnnullaIncolla.Visible = False
        Me.GroupBox4.Controls.Add(Me.AnnullaIncolla)
        '
        'GroupBoxAggiornaAnagrafica
        '
        Me.GroupBoxAggiornaAnagrafica.Name = "GroupBoxAggiornaAnagrafica"
        Me.GroupBoxAggiornaAnagrafica.Location = New System.Drawing.Point(122, 0)
        Me.GroupBoxAggiornaAnagrafica.Size = New System.Drawing.Size(168, 25)
        Me.GroupBoxAggiornaAnagrafica.Text = ""
        Me.GroupBoxAggiornaAnagrafica.Visible = False
        Me.GroupBox4.Controls.Add(Me.GroupBoxAggiornaAnagrafica)
        '
        'AggiornaAnagraficaNo
        '
        Me.AggiornaAnagraficaNo.Name = "AggiornaAnagraficaNo"
        Me.AggiornaAnagraficaNo.Location = New System.Drawing.Point(3, 6)
        Me.AggiornaAnagraficaNo.Size = New System.Drawing.Size(80, 17)
        Me.AggiornaAnagraficaNo.Text = "Non agg."
        Me.GroupBoxAggiornaAnagrafica.Controls.Add(Me.AggiornaAnagraficaNo)
        '
        'AggiornaAnagraficaSi
        '
        Me.AggiornaAnagraficaSi.Name = "AggiornaAnagraficaSi"
        Me.AggiornaAnagraficaSi.Location = New System.Drawing.Point(0, 0)
        Me.AggiornaAnagraficaSi.Size = New System.Drawing.Size(80, 17)
        Me.AggiornaAnagraficaSi.Text = "Aggiorna"
        Me.GroupBoxAggiornaAnagrafica.Controls.Add(Me.AggiornaAnagraficaSi)
        '
        'CopiaInDestinazione
        '
        Me.CopiaInDestinazione.Name = "CopiaInDestinazione"
        Me.CopiaInDestinazione.Location = New System.Drawing.Point(292, 2)
        Me.CopiaInDestinazione.Size = New System.Drawing.Size(86, 23)
        Me.CopiaInDestinazione.Text = "In destinaz."
        Me.GroupBox4.Controls.Add(Me.CopiaInDestinazione)
        '
        'LabelRagioneSociale
        '
        Me.LabelRagioneSociale.Name = "LabelRagioneSociale"
        Me.LabelRagioneSociale.Location = New System.Drawing.Point(4, 56)
        Me.LabelRagioneSociale.Size = New System.Drawing.Size(328, 15)
        Me.LabelRagioneSociale.Text = "Ragione Sociale ..."
        Me.LabelRagioneSociale.AutoSize = False
        Me.LabelRagioneSociale.BackColor = System.Drawing.Color.White
        Me.LabelRagioneSociale.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelRagioneSociale)
        '
        'RagioneSociale
        '
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Location = New System.Drawing.Point(3, 53)
        Me.RagioneSociale.Size = New System.Drawing.Size(350, 23)
        Me.GroupBoxIntestatario.Controls.Add(Me.RagioneSociale)
        '
        'CercaAnagrafica
        '
        Me.CercaAnagrafica.Name = "CercaAnagrafica"
        Me.CercaAnagrafica.Location = New System.Drawing.Point(353, 52)
        Me.CercaAnagrafica.Size = New System.Drawing.Size(26, 25)
        Me.CercaAnagrafica.Text = "?"
        Me.GroupBoxIntestatario.Controls.Add(Me.CercaAnagrafica)
        '
        'LabelIndirizzo
        '
        Me.LabelIndirizzo.Name = "LabelIndirizzo"
        Me.LabelIndirizzo.Location = New System.Drawing.Point(4, 80)
        Me.LabelIndirizzo.Size = New System.Drawing.Size(371, 15)
        Me.LabelIndirizzo.Text = "Indirizzo ..."
        Me.LabelIndirizzo.AutoSize = False
        Me.LabelIndirizzo.BackColor = System.Drawing.Color.White
        Me.LabelIndirizzo.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelIndirizzo)
        '
        'Indirizzo
        '
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Location = New System.Drawing.Point(3, 77)
        Me.Indirizzo.Size = New System.Drawing.Size(375, 21)
        Me.GroupBoxIntestatario.Controls.Add(Me.Indirizzo)
        '
        'LabelCap
        '
        Me.LabelCap.Name = "LabelCap"
        Me.LabelCap.Location = New System.Drawing.Point(4, 102)
        Me.LabelCap.Size = New System.Drawing.Size(38, 15)
        Me.LabelCap.Text = "Cap"
        Me.LabelCap.AutoSize = False
        Me.LabelCap.BackColor = System.Drawing.Color.White
        Me.LabelCap.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelCap)
        '
        'Cap
        '
        Me.Cap.Name = "Cap"
        Me.Cap.Location = New System.Drawing.Point(3, 99)
        Me.Cap.Size = New System.Drawing.Size(42, 21)
        Me.GroupBoxIntestatario.Controls.Add(Me.Cap)
        '
        'LabelComune
        '
        Me.LabelComune.Name = "LabelComune"
        Me.LabelComune.Location = New System.Drawing.Point(47, 102)
        Me.LabelComune.Size = New System.Drawing.Size(216, 15)
        Me.LabelComune.Text = "Comune ..."
        Me.LabelComune.AutoSize = False
        Me.LabelComune.BackColor = System.Drawing.Color.White
        Me.LabelComune.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelComune)
        '
        'Comune
        '
        Me.Comune.Name = "Comune"
        Me.Comune.Location = New System.Drawing.Point(46, 99)
        Me.Comune.Size = New System.Drawing.Size(220, 21)
        Me.GroupBoxIntestatario.Controls.Add(Me.Comune)
        '
        'LabelProvincia
        '
        Me.LabelProvincia.Name = "LabelProvincia"
        Me.LabelProvincia.Location = New System.Drawing.Point(268, 102)
        Me.LabelProvincia.Size = New System.Drawing.Size(23, 15)
        Me.LabelProvincia.Text = "Pr"
        Me.LabelProvincia.AutoSize = False
        Me.LabelProvincia.BackColor = System.Drawing.Color.White
        Me.LabelProvincia.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelProvincia)
        '
        'Provincia
        '
        Me.Provincia.Name = "Provincia"
        Me.Provincia.Location = New System.Drawing.Point(267, 99)
        Me.Provincia.Size = New System.Drawing.Size(26, 21)
        Me.GroupBoxIntestatario.Controls.Add(Me.Provincia)
        '
        'LabelNazione
        '
        Me.LabelNazione.Name = "LabelNazione"
        Me.LabelNazione.Location = New System.Drawing.Point(295, 102)
        Me.LabelNazione.Size = New System.Drawing.Size(80, 15)
        Me.LabelNazione.Text = "Sigla Naz."
        Me.LabelNazione.AutoSize = False
        Me.LabelNazione.BackColor = System.Drawing.Color.White
        Me.LabelNazione.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelNazione)
        '
        'Stato
        '
        Me.Stato.Name = "Stato"
        Me.Stato.Location = New System.Drawing.Point(294, 99)
        Me.Stato.Size = New System.Drawing.Size(84, 21)
        Me.GroupBoxIntestatario.Controls.Add(Me.Stato)
        '
        'LabelPartitaIva
        '
        Me.LabelPartitaIva.Name = "LabelPartitaIva"
        Me.LabelPartitaIva.Location = New System.Drawing.Point(4, 124)
        Me.LabelPartitaIva.Size = New System.Drawing.Size(110, 15)
        Me.LabelPartitaIva.Text = "Partita Iva ..."
        Me.LabelPartitaIva.AutoSize = False
        Me.LabelPartitaIva.BackColor = System.Drawing.Color.White
        Me.LabelPartitaIva.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelPartitaIva)
        '
        'PartitaIva
        '
        Me.PartitaIva.Name = "PartitaIva"
        Me.PartitaIva.Location = New System.Drawing.Point(3, 121)
        Me.PartitaIva.Size = New System.Drawing.Size(113, 21)
        Me.GroupBoxIntestatario.Controls.Add(Me.PartitaIva)
        '
        'AggiornaAnagraficaWebService
        '
        Me.AggiornaAnagraficaWebService.Name = "AggiornaAnagraficaWebService"
        Me.AggiornaAnagraficaWebService.Location = New System.Drawing.Point(116, 120)
        Me.AggiornaAnagraficaWebService.Size = New System.Drawing.Size(26, 23)
        Me.AggiornaAnagraficaWebService.Text = "W"
        Me.AggiornaAnagraficaWebService.Visible = False
        Me.GroupBoxIntestatario.Controls.Add(Me.AggiornaAnagraficaWebService)
        '
        'LabelCodiceFiscale
        '
        Me.LabelCodiceFiscale.Name = "LabelCodiceFiscale"
        Me.LabelCodiceFiscale.Location = New System.Drawing.Point(143, 124)
        Me.LabelCodiceFiscale.Size = New System.Drawing.Size(148, 15)
        Me.LabelCodiceFiscale.Text = "Codice Fiscale"
        Me.LabelCodiceFiscale.AutoSize = False
        Me.LabelCodiceFiscale.BackColor = System.Drawing.Color.White
        Me.LabelCodiceFiscale.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelCodiceFiscale)
        '
        'CodiceFiscale
        '
        Me.CodiceFiscale.Name = "CodiceFiscale"
        Me.CodiceFiscale.Location = New System.Drawing.Point(142, 121)
        Me.CodiceFiscale.Size = New System.Drawing.Size(151, 21)
        Me.GroupBoxIntestatario.Controls.Add(Me.CodiceFiscale)
        '
        'LabelCodiceUfficio
        '
        Me.LabelCodiceUfficio.Name = "LabelCodiceUfficio"
        Me.LabelCodiceUfficio.Location = New System.Drawing.Point(295, 124)
        Me.LabelCodiceUfficio.Size = New System.Drawing.Size(80, 15)
        Me.LabelCodiceUfficio.Text = "Codice Sdi ..."
        Me.LabelCodiceUfficio.AutoSize = False
        Me.LabelCodiceUfficio.BackColor = System.Drawing.Color.White
        Me.LabelCodiceUfficio.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelCodiceUfficio)
        '
        'CodiceUfficio
        '
        Me.CodiceUfficio.Name = "CodiceUfficio"
        Me.CodiceUfficio.Location = New System.Drawing.Point(294, 121)
        Me.CodiceUfficio.Size = New System.Drawing.Size(84, 21)
        Me.GroupBoxIntestatario.Controls.Add(Me.CodiceUfficio)
        '
        'LabelPEC
        '
        Me.LabelPEC.Name = "LabelPEC"
        Me.LabelPEC.Location = New System.Drawing.Point(4, 146)
        Me.LabelPEC.Size = New System.Drawing.Size(176, 15)
        Me.LabelPEC.Text = "PEC ..."
        Me.LabelPEC.AutoSize = False
        Me.LabelPEC.BackColor = System.Drawing.Color.White
        Me.LabelPEC.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelPEC)
        '
        'PEC
        '
        Me.PEC.Name = "PEC"
        Me.PEC.Location = New System.Drawing.Point(3, 143)
        Me.PEC.Size = New System.Drawing.Size(180, 21)
        Me.GroupBoxIntestatario.Controls.Add(Me.PEC)
        '
        'LabelCampoAltro
        '
        Me.LabelCampoAltro.Name = "LabelCampoAltro"
        Me.LabelCampoAltro.Location = New System.Drawing.Point(185, 146)
        Me.LabelCampoAltro.Size = New System.Drawing.Size(190, 15)
        Me.LabelCampoAltro.Text = "Altro ..."
        Me.LabelCampoAltro.AutoSize = False
        Me.LabelCampoAltro.BackColor = System.Drawing.Color.White
        Me.LabelCampoAltro.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelCampoAltro)
        '
        'Altro
        '
        Me.Altro.Name = "Altro"
        Me.Altro.Location = New System.Drawing.Point(184, 143)
        Me.Altro.Size = New System.Drawing.Size(194, 21)
        Me.GroupBoxIntestatario.Controls.Add(Me.Altro)
        '
        'GroupBoxInfoAnagrafica
        '
        Me.GroupBoxInfoAnagrafica.Name = "GroupBoxInfoAnagrafica"
        Me.GroupBoxInfoAnagrafica.Location = New System.Drawing.Point(3, 164)
        Me.GroupBoxInfoAnagrafica.Size = New System.Drawing.Size(375, 26)
        Me.GroupBoxInfoAnagrafica.Text = ""
        Me.GroupBoxInfoAnagrafica.Visible = False
        Me.GroupBoxIntestatario.Controls.Add(Me.GroupBoxInfoAnagrafica)
        '
        'InfoAnagrafica
        '
        Me.InfoAnagrafica.Name = "InfoAnagrafica"
        Me.InfoAnagrafica.Location = New System.Drawing.Point(6, 8)
        Me.InfoAnagrafica.Size = New System.Drawing.Size(200, 15)
        Me.InfoAnagrafica.Text = ""
        Me.InfoAnagrafica.AutoSize = False
        Me.InfoAnagrafica.ForeColor = System.Drawing.Color.Red
        Me.GroupBoxInfoAnagrafica.Controls.Add(Me.InfoAnagrafica)
        '
        'CaricaAnagraficaGiaPresente
        '
        Me.CaricaAnagraficaGiaPresente.Name = "CaricaAnagraficaGiaPresente"
        Me.CaricaAnagraficaGiaPresente.Location = New System.Drawing.Point(210, 6)
        Me.CaricaAnagraficaGiaPresente.Size = New System.Drawing.Size(17, 17)
        Me.CaricaAnagraficaGiaPresente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBoxInfoAnagrafica.Controls.Add(Me.CaricaAnagraficaGiaPresente)
        '
        'LabelCodiceIvaAssociatoAnagrafica
        '
        Me.LabelCodiceIvaAssociatoAnagrafica.Name = "LabelCodiceIvaAssociatoAnagrafica"
        Me.LabelCodiceIvaAssociatoAnagrafica.Location = New System.Drawing.Point(3, 193)
        Me.LabelCodiceIvaAssociatoAnagrafica.Size = New System.Drawing.Size(250, 15)
        Me.LabelCodiceIvaAssociatoAnagrafica.Text = ""
        Me.LabelCodiceIvaAssociatoAnagrafica.AutoSize = False
        Me.LabelCodiceIvaAssociatoAnagrafica.Visible = False
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelCodiceIvaAssociatoAnagrafica)
        '
        'LabelCognome
        '
        Me.LabelCognome.Name = "LabelCognome"
        Me.LabelCognome.Location = New System.Drawing.Point(0, 0)
        Me.LabelCognome.Size = New System.Drawing.Size(166, 15)
        Me.LabelCognome.Text = "Cognome ..."
        Me.LabelCognome.AutoSize = False
        Me.LabelCognome.BackColor = System.Drawing.Color.White
        Me.LabelCognome.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelCognome)
        '
        'Cognome
        '
        Me.Cognome.Name = "Cognome"
        Me.Cognome.Location = New System.Drawing.Point(0, 0)
        Me.Cognome.Size = New System.Drawing.Size(168, 21)
        Me.GroupBoxIntestatario.Controls.Add(Me.Cognome)
        '
        'LabelNome
        '
        Me.LabelNome.Name = "LabelNome"
        Me.LabelNome.Location = New System.Drawing.Point(0, 0)
        Me.LabelNome.Size = New System.Drawing.Size(175, 15)
        Me.LabelNome.Text = "Nome ..."
        Me.LabelNome.AutoSize = False
        Me.LabelNome.BackColor = System.Drawing.Color.White
        Me.LabelNome.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelNome)
        '
        'Nome
        '
        Me.Nome.Name = "Nome"
        Me.Nome.Location = New System.Drawing.Point(0, 0)
        Me.Nome.Size = New System.Drawing.Size(179, 21)
        Me.GroupBoxIntestatario.Controls.Add(Me.Nome)
        '
        'GroupBoxDestinazione
        '
        Me.GroupBoxDestinazione.Name = "GroupBoxDestinazione"
        Me.GroupBoxDestinazione.Location = New System.Drawing.Point(238, 54)
        Me.GroupBoxDestinazione.Size = New System.Drawing.Size(381, 214)
        Me.GroupBoxDestinazione.Text = ""
        Me.GroupBoxDestinazione.Visible = False
        Me.Controls.Add(Me.GroupBoxDestinazione)
        '
        'ComuniTrovati2
        '
        Me.ComuniTrovati2.Name = "ComuniTrovati2"
        Me.ComuniTrovati2.Location = New System.Drawing.Point(60, 12)
        Me.ComuniTrovati2.Size = New System.Drawing.Size(278, 47)
        Me.ComuniTrovati2.Visible = False
        Me.GroupBoxDestinazione.Controls.Add(Me.ComuniTrovati2)
        '
        'CapTrovato2
        '
        Me.CapTrovato2.Name = "CapTrovato2"
        Me.CapTrovato2.Location = New System.Drawing.Point(3, 36)
        Me.CapTrovato2.Size = New System.Drawing.Size(55, 21)
        Me.CapTrovato2.Visible = False
        Me.GroupBoxDestinazione.Controls.Add(Me.CapTrovato2)
        '
        'ComuneTrovato2
        '
        Me.ComuneTrovato2.Name = "ComuneTrovato2"
        Me.ComuneTrovato2.Location = New System.Drawing.Point(60, 36)
        Me.ComuneTrovato2.Size = New System.Drawing.Size(278, 21)
        Me.ComuneTrovato2.Visible = False
        Me.GroupBoxDestinazione.Controls.Add(Me.ComuneTrovato2)
        '
        'ProvinciaTrovata2
        '
        Me.ProvinciaTrovata2.Name = "ProvinciaTrovata2"
        Me.ProvinciaTrovata2.Location = New System.Drawing.Point(340, 36)
        Me.ProvinciaTrovata2.Size = New System.Drawing.Size(38, 21)
        Me.ProvinciaTrovata2.Visible = False
        Me.GroupBoxDestinazione.Controls.Add(Me.ProvinciaTrovata2)
        '
        'CodiceDestinazione
        '
        Me.CodiceDestinazione.Name = "CodiceDestinazione"
        Me.CodiceDestinazione.Location = New System.Drawing.Point(3, 10)
        Me.CodiceDestinazione.Size = New System.Drawing.Size(55, 21)
        Me.GroupBoxDestinazione.Controls.Add(Me.CodiceDestinazione)
        '
        'LabelRagioneSocialeDestinazione
        '
        Me.LabelRagioneSocialeDestinazione.Name = "LabelRagioneSocialeDestinazione"
        Me.LabelRagioneSocialeDestinazione.Location = New System.Drawing.Point(61, 13)
        Me.LabelRagioneSocialeDestinazione.Size = New System.Drawing.Size(268, 15)
        Me.LabelRagioneSocialeDestinazione.Text = "Destinazione ..."
        Me.LabelRagioneSocialeDestinazione.AutoSize = False
        Me.LabelRagioneSocialeDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelRagioneSocialeDestinazione.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelRagioneSocialeDestinazione)
        '
        'RagioneSocialeDestinazione
        '
        Me.RagioneSocialeDestinazione.Name = "RagioneSocialeDestinazione"
        Me.RagioneSocialeDestinazione.Location = New System.Drawing.Point(60, 10)
        Me.RagioneSocialeDestinazione.Size = New System.Drawing.Size(290, 23)
        Me.GroupBoxDestinazione.Controls.Add(Me.RagioneSocialeDestinazione)
        '
        'ResetCampiDestinazione
        '
        Me.ResetCampiDestinazione.Name = "ResetCampiDestinazione"
        Me.ResetCampiDestinazione.Location = New System.Drawing.Point(352, 9)
        Me.ResetCampiDestinazione.Size = New System.Drawing.Size(26, 25)
        Me.ResetCampiDestinazione.Text = "X"
        Me.GroupBoxDestinazione.Controls.Add(Me.ResetCampiDestinazione)
        '
        'LabelIndirizzoDestinazione
        '
        Me.LabelIndirizzoDestinazione.Name = "LabelIndirizzoDestinazione"
        Me.LabelIndirizzoDestinazione.Location = New System.Drawing.Point(4, 39)
        Me.LabelIndirizzoDestinazione.Size = New System.Drawing.Size(371, 15)
        Me.LabelIndirizzoDestinazione.Text = "Indirizzo ..."
        Me.LabelIndirizzoDestinazione.AutoSize = False
        Me.LabelIndirizzoDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelIndirizzoDestinazione.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelIndirizzoDestinazione)
        '
        'IndirizzoDestinazione
        '
        Me.IndirizzoDestinazione.Name = "IndirizzoDestinazione"
        Me.IndirizzoDestinazione.Location = New System.Drawing.Point(3, 36)
        Me.IndirizzoDestinazione.Size = New System.Drawing.Size(375, 21)
        Me.GroupBoxDestinazione.Controls.Add(Me.IndirizzoDestinazione)
        '
        'LabelCapDestinazione
        '
        Me.LabelCapDestinazione.Name = "LabelCapDestinazione"
        Me.LabelCapDestinazione.Location = New System.Drawing.Point(4, 63)
        Me.LabelCapDestinazione.Size = New System.Drawing.Size(51, 15)
        Me.LabelCapDestinazione.Text = "Cap"
        Me.LabelCapDestinazione.AutoSize = False
        Me.LabelCapDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelCapDestinazione.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelCapDestinazione)
        '
        'CapDestinazione
        '
        Me.CapDestinazione.Name = "CapDestinazione"
        Me.CapDestinazione.Location = New System.Drawing.Point(3, 60)
        Me.CapDestinazione.Size = New System.Drawing.Size(55, 21)
        Me.GroupBoxDestinazione.Controls.Add(Me.CapDestinazione)
        '
        'LabelComuneDestinazione
        '
        Me.LabelComuneDestinazione.Name = "LabelComuneDestinazione"
        Me.LabelComuneDestinazione.Location = New System.Drawing.Point(61, 63)
        Me.LabelComuneDestinazione.Size = New System.Drawing.Size(274, 15)
        Me.LabelComuneDestinazione.Text = "Comune ..."
        Me.LabelComuneDestinazione.AutoSize = False
        Me.LabelComuneDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelComuneDestinazione.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelComuneDestinazione)
        '
        'ComuneDestinazione
        '
        Me.ComuneDestinazione.Name = "ComuneDestinazione"
        Me.ComuneDestinazione.Location = New System.Drawing.Point(60, 60)
        Me.ComuneDestinazione.Size = New System.Drawing.Size(278, 21)
        Me.GroupBoxDestinazione.Controls.Add(Me.ComuneDestinazione)
        '
        'LabelProvinciaDestinazione
        '
        Me.LabelProvinciaDestinazione.Name = "LabelProvinciaDestinazione"
        Me.LabelProvinciaDestinazione.Location = New System.Drawing.Point(341, 63)
        Me.LabelProvinciaDestinazione.Size = New System.Drawing.Size(34, 15)
        Me.LabelProvinciaDestinazione.Text = "Pr"
        Me.LabelProvinciaDestinazione.AutoSize = False
        Me.LabelProvinciaDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelProvinciaDestinazione.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelProvinciaDestinazione)
        '
        'ProvinciaDestinazione
        '
        Me.ProvinciaDestinazione.Name = "ProvinciaDestinazione"
        Me.ProvinciaDestinazione.Location = New System.Drawing.Point(340, 60)
        Me.ProvinciaDestinazione.Size = New System.Drawing.Size(38, 21)
        Me.GroupBoxDestinazione.Controls.Add(Me.ProvinciaDestinazione)
        '
        'LabelStatoDestinazione
        '
        Me.LabelStatoDestinazione.Name = "LabelStatoDestinazione"
        Me.LabelStatoDestinazione.Location = New System.Drawing.Point(4, 87)
        Me.LabelStatoDestinazione.Size = New System.Drawing.Size(186, 15)
        Me.LabelStatoDestinazione.Text = "Nazione ..."
        Me.LabelStatoDestinazione.AutoSize = False
        Me.LabelStatoDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelStatoDestinazione.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelStatoDestinazione)
        '
        'StatoDestinazione
        '
        Me.StatoDestinazione.Name = "StatoDestinazione"
        Me.StatoDestinazione.Location = New System.Drawing.Point(3, 84)
        Me.StatoDestinazione.Size = New System.Drawing.Size(190, 21)
        Me.GroupBoxDestinazione.Controls.Add(Me.StatoDestinazione)
        '
        'LabelTelefonoDestinazione
        '
        Me.LabelTelefonoDestinazione.Name = "LabelTelefonoDestinazione"
        Me.LabelTelefonoDestinazione.Location = New System.Drawing.Point(197, 87)
        Me.LabelTelefonoDestinazione.Size = New System.Drawing.Size(178, 15)
        Me.LabelTelefonoDestinazione.Text = "Telefono ..."
        Me.LabelTelefonoDestinazione.AutoSize = False
        Me.LabelTelefonoDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelTelefonoDestinazione.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelTelefonoDestinazione)
        '
        'TelefonoDestinazione
        '
        Me.TelefonoDestinazione.Name = "TelefonoDestinazione"
        Me.TelefonoDestinazione.Location = New System.Drawing.Point(196, 84)
        Me.TelefonoDestinazione.Size = New System.Drawing.Size(182, 21)
        Me.GroupBoxDestinazione.Controls.Add(Me.TelefonoDestinazione)
        '
        'LabelNoteDestinazione
        '
        Me.LabelNoteDestinazione.Name = "LabelNoteDestinazione"
        Me.LabelNoteDestinazione.Location = New System.Drawing.Point(4, 111)
        Me.LabelNoteDestinazione.Size = New System.Drawing.Size(371, 15)
        Me.LabelNoteDestinazione.Text = "Note ..."
        Me.LabelNoteDestinazione.AutoSize = False
        Me.LabelNoteDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelNoteDestinazione.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelNoteDestinazione)
        '
        'NoteDestinazione
        '
        Me.NoteDestinazione.Name = "NoteDestinazione"
        Me.NoteDestinazione.Location = New System.Drawing.Point(3, 108)
        Me.NoteDestinazione.Size = New System.Drawing.Size(375, 21)
        Me.GroupBoxDestinazione.Controls.Add(Me.NoteDestinazione)
        '
        'StampaFoglioAdesivoPerPacchi
        '
        Me.StampaFoglioAdesivoPerPacchi.Name = "StampaFoglioAdesivoPerPacchi"
        Me.StampaFoglioAdesivoPerPacchi.Location = New System.Drawing.Point(3, 180)
        Me.StampaFoglioAdesivoPerPacchi.Size = New System.Drawing.Size(230, 26)
        Me.StampaFoglioAdesivoPerPacchi.Text = "Stampa etichetta per pacchi"
        Me.GroupBoxDestinazione.Controls.Add(Me.StampaFoglioAdesivoPerPacchi)
        '
        'GroupBoxCommessa
        '
        Me.GroupBoxCommessa.Name = "GroupBoxCommessa"
        Me.GroupBoxCommessa.Location = New System.Drawing.Point(238, 54)
        Me.GroupBoxCommessa.Size = New System.Drawing.Size(381, 214)
        Me.GroupBoxCommessa.Text = ""
        Me.GroupBoxCommessa.Visible = False
        Me.Controls.Add(Me.GroupBoxCommessa)
        '
        'LabelCodiceCommessa
        '
        Me.LabelCodiceCommessa.Name = "LabelCodiceCommessa"
        Me.LabelCodiceCommessa.Location = New System.Drawing.Point(4, 13)
        Me.LabelCodiceCommessa.Size = New System.Drawing.Size(76, 15)
        Me.LabelCodiceCommessa.Text = "Codice ..."
        Me.LabelCodiceCommessa.AutoSize = False
        Me.LabelCodiceCommessa.BackColor = System.Drawing.Color.White
        Me.LabelCodiceCommessa.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxCommessa.Controls.Add(Me.LabelCodiceCommessa)
        '
        'CodiceCommessa
        '
        Me.CodiceCommessa.Name = "CodiceCommessa"
        Me.CodiceCommessa.Location = New System.Drawing.Point(3, 10)
        Me.CodiceCommessa.Size = New System.Drawing.Size(80, 21)
        Me.GroupBoxCommessa.Controls.Add(Me.CodiceCommessa)
        '
        'DescrizioneCommessa
        '
        Me.DescrizioneCommessa.Name = "DescrizioneCommessa"
        Me.DescrizioneCommessa.Location = New System.Drawing.Point(86, 10)
        Me.DescrizioneCommessa.Size = New System.Drawing.Size(236, 23)
        Me.GroupBoxCommessa.Controls.Add(Me.DescrizioneCommessa)
        '
        'ApriCommessa
        '
        Me.ApriCommessa.Name = "ApriCommessa"
        Me.ApriCommessa.Location = New System.Drawing.Point(324, 9)
        Me.ApriCommessa.Size = New System.Drawing.Size(26, 25)
        Me.ApriCommessa.Text = "..."
        Me.GroupBoxCommessa.Controls.Add(Me.ApriCommessa)
        '
        'ResetCampiCommessa
        '
        Me.ResetCampiCommessa.Name = "ResetCampiCommessa"
        Me.ResetCampiCommessa.Location = New System.Drawing.Point(352, 9)
        Me.ResetCampiCommessa.Size = New System.Drawing.Size(26, 25)
        Me.ResetCampiCommessa.Text = "X"
        Me.GroupBoxCommessa.Controls.Add(Me.ResetCampiCommessa)
        '
        'LabelAnnotazioniCommessa
        '
        Me.LabelAnnotazioniCommessa.Name = "LabelAnnotazioniCommessa"
        Me.LabelAnnotazioniCommessa.Location = New System.Drawing.Point(4, 41)
        Me.LabelAnnotazioniCommessa.Size = New System.Drawing.Size(371, 15)
        Me.LabelAnnotazioniCommessa.Text = "Annotazioni ..."
        Me.LabelAnnotazioniCommessa.AutoSize = False
        Me.LabelAnnotazioniCommessa.BackColor = System.Drawing.Color.White
        Me.LabelAnnotazioniCommessa.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxCommessa.Controls.Add(Me.LabelAnnotazioniCommessa)
        '
        'AnnotazioniCommessa
        '
        Me.AnnotazioniCommessa.Name = "AnnotazioniCommessa"
        Me.AnnotazioniCommessa.Location = New System.Drawing.Point(3, 38)
        Me.AnnotazioniCommessa.Size = New System.Drawing.Size(375, 168)
        Me.AnnotazioniCommessa.Multiline = True
        Me.GroupBoxCommessa.Controls.Add(Me.AnnotazioniCommessa)
        '
        'GroupBoxIntestatarioFatturaSemplificata
        '
        Me.GroupBoxIntestatarioFatturaSemplificata.Name = "GroupBoxIntestatarioFatturaSemplificata"
        Me.GroupBoxIntestatarioFatturaSemplificata.Location = New System.Drawing.Point(238, 54)
        Me.GroupBoxIntestatarioFatturaSemplificata.Size = New System.Drawing.Size(381, 214)
        Me.GroupBoxIntestatarioFatturaSemplificata.Text = "Cliente della fattura semplificata"
        Me.GroupBoxIntestatarioFatturaSemplificata.Visible = False
        Me.Controls.Add(Me.GroupBoxIntestatarioFatturaSemplificata)
        '
        'Label33
        '
        Me.Label33.Name = "Label33"
        Me.Label33.Location = New System.Drawing.Point(6, 21)
        Me.Label33.Size = New System.Drawing.Size(90, 15)
        Me.Label33.Text = "Cliente"
        Me.Label33.AutoSize = False
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.Label33)
        '
        'CodiceClienteFatturaSemplificata
        '
        Me.CodiceClienteFatturaSemplificata.Name = "CodiceClienteFatturaSemplificata"
        Me.CodiceClienteFatturaSemplificata.Location = New System.Drawing.Point(100, 18)
        Me.CodiceClienteFatturaSemplificata.Size = New System.Drawing.Size(80, 21)
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.CodiceClienteFatturaSemplificata)
        '
        'RagioneSocialeClienteFatturaSemplificata
        '
        Me.RagioneSocialeClienteFatturaSemplificata.Name = "RagioneSocialeClienteFatturaSemplificata"
        Me.RagioneSocialeClienteFatturaSemplificata.Location = New System.Drawing.Point(184, 18)
        Me.RagioneSocialeClienteFatturaSemplificata.Size = New System.Drawing.Size(190, 21)
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.RagioneSocialeClienteFatturaSemplificata)
        '
        'Label34
        '
        Me.Label34.Name = "Label34"
        Me.Label34.Location = New System.Drawing.Point(6, 47)
        Me.Label34.Size = New System.Drawing.Size(90, 15)
        Me.Label34.Text = "Identificato da"
        Me.Label34.AutoSize = False
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.Label34)
        '
        'PredefinitoPartitaIva
        '
        Me.PredefinitoPartitaIva.Name = "PredefinitoPartitaIva"
        Me.PredefinitoPartitaIva.Location = New System.Drawing.Point(100, 46)
        Me.PredefinitoPartitaIva.Size = New System.Drawing.Size(90, 18)
        Me.PredefinitoPartitaIva.Text = "Partita IVA"
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.PredefinitoPartitaIva)
        '
        'PredefinitoCodiceFiscale
        '
        Me.PredefinitoCodiceFiscale.Name = "PredefinitoCodiceFiscale"
        Me.PredefinitoCodiceFiscale.Location = New System.Drawing.Point(0, 0)
        Me.PredefinitoCodiceFiscale.Size = New System.Drawing.Size(110, 18)
        Me.PredefinitoCodiceFiscale.Text = "Codice fiscale"
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.PredefinitoCodiceFiscale)
        '
        'Label35
        '
        Me.Label35.Name = "Label35"
        Me.Label35.Location = New System.Drawing.Point(6, 73)
        Me.Label35.Size = New System.Drawing.Size(90, 15)
        Me.Label35.Text = "Partita IVA"
        Me.Label35.AutoSize = False
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.Label35)
        '
        'SiglaNazioneFatturaSemplificata
        '
        Me.SiglaNazioneFatturaSemplificata.Name = "SiglaNazioneFatturaSemplificata"
        Me.SiglaNazioneFatturaSemplificata.Location = New System.Drawing.Point(100, 70)
        Me.SiglaNazioneFatturaSemplificata.Size = New System.Drawing.Size(30, 21)
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.SiglaNazioneFatturaSemplificata)
        '
        'PartitaIvaFatturaSemplificata
        '
        Me.PartitaIvaFatturaSemplificata.Name = "PartitaIvaFatturaSemplificata"
        Me.PartitaIvaFatturaSemplificata.Location = New System.Drawing.Point(134, 70)
        Me.PartitaIvaFatturaSemplificata.Size = New System.Drawing.Size(150, 21)
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.PartitaIvaFatturaSemplificata)
        '
        'Label36
        '
        Me.Label36.Name = "Label36"
        Me.Label36.Location = New System.Drawing.Point(6, 99)
        Me.Label36.Size = New System.Drawing.Size(90, 15)
        Me.Label36.Text = "Codice fiscale"
        Me.Label36.AutoSize = False
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.Label36)
        '
        'CodiceFiscaleFatturaSemplificata
        '
        Me.CodiceFiscaleFatturaSemplificata.Name = "CodiceFiscaleFatturaSemplificata"
        Me.CodiceFiscaleFatturaSemplificata.Location = New System.Drawing.Point(100, 96)
        Me.CodiceFiscaleFatturaSemplificata.Size = New System.Drawing.Size(184, 21)
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.CodiceFiscaleFatturaSemplificata)
        '
        'Label37
        '
        Me.Label37.Name = "Label37"
        Me.Label37.Location = New System.Drawing.Point(6, 125)
        Me.Label37.Size = New System.Drawing.Size(90, 15)
        Me.Label37.Text = "Codice Sdi"
        Me.Label37.AutoSize = False
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.Label37)
        '
        'CodiceUfficioFatturaSemplificata
        '
        Me.CodiceUfficioFatturaSemplificata.Name = "CodiceUfficioFatturaSemplificata"
        Me.CodiceUfficioFatturaSemplificata.Location = New System.Drawing.Point(100, 122)
        Me.CodiceUfficioFatturaSemplificata.Size = New System.Drawing.Size(90, 21)
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.CodiceUfficioFatturaSemplificata)
        '
        'Label38
        '
        Me.Label38.Name = "Label38"
        Me.Label38.Location = New System.Drawing.Point(6, 151)
        Me.Label38.Size = New System.Drawing.Size(90, 15)
        Me.Label38.Text = "PEC"
        Me.Label38.AutoSize = False
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.Label38)
        '
        'PECFatturaSemplificata
        '
        Me.PECFatturaSemplificata.Name = "PECFatturaSemplificata"
        Me.PECFatturaSemplificata.Location = New System.Drawing.Point(100, 148)
        Me.PECFatturaSemplificata.Size = New System.Drawing.Size(274, 21)
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.PECFatturaSemplificata)
        '
        'CaricaDatiUltimoDocumento
        '
        Me.CaricaDatiUltimoDocumento.Name = "CaricaDatiUltimoDocumento"
        Me.CaricaDatiUltimoDocumento.Location = New System.Drawing.Point(100, 176)
        Me.CaricaDatiUltimoDocumento.Size = New System.Drawing.Size(200, 25)
        Me.CaricaDatiUltimoDocumento.Text = "Dati dell'ultimo documento"
        Me.GroupBoxIntestatarioFatturaSemplificata.Controls.Add(Me.CaricaDatiUltimoDocumento)
        '
        'TabBancaPagamento
        '
        Me.TabBancaPagamento.Name = "TabBancaPagamento"
        Me.TabBancaPagamento.Location = New System.Drawing.Point(624, 54)
        Me.TabBancaPagamento.Size = New System.Drawing.Size(430, 214)
        Me.TabBancaPagamento.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.TabBancaPagamento)
        '
        'TabPagePagamento
        '
        Me.TabPagePagamento.Name = "TabPagePagamento"
        Me.TabPagePagamento.Text = "Pagamento"
        Me.TabPagePagamento.AutoScroll = True
        '
        'CodicePagamento
        '
        Me.CodicePagamento.Name = "CodicePagamento"
        Me.CodicePagamento.Location = New System.Drawing.Point(3, 4)
        Me.CodicePagamento.Size = New System.Drawing.Size(26, 21)
        Me.TabPagePagamento.Controls.Add(Me.CodicePagamento)
        '
        'LabelSelezionaPagamento
        '
        Me.LabelSelezionaPagamento.Name = "LabelSelezionaPagamento"
        Me.LabelSelezionaPagamento.Location = New System.Drawing.Point(32, 7)
        Me.LabelSelezionaPagamento.Size = New System.Drawing.Size(190, 15)
        Me.LabelSelezionaPagamento.Text = "Selezione Pagamento ..."
        Me.LabelSelezionaPagamento.AutoSize = False
        Me.LabelSelezionaPagamento.BackColor = System.Drawing.Color.White
        Me.LabelSelezionaPagamento.ForeColor = System.Drawing.Color.Gray
        Me.TabPagePagamento.Controls.Add(Me.LabelSelezionaPagamento)
        '
        'Pagamento
        '
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.Location = New System.Drawing.Point(31, 4)
        Me.Pagamento.Size = New System.Drawing.Size(214, 23)
        Me.TabPagePagamento.Controls.Add(Me.Pagamento)
        '
        'ApriPagamento
        '
        Me.ApriPagamento.Name = "ApriPagamento"
        Me.ApriPagamento.Location = New System.Drawing.Point(247, 3)
        Me.ApriPagamento.Size = New System.Drawing.Size(24, 24)
        Me.ApriPagamento.Text = "..."
        Me.TabPagePagamento.Controls.Add(Me.ApriPagamento)
        '
        'PanelInserimentoManualeScadenze
        '
        Me.PanelInserimentoManualeScadenze.Name = "PanelInserimentoManualeScadenze"
        Me.PanelInserimentoManualeScadenze.Location = New System.Drawing.Point(3, 28)
        Me.PanelInserimentoManualeScadenze.Size = New System.Drawing.Size(256, 154)
        Me.PanelInserimentoManualeScadenze.Text = "Scadenze"
        Me.TabPagePagamento.Controls.Add(Me.PanelInserimentoManualeScadenze)
        '
        'DataScadenza
        '
        Me.DataScadenza.Name = "DataScadenza"
        Me.DataScadenza.Location = New System.Drawing.Point(4, 14)
        Me.DataScadenza.Size = New System.Drawing.Size(74, 21)
        Me.PanelInserimentoManualeScadenze.Controls.Add(Me.DataScadenza)
        '
        'ImportoScadenza
        '
        Me.ImportoScadenza.Name = "ImportoScadenza"
        Me.ImportoScadenza.Location = New System.Drawing.Point(80, 14)
        Me.ImportoScadenza.Size = New System.Drawing.Size(64, 21)
        Me.PanelInserimentoManualeScadenze.Controls.Add(Me.ImportoScadenza)
        '
        'InserisciScadenza
        '
        Me.InserisciScadenza.Name = "InserisciScadenza"
        Me.InserisciScadenza.Location = New System.Drawing.Point(146, 13)
        Me.InserisciScadenza.Size = New System.Drawing.Size(32, 23)
        Me.InserisciScadenza.Text = "OK"
        Me.PanelInserimentoManualeScadenze.Controls.Add(Me.InserisciScadenza)
        '
        'AnnullaSelezioneScadenza
        '
        Me.AnnullaSelezioneScadenza.Name = "AnnullaSelezioneScadenza"
        Me.AnnullaSelezioneScadenza.Location = New System.Drawing.Point(180, 13)
        Me.AnnullaSelezioneScadenza.Size = New System.Drawing.Size(34, 23)
        Me.AnnullaSelezioneScadenza.Text = "Ann."
        Me.PanelInserimentoManualeScadenze.Controls.Add(Me.AnnullaSelezioneScadenza)
        '
        'CancellaScadenzeVisualizzate
        '
        Me.CancellaScadenzeVisualizzate.Name = "CancellaScadenzeVisualizzate"
        Me.CancellaScadenzeVisualizzate.Location = New System.Drawing.Point(216, 13)
        Me.CancellaScadenzeVisualizzate.Size = New System.Drawing.Size(36, 23)
        Me.CancellaScadenzeVisualizzate.Text = "Canc."
        Me.PanelInserimentoManualeScadenze.Controls.Add(Me.CancellaScadenzeVisualizzate)
        '
        'GrigliaScadenze
        '
        Me.GrigliaScadenze.Name = "GrigliaScadenze"
        Me.GrigliaScadenze.Location = New System.Drawing.Point(4, 37)
        Me.GrigliaScadenze.Size = New System.Drawing.Size(248, 112)
        Me.GrigliaScadenze.AllowUserToAddRows = False
        Me.GrigliaScadenze.RowHeadersWidth = 24
        Me.PanelInserimentoManualeScadenze.Controls.Add(Me.GrigliaScadenze)
        '
        'GroupBox13
        '
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Location = New System.Drawing.Point(262, 28)
        Me.GroupBox13.Size = New System.Drawing.Size(138, 60)
        Me.GroupBox13.Text = "Creazione scadenze"
        Me.TabPagePagamento.Controls.Add(Me.GroupBox13)
        '
        'ScadenzeAutomatiche
        '
        Me.ScadenzeAutomatiche.Name = "ScadenzeAutomatiche"
        Me.ScadenzeAutomatiche.Location = New System.Drawing.Point(4, 15)
        Me.ScadenzeAutomatiche.Size = New System.Drawing.Size(58, 18)
        Me.ScadenzeAutomatiche.Text = "Auto"
        Me.GroupBox13.Controls.Add(Me.ScadenzeAutomatiche)
        '
        'ScadenzeManuali
        '
        Me.ScadenzeManuali.Name = "ScadenzeManuali"
        Me.ScadenzeManuali.Location = New System.Drawing.Point(0, 0)
        Me.ScadenzeManuali.Size = New System.Drawing.Size(68, 18)
        Me.ScadenzeManuali.Text = "Manuali"
        Me.GroupBox13.Controls.Add(Me.ScadenzeManuali)
        '
        'CreaScadenzeAutomaticamente
        '
        Me.CreaScadenzeAutomaticamente.Name = "CreaScadenzeAutomaticamente"
        Me.CreaScadenzeAutomaticamente.Location = New System.Drawing.Point(4, 34)
        Me.CreaScadenzeAutomaticamente.Size = New System.Drawing.Size(130, 22)
        Me.CreaScadenzeAutomaticamente.Text = "Ricalcola"
        Me.GroupBox13.Controls.Add(Me.CreaScadenzeAutomaticamente)
        '
        'GroupBox12
        '
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Location = New System.Drawing.Point(262, 90)
        Me.GroupBox12.Size = New System.Drawing.Size(138, 64)
        Me.GroupBox12.Text = "Scadenze manuali"
        Me.TabPagePagamento.Controls.Add(Me.GroupBox12)
        '
        'UtilizzaScadenzeManuali
        '
        Me.UtilizzaScadenzeManuali.Name = "UtilizzaScadenzeManuali"
        Me.UtilizzaScadenzeManuali.Location = New System.Drawing.Point(4, 15)
        Me.UtilizzaScadenzeManuali.Size = New System.Drawing.Size(130, 18)
        Me.UtilizzaScadenzeManuali.Text = "Usa le manuali"
        Me.GroupBox12.Controls.Add(Me.UtilizzaScadenzeManuali)
        '
        'Label43
        '
        Me.Label43.Name = "Label43"
        Me.Label43.Location = New System.Drawing.Point(4, 40)
        Me.Label43.Size = New System.Drawing.Size(34, 15)
        Me.Label43.Text = "Tipo:"
        Me.Label43.AutoSize = False
        Me.GroupBox12.Controls.Add(Me.Label43)
        '
        'RiBaPagamentoManuale
        '
        Me.RiBaPagamentoManuale.Name = "RiBaPagamentoManuale"
        Me.RiBaPagamentoManuale.Location = New System.Drawing.Point(38, 38)
        Me.RiBaPagamentoManuale.Size = New System.Drawing.Size(46, 18)
        Me.RiBaPagamentoManuale.Text = "RiBa"
        Me.GroupBox12.Controls.Add(Me.RiBaPagamentoManuale)
        '
        'BonificoPagamentoManuale
        '
        Me.BonificoPagamentoManuale.Name = "BonificoPagamentoManuale"
        Me.BonificoPagamentoManuale.Location = New System.Drawing.Point(84, 38)
        Me.BonificoPagamentoManuale.Size = New System.Drawing.Size(52, 18)
        Me.BonificoPagamentoManuale.Text = "Bonif."
        Me.GroupBox12.Controls.Add(Me.BonificoPagamentoManuale)
        '
        'NascondiScadenzeInStampa
        '
        Me.NascondiScadenzeInStampa.Name = "NascondiScadenzeInStampa"
        Me.NascondiScadenzeInStampa.Location = New System.Drawing.Point(264, 158)
        Me.NascondiScadenzeInStampa.Size = New System.Drawing.Size(136, 20)
        Me.NascondiScadenzeInStampa.Text = "Non stamparle"
        Me.TabPagePagamento.Controls.Add(Me.NascondiScadenzeInStampa)
        '
        'GroupBox21
        '
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Location = New System.Drawing.Point(3, 186)
        Me.GroupBox21.Size = New System.Drawing.Size(397, 112)
        Me.GroupBox21.Text = "Condizioni del pagamento"
        Me.TabPagePagamento.Controls.Add(Me.GroupBox21)
        '
        'GroupBox20
        '
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Location = New System.Drawing.Point(4, 15)
        Me.GroupBox20.Size = New System.Drawing.Size(95, 45)
        Me.GroupBox20.Text = "Numero rate"
        Me.GroupBox21.Controls.Add(Me.GroupBox20)
        '
        'pagNumeroRate
        '
        Me.pagNumeroRate.Name = "pagNumeroRate"
        Me.pagNumeroRate.Location = New System.Drawing.Point(4, 18)
        Me.pagNumeroRate.Size = New System.Drawing.Size(87, 21)
        Me.GroupBox20.Controls.Add(Me.pagNumeroRate)
        '
        'GroupBox22
        '
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Location = New System.Drawing.Point(101, 15)
        Me.GroupBox22.Size = New System.Drawing.Size(95, 45)
        Me.GroupBox22.Text = "Giorni tra rate"
        Me.GroupBox21.Controls.Add(Me.GroupBox22)
        '
        'pagGiorniTraRate
        '
        Me.pagGiorniTraRate.Name = "pagGiorniTraRate"
        Me.pagGiorniTraRate.Location = New System.Drawing.Point(4, 18)
        Me.pagGiorniTraRate.Size = New System.Drawing.Size(87, 21)
        Me.GroupBox22.Controls.Add(Me.pagGiorniTraRate)
        '
        'GroupBox23
        '
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Location = New System.Drawing.Point(198, 15)
        Me.GroupBox23.Size = New System.Drawing.Size(95, 45)
        Me.GroupBox23.Text = "Mesi tra rate"
        Me.GroupBox21.Controls.Add(Me.GroupBox23)
        '
        'pagMesiTraRate
        '
        Me.pagMesiTraRate.Name = "pagMesiTraRate"
        Me.pagMesiTraRate.Location = New System.Drawing.Point(4, 18)
        Me.pagMesiTraRate.Size = New System.Drawing.Size(87, 21)
        Me.GroupBox23.Controls.Add(Me.pagMesiTraRate)
        '
        'GroupBox24
        '
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Location = New System.Drawing.Point(295, 15)
        Me.GroupBox24.Size = New System.Drawing.Size(95, 45)
        Me.GroupBox24.Text = "Decorrenza"
        Me.GroupBox21.Controls.Add(Me.GroupBox24)
        '
        'pagDecorrenzaRate
        '
        Me.pagDecorrenzaRate.Name = "pagDecorrenzaRate"
        Me.pagDecorrenzaRate.Location = New System.Drawing.Point(4, 18)
        Me.pagDecorrenzaRate.Size = New System.Drawing.Size(87, 21)
        Me.GroupBox24.Controls.Add(Me.pagDecorrenzaRate)
        '
        'GroupBox25
        '
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Location = New System.Drawing.Point(4, 62)
        Me.GroupBox25.Size = New System.Drawing.Size(95, 45)
        Me.GroupBox25.Text = "Giorni 1a rata"
        Me.GroupBox21.Controls.Add(Me.GroupBox25)
        '
        'pagGiorniDaPrimaRata
        '
        Me.pagGiorniDaPrimaRata.Name = "pagGiorniDaPrimaRata"
        Me.pagGiorniDaPrimaRata.Location = New System.Drawing.Point(4, 18)
        Me.pagGiorniDaPrimaRata.Size = New System.Drawing.Size(87, 21)
        Me.GroupBox25.Controls.Add(Me.pagGiorniDaPrimaRata)
        '
        'GroupBox26
        '
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Location = New System.Drawing.Point(101, 62)
        Me.GroupBox26.Size = New System.Drawing.Size(95, 45)
        Me.GroupBox26.Text = "Mesi 1a rata"
        Me.GroupBox21.Controls.Add(Me.GroupBox26)
        '
        'pagMesiDaPrimaRata
        '
        Me.pagMesiDaPrimaRata.Name = "pagMesiDaPrimaRata"
        Me.pagMesiDaPrimaRata.Location = New System.Drawing.Point(4, 18)
        Me.pagMesiDaPrimaRata.Size = New System.Drawing.Size(87, 21)
        Me.GroupBox26.Controls.Add(Me.pagMesiDaPrimaRata)
        '
        'GroupBox32
        '
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Location = New System.Drawing.Point(198, 62)
        Me.GroupBox32.Size = New System.Drawing.Size(95, 45)
        Me.GroupBox32.Text = "Giorni fine mese"
        Me.GroupBox21.Controls.Add(Me.GroupBox32)
        '
        'pagGiorniDaFineMese
        '
        Me.pagGiorniDaFineMese.Name = "pagGiorniDaFineMese"
        Me.pagGiorniDaFineMese.Location = New System.Drawing.Point(4, 18)
        Me.pagGiorniDaFineMese.Size = New System.Drawing.Size(87, 21)
        Me.GroupBox32.Controls.Add(Me.pagGiorniDaFineMese)
        '
        'GroupBox33
        '
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Location = New System.Drawing.Point(295, 62)
        Me.GroupBox33.Size = New System.Drawing.Size(95, 45)
        Me.GroupBox33.Text = "Ripartizione IVA"
        Me.GroupBox21.Controls.Add(Me.GroupBox33)
        '
        'PagRipartizioneIva
        '
        Me.PagRipartizioneIva.Name = "PagRipartizioneIva"
        Me.PagRipartizioneIva.Location = New System.Drawing.Point(4, 18)
        Me.PagRipartizioneIva.Size = New System.Drawing.Size(87, 21)
        Me.GroupBox33.Controls.Add(Me.PagRipartizioneIva)
        '
        'GroupBoxDatiAggiuntiviParametriPagamento
        '
        Me.GroupBoxDatiAggiuntiviParametriPagamento.Name = "GroupBoxDatiAggiuntiviParametriPagamento"
        Me.GroupBoxDatiAggiuntiviParametriPagamento.Location = New System.Drawing.Point(3, 300)
        Me.GroupBoxDatiAggiuntiviParametriPagamento.Size = New System.Drawing.Size(397, 70)
        Me.GroupBoxDatiAggiuntiviParametriPagamento.Text = "Rate di agosto e dicembre"
        Me.TabPagePagamento.Controls.Add(Me.GroupBoxDatiAggiuntiviParametriPagamento)
        '
        'GroupBox45
        '
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Location = New System.Drawing.Point(4, 14)
        Me.GroupBox45.Size = New System.Drawing.Size(389, 25)
        Me.GroupBox45.Text = ""
        Me.GroupBoxDatiAggiuntiviParametriPagamento.Controls.Add(Me.GroupBox45)
        '
        'RateDiAgosto
        '
        Me.RateDiAgosto.Name = "RateDiAgosto"
        Me.RateDiAgosto.Location = New System.Drawing.Point(4, 2)
        Me.RateDiAgosto.Size = New System.Drawing.Size(140, 23)
        Me.GroupBox45.Controls.Add(Me.RateDiAgosto)
        '
        'Label39
        '
        Me.Label39.Name = "Label39"
        Me.Label39.Location = New System.Drawing.Point(150, 4)
        Me.Label39.Size = New System.Drawing.Size(90, 15)
        Me.Label39.Text = "posticipa di"
        Me.Label39.AutoSize = False
        Me.GroupBox45.Controls.Add(Me.Label39)
        '
        'GiorniPosticipaAgosto
        '
        Me.GiorniPosticipaAgosto.Name = "GiorniPosticipaAgosto"
        Me.GiorniPosticipaAgosto.Location = New System.Drawing.Point(244, 2)
        Me.GiorniPosticipaAgosto.Size = New System.Drawing.Size(40, 21)
        Me.GroupBox45.Controls.Add(Me.GiorniPosticipaAgosto)
        '
        'Label40
        '
        Me.Label40.Name = "Label40"
        Me.Label40.Location = New System.Drawing.Point(288, 4)
        Me.Label40.Size = New System.Drawing.Size(50, 15)
        Me.Label40.Text = "giorni"
        Me.Label40.AutoSize = False
        Me.GroupBox45.Controls.Add(Me.Label40)
        '
        'GroupBox43
        '
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Location = New System.Drawing.Point(4, 40)
        Me.GroupBox43.Size = New System.Drawing.Size(389, 25)
        Me.GroupBox43.Text = ""
        Me.GroupBoxDatiAggiuntiviParametriPagamento.Controls.Add(Me.GroupBox43)
        '
        'RateDiDicembre
        '
        Me.RateDiDicembre.Name = "RateDiDicembre"
        Me.RateDiDicembre.Location = New System.Drawing.Point(4, 2)
        Me.RateDiDicembre.Size = New System.Drawing.Size(140, 23)
        Me.GroupBox43.Controls.Add(Me.RateDiDicembre)
        '
        'Label41
        '
        Me.Label41.Name = "Label41"
        Me.Label41.Location = New System.Drawing.Point(150, 4)
        Me.Label41.Size = New System.Drawing.Size(90, 15)
        Me.Label41.Text = "posticipa di"
        Me.Label41.AutoSize = False
        Me.GroupBox43.Controls.Add(Me.Label41)
        '
        'GiorniPosticipaDicembre
        '
        Me.GiorniPosticipaDicembre.Name = "GiorniPosticipaDicembre"
        Me.GiorniPosticipaDicembre.Location = New System.Drawing.Point(244, 2)
        Me.GiorniPosticipaDicembre.Size = New System.Drawing.Size(40, 21)
        Me.GroupBox43.Controls.Add(Me.GiorniPosticipaDicembre)
        '
        'Label42
        '
        Me.Label42.Name = "Label42"
        Me.Label42.Location = New System.Drawing.Point(288, 4)
        Me.Label42.Size = New System.Drawing.Size(50, 15)
        Me.Label42.Text = "giorni"
        Me.Label42.AutoSize = False
        Me.GroupBox43.Controls.Add(Me.Label42)
        '
        'TabPageRiferimenti
        '
        Me.TabPageRiferimenti.Name = "TabPageRiferimenti"
        Me.TabPageRiferimenti.Text = "Documenti di Riferimento"
        Me.TabPageRiferimenti.AutoScroll = True
        '
        'Label44
        '
        Me.Label44.Name = "Label44"
        Me.Label44.Location = New System.Drawing.Point(3, 2)
        Me.Label44.Size = New System.Drawing.Size(150, 13)
        Me.Label44.Text = "Documento"
        Me.Label44.AutoSize = False
        Me.Label44.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.TabPageRiferimenti.Controls.Add(Me.Label44)
        '
        'RiferimentoDocumento
        '
        Me.RiferimentoDocumento.Name = "RiferimentoDocumento"
        Me.RiferimentoDocumento.Location = New System.Drawing.Point(3, 14)
        Me.RiferimentoDocumento.Size = New System.Drawing.Size(150, 21)
        Me.TabPageRiferimenti.Controls.Add(Me.RiferimentoDocumento)
        '
        'LabelNumeroDocumentoRiferimento
        '
        Me.LabelNumeroDocumentoRiferimento.Name = "LabelNumeroDocumentoRiferimento"
        Me.LabelNumeroDocumentoRiferimento.Location = New System.Drawing.Point(155, 2)
        Me.LabelNumeroDocumentoRiferimento.Size = New System.Drawing.Size(70, 13)
        Me.LabelNumeroDocumentoRiferimento.Text = "Numero"
        Me.LabelNumeroDocumentoRiferimento.AutoSize = False
        Me.LabelNumeroDocumentoRiferimento.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.TabPageRiferimenti.Controls.Add(Me.LabelNumeroDocumentoRiferimento)
        '
        'NumeroDocumentoRiferimento
        '
        Me.NumeroDocumentoRiferimento.Name = "NumeroDocumentoRiferimento"
        Me.NumeroDocumentoRiferimento.Location = New System.Drawing.Point(155, 14)
        Me.NumeroDocumentoRiferimento.Size = New System.Drawing.Size(70, 21)
        Me.TabPageRiferimenti.Controls.Add(Me.NumeroDocumentoRiferimento)
        '
        'LabelDataDocumentoRiferimento
        '
        Me.LabelDataDocumentoRiferimento.Name = "LabelDataDocumentoRiferimento"
        Me.LabelDataDocumentoRiferimento.Location = New System.Drawing.Point(227, 2)
        Me.LabelDataDocumentoRiferimento.Size = New System.Drawing.Size(80, 13)
        Me.LabelDataDocumentoRiferimento.Text = "Data"
        Me.LabelDataDocumentoRiferimento.AutoSize = False
        Me.LabelDataDocumentoRiferimento.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.TabPageRiferimenti.Controls.Add(Me.LabelDataDocumentoRiferimento)
        '
        'DataDocumentoRiferimento
        '
        Me.DataDocumentoRiferimento.Name = "DataDocumentoRiferimento"
        Me.DataDocumentoRiferimento.Location = New System.Drawing.Point(227, 14)
        Me.DataDocumentoRiferimento.Size = New System.Drawing.Size(80, 21)
        Me.TabPageRiferimenti.Controls.Add(Me.DataDocumentoRiferimento)
        '
        'InserisciRiferimento
        '
        Me.InserisciRiferimento.Name = "InserisciRiferimento"
        Me.InserisciRiferimento.Location = New System.Drawing.Point(309, 13)
        Me.InserisciRiferimento.Size = New System.Drawing.Size(62, 23)
        Me.InserisciRiferimento.Text = "Inserisci"
        Me.TabPageRiferimenti.Controls.Add(Me.InserisciRiferimento)
        '
        'PulisciCampiRiferimento
        '
        Me.PulisciCampiRiferimento.Name = "PulisciCampiRiferimento"
        Me.PulisciCampiRiferimento.Location = New System.Drawing.Point(373, 13)
        Me.PulisciCampiRiferimento.Size = New System.Drawing.Size(42, 23)
        Me.PulisciCampiRiferimento.Text = "Pulisci"
        Me.TabPageRiferimenti.Controls.Add(Me.PulisciCampiRiferimento)
        '
        'GrigliaRiferimenti
        '
        Me.GrigliaRiferimenti.Name = "GrigliaRiferimenti"
        Me.GrigliaRiferimenti.Location = New System.Drawing.Point(3, 38)
        Me.GrigliaRiferimenti.Size = New System.Drawing.Size(412, 78)
        Me.GrigliaRiferimenti.AllowUserToAddRows = False
        Me.GrigliaRiferimenti.RowHeadersWidth = 24
        Me.GrigliaRiferimenti.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.TabPageRiferimenti.Controls.Add(Me.GrigliaRiferimenti)
        '
        'GroupBox17
        '
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Location = New System.Drawing.Point(3, 116)
        Me.GroupBox17.Size = New System.Drawing.Size(412, 34)
        Me.GroupBox17.Text = "Stampa dei riferimenti"
        Me.TabPageRiferimenti.Controls.Add(Me.GroupBox17)
        '
        'StampaTuttiRiferimenti
        '
        Me.StampaTuttiRiferimenti.Name = "StampaTuttiRiferimenti"
        Me.StampaTuttiRiferimenti.Location = New System.Drawing.Point(6, 13)
        Me.StampaTuttiRiferimenti.Size = New System.Drawing.Size(70, 18)
        Me.StampaTuttiRiferimenti.Text = "Tutti"
        Me.GroupBox17.Controls.Add(Me.StampaTuttiRiferimenti)
        '
        'StampaUltimoRiferimento
        '
        Me.StampaUltimoRiferimento.Name = "StampaUltimoRiferimento"
        Me.StampaUltimoRiferimento.Location = New System.Drawing.Point(0, 0)
        Me.StampaUltimoRiferimento.Size = New System.Drawing.Size(70, 18)
        Me.StampaUltimoRiferimento.Text = "Ultimo"
        Me.GroupBox17.Controls.Add(Me.StampaUltimoRiferimento)
        '
        'NonStampareRiferimenti
        '
        Me.NonStampareRiferimenti.Name = "NonStampareRiferimenti"
        Me.NonStampareRiferimenti.Location = New System.Drawing.Point(0, 0)
        Me.NonStampareRiferimenti.Size = New System.Drawing.Size(80, 18)
        Me.NonStampareRiferimenti.Text = "Nessuno"
        Me.GroupBox17.Controls.Add(Me.NonStampareRiferimenti)
        '
        'GroupBox42
        '
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Location = New System.Drawing.Point(3, 150)
        Me.GroupBox42.Size = New System.Drawing.Size(412, 38)
        Me.GroupBox42.Text = "Riferimento"
        Me.TabPageRiferimenti.Controls.Add(Me.GroupBox42)
        '
        'ComboRiferimentoDocumento
        '
        Me.ComboRiferimentoDocumento.Name = "ComboRiferimentoDocumento"
        Me.ComboRiferimentoDocumento.Location = New System.Drawing.Point(6, 13)
        Me.ComboRiferimentoDocumento.Size = New System.Drawing.Size(300, 23)
        Me.GroupBox42.Controls.Add(Me.ComboRiferimentoDocumento)
        '
        'ApriRiferimenti
        '
        Me.ApriRiferimenti.Name = "ApriRiferimenti"
        Me.ApriRiferimenti.Location = New System.Drawing.Point(310, 12)
        Me.ApriRiferimenti.Size = New System.Drawing.Size(96, 23)
        Me.ApriRiferimenti.Text = "Elenco ..."
        Me.ApriRiferimenti.Appearance = System.Windows.Forms.Appearance.Button
        Me.GroupBox42.Controls.Add(Me.ApriRiferimenti)
        '
        'TabPageFatturazioneElettronica
        '
        Me.TabPageFatturazioneElettronica.Name = "TabPageFatturazioneElettronica"
        Me.TabPageFatturazioneElettronica.Text = "Fatturazione Elettronica"
        Me.TabPageFatturazioneElettronica.AutoScroll = True
        '
        'GroupBoxStatoInvioFE
        '
        Me.GroupBoxStatoInvioFE.Name = "GroupBoxStatoInvioFE"
        Me.GroupBoxStatoInvioFE.Location = New System.Drawing.Point(3, 0)
        Me.GroupBoxStatoInvioFE.Size = New System.Drawing.Size(412, 34)
        Me.GroupBoxStatoInvioFE.Text = "Invio"
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.GroupBoxStatoInvioFE)
        '
        'Label45
        '
        Me.Label45.Name = "Label45"
        Me.Label45.Location = New System.Drawing.Point(6, 15)
        Me.Label45.Size = New System.Drawing.Size(40, 15)
        Me.Label45.Text = "Stato:"
        Me.Label45.AutoSize = False
        Me.GroupBoxStatoInvioFE.Controls.Add(Me.Label45)
        '
        'LabelStatoFE
        '
        Me.LabelStatoFE.Name = "LabelStatoFE"
        Me.LabelStatoFE.Location = New System.Drawing.Point(48, 15)
        Me.LabelStatoFE.Size = New System.Drawing.Size(140, 15)
        Me.LabelStatoFE.Text = ""
        Me.LabelStatoFE.AutoSize = False
        Me.GroupBoxStatoInvioFE.Controls.Add(Me.LabelStatoFE)
        '
        'Label46
        '
        Me.Label46.Name = "Label46"
        Me.Label46.Location = New System.Drawing.Point(192, 15)
        Me.Label46.Size = New System.Drawing.Size(80, 15)
        Me.Label46.Text = "Progressivo:"
        Me.Label46.AutoSize = False
        Me.GroupBoxStatoInvioFE.Controls.Add(Me.Label46)
        '
        'LabelProgressivoFE
        '
        Me.LabelProgressivoFE.Name = "LabelProgressivoFE"
        Me.LabelProgressivoFE.Location = New System.Drawing.Point(274, 15)
        Me.LabelProgressivoFE.Size = New System.Drawing.Size(60, 15)
        Me.LabelProgressivoFE.Text = ""
        Me.LabelProgressivoFE.AutoSize = False
        Me.GroupBoxStatoInvioFE.Controls.Add(Me.LabelProgressivoFE)
        '
        'LabelProgressivoInvioFEInviato
        '
        Me.LabelProgressivoInvioFEInviato.Name = "LabelProgressivoInvioFEInviato"
        Me.LabelProgressivoInvioFEInviato.Location = New System.Drawing.Point(336, 15)
        Me.LabelProgressivoInvioFEInviato.Size = New System.Drawing.Size(70, 15)
        Me.LabelProgressivoInvioFEInviato.Text = ""
        Me.LabelProgressivoInvioFEInviato.AutoSize = False
        Me.GroupBoxStatoInvioFE.Controls.Add(Me.LabelProgressivoInvioFEInviato)
        '
        'GroupBox47
        '
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Location = New System.Drawing.Point(3, 34)
        Me.GroupBox47.Size = New System.Drawing.Size(412, 38)
        Me.GroupBox47.Text = "Causale"
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.GroupBox47)
        '
        'CausaleFE
        '
        Me.CausaleFE.Name = "CausaleFE"
        Me.CausaleFE.Location = New System.Drawing.Point(6, 13)
        Me.CausaleFE.Size = New System.Drawing.Size(270, 21)
        Me.GroupBox47.Controls.Add(Me.CausaleFE)
        '
        'CaricaDatiFEUltimoDocumento
        '
        Me.CaricaDatiFEUltimoDocumento.Name = "CaricaDatiFEUltimoDocumento"
        Me.CaricaDatiFEUltimoDocumento.Location = New System.Drawing.Point(280, 12)
        Me.CaricaDatiFEUltimoDocumento.Size = New System.Drawing.Size(126, 23)
        Me.CaricaDatiFEUltimoDocumento.Text = "Dati ultimo doc."
        Me.GroupBox47.Controls.Add(Me.CaricaDatiFEUltimoDocumento)
        '
        'GroupBoxAltriDatiGestionali
        '
        Me.GroupBoxAltriDatiGestionali.Name = "GroupBoxAltriDatiGestionali"
        Me.GroupBoxAltriDatiGestionali.Location = New System.Drawing.Point(3, 72)
        Me.GroupBoxAltriDatiGestionali.Size = New System.Drawing.Size(412, 60)
        Me.GroupBoxAltriDatiGestionali.Text = "Altri dati gestionali"
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.GroupBoxAltriDatiGestionali)
        '
        'Label54
        '
        Me.Label54.Name = "Label54"
        Me.Label54.Location = New System.Drawing.Point(6, 16)
        Me.Label54.Size = New System.Drawing.Size(60, 15)
        Me.Label54.Text = "Tipo dato"
        Me.Label54.AutoSize = False
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label54)
        '
        'TipoDato
        '
        Me.TipoDato.Name = "TipoDato"
        Me.TipoDato.Location = New System.Drawing.Point(70, 13)
        Me.TipoDato.Size = New System.Drawing.Size(100, 21)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.TipoDato)
        '
        'Label55
        '
        Me.Label55.Name = "Label55"
        Me.Label55.Location = New System.Drawing.Point(176, 16)
        Me.Label55.Size = New System.Drawing.Size(40, 15)
        Me.Label55.Text = "Testo"
        Me.Label55.AutoSize = False
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label55)
        '
        'RiferimentoTesto
        '
        Me.RiferimentoTesto.Name = "RiferimentoTesto"
        Me.RiferimentoTesto.Location = New System.Drawing.Point(220, 13)
        Me.RiferimentoTesto.Size = New System.Drawing.Size(186, 21)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.RiferimentoTesto)
        '
        'Label57
        '
        Me.Label57.Name = "Label57"
        Me.Label57.Location = New System.Drawing.Point(6, 39)
        Me.Label57.Size = New System.Drawing.Size(60, 15)
        Me.Label57.Text = "Numero"
        Me.Label57.AutoSize = False
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label57)
        '
        'RiferimentoNumero
        '
        Me.RiferimentoNumero.Name = "RiferimentoNumero"
        Me.RiferimentoNumero.Location = New System.Drawing.Point(70, 36)
        Me.RiferimentoNumero.Size = New System.Drawing.Size(100, 21)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.RiferimentoNumero)
        '
        'Label58
        '
        Me.Label58.Name = "Label58"
        Me.Label58.Location = New System.Drawing.Point(176, 39)
        Me.Label58.Size = New System.Drawing.Size(40, 15)
        Me.Label58.Text = "Data"
        Me.Label58.AutoSize = False
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label58)
        '
        'RiferimentoData
        '
        Me.RiferimentoData.Name = "RiferimentoData"
        Me.RiferimentoData.Location = New System.Drawing.Point(220, 36)
        Me.RiferimentoData.Size = New System.Drawing.Size(100, 21)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.RiferimentoData)
        '
        'GroupBoxAltriDati
        '
        Me.GroupBoxAltriDati.Name = "GroupBoxAltriDati"
        Me.GroupBoxAltriDati.Location = New System.Drawing.Point(3, 132)
        Me.GroupBoxAltriDati.Size = New System.Drawing.Size(412, 56)
        Me.GroupBoxAltriDati.Text = "Altri dati delle righe"
        Me.TabPageFatturazioneElettronica.Controls.Add(Me.GroupBoxAltriDati)
        '
        'GrigliaAltriDati
        '
        Me.GrigliaAltriDati.Name = "GrigliaAltriDati"
        Me.GrigliaAltriDati.Location = New System.Drawing.Point(6, 14)
        Me.GrigliaAltriDati.Size = New System.Drawing.Size(400, 38)
        Me.GrigliaAltriDati.AllowUserToAddRows = False
        Me.GrigliaAltriDati.RowHeadersWidth = 24
        Me.GroupBoxAltriDati.Controls.Add(Me.GrigliaAltriDati)
        '
        'TabControlVarie
        '
        Me.TabControlVarie.Name = "TabControlVarie"
        Me.TabControlVarie.Location = New System.Drawing.Point(1059, 61)
        Me.TabControlVarie.Size = New System.Drawing.Size(209, 207)
        Me.TabControlVarie.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.TabControlVarie)
        '
        'TabPageVarie
        '
        Me.TabPageVarie.Name = "TabPageVarie"
        Me.TabPageVarie.Text = "Varie"
        Me.TabPageVarie.AutoScroll = True
        '
        'GroupBoxAgente
        '
        Me.GroupBoxAgente.Name = "GroupBoxAgente"
        Me.GroupBoxAgente.Location = New System.Drawing.Point(2, 2)
        Me.GroupBoxAgente.Size = New System.Drawing.Size(196, 62)
        Me.GroupBoxAgente.Text = "Agente"
        Me.TabPageVarie.Controls.Add(Me.GroupBoxAgente)
        '
        'CodiceAgente
        '
        Me.CodiceAgente.Name = "CodiceAgente"
        Me.CodiceAgente.Location = New System.Drawing.Point(4, 15)
        Me.CodiceAgente.Size = New System.Drawing.Size(46, 23)
        Me.GroupBoxAgente.Controls.Add(Me.CodiceAgente)
        '
        'LabelSelezionaAgente
        '
        Me.LabelSelezionaAgente.Name = "LabelSelezionaAgente"
        Me.LabelSelezionaAgente.Location = New System.Drawing.Point(53, 18)
        Me.LabelSelezionaAgente.Size = New System.Drawing.Size(118, 15)
        Me.LabelSelezionaAgente.Text = "Agente ..."
        Me.LabelSelezionaAgente.AutoSize = False
        Me.LabelSelezionaAgente.BackColor = System.Drawing.Color.White
        Me.LabelSelezionaAgente.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxAgente.Controls.Add(Me.LabelSelezionaAgente)
        '
        'Agente
        '
        Me.Agente.Name = "Agente"
        Me.Agente.Location = New System.Drawing.Point(52, 15)
        Me.Agente.Size = New System.Drawing.Size(140, 23)
        Me.GroupBoxAgente.Controls.Add(Me.Agente)
        '
        'Label59
        '
        Me.Label59.Name = "Label59"
        Me.Label59.Location = New System.Drawing.Point(4, 41)
        Me.Label59.Size = New System.Drawing.Size(90, 15)
        Me.Label59.Text = "Provvigione %"
        Me.Label59.AutoSize = False
        Me.GroupBoxAgente.Controls.Add(Me.Label59)
        '
        'PercentualeProvvigioneAgente
        '
        Me.PercentualeProvvigioneAgente.Name = "PercentualeProvvigioneAgente"
        Me.PercentualeProvvigioneAgente.Location = New System.Drawing.Point(96, 39)
        Me.PercentualeProvvigioneAgente.Size = New System.Drawing.Size(50, 21)
        Me.GroupBoxAgente.Controls.Add(Me.PercentualeProvvigioneAgente)
        '
        'GroupBoxVuotoPagamenti
        '
        Me.GroupBoxVuotoPagamenti.Name = "GroupBoxVuotoPagamenti"
        Me.GroupBoxVuotoPagamenti.Location = New System.Drawing.Point(2, 2)
        Me.GroupBoxVuotoPagamenti.Size = New System.Drawing.Size(196, 62)
        Me.GroupBoxVuotoPagamenti.Text = "Agente"
        Me.TabPageVarie.Controls.Add(Me.GroupBoxVuotoPagamenti)
        '
        'LabelAgentiDisabilitato
        '
        Me.LabelAgentiDisabilitato.Name = "LabelAgentiDisabilitato"
        Me.LabelAgentiDisabilitato.Location = New System.Drawing.Point(6, 26)
        Me.LabelAgentiDisabilitato.Size = New System.Drawing.Size(184, 15)
        Me.LabelAgentiDisabilitato.Text = "Nessun agente configurato »"
        Me.LabelAgentiDisabilitato.AutoSize = False
        Me.LabelAgentiDisabilitato.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxVuotoPagamenti.Controls.Add(Me.LabelAgentiDisabilitato)
        '
        'GroupBox30
        '
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Location = New System.Drawing.Point(2, 66)
        Me.GroupBox30.Size = New System.Drawing.Size(196, 42)
        Me.GroupBox30.Text = "Liquidazione IVA"
        Me.TabPageVarie.Controls.Add(Me.GroupBox30)
        '
        'DataLiquidazioneIva
        '
        Me.DataLiquidazioneIva.Name = "DataLiquidazioneIva"
        Me.DataLiquidazioneIva.Location = New System.Drawing.Point(4, 15)
        Me.DataLiquidazioneIva.Size = New System.Drawing.Size(90, 21)
        Me.GroupBox30.Controls.Add(Me.DataLiquidazioneIva)
        '
        'GroupBoxSpeseIncasso
        '
        Me.GroupBoxSpeseIncasso.Name = "GroupBoxSpeseIncasso"
        Me.GroupBoxSpeseIncasso.Location = New System.Drawing.Point(2, 110)
        Me.GroupBoxSpeseIncasso.Size = New System.Drawing.Size(196, 66)
        Me.GroupBoxSpeseIncasso.Text = "Spese di incasso"
        Me.TabPageVarie.Controls.Add(Me.GroupBoxSpeseIncasso)
        '
        'LabelDescrizioneSpeseIncasso
        '
        Me.LabelDescrizioneSpeseIncasso.Name = "LabelDescrizioneSpeseIncasso"
        Me.LabelDescrizioneSpeseIncasso.Location = New System.Drawing.Point(5, 18)
        Me.LabelDescrizioneSpeseIncasso.Size = New System.Drawing.Size(184, 15)
        Me.LabelDescrizioneSpeseIncasso.Text = "Descrizione ..."
        Me.LabelDescrizioneSpeseIncasso.AutoSize = False
        Me.LabelDescrizioneSpeseIncasso.BackColor = System.Drawing.Color.White
        Me.LabelDescrizioneSpeseIncasso.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxSpeseIncasso.Controls.Add(Me.LabelDescrizioneSpeseIncasso)
        '
        'DescrizioneSpeseIncasso
        '
        Me.DescrizioneSpeseIncasso.Name = "DescrizioneSpeseIncasso"
        Me.DescrizioneSpeseIncasso.Location = New System.Drawing.Point(4, 15)
        Me.DescrizioneSpeseIncasso.Size = New System.Drawing.Size(188, 21)
        Me.GroupBoxSpeseIncasso.Controls.Add(Me.DescrizioneSpeseIncasso)
        '
        'LabelImportoSpeseIncasso
        '
        Me.LabelImportoSpeseIncasso.Name = "LabelImportoSpeseIncasso"
        Me.LabelImportoSpeseIncasso.Location = New System.Drawing.Point(5, 42)
        Me.LabelImportoSpeseIncasso.Size = New System.Drawing.Size(66, 15)
        Me.LabelImportoSpeseIncasso.Text = "Importo"
        Me.LabelImportoSpeseIncasso.AutoSize = False
        Me.LabelImportoSpeseIncasso.BackColor = System.Drawing.Color.White
        Me.LabelImportoSpeseIncasso.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxSpeseIncasso.Controls.Add(Me.LabelImportoSpeseIncasso)
        '
        'ImportoSpeseIncasso
        '
        Me.ImportoSpeseIncasso.Name = "ImportoSpeseIncasso"
        Me.ImportoSpeseIncasso.Location = New System.Drawing.Point(4, 39)
        Me.ImportoSpeseIncasso.Size = New System.Drawing.Size(70, 21)
        Me.GroupBoxSpeseIncasso.Controls.Add(Me.ImportoSpeseIncasso)
        '
        'LabelCodiceIvaSpeseIncasso
        '
        Me.LabelCodiceIvaSpeseIncasso.Name = "LabelCodiceIvaSpeseIncasso"
        Me.LabelCodiceIvaSpeseIncasso.Location = New System.Drawing.Point(79, 42)
        Me.LabelCodiceIvaSpeseIncasso.Size = New System.Drawing.Size(48, 15)
        Me.LabelCodiceIvaSpeseIncasso.Text = "Iva"
        Me.LabelCodiceIvaSpeseIncasso.AutoSize = False
        Me.LabelCodiceIvaSpeseIncasso.BackColor = System.Drawing.Color.White
        Me.LabelCodiceIvaSpeseIncasso.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxSpeseIncasso.Controls.Add(Me.LabelCodiceIvaSpeseIncasso)
        '
        'CodiceIvaSpeseIncasso
        '
        Me.CodiceIvaSpeseIncasso.Name = "CodiceIvaSpeseIncasso"
        Me.CodiceIvaSpeseIncasso.Location = New System.Drawing.Point(78, 39)
        Me.CodiceIvaSpeseIncasso.Size = New System.Drawing.Size(70, 23)
        Me.GroupBoxSpeseIncasso.Controls.Add(Me.CodiceIvaSpeseIncasso)
        '
        'ResetCampiSpeseIncasso
        '
        Me.ResetCampiSpeseIncasso.Name = "ResetCampiSpeseIncasso"
        Me.ResetCampiSpeseIncasso.Location = New System.Drawing.Point(152, 38)
        Me.ResetCampiSpeseIncasso.Size = New System.Drawing.Size(26, 24)
        Me.ResetCampiSpeseIncasso.Text = "X"
        Me.GroupBoxSpeseIncasso.Controls.Add(Me.ResetCampiSpeseIncasso)
        '
        'TabPageBanca
        '
        Me.TabPageBanca.Name = "TabPageBanca"
        Me.TabPageBanca.Text = "Banca"
        Me.TabPageBanca.AutoScroll = True
        '
        'GroupBoxBancaPropria
        '
        Me.GroupBoxBancaPropria.Name = "GroupBoxBancaPropria"
        Me.GroupBoxBancaPropria.Location = New System.Drawing.Point(2, 2)
        Me.GroupBoxBancaPropria.Size = New System.Drawing.Size(196, 174)
        Me.GroupBoxBancaPropria.Text = "Banca di appoggio"
        Me.TabPageBanca.Controls.Add(Me.GroupBoxBancaPropria)
        '
        'LabelCodiceBanca
        '
        Me.LabelCodiceBanca.Name = "LabelCodiceBanca"
        Me.LabelCodiceBanca.Location = New System.Drawing.Point(5, 18)
        Me.LabelCodiceBanca.Size = New System.Drawing.Size(50, 15)
        Me.LabelCodiceBanca.Text = "Codice"
        Me.LabelCodiceBanca.AutoSize = False
        Me.LabelCodiceBanca.BackColor = System.Drawing.Color.White
        Me.LabelCodiceBanca.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxBancaPropria.Controls.Add(Me.LabelCodiceBanca)
        '
        'CodiceBanca
        '
        Me.CodiceBanca.Name = "CodiceBanca"
        Me.CodiceBanca.Location = New System.Drawing.Point(4, 15)
        Me.CodiceBanca.Size = New System.Drawing.Size(70, 23)
        Me.GroupBoxBancaPropria.Controls.Add(Me.CodiceBanca)
        '
        'InserisciBanca
        '
        Me.InserisciBanca.Name = "InserisciBanca"
        Me.InserisciBanca.Location = New System.Drawing.Point(76, 14)
        Me.InserisciBanca.Size = New System.Drawing.Size(58, 24)
        Me.InserisciBanca.Text = "Inserisci"
        Me.GroupBoxBancaPropria.Controls.Add(Me.InserisciBanca)
        '
        'CancellaDatiBanca
        '
        Me.CancellaDatiBanca.Name = "CancellaDatiBanca"
        Me.CancellaDatiBanca.Location = New System.Drawing.Point(136, 14)
        Me.CancellaDatiBanca.Size = New System.Drawing.Size(56, 24)
        Me.CancellaDatiBanca.Text = "Pulisci"
        Me.GroupBoxBancaPropria.Controls.Add(Me.CancellaDatiBanca)
        '
        'LabelBancaBanca
        '
        Me.LabelBancaBanca.Name = "LabelBancaBanca"
        Me.LabelBancaBanca.Location = New System.Drawing.Point(5, 44)
        Me.LabelBancaBanca.Size = New System.Drawing.Size(184, 15)
        Me.LabelBancaBanca.Text = "Banca ..."
        Me.LabelBancaBanca.AutoSize = False
        Me.LabelBancaBanca.BackColor = System.Drawing.Color.White
        Me.LabelBancaBanca.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxBancaPropria.Controls.Add(Me.LabelBancaBanca)
        '
        'Banca
        '
        Me.Banca.Name = "Banca"
        Me.Banca.Location = New System.Drawing.Point(4, 41)
        Me.Banca.Size = New System.Drawing.Size(188, 21)
        Me.GroupBoxBancaPropria.Controls.Add(Me.Banca)
        '
        'LabelAgenziaBanca
        '
        Me.LabelAgenziaBanca.Name = "LabelAgenziaBanca"
        Me.LabelAgenziaBanca.Location = New System.Drawing.Point(5, 68)
        Me.LabelAgenziaBanca.Size = New System.Drawing.Size(184, 15)
        Me.LabelAgenziaBanca.Text = "Agenzia ..."
        Me.LabelAgenziaBanca.AutoSize = False
        Me.LabelAgenziaBanca.BackColor = System.Drawing.Color.White
        Me.LabelAgenziaBanca.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxBancaPropria.Controls.Add(Me.LabelAgenziaBanca)
        '
        'Agenzia
        '
        Me.Agenzia.Name = "Agenzia"
        Me.Agenzia.Location = New System.Drawing.Point(4, 65)
        Me.Agenzia.Size = New System.Drawing.Size(188, 21)
        Me.GroupBoxBancaPropria.Controls.Add(Me.Agenzia)
        '
        'LabelIbanBanca
        '
        Me.LabelIbanBanca.Name = "LabelIbanBanca"
        Me.LabelIbanBanca.Location = New System.Drawing.Point(5, 92)
        Me.LabelIbanBanca.Size = New System.Drawing.Size(184, 15)
        Me.LabelIbanBanca.Text = "IBAN ..."
        Me.LabelIbanBanca.AutoSize = False
        Me.LabelIbanBanca.BackColor = System.Drawing.Color.White
        Me.LabelIbanBanca.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxBancaPropria.Controls.Add(Me.LabelIbanBanca)
        '
        'Iban
        '
        Me.Iban.Name = "Iban"
        Me.Iban.Location = New System.Drawing.Point(4, 89)
        Me.Iban.Size = New System.Drawing.Size(188, 21)
        Me.GroupBoxBancaPropria.Controls.Add(Me.Iban)
        '
        'LabelBicBanca
        '
        Me.LabelBicBanca.Name = "LabelBicBanca"
        Me.LabelBicBanca.Location = New System.Drawing.Point(5, 116)
        Me.LabelBicBanca.Size = New System.Drawing.Size(184, 15)
        Me.LabelBicBanca.Text = "BIC ..."
        Me.LabelBicBanca.AutoSize = False
        Me.LabelBicBanca.BackColor = System.Drawing.Color.White
        Me.LabelBicBanca.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxBancaPropria.Controls.Add(Me.LabelBicBanca)
        '
        'Bic
        '
        Me.Bic.Name = "Bic"
        Me.Bic.Location = New System.Drawing.Point(4, 113)
        Me.Bic.Size = New System.Drawing.Size(188, 21)
        Me.GroupBoxBancaPropria.Controls.Add(Me.Bic)
        '
        'TabPageBancaCliente
        '
        Me.TabPageBancaCliente.Name = "TabPageBancaCliente"
        Me.TabPageBancaCliente.Text = "Banca Cliente"
        Me.TabPageBancaCliente.AutoScroll = True
        '
        'GroupBoxBancaCliente
        '
        Me.GroupBoxBancaCliente.Name = "GroupBoxBancaCliente"
        Me.GroupBoxBancaCliente.Location = New System.Drawing.Point(2, 2)
        Me.GroupBoxBancaCliente.Size = New System.Drawing.Size(196, 174)
        Me.GroupBoxBancaCliente.Text = "Banca"
        Me.TabPageBancaCliente.Controls.Add(Me.GroupBoxBancaCliente)
        '
        'CancellaDatiBancaCliente
        '
        Me.CancellaDatiBancaCliente.Name = "CancellaDatiBancaCliente"
        Me.CancellaDatiBancaCliente.Location = New System.Drawing.Point(132, 0)
        Me.CancellaDatiBancaCliente.Size = New System.Drawing.Size(60, 17)
        Me.CancellaDatiBancaCliente.Text = "Pulisci"
        Me.CancellaDatiBancaCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBoxBancaCliente.Controls.Add(Me.CancellaDatiBancaCliente)
        '
        'LabelDescrizioneBancaCliente
        '
        Me.LabelDescrizioneBancaCliente.Name = "LabelDescrizioneBancaCliente"
        Me.LabelDescrizioneBancaCliente.Location = New System.Drawing.Point(5, 23)
        Me.LabelDescrizioneBancaCliente.Size = New System.Drawing.Size(184, 15)
        Me.LabelDescrizioneBancaCliente.Text = "Banca ..."
        Me.LabelDescrizioneBancaCliente.AutoSize = False
        Me.LabelDescrizioneBancaCliente.BackColor = System.Drawing.Color.White
        Me.LabelDescrizioneBancaCliente.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxBancaCliente.Controls.Add(Me.LabelDescrizioneBancaCliente)
        '
        'DescrizioneBancaCliente
        '
        Me.DescrizioneBancaCliente.Name = "DescrizioneBancaCliente"
        Me.DescrizioneBancaCliente.Location = New System.Drawing.Point(4, 20)
        Me.DescrizioneBancaCliente.Size = New System.Drawing.Size(188, 21)
        Me.GroupBoxBancaCliente.Controls.Add(Me.DescrizioneBancaCliente)
        '
        'LabelAgenziaBancaCliente
        '
        Me.LabelAgenziaBancaCliente.Name = "LabelAgenziaBancaCliente"
        Me.LabelAgenziaBancaCliente.Location = New System.Drawing.Point(5, 47)
        Me.LabelAgenziaBancaCliente.Size = New System.Drawing.Size(184, 15)
        Me.LabelAgenziaBancaCliente.Text = "Agenzia ..."
        Me.LabelAgenziaBancaCliente.AutoSize = False
        Me.LabelAgenziaBancaCliente.BackColor = System.Drawing.Color.White
        Me.LabelAgenziaBancaCliente.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxBancaCliente.Controls.Add(Me.LabelAgenziaBancaCliente)
        '
        'AgenziaBancaCliente
        '
        Me.AgenziaBancaCliente.Name = "AgenziaBancaCliente"
        Me.AgenziaBancaCliente.Location = New System.Drawing.Point(4, 44)
        Me.AgenziaBancaCliente.Size = New System.Drawing.Size(188, 21)
        Me.GroupBoxBancaCliente.Controls.Add(Me.AgenziaBancaCliente)
        '
        'LabelIbanBancaCliente
        '
        Me.LabelIbanBancaCliente.Name = "LabelIbanBancaCliente"
        Me.LabelIbanBancaCliente.Location = New System.Drawing.Point(5, 71)
        Me.LabelIbanBancaCliente.Size = New System.Drawing.Size(184, 15)
        Me.LabelIbanBancaCliente.Text = "IBAN ..."
        Me.LabelIbanBancaCliente.AutoSize = False
        Me.LabelIbanBancaCliente.BackColor = System.Drawing.Color.White
        Me.LabelIbanBancaCliente.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxBancaCliente.Controls.Add(Me.LabelIbanBancaCliente)
        '
        'IbanBancaCliente
        '
        Me.IbanBancaCliente.Name = "IbanBancaCliente"
        Me.IbanBancaCliente.Location = New System.Drawing.Point(4, 68)
        Me.IbanBancaCliente.Size = New System.Drawing.Size(188, 21)
        Me.GroupBoxBancaCliente.Controls.Add(Me.IbanBancaCliente)
        '
        'LabelBicBancaCliente
        '
        Me.LabelBicBancaCliente.Name = "LabelBicBancaCliente"
        Me.LabelBicBancaCliente.Location = New System.Drawing.Point(5, 95)
        Me.LabelBicBancaCliente.Size = New System.Drawing.Size(184, 15)
        Me.LabelBicBancaCliente.Text = "BIC ..."
        Me.LabelBicBancaCliente.AutoSize = False
        Me.LabelBicBancaCliente.BackColor = System.Drawing.Color.White
        Me.LabelBicBancaCliente.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxBancaCliente.Controls.Add(Me.LabelBicBancaCliente)
        '
        'BicBancaCliente
        '
        Me.BicBancaCliente.Name = "BicBancaCliente"
        Me.BicBancaCliente.Location = New System.Drawing.Point(4, 92)
        Me.BicBancaCliente.Size = New System.Drawing.Size(188, 21)
        Me.GroupBoxBancaCliente.Controls.Add(Me.BicBancaCliente)
        '
        'LabelNoteBancaCliente
        '
        Me.LabelNoteBancaCliente.Name = "LabelNoteBancaCliente"
        Me.LabelNoteBancaCliente.Location = New System.Drawing.Point(5, 119)
        Me.LabelNoteBancaCliente.Size = New System.Drawing.Size(184, 15)
        Me.LabelNoteBancaCliente.Text = "Note ..."
        Me.LabelNoteBancaCliente.AutoSize = False
        Me.LabelNoteBancaCliente.BackColor = System.Drawing.Color.White
        Me.LabelNoteBancaCliente.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxBancaCliente.Controls.Add(Me.LabelNoteBancaCliente)
        '
        'NoteBancaCliente
        '
        Me.NoteBancaCliente.Name = "NoteBancaCliente"
        Me.NoteBancaCliente.Location = New System.Drawing.Point(4, 116)
        Me.NoteBancaCliente.Size = New System.Drawing.Size(188, 21)
        Me.GroupBoxBancaCliente.Controls.Add(Me.NoteBancaCliente)
        '
        'Righe
        '
        Me.Righe.Name = "Righe"
        Me.Righe.Location = New System.Drawing.Point(4, 269)
        Me.Righe.Size = New System.Drawing.Size(1051, 264)
        Me.Righe.RowHeadersWidth = 24
        Me.Righe.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.Righe)
        '
        'InfoRighe
        '
        Me.InfoRighe.Name = "InfoRighe"
        Me.InfoRighe.Location = New System.Drawing.Point(4, 536)
        Me.InfoRighe.Size = New System.Drawing.Size(1051, 16)
        Me.InfoRighe.Text = ""
        Me.InfoRighe.AutoSize = False
        Me.InfoRighe.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.InfoRighe.ForeColor = System.Drawing.Color.Gray
        Me.Controls.Add(Me.InfoRighe)
        '
        'TabControl1
        '
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Location = New System.Drawing.Point(1059, 269)
        Me.TabControl1.Size = New System.Drawing.Size(209, 200)
        Me.TabControl1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.TabControl1)
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Righe"
        Me.TabPage1.AutoScroll = True
        '
        'ApriMagazzino
        '
        Me.ApriMagazzino.Name = "ApriMagazzino"
        Me.ApriMagazzino.Location = New System.Drawing.Point(3, 3)
        Me.ApriMagazzino.Size = New System.Drawing.Size(195, 24)
        Me.ApriMagazzino.Text = "Apri Elenco Articoli"
        Me.TabPage1.Controls.Add(Me.ApriMagazzino)
        '
        'FunzioniRighe
        '
        Me.FunzioniRighe.Name = "FunzioniRighe"
        Me.FunzioniRighe.Location = New System.Drawing.Point(3, 30)
        Me.FunzioniRighe.Size = New System.Drawing.Size(195, 23)
        Me.FunzioniRighe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FunzioniRighe.Items.AddRange(New Object() {"-----------------  Funzioni Righe", "Inserisci Riga", "Aggiungi Riga", "Cancella Riga", "Inserisci Rivalsa INPS", "Inserisci Contributo Cassa", "Inserisci Macro", "Aggiungi saldo precedente"})
        Me.FunzioniRighe.Text = "-----------------  Funzioni Righe"
        Me.TabPage1.Controls.Add(Me.FunzioniRighe)
        '
        'VisualizzaNote
        '
        Me.VisualizzaNote.Name = "VisualizzaNote"
        Me.VisualizzaNote.Location = New System.Drawing.Point(3, 56)
        Me.VisualizzaNote.Size = New System.Drawing.Size(96, 24)
        Me.VisualizzaNote.Text = "Note"
        Me.TabPage1.Controls.Add(Me.VisualizzaNote)
        '
        'VisualizzaDatiAccompagnatori
        '
        Me.VisualizzaDatiAccompagnatori.Name = "VisualizzaDatiAccompagnatori"
        Me.VisualizzaDatiAccompagnatori.Location = New System.Drawing.Point(102, 56)
        Me.VisualizzaDatiAccompagnatori.Size = New System.Drawing.Size(96, 24)
        Me.VisualizzaDatiAccompagnatori.Text = "Trasporto"
        Me.TabPage1.Controls.Add(Me.VisualizzaDatiAccompagnatori)
        '
        'LabelListinoInUso
        '
        Me.LabelListinoInUso.Name = "LabelListinoInUso"
        Me.LabelListinoInUso.Location = New System.Drawing.Point(3, 83)
        Me.LabelListinoInUso.Size = New System.Drawing.Size(195, 15)
        Me.LabelListinoInUso.Text = ""
        Me.TabPage1.Controls.Add(Me.LabelListinoInUso)
        '
        'GroupBox15
        '
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Location = New System.Drawing.Point(0, 97)
        Me.GroupBox15.Size = New System.Drawing.Size(201, 78)
        Me.GroupBox15.Text = ""
        Me.TabPage1.Controls.Add(Me.GroupBox15)
        '
        'VisualizzaMagazziniInRighe
        '
        Me.VisualizzaMagazziniInRighe.Name = "VisualizzaMagazziniInRighe"
        Me.VisualizzaMagazziniInRighe.Location = New System.Drawing.Point(3, 1)
        Me.VisualizzaMagazziniInRighe.Size = New System.Drawing.Size(195, 22)
        Me.VisualizzaMagazziniInRighe.Text = "Magazzini nelle righe"
        Me.VisualizzaMagazziniInRighe.Appearance = System.Windows.Forms.Appearance.Button
        Me.GroupBox15.Controls.Add(Me.VisualizzaMagazziniInRighe)
        '
        'VisualizzaSeriali
        '
        Me.VisualizzaSeriali.Name = "VisualizzaSeriali"
        Me.VisualizzaSeriali.Location = New System.Drawing.Point(3, 27)
        Me.VisualizzaSeriali.Size = New System.Drawing.Size(195, 22)
        Me.VisualizzaSeriali.Text = "Seriali"
        Me.VisualizzaSeriali.Appearance = System.Windows.Forms.Appearance.Button
        Me.GroupBox15.Controls.Add(Me.VisualizzaSeriali)
        '
        'VisualizzaLotti
        '
        Me.VisualizzaLotti.Name = "VisualizzaLotti"
        Me.VisualizzaLotti.Location = New System.Drawing.Point(3, 53)
        Me.VisualizzaLotti.Size = New System.Drawing.Size(195, 22)
        Me.VisualizzaLotti.Text = "Lotti"
        Me.VisualizzaLotti.Appearance = System.Windows.Forms.Appearance.Button
        Me.GroupBox15.Controls.Add(Me.VisualizzaLotti)
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Selezione"
        Me.TabPage2.AutoScroll = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox27.Size = New System.Drawing.Size(196, 96)
        Me.GroupBox27.Text = "Seleziona nelle righe"
        Me.TabPage2.Controls.Add(Me.GroupBox27)
        '
        'Label60
        '
        Me.Label60.Name = "Label60"
        Me.Label60.Location = New System.Drawing.Point(4, 19)
        Me.Label60.Size = New System.Drawing.Size(56, 15)
        Me.Label60.Text = "Evaso"
        Me.Label60.AutoSize = False
        Me.GroupBox27.Controls.Add(Me.Label60)
        '
        'SelezionaEvaso
        '
        Me.SelezionaEvaso.Name = "SelezionaEvaso"
        Me.SelezionaEvaso.Location = New System.Drawing.Point(62, 15)
        Me.SelezionaEvaso.Size = New System.Drawing.Size(64, 23)
        Me.SelezionaEvaso.Text = "Tutte"
        Me.GroupBox27.Controls.Add(Me.SelezionaEvaso)
        '
        'DeselezionaEvaso
        '
        Me.DeselezionaEvaso.Name = "DeselezionaEvaso"
        Me.DeselezionaEvaso.Location = New System.Drawing.Point(128, 15)
        Me.DeselezionaEvaso.Size = New System.Drawing.Size(64, 23)
        Me.DeselezionaEvaso.Text = "Nessuna"
        Me.GroupBox27.Controls.Add(Me.DeselezionaEvaso)
        '
        'Label61
        '
        Me.Label61.Name = "Label61"
        Me.Label61.Location = New System.Drawing.Point(4, 44)
        Me.Label61.Size = New System.Drawing.Size(56, 15)
        Me.Label61.Text = "Ritenuta"
        Me.Label61.AutoSize = False
        Me.GroupBox27.Controls.Add(Me.Label61)
        '
        'SelezionaRitenute
        '
        Me.SelezionaRitenute.Name = "SelezionaRitenute"
        Me.SelezionaRitenute.Location = New System.Drawing.Point(62, 40)
        Me.SelezionaRitenute.Size = New System.Drawing.Size(64, 23)
        Me.SelezionaRitenute.Text = "Tutte"
        Me.GroupBox27.Controls.Add(Me.SelezionaRitenute)
        '
        'DeselezionaRitenute
        '
        Me.DeselezionaRitenute.Name = "DeselezionaRitenute"
        Me.DeselezionaRitenute.Location = New System.Drawing.Point(128, 40)
        Me.DeselezionaRitenute.Size = New System.Drawing.Size(64, 23)
        Me.DeselezionaRitenute.Text = "Nessuna"
        Me.GroupBox27.Controls.Add(Me.DeselezionaRitenute)
        '
        'Label62
        '
        Me.Label62.Name = "Label62"
        Me.Label62.Location = New System.Drawing.Point(4, 69)
        Me.Label62.Size = New System.Drawing.Size(56, 15)
        Me.Label62.Text = "Enasarco"
        Me.Label62.AutoSize = False
        Me.GroupBox27.Controls.Add(Me.Label62)
        '
        'SelezionaEnasarco
        '
        Me.SelezionaEnasarco.Name = "SelezionaEnasarco"
        Me.SelezionaEnasarco.Location = New System.Drawing.Point(62, 65)
        Me.SelezionaEnasarco.Size = New System.Drawing.Size(64, 23)
        Me.SelezionaEnasarco.Text = "Tutte"
        Me.GroupBox27.Controls.Add(Me.SelezionaEnasarco)
        '
        'DeselezionaEnasarco
        '
        Me.DeselezionaEnasarco.Name = "DeselezionaEnasarco"
        Me.DeselezionaEnasarco.Location = New System.Drawing.Point(128, 65)
        Me.DeselezionaEnasarco.Size = New System.Drawing.Size(64, 23)
        Me.DeselezionaEnasarco.Text = "Nessuna"
        Me.GroupBox27.Controls.Add(Me.DeselezionaEnasarco)
        '
        'ReimpostaLarghezzaColonne
        '
        Me.ReimpostaLarghezzaColonne.Name = "ReimpostaLarghezzaColonne"
        Me.ReimpostaLarghezzaColonne.Location = New System.Drawing.Point(2, 102)
        Me.ReimpostaLarghezzaColonne.Size = New System.Drawing.Size(196, 25)
        Me.ReimpostaLarghezzaColonne.Text = "Larghezza colonne iniziale"
        Me.TabPage2.Controls.Add(Me.ReimpostaLarghezzaColonne)
        '
        'GroupBox37
        '
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Location = New System.Drawing.Point(1059, 471)
        Me.GroupBox37.Size = New System.Drawing.Size(209, 88)
        Me.GroupBox37.Text = "Opzioni"
        Me.GroupBox37.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.GroupBox37)
        '
        'SplitPayment
        '
        Me.SplitPayment.Name = "SplitPayment"
        Me.SplitPayment.Location = New System.Drawing.Point(4, 13)
        Me.SplitPayment.Size = New System.Drawing.Size(100, 17)
        Me.SplitPayment.Text = "Split payment"
        Me.GroupBox37.Controls.Add(Me.SplitPayment)
        '
        'Label96
        '
        Me.Label96.Name = "Label96"
        Me.Label96.Location = New System.Drawing.Point(4, 30)
        Me.Label96.Size = New System.Drawing.Size(96, 15)
        Me.Label96.Text = "Esigibilità IVA:"
        Me.Label96.AutoSize = False
        Me.GroupBox37.Controls.Add(Me.Label96)
        '
        'LabelSplitPayment
        '
        Me.LabelSplitPayment.Name = "LabelSplitPayment"
        Me.LabelSplitPayment.Location = New System.Drawing.Point(0, 0)
        Me.LabelSplitPayment.Size = New System.Drawing.Size(96, 15)
        Me.LabelSplitPayment.Text = "SPLIT PAYMENT"
        Me.LabelSplitPayment.AutoSize = False
        Me.LabelSplitPayment.Visible = False
        Me.GroupBox37.Controls.Add(Me.LabelSplitPayment)
        '
        'LabelEsigibilitaIva
        '
        Me.LabelEsigibilitaIva.Name = "LabelEsigibilitaIva"
        Me.LabelEsigibilitaIva.Location = New System.Drawing.Point(102, 30)
        Me.LabelEsigibilitaIva.Size = New System.Drawing.Size(102, 15)
        Me.LabelEsigibilitaIva.Text = ""
        Me.LabelEsigibilitaIva.AutoSize = False
        Me.GroupBox37.Controls.Add(Me.LabelEsigibilitaIva)
        '
        'Label67
        '
        Me.Label67.Name = "Label67"
        Me.Label67.Location = New System.Drawing.Point(4, 46)
        Me.Label67.Size = New System.Drawing.Size(96, 15)
        Me.Label67.Text = "Prezzi:"
        Me.Label67.AutoSize = False
        Me.GroupBox37.Controls.Add(Me.Label67)
        '
        'LabelModalitaPrezzi
        '
        Me.LabelModalitaPrezzi.Name = "LabelModalitaPrezzi"
        Me.LabelModalitaPrezzi.Location = New System.Drawing.Point(102, 46)
        Me.LabelModalitaPrezzi.Size = New System.Drawing.Size(102, 15)
        Me.LabelModalitaPrezzi.Text = ""
        Me.LabelModalitaPrezzi.AutoSize = False
        Me.GroupBox37.Controls.Add(Me.LabelModalitaPrezzi)
        '
        'AbilitaScontoNettoDaPagare
        '
        Me.AbilitaScontoNettoDaPagare.Name = "AbilitaScontoNettoDaPagare"
        Me.AbilitaScontoNettoDaPagare.Location = New System.Drawing.Point(4, 64)
        Me.AbilitaScontoNettoDaPagare.Size = New System.Drawing.Size(100, 18)
        Me.AbilitaScontoNettoDaPagare.Text = "Sconto netto %"
        Me.GroupBox37.Controls.Add(Me.AbilitaScontoNettoDaPagare)
        '
        'PercentualeScontoNettoDaPagare
        '
        Me.PercentualeScontoNettoDaPagare.Name = "PercentualeScontoNettoDaPagare"
        Me.PercentualeScontoNettoDaPagare.Location = New System.Drawing.Point(104, 63)
        Me.PercentualeScontoNettoDaPagare.Size = New System.Drawing.Size(40, 21)
        Me.GroupBox37.Controls.Add(Me.PercentualeScontoNettoDaPagare)
        '
        'InformazioniScontoNettoDaPagare
        '
        Me.InformazioniScontoNettoDaPagare.Name = "InformazioniScontoNettoDaPagare"
        Me.InformazioniScontoNettoDaPagare.Location = New System.Drawing.Point(148, 65)
        Me.InformazioniScontoNettoDaPagare.Size = New System.Drawing.Size(17, 17)
        Me.GroupBox37.Controls.Add(Me.InformazioniScontoNettoDaPagare)
        '
        'LabelNettoDaPagare
        '
        Me.LabelNettoDaPagare.Name = "LabelNettoDaPagare"
        Me.LabelNettoDaPagare.Location = New System.Drawing.Point(168, 67)
        Me.LabelNettoDaPagare.Size = New System.Drawing.Size(38, 13)
        Me.LabelNettoDaPagare.Text = ""
        Me.LabelNettoDaPagare.AutoSize = False
        Me.LabelNettoDaPagare.Visible = False
        Me.GroupBox37.Controls.Add(Me.LabelNettoDaPagare)
        '
        'TabControlTotali
        '
        Me.TabControlTotali.Name = "TabControlTotali"
        Me.TabControlTotali.Location = New System.Drawing.Point(1059, 561)
        Me.TabControlTotali.Size = New System.Drawing.Size(209, 123)
        Me.TabControlTotali.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.TabControlTotali)
        '
        'TabPageImporti
        '
        Me.TabPageImporti.Name = "TabPageImporti"
        Me.TabPageImporti.Text = "Importi"
        Me.TabPageImporti.AutoScroll = True
        '
        'GrigliaTotaliImporti
        '
        Me.GrigliaTotaliImporti.Name = "GrigliaTotaliImporti"
        Me.GrigliaTotaliImporti.Location = New System.Drawing.Point(0, 0)
        Me.GrigliaTotaliImporti.Size = New System.Drawing.Size(201, 90)
        Me.GrigliaTotaliImporti.AllowUserToAddRows = False
        Me.GrigliaTotaliImporti.RowHeadersWidth = 24
        Me.GrigliaTotaliImporti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrigliaTotaliImporti.RowHeadersVisible = False
        Me.TabPageImporti.Controls.Add(Me.GrigliaTotaliImporti)
        '
        'TabPageQuantita
        '
        Me.TabPageQuantita.Name = "TabPageQuantita"
        Me.TabPageQuantita.Text = "Quantità"
        Me.TabPageQuantita.AutoScroll = True
        '
        'GrigliaTotaliQuantita
        '
        Me.GrigliaTotaliQuantita.Name = "GrigliaTotaliQuantita"
        Me.GrigliaTotaliQuantita.Location = New System.Drawing.Point(0, 0)
        Me.GrigliaTotaliQuantita.Size = New System.Drawing.Size(201, 90)
        Me.GrigliaTotaliQuantita.AllowUserToAddRows = False
        Me.GrigliaTotaliQuantita.RowHeadersWidth = 24
        Me.GrigliaTotaliQuantita.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrigliaTotaliQuantita.RowHeadersVisible = False
        Me.TabPageQuantita.Controls.Add(Me.GrigliaTotaliQuantita)
        '
        'GroupBox11
        '
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Location = New System.Drawing.Point(4, 556)
        Me.GroupBox11.Size = New System.Drawing.Size(330, 128)
        Me.GroupBox11.Text = "Riepilogo IVA e totali"
        Me.GroupBox11.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBox11)
        '
        'GrigliaIvaDocumento
        '
        Me.GrigliaIvaDocumento.Name = "GrigliaIvaDocumento"
        Me.GrigliaIvaDocumento.Location = New System.Drawing.Point(6, 14)
        Me.GrigliaIvaDocumento.Size = New System.Drawing.Size(318, 68)
        Me.GrigliaIvaDocumento.AllowUserToAddRows = False
        Me.GrigliaIvaDocumento.RowHeadersWidth = 24
        Me.GroupBox11.Controls.Add(Me.GrigliaIvaDocumento)
        '
        'Label68
        '
        Me.Label68.Name = "Label68"
        Me.Label68.Location = New System.Drawing.Point(6, 86)
        Me.Label68.Size = New System.Drawing.Size(96, 15)
        Me.Label68.Text = "Imponibile"
        Me.Label68.AutoSize = False
        Me.GroupBox11.Controls.Add(Me.Label68)
        '
        'TotaleImponibile
        '
        Me.TotaleImponibile.Name = "TotaleImponibile"
        Me.TotaleImponibile.Location = New System.Drawing.Point(102, 84)
        Me.TotaleImponibile.Size = New System.Drawing.Size(62, 19)
        Me.TotaleImponibile.Text = ""
        Me.TotaleImponibile.AutoSize = False
        Me.TotaleImponibile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TotaleImponibile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TotaleImponibile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox11.Controls.Add(Me.TotaleImponibile)
        '
        'Label69
        '
        Me.Label69.Name = "Label69"
        Me.Label69.Location = New System.Drawing.Point(168, 86)
        Me.Label69.Size = New System.Drawing.Size(96, 15)
        Me.Label69.Text = "IVA"
        Me.Label69.AutoSize = False
        Me.GroupBox11.Controls.Add(Me.Label69)
        '
        'TotaleIva
        '
        Me.TotaleIva.Name = "TotaleIva"
        Me.TotaleIva.Location = New System.Drawing.Point(264, 84)
        Me.TotaleIva.Size = New System.Drawing.Size(62, 19)
        Me.TotaleIva.Text = ""
        Me.TotaleIva.AutoSize = False
        Me.TotaleIva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TotaleIva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TotaleIva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox11.Controls.Add(Me.TotaleIva)
        '
        'Label76
        '
        Me.Label76.Name = "Label76"
        Me.Label76.Location = New System.Drawing.Point(6, 106)
        Me.Label76.Size = New System.Drawing.Size(96, 15)
        Me.Label76.Text = "Totale documento"
        Me.Label76.AutoSize = False
        Me.GroupBox11.Controls.Add(Me.Label76)
        '
        'TotaleDocumento
        '
        Me.TotaleDocumento.Name = "TotaleDocumento"
        Me.TotaleDocumento.Location = New System.Drawing.Point(102, 104)
        Me.TotaleDocumento.Size = New System.Drawing.Size(62, 19)
        Me.TotaleDocumento.Text = ""
        Me.TotaleDocumento.AutoSize = False
        Me.TotaleDocumento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TotaleDocumento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TotaleDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox11.Controls.Add(Me.TotaleDocumento)
        '
        'Label78
        '
        Me.Label78.Name = "Label78"
        Me.Label78.Location = New System.Drawing.Point(168, 106)
        Me.Label78.Size = New System.Drawing.Size(96, 15)
        Me.Label78.Text = "Netto da pagare"
        Me.Label78.AutoSize = False
        Me.GroupBox11.Controls.Add(Me.Label78)
        '
        'NettoDaPagare
        '
        Me.NettoDaPagare.Name = "NettoDaPagare"
        Me.NettoDaPagare.Location = New System.Drawing.Point(264, 104)
        Me.NettoDaPagare.Size = New System.Drawing.Size(62, 19)
        Me.NettoDaPagare.Text = ""
        Me.NettoDaPagare.AutoSize = False
        Me.NettoDaPagare.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NettoDaPagare.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.NettoDaPagare.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox11.Controls.Add(Me.NettoDaPagare)
        '
        'GroupBox8
        '
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Location = New System.Drawing.Point(338, 556)
        Me.GroupBox8.Size = New System.Drawing.Size(360, 32)
        Me.GroupBox8.Text = ""
        Me.GroupBox8.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBox8)
        '
        'LabelDescrizioneSpese
        '
        Me.LabelDescrizioneSpese.Name = "LabelDescrizioneSpese"
        Me.LabelDescrizioneSpese.Location = New System.Drawing.Point(5, 12)
        Me.LabelDescrizioneSpese.Size = New System.Drawing.Size(128, 15)
        Me.LabelDescrizioneSpese.Text = "Spese ..."
        Me.LabelDescrizioneSpese.AutoSize = False
        Me.LabelDescrizioneSpese.BackColor = System.Drawing.Color.White
        Me.LabelDescrizioneSpese.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox8.Controls.Add(Me.LabelDescrizioneSpese)
        '
        'DescrizioneSpese
        '
        Me.DescrizioneSpese.Name = "DescrizioneSpese"
        Me.DescrizioneSpese.Location = New System.Drawing.Point(4, 9)
        Me.DescrizioneSpese.Size = New System.Drawing.Size(150, 23)
        Me.GroupBox8.Controls.Add(Me.DescrizioneSpese)
        '
        'LabelImportoSpese
        '
        Me.LabelImportoSpese.Name = "LabelImportoSpese"
        Me.LabelImportoSpese.Location = New System.Drawing.Point(158, 13)
        Me.LabelImportoSpese.Size = New System.Drawing.Size(66, 15)
        Me.LabelImportoSpese.Text = "Importo"
        Me.LabelImportoSpese.AutoSize = False
        Me.LabelImportoSpese.BackColor = System.Drawing.Color.White
        Me.LabelImportoSpese.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox8.Controls.Add(Me.LabelImportoSpese)
        '
        'ImportoSpese
        '
        Me.ImportoSpese.Name = "ImportoSpese"
        Me.ImportoSpese.Location = New System.Drawing.Point(157, 10)
        Me.ImportoSpese.Size = New System.Drawing.Size(70, 21)
        Me.GroupBox8.Controls.Add(Me.ImportoSpese)
        '
        'LabelCodiceIvaSpese
        '
        Me.LabelCodiceIvaSpese.Name = "LabelCodiceIvaSpese"
        Me.LabelCodiceIvaSpese.Location = New System.Drawing.Point(231, 12)
        Me.LabelCodiceIvaSpese.Size = New System.Drawing.Size(38, 15)
        Me.LabelCodiceIvaSpese.Text = "Iva"
        Me.LabelCodiceIvaSpese.AutoSize = False
        Me.LabelCodiceIvaSpese.BackColor = System.Drawing.Color.White
        Me.LabelCodiceIvaSpese.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox8.Controls.Add(Me.LabelCodiceIvaSpese)
        '
        'IvaSpese
        '
        Me.IvaSpese.Name = "IvaSpese"
        Me.IvaSpese.Location = New System.Drawing.Point(230, 9)
        Me.IvaSpese.Size = New System.Drawing.Size(60, 23)
        Me.GroupBox8.Controls.Add(Me.IvaSpese)
        '
        'PulisciCampiSpese
        '
        Me.PulisciCampiSpese.Name = "PulisciCampiSpese"
        Me.PulisciCampiSpese.Location = New System.Drawing.Point(339, 12)
        Me.PulisciCampiSpese.Size = New System.Drawing.Size(17, 17)
        Me.PulisciCampiSpese.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBox8.Controls.Add(Me.PulisciCampiSpese)
        '
        'GroupBox31
        '
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Location = New System.Drawing.Point(338, 588)
        Me.GroupBox31.Size = New System.Drawing.Size(360, 32)
        Me.GroupBox31.Text = ""
        Me.GroupBox31.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBox31)
        '
        'LabelDescrizioneAcconto
        '
        Me.LabelDescrizioneAcconto.Name = "LabelDescrizioneAcconto"
        Me.LabelDescrizioneAcconto.Location = New System.Drawing.Point(5, 12)
        Me.LabelDescrizioneAcconto.Size = New System.Drawing.Size(128, 15)
        Me.LabelDescrizioneAcconto.Text = "Acconto ..."
        Me.LabelDescrizioneAcconto.AutoSize = False
        Me.LabelDescrizioneAcconto.BackColor = System.Drawing.Color.White
        Me.LabelDescrizioneAcconto.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox31.Controls.Add(Me.LabelDescrizioneAcconto)
        '
        'DescrizioneAcconto
        '
        Me.DescrizioneAcconto.Name = "DescrizioneAcconto"
        Me.DescrizioneAcconto.Location = New System.Drawing.Point(4, 9)
        Me.DescrizioneAcconto.Size = New System.Drawing.Size(150, 23)
        Me.GroupBox31.Controls.Add(Me.DescrizioneAcconto)
        '
        'LabelImportoAcconto
        '
        Me.LabelImportoAcconto.Name = "LabelImportoAcconto"
        Me.LabelImportoAcconto.Location = New System.Drawing.Point(158, 13)
        Me.LabelImportoAcconto.Size = New System.Drawing.Size(66, 15)
        Me.LabelImportoAcconto.Text = "Importo"
        Me.LabelImportoAcconto.AutoSize = False
        Me.LabelImportoAcconto.BackColor = System.Drawing.Color.White
        Me.LabelImportoAcconto.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox31.Controls.Add(Me.LabelImportoAcconto)
        '
        'ImportoAcconto
        '
        Me.ImportoAcconto.Name = "ImportoAcconto"
        Me.ImportoAcconto.Location = New System.Drawing.Point(157, 10)
        Me.ImportoAcconto.Size = New System.Drawing.Size(70, 21)
        Me.GroupBox31.Controls.Add(Me.ImportoAcconto)
        '
        'CodicePagamentoAcconto
        '
        Me.CodicePagamentoAcconto.Name = "CodicePagamentoAcconto"
        Me.CodicePagamentoAcconto.Location = New System.Drawing.Point(230, 10)
        Me.CodicePagamentoAcconto.Size = New System.Drawing.Size(30, 21)
        Me.GroupBox31.Controls.Add(Me.CodicePagamentoAcconto)
        '
        'PagamentoAcconto
        '
        Me.PagamentoAcconto.Name = "PagamentoAcconto"
        Me.PagamentoAcconto.Location = New System.Drawing.Point(263, 9)
        Me.PagamentoAcconto.Size = New System.Drawing.Size(66, 23)
        Me.GroupBox31.Controls.Add(Me.PagamentoAcconto)
        '
        'PulisciCampiAcconto
        '
        Me.PulisciCampiAcconto.Name = "PulisciCampiAcconto"
        Me.PulisciCampiAcconto.Location = New System.Drawing.Point(339, 12)
        Me.PulisciCampiAcconto.Size = New System.Drawing.Size(17, 17)
        Me.PulisciCampiAcconto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBox31.Controls.Add(Me.PulisciCampiAcconto)
        '
        'GroupBox35
        '
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Location = New System.Drawing.Point(338, 620)
        Me.GroupBox35.Size = New System.Drawing.Size(360, 32)
        Me.GroupBox35.Text = ""
        Me.GroupBox35.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBox35)
        '
        'LabelDescrizioneBollo
        '
        Me.LabelDescrizioneBollo.Name = "LabelDescrizioneBollo"
        Me.LabelDescrizioneBollo.Location = New System.Drawing.Point(5, 12)
        Me.LabelDescrizioneBollo.Size = New System.Drawing.Size(128, 15)
        Me.LabelDescrizioneBollo.Text = "Bollo ..."
        Me.LabelDescrizioneBollo.AutoSize = False
        Me.LabelDescrizioneBollo.BackColor = System.Drawing.Color.White
        Me.LabelDescrizioneBollo.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox35.Controls.Add(Me.LabelDescrizioneBollo)
        '
        'DescrizioneBollo
        '
        Me.DescrizioneBollo.Name = "DescrizioneBollo"
        Me.DescrizioneBollo.Location = New System.Drawing.Point(4, 9)
        Me.DescrizioneBollo.Size = New System.Drawing.Size(150, 23)
        Me.GroupBox35.Controls.Add(Me.DescrizioneBollo)
        '
        'LabelImportoBollo
        '
        Me.LabelImportoBollo.Name = "LabelImportoBollo"
        Me.LabelImportoBollo.Location = New System.Drawing.Point(158, 13)
        Me.LabelImportoBollo.Size = New System.Drawing.Size(66, 15)
        Me.LabelImportoBollo.Text = "Importo"
        Me.LabelImportoBollo.AutoSize = False
        Me.LabelImportoBollo.BackColor = System.Drawing.Color.White
        Me.LabelImportoBollo.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox35.Controls.Add(Me.LabelImportoBollo)
        '
        'ImportoBollo
        '
        Me.ImportoBollo.Name = "ImportoBollo"
        Me.ImportoBollo.Location = New System.Drawing.Point(157, 10)
        Me.ImportoBollo.Size = New System.Drawing.Size(70, 21)
        Me.GroupBox35.Controls.Add(Me.ImportoBollo)
        '
        'LabelNumeroBollo
        '
        Me.LabelNumeroBollo.Name = "LabelNumeroBollo"
        Me.LabelNumeroBollo.Location = New System.Drawing.Point(231, 13)
        Me.LabelNumeroBollo.Size = New System.Drawing.Size(46, 15)
        Me.LabelNumeroBollo.Text = "N°"
        Me.LabelNumeroBollo.AutoSize = False
        Me.LabelNumeroBollo.BackColor = System.Drawing.Color.White
        Me.LabelNumeroBollo.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox35.Controls.Add(Me.LabelNumeroBollo)
        '
        'NumeroBollo
        '
        Me.NumeroBollo.Name = "NumeroBollo"
        Me.NumeroBollo.Location = New System.Drawing.Point(230, 10)
        Me.NumeroBollo.Size = New System.Drawing.Size(50, 21)
        Me.GroupBox35.Controls.Add(Me.NumeroBollo)
        '
        'IvaBollo
        '
        Me.IvaBollo.Name = "IvaBollo"
        Me.IvaBollo.Location = New System.Drawing.Point(283, 9)
        Me.IvaBollo.Size = New System.Drawing.Size(46, 23)
        Me.GroupBox35.Controls.Add(Me.IvaBollo)
        '
        'PulisciCampiBollo
        '
        Me.PulisciCampiBollo.Name = "PulisciCampiBollo"
        Me.PulisciCampiBollo.Location = New System.Drawing.Point(339, 12)
        Me.PulisciCampiBollo.Size = New System.Drawing.Size(17, 17)
        Me.PulisciCampiBollo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBox35.Controls.Add(Me.PulisciCampiBollo)
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Location = New System.Drawing.Point(338, 652)
        Me.GroupBox2.Size = New System.Drawing.Size(360, 32)
        Me.GroupBox2.Text = ""
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBox2)
        '
        'TipoSottraiAggiungi
        '
        Me.TipoSottraiAggiungi.Name = "TipoSottraiAggiungi"
        Me.TipoSottraiAggiungi.Location = New System.Drawing.Point(4, 9)
        Me.TipoSottraiAggiungi.Size = New System.Drawing.Size(70, 23)
        Me.GroupBox2.Controls.Add(Me.TipoSottraiAggiungi)
        '
        'LabelDescrizioneAnticipazioni
        '
        Me.LabelDescrizioneAnticipazioni.Name = "LabelDescrizioneAnticipazioni"
        Me.LabelDescrizioneAnticipazioni.Location = New System.Drawing.Point(78, 12)
        Me.LabelDescrizioneAnticipazioni.Size = New System.Drawing.Size(108, 15)
        Me.LabelDescrizioneAnticipazioni.Text = "Anticipazione ..."
        Me.LabelDescrizioneAnticipazioni.AutoSize = False
        Me.LabelDescrizioneAnticipazioni.BackColor = System.Drawing.Color.White
        Me.LabelDescrizioneAnticipazioni.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox2.Controls.Add(Me.LabelDescrizioneAnticipazioni)
        '
        'DescrizioneSottraiAggiungi
        '
        Me.DescrizioneSottraiAggiungi.Name = "DescrizioneSottraiAggiungi"
        Me.DescrizioneSottraiAggiungi.Location = New System.Drawing.Point(77, 9)
        Me.DescrizioneSottraiAggiungi.Size = New System.Drawing.Size(130, 23)
        Me.GroupBox2.Controls.Add(Me.DescrizioneSottraiAggiungi)
        '
        'LabelImportoAnticipazione
        '
        Me.LabelImportoAnticipazione.Name = "LabelImportoAnticipazione"
        Me.LabelImportoAnticipazione.Location = New System.Drawing.Point(211, 13)
        Me.LabelImportoAnticipazione.Size = New System.Drawing.Size(66, 15)
        Me.LabelImportoAnticipazione.Text = "Importo"
        Me.LabelImportoAnticipazione.AutoSize = False
        Me.LabelImportoAnticipazione.BackColor = System.Drawing.Color.White
        Me.LabelImportoAnticipazione.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox2.Controls.Add(Me.LabelImportoAnticipazione)
        '
        'ImportoSottraiAggiungi
        '
        Me.ImportoSottraiAggiungi.Name = "ImportoSottraiAggiungi"
        Me.ImportoSottraiAggiungi.Location = New System.Drawing.Point(210, 10)
        Me.ImportoSottraiAggiungi.Size = New System.Drawing.Size(70, 21)
        Me.GroupBox2.Controls.Add(Me.ImportoSottraiAggiungi)
        '
        'PulisciCampiSottraiAggiungi
        '
        Me.PulisciCampiSottraiAggiungi.Name = "PulisciCampiSottraiAggiungi"
        Me.PulisciCampiSottraiAggiungi.Location = New System.Drawing.Point(339, 12)
        Me.PulisciCampiSottraiAggiungi.Size = New System.Drawing.Size(17, 17)
        Me.PulisciCampiSottraiAggiungi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBox2.Controls.Add(Me.PulisciCampiSottraiAggiungi)
        '
        'GroupBoxRitenuta
        '
        Me.GroupBoxRitenuta.Name = "GroupBoxRitenuta"
        Me.GroupBoxRitenuta.Location = New System.Drawing.Point(702, 556)
        Me.GroupBoxRitenuta.Size = New System.Drawing.Size(353, 64)
        Me.GroupBoxRitenuta.Text = "Ritenuta"
        Me.GroupBoxRitenuta.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBoxRitenuta)
        '
        'AbilitaRitenuta
        '
        Me.AbilitaRitenuta.Name = "AbilitaRitenuta"
        Me.AbilitaRitenuta.Location = New System.Drawing.Point(4, 10)
        Me.AbilitaRitenuta.Size = New System.Drawing.Size(70, 18)
        Me.AbilitaRitenuta.Text = "Applica"
        Me.GroupBoxRitenuta.Controls.Add(Me.AbilitaRitenuta)
        '
        'Label79
        '
        Me.Label79.Name = "Label79"
        Me.Label79.Location = New System.Drawing.Point(74, 11)
        Me.Label79.Size = New System.Drawing.Size(14, 15)
        Me.Label79.Text = "%"
        Me.Label79.AutoSize = False
        Me.GroupBoxRitenuta.Controls.Add(Me.Label79)
        '
        'PercentualeRitenuta
        '
        Me.PercentualeRitenuta.Name = "PercentualeRitenuta"
        Me.PercentualeRitenuta.Location = New System.Drawing.Point(88, 9)
        Me.PercentualeRitenuta.Size = New System.Drawing.Size(36, 21)
        Me.GroupBoxRitenuta.Controls.Add(Me.PercentualeRitenuta)
        '
        'Label81
        '
        Me.Label81.Name = "Label81"
        Me.Label81.Location = New System.Drawing.Point(126, 11)
        Me.Label81.Size = New System.Drawing.Size(28, 15)
        Me.Label81.Text = "su %"
        Me.Label81.AutoSize = False
        Me.GroupBoxRitenuta.Controls.Add(Me.Label81)
        '
        'PercentualeCalcoloRitenuta
        '
        Me.PercentualeCalcoloRitenuta.Name = "PercentualeCalcoloRitenuta"
        Me.PercentualeCalcoloRitenuta.Location = New System.Drawing.Point(154, 9)
        Me.PercentualeCalcoloRitenuta.Size = New System.Drawing.Size(36, 21)
        Me.GroupBoxRitenuta.Controls.Add(Me.PercentualeCalcoloRitenuta)
        '
        'RitenutaSuSpese
        '
        Me.RitenutaSuSpese.Name = "RitenutaSuSpese"
        Me.RitenutaSuSpese.Location = New System.Drawing.Point(194, 10)
        Me.RitenutaSuSpese.Size = New System.Drawing.Size(90, 18)
        Me.RitenutaSuSpese.Text = "su spese"
        Me.GroupBoxRitenuta.Controls.Add(Me.RitenutaSuSpese)
        '
        'RitenutaPagata
        '
        Me.RitenutaPagata.Name = "RitenutaPagata"
        Me.RitenutaPagata.Location = New System.Drawing.Point(286, 10)
        Me.RitenutaPagata.Size = New System.Drawing.Size(62, 18)
        Me.RitenutaPagata.Text = "pagata"
        Me.GroupBoxRitenuta.Controls.Add(Me.RitenutaPagata)
        '
        'Label84
        '
        Me.Label84.Name = "Label84"
        Me.Label84.Location = New System.Drawing.Point(4, 33)
        Me.Label84.Size = New System.Drawing.Size(70, 15)
        Me.Label84.Text = "Imponibile"
        Me.Label84.AutoSize = False
        Me.GroupBoxRitenuta.Controls.Add(Me.Label84)
        '
        'TotaleImponibileRitenuta
        '
        Me.TotaleImponibileRitenuta.Name = "TotaleImponibileRitenuta"
        Me.TotaleImponibileRitenuta.Location = New System.Drawing.Point(76, 31)
        Me.TotaleImponibileRitenuta.Size = New System.Drawing.Size(80, 21)
        Me.GroupBoxRitenuta.Controls.Add(Me.TotaleImponibileRitenuta)
        '
        'Label87
        '
        Me.Label87.Name = "Label87"
        Me.Label87.Location = New System.Drawing.Point(162, 33)
        Me.Label87.Size = New System.Drawing.Size(56, 15)
        Me.Label87.Text = "Ritenuta"
        Me.Label87.AutoSize = False
        Me.GroupBoxRitenuta.Controls.Add(Me.Label87)
        '
        'TotaleRitenuta
        '
        Me.TotaleRitenuta.Name = "TotaleRitenuta"
        Me.TotaleRitenuta.Location = New System.Drawing.Point(220, 31)
        Me.TotaleRitenuta.Size = New System.Drawing.Size(80, 21)
        Me.GroupBoxRitenuta.Controls.Add(Me.TotaleRitenuta)
        '
        'LabelCalcoloRitenuta
        '
        Me.LabelCalcoloRitenuta.Name = "LabelCalcoloRitenuta"
        Me.LabelCalcoloRitenuta.Location = New System.Drawing.Point(4, 53)
        Me.LabelCalcoloRitenuta.Size = New System.Drawing.Size(200, 11)
        Me.LabelCalcoloRitenuta.Text = ""
        Me.LabelCalcoloRitenuta.AutoSize = False
        Me.LabelCalcoloRitenuta.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.GroupBoxRitenuta.Controls.Add(Me.LabelCalcoloRitenuta)
        '
        'LabelCalcoloRitenutaImporto
        '
        Me.LabelCalcoloRitenutaImporto.Name = "LabelCalcoloRitenutaImporto"
        Me.LabelCalcoloRitenutaImporto.Location = New System.Drawing.Point(206, 53)
        Me.LabelCalcoloRitenutaImporto.Size = New System.Drawing.Size(140, 11)
        Me.LabelCalcoloRitenutaImporto.Text = ""
        Me.LabelCalcoloRitenutaImporto.AutoSize = False
        Me.LabelCalcoloRitenutaImporto.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.GroupBoxRitenuta.Controls.Add(Me.LabelCalcoloRitenutaImporto)
        '
        'GroupBoxEnasarco
        '
        Me.GroupBoxEnasarco.Name = "GroupBoxEnasarco"
        Me.GroupBoxEnasarco.Location = New System.Drawing.Point(702, 620)
        Me.GroupBoxEnasarco.Size = New System.Drawing.Size(353, 64)
        Me.GroupBoxEnasarco.Text = "Enasarco"
        Me.GroupBoxEnasarco.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBoxEnasarco)
        '
        'AbilitaEnasarco
        '
        Me.AbilitaEnasarco.Name = "AbilitaEnasarco"
        Me.AbilitaEnasarco.Location = New System.Drawing.Point(4, 10)
        Me.AbilitaEnasarco.Size = New System.Drawing.Size(70, 18)
        Me.AbilitaEnasarco.Text = "Applica"
        Me.GroupBoxEnasarco.Controls.Add(Me.AbilitaEnasarco)
        '
        'Label88
        '
        Me.Label88.Name = "Label88"
        Me.Label88.Location = New System.Drawing.Point(74, 11)
        Me.Label88.Size = New System.Drawing.Size(14, 15)
        Me.Label88.Text = "%"
        Me.Label88.AutoSize = False
        Me.GroupBoxEnasarco.Controls.Add(Me.Label88)
        '
        'PercentualeEnasarco
        '
        Me.PercentualeEnasarco.Name = "PercentualeEnasarco"
        Me.PercentualeEnasarco.Location = New System.Drawing.Point(88, 9)
        Me.PercentualeEnasarco.Size = New System.Drawing.Size(36, 21)
        Me.GroupBoxEnasarco.Controls.Add(Me.PercentualeEnasarco)
        '
        'Label90
        '
        Me.Label90.Name = "Label90"
        Me.Label90.Location = New System.Drawing.Point(126, 11)
        Me.Label90.Size = New System.Drawing.Size(28, 15)
        Me.Label90.Text = "su %"
        Me.Label90.AutoSize = False
        Me.GroupBoxEnasarco.Controls.Add(Me.Label90)
        '
        'PercentualeCalcoloEnasarco
        '
        Me.PercentualeCalcoloEnasarco.Name = "PercentualeCalcoloEnasarco"
        Me.PercentualeCalcoloEnasarco.Location = New System.Drawing.Point(154, 9)
        Me.PercentualeCalcoloEnasarco.Size = New System.Drawing.Size(36, 21)
        Me.GroupBoxEnasarco.Controls.Add(Me.PercentualeCalcoloEnasarco)
        '
        'EnasarcoPagato
        '
        Me.EnasarcoPagato.Name = "EnasarcoPagato"
        Me.EnasarcoPagato.Location = New System.Drawing.Point(194, 10)
        Me.EnasarcoPagato.Size = New System.Drawing.Size(90, 18)
        Me.EnasarcoPagato.Text = "pagato"
        Me.GroupBoxEnasarco.Controls.Add(Me.EnasarcoPagato)
        '
        'InfoEnasarco
        '
        Me.InfoEnasarco.Name = "InfoEnasarco"
        Me.InfoEnasarco.Location = New System.Drawing.Point(286, 13)
        Me.InfoEnasarco.Size = New System.Drawing.Size(17, 17)
        Me.GroupBoxEnasarco.Controls.Add(Me.InfoEnasarco)
        '
        'Label92
        '
        Me.Label92.Name = "Label92"
        Me.Label92.Location = New System.Drawing.Point(4, 33)
        Me.Label92.Size = New System.Drawing.Size(70, 15)
        Me.Label92.Text = "Imponibile"
        Me.Label92.AutoSize = False
        Me.GroupBoxEnasarco.Controls.Add(Me.Label92)
        '
        'TotaleImponibileEnasarco
        '
        Me.TotaleImponibileEnasarco.Name = "TotaleImponibileEnasarco"
        Me.TotaleImponibileEnasarco.Location = New System.Drawing.Point(76, 31)
        Me.TotaleImponibileEnasarco.Size = New System.Drawing.Size(80, 21)
        Me.GroupBoxEnasarco.Controls.Add(Me.TotaleImponibileEnasarco)
        '
        'Label95
        '
        Me.Label95.Name = "Label95"
        Me.Label95.Location = New System.Drawing.Point(162, 33)
        Me.Label95.Size = New System.Drawing.Size(56, 15)
        Me.Label95.Text = "Enasarco"
        Me.Label95.AutoSize = False
        Me.GroupBoxEnasarco.Controls.Add(Me.Label95)
        '
        'TotaleEnasarco
        '
        Me.TotaleEnasarco.Name = "TotaleEnasarco"
        Me.TotaleEnasarco.Location = New System.Drawing.Point(220, 31)
        Me.TotaleEnasarco.Size = New System.Drawing.Size(80, 21)
        Me.GroupBoxEnasarco.Controls.Add(Me.TotaleEnasarco)
        '
        'DataRiferimentoEnasarco
        '
        Me.DataRiferimentoEnasarco.Name = "DataRiferimentoEnasarco"
        Me.DataRiferimentoEnasarco.Location = New System.Drawing.Point(304, 31)
        Me.DataRiferimentoEnasarco.Size = New System.Drawing.Size(44, 21)
        Me.GroupBoxEnasarco.Controls.Add(Me.DataRiferimentoEnasarco)
        '
        'LabelCalcoloEnasarco
        '
        Me.LabelCalcoloEnasarco.Name = "LabelCalcoloEnasarco"
        Me.LabelCalcoloEnasarco.Location = New System.Drawing.Point(4, 53)
        Me.LabelCalcoloEnasarco.Size = New System.Drawing.Size(200, 11)
        Me.LabelCalcoloEnasarco.Text = ""
        Me.LabelCalcoloEnasarco.AutoSize = False
        Me.LabelCalcoloEnasarco.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.GroupBoxEnasarco.Controls.Add(Me.LabelCalcoloEnasarco)
        '
        'LabelCalcoloEnasarcoImporto
        '
        Me.LabelCalcoloEnasarcoImporto.Name = "LabelCalcoloEnasarcoImporto"
        Me.LabelCalcoloEnasarcoImporto.Location = New System.Drawing.Point(206, 53)
        Me.LabelCalcoloEnasarcoImporto.Size = New System.Drawing.Size(140, 11)
        Me.LabelCalcoloEnasarcoImporto.Text = ""
        Me.LabelCalcoloEnasarcoImporto.AutoSize = False
        Me.LabelCalcoloEnasarcoImporto.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.GroupBoxEnasarco.Controls.Add(Me.LabelCalcoloEnasarcoImporto)
        '
        'ImmagineAllegati0
        '
        Me.ImmagineAllegati0.Name = "ImmagineAllegati0"
        Me.ImmagineAllegati0.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineAllegati0.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineAllegati0.Text = ""
        Me.ImmagineAllegati0.Visible = False
        Me.Controls.Add(Me.ImmagineAllegati0)
        '
        'ImmagineRicerca1
        '
        Me.ImmagineRicerca1.Name = "ImmagineRicerca1"
        Me.ImmagineRicerca1.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineRicerca1.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineRicerca1.Text = ""
        Me.ImmagineRicerca1.Visible = False
        Me.Controls.Add(Me.ImmagineRicerca1)
        '
        'ImmagineRicerca0
        '
        Me.ImmagineRicerca0.Name = "ImmagineRicerca0"
        Me.ImmagineRicerca0.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineRicerca0.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineRicerca0.Text = ""
        Me.ImmagineRicerca0.Visible = False
        Me.Controls.Add(Me.ImmagineRicerca0)
        '
        'ImmagineStampa0
        '
        Me.ImmagineStampa0.Name = "ImmagineStampa0"
        Me.ImmagineStampa0.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineStampa0.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineStampa0.Text = ""
        Me.ImmagineStampa0.Visible = False
        Me.Controls.Add(Me.ImmagineStampa0)
        '
        'ImmagineStampa1
        '
        Me.ImmagineStampa1.Name = "ImmagineStampa1"
        Me.ImmagineStampa1.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineStampa1.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineStampa1.Text = ""
        Me.ImmagineStampa1.Visible = False
        Me.Controls.Add(Me.ImmagineStampa1)
        '
        'ImmagineEsporta0
        '
        Me.ImmagineEsporta0.Name = "ImmagineEsporta0"
        Me.ImmagineEsporta0.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineEsporta0.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineEsporta0.Text = ""
        Me.ImmagineEsporta0.Visible = False
        Me.Controls.Add(Me.ImmagineEsporta0)
        '
        'ImmagineEsporta1
        '
        Me.ImmagineEsporta1.Name = "ImmagineEsporta1"
        Me.ImmagineEsporta1.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineEsporta1.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineEsporta1.Text = ""
        Me.ImmagineEsporta1.Visible = False
        Me.Controls.Add(Me.ImmagineEsporta1)
        '
        'ImmagineLucchettoAperto
        '
        Me.ImmagineLucchettoAperto.Name = "ImmagineLucchettoAperto"
        Me.ImmagineLucchettoAperto.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineLucchettoAperto.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineLucchettoAperto.Text = ""
        Me.ImmagineLucchettoAperto.Visible = False
        Me.Controls.Add(Me.ImmagineLucchettoAperto)
        '
        'ImmagineLucchettoChiuso
        '
        Me.ImmagineLucchettoChiuso.Name = "ImmagineLucchettoChiuso"
        Me.ImmagineLucchettoChiuso.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineLucchettoChiuso.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineLucchettoChiuso.Text = ""
        Me.ImmagineLucchettoChiuso.Visible = False
        Me.Controls.Add(Me.ImmagineLucchettoChiuso)
        '
        'ImmagineSalva1
        '
        Me.ImmagineSalva1.Name = "ImmagineSalva1"
        Me.ImmagineSalva1.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineSalva1.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineSalva1.Text = ""
        Me.ImmagineSalva1.Visible = False
        Me.Controls.Add(Me.ImmagineSalva1)
        '
        'ImmagineSalva0
        '
        Me.ImmagineSalva0.Name = "ImmagineSalva0"
        Me.ImmagineSalva0.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineSalva0.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineSalva0.Text = ""
        Me.ImmagineSalva0.Visible = False
        Me.Controls.Add(Me.ImmagineSalva0)
        '
        'ImmagineInviaFatturaElettronica1
        '
        Me.ImmagineInviaFatturaElettronica1.Name = "ImmagineInviaFatturaElettronica1"
        Me.ImmagineInviaFatturaElettronica1.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineInviaFatturaElettronica1.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineInviaFatturaElettronica1.Text = ""
        Me.ImmagineInviaFatturaElettronica1.Visible = False
        Me.Controls.Add(Me.ImmagineInviaFatturaElettronica1)
        '
        'ImmagineInviaFatturaElettronica0
        '
        Me.ImmagineInviaFatturaElettronica0.Name = "ImmagineInviaFatturaElettronica0"
        Me.ImmagineInviaFatturaElettronica0.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineInviaFatturaElettronica0.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineInviaFatturaElettronica0.Text = ""
        Me.ImmagineInviaFatturaElettronica0.Visible = False
        Me.Controls.Add(Me.ImmagineInviaFatturaElettronica0)
        '
        'ImmagineDuplica1
        '
        Me.ImmagineDuplica1.Name = "ImmagineDuplica1"
        Me.ImmagineDuplica1.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineDuplica1.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineDuplica1.Text = ""
        Me.ImmagineDuplica1.Visible = False
        Me.Controls.Add(Me.ImmagineDuplica1)
        '
        'ImmaginePubblicaInAnnuncio0
        '
        Me.ImmaginePubblicaInAnnuncio0.Name = "ImmaginePubblicaInAnnuncio0"
        Me.ImmaginePubblicaInAnnuncio0.Location = New System.Drawing.Point(0, 0)
        Me.ImmaginePubblicaInAnnuncio0.Size = New System.Drawing.Size(10, 10)
        Me.ImmaginePubblicaInAnnuncio0.Text = ""
        Me.ImmaginePubblicaInAnnuncio0.Visible = False
        Me.Controls.Add(Me.ImmaginePubblicaInAnnuncio0)
        '
        'ImmagineAllegati
        '
        Me.ImmagineAllegati.Name = "ImmagineAllegati"
        Me.ImmagineAllegati.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineAllegati.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineAllegati.Text = ""
        Me.ImmagineAllegati.Visible = False
        Me.Controls.Add(Me.ImmagineAllegati)
        '
        'ImmaginePubblicaInAnnuncio1
        '
        Me.ImmaginePubblicaInAnnuncio1.Name = "ImmaginePubblicaInAnnuncio1"
        Me.ImmaginePubblicaInAnnuncio1.Location = New System.Drawing.Point(0, 0)
        Me.ImmaginePubblicaInAnnuncio1.Size = New System.Drawing.Size(10, 10)
        Me.ImmaginePubblicaInAnnuncio1.Text = ""
        Me.ImmaginePubblicaInAnnuncio1.Visible = False
        Me.Controls.Add(Me.ImmaginePubblicaInAnnuncio1)
        '
        'ImmagineCancella1
        '
        Me.ImmagineCancella1.Name = "ImmagineCancella1"
        Me.ImmagineCancella1.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineCancella1.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineCancella1.Text = ""
        Me.ImmagineCancella1.Visible = False
        Me.Controls.Add(Me.ImmagineCancella1)
        '
        'ImmagineMovimenti0
        '
        Me.ImmagineMovimenti0.Name = "ImmagineMovimenti0"
        Me.ImmagineMovimenti0.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineMovimenti0.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineMovimenti0.Text = ""
        Me.ImmagineMovimenti0.Visible = False
        Me.Controls.Add(Me.ImmagineMovimenti0)
        '
        'ImmagineCancella0
        '
        Me.ImmagineCancella0.Name = "ImmagineCancella0"
        Me.ImmagineCancella0.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineCancella0.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineCancella0.Text = ""
        Me.ImmagineCancella0.Visible = False
        Me.Controls.Add(Me.ImmagineCancella0)
        '
        'ImmagineMovimenti1
        '
        Me.ImmagineMovimenti1.Name = "ImmagineMovimenti1"
        Me.ImmagineMovimenti1.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineMovimenti1.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineMovimenti1.Text = ""
        Me.ImmagineMovimenti1.Visible = False
        Me.Controls.Add(Me.ImmagineMovimenti1)
        '
        'ImmagineAllegati1
        '
        Me.ImmagineAllegati1.Name = "ImmagineAllegati1"
        Me.ImmagineAllegati1.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineAllegati1.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineAllegati1.Text = ""
        Me.ImmagineAllegati1.Visible = False
        Me.Controls.Add(Me.ImmagineAllegati1)
        '
        'ImmagineDuplica0
        '
        Me.ImmagineDuplica0.Name = "ImmagineDuplica0"
        Me.ImmagineDuplica0.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineDuplica0.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineDuplica0.Text = ""
        Me.ImmagineDuplica0.Visible = False
        Me.Controls.Add(Me.ImmagineDuplica0)
        '
        'ImmagineChiudiParametriDocumento
        '
        Me.ImmagineChiudiParametriDocumento.Name = "ImmagineChiudiParametriDocumento"
        Me.ImmagineChiudiParametriDocumento.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineChiudiParametriDocumento.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineChiudiParametriDocumento.Text = ""
        Me.ImmagineChiudiParametriDocumento.Visible = False
        Me.Controls.Add(Me.ImmagineChiudiParametriDocumento)
        '
        'ImmagineApriParametriDocumento
        '
        Me.ImmagineApriParametriDocumento.Name = "ImmagineApriParametriDocumento"
        Me.ImmagineApriParametriDocumento.Location = New System.Drawing.Point(0, 0)
        Me.ImmagineApriParametriDocumento.Size = New System.Drawing.Size(10, 10)
        Me.ImmagineApriParametriDocumento.Text = ""
        Me.ImmagineApriParametriDocumento.Visible = False
        Me.Controls.Add(Me.ImmagineApriParametriDocumento)
        '
        'PulsantePerImmagine
        '
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(0, 0)
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(10, 10)
        Me.PulsantePerImmagine.Text = ""
        Me.PulsantePerImmagine.Visible = False
        Me.Controls.Add(Me.PulsantePerImmagine)
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Location = New System.Drawing.Point(0, 0)
        Me.ProgressBarMenu.Size = New System.Drawing.Size(10, 10)
        Me.ProgressBarMenu.Text = ""
        Me.ProgressBarMenu.Visible = False
        Me.Controls.Add(Me.ProgressBarMenu)
        '
        'IndiceAnagrafica
        '
        Me.IndiceAnagrafica.Name = "IndiceAnagrafica"
        Me.IndiceAnagrafica.Location = New System.Drawing.Point(0, 0)
        Me.IndiceAnagrafica.Size = New System.Drawing.Size(10, 10)
        Me.IndiceAnagrafica.Text = ""
        Me.IndiceAnagrafica.Visible = False
        Me.Controls.Add(Me.IndiceAnagrafica)
        '
        'IndiceDestinazione
        '
        Me.IndiceDestinazione.Name = "IndiceDestinazione"
        Me.IndiceDestinazione.Location = New System.Drawing.Point(0, 0)
        Me.IndiceDestinazione.Size = New System.Drawing.Size(10, 10)
        Me.IndiceDestinazione.Text = ""
        Me.IndiceDestinazione.Visible = False
        Me.Controls.Add(Me.IndiceDestinazione)
        '
        'IndiceCommessa
        '
        Me.IndiceCommessa.Name = "IndiceCommessa"
        Me.IndiceCommessa.Location = New System.Drawing.Point(0, 0)
        Me.IndiceCommessa.Size = New System.Drawing.Size(10, 10)
        Me.IndiceCommessa.Text = ""
        Me.IndiceCommessa.Visible = False
        Me.Controls.Add(Me.IndiceCommessa)
        '
        'IndiceVettore
        '
        Me.IndiceVettore.Name = "IndiceVettore"
        Me.IndiceVettore.Location = New System.Drawing.Point(0, 0)
        Me.IndiceVettore.Size = New System.Drawing.Size(10, 10)
        Me.IndiceVettore.Text = ""
        Me.IndiceVettore.Visible = False
        Me.Controls.Add(Me.IndiceVettore)
        '
        'IndiceScadenza
        '
        Me.IndiceScadenza.Name = "IndiceScadenza"
        Me.IndiceScadenza.Location = New System.Drawing.Point(0, 0)
        Me.IndiceScadenza.Size = New System.Drawing.Size(10, 10)
        Me.IndiceScadenza.Text = ""
        Me.IndiceScadenza.Visible = False
        Me.Controls.Add(Me.IndiceScadenza)
        '
        'Combo4
        '
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Location = New System.Drawing.Point(0, 0)
        Me.Combo4.Size = New System.Drawing.Size(10, 10)
        Me.Combo4.Text = ""
        Me.Combo4.Visible = False
        Me.Controls.Add(Me.Combo4)
        '
        'Combo5
        '
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Location = New System.Drawing.Point(0, 0)
        Me.Combo5.Size = New System.Drawing.Size(10, 10)
        Me.Combo5.Text = ""
        Me.Combo5.Visible = False
        Me.Controls.Add(Me.Combo5)
        '
        'BloccaData
        '
        Me.BloccaData.Name = "BloccaData"
        Me.BloccaData.Location = New System.Drawing.Point(0, 0)
        Me.BloccaData.Size = New System.Drawing.Size(10, 10)
        Me.BloccaData.Text = ""
        Me.BloccaData.Visible = False
        Me.Controls.Add(Me.BloccaData)
        '
        'GroupBoxColori
        '
        Me.GroupBoxColori.Name = "GroupBoxColori"
        Me.GroupBoxColori.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxColori.Size = New System.Drawing.Size(10, 10)
        Me.GroupBoxColori.Text = ""
        Me.GroupBoxColori.Visible = False
        Me.Controls.Add(Me.GroupBoxColori)
        '
        'ColoreIva
        '
        Me.ColoreIva.Name = "ColoreIva"
        Me.ColoreIva.Location = New System.Drawing.Point(0, 0)
        Me.ColoreIva.Size = New System.Drawing.Size(4, 4)
        Me.ColoreIva.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBoxColori.Controls.Add(Me.ColoreIva)
        '
        'ColoreInfo
        '
        Me.ColoreInfo.Name = "ColoreInfo"
        Me.ColoreInfo.Location = New System.Drawing.Point(0, 0)
        Me.ColoreInfo.Size = New System.Drawing.Size(4, 4)
        Me.ColoreInfo.BackColor = System.Drawing.SystemColors.Info
        Me.GroupBoxColori.Controls.Add(Me.ColoreInfo)
        '
        'ColorePagatoParzialmente
        '
        Me.ColorePagatoParzialmente.Name = "ColorePagatoParzialmente"
        Me.ColorePagatoParzialmente.Location = New System.Drawing.Point(0, 0)
        Me.ColorePagatoParzialmente.Size = New System.Drawing.Size(4, 4)
        Me.ColorePagatoParzialmente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.GroupBoxColori.Controls.Add(Me.ColorePagatoParzialmente)
        '
        'ColoreRossoRitenuta
        '
        Me.ColoreRossoRitenuta.Name = "ColoreRossoRitenuta"
        Me.ColoreRossoRitenuta.Location = New System.Drawing.Point(0, 0)
        Me.ColoreRossoRitenuta.Size = New System.Drawing.Size(4, 4)
        Me.ColoreRossoRitenuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBoxColori.Controls.Add(Me.ColoreRossoRitenuta)
        '
        'ColorePIvaErrata
        '
        Me.ColorePIvaErrata.Name = "ColorePIvaErrata"
        Me.ColorePIvaErrata.Location = New System.Drawing.Point(0, 0)
        Me.ColorePIvaErrata.Size = New System.Drawing.Size(4, 4)
        Me.ColorePIvaErrata.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.GroupBoxColori.Controls.Add(Me.ColorePIvaErrata)
        '
        'ColoreSoldi
        '
        Me.ColoreSoldi.Name = "ColoreSoldi"
        Me.ColoreSoldi.Location = New System.Drawing.Point(0, 0)
        Me.ColoreSoldi.Size = New System.Drawing.Size(4, 4)
        Me.ColoreSoldi.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GroupBoxColori.Controls.Add(Me.ColoreSoldi)
        '
        'ColoreSelezioneSezione
        '
        Me.ColoreSelezioneSezione.Name = "ColoreSelezioneSezione"
        Me.ColoreSelezioneSezione.Location = New System.Drawing.Point(0, 0)
        Me.ColoreSelezioneSezione.Size = New System.Drawing.Size(4, 4)
        Me.ColoreSelezioneSezione.BackColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.GroupBoxColori.Controls.Add(Me.ColoreSelezioneSezione)
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Size = New System.Drawing.Size(10, 10)
        Me.Panel1.Text = ""
        Me.Panel1.Visible = False
        Me.Controls.Add(Me.Panel1)
        '
        'Indice
        '
        Me.Indice.Name = "Indice"
        Me.Indice.Location = New System.Drawing.Point(0, 0)
        Me.Indice.Size = New System.Drawing.Size(10, 10)
        Me.Indice.Text = ""
        Me.Indice.Visible = False
        Me.Controls.Add(Me.Indice)
        '
        'LabelImportoDescrizioneIncasso
        '
        Me.LabelImportoDescrizioneIncasso.Name = "LabelImportoDescrizioneIncasso"
        Me.LabelImportoDescrizioneIncasso.Location = New System.Drawing.Point(0, 0)
        Me.LabelImportoDescrizioneIncasso.Size = New System.Drawing.Size(10, 10)
        Me.LabelImportoDescrizioneIncasso.Text = ""
        Me.LabelImportoDescrizioneIncasso.AutoSize = False
        Me.LabelImportoDescrizioneIncasso.Visible = False
        Me.Controls.Add(Me.LabelImportoDescrizioneIncasso)
        '
        'Label99
        '
        Me.Label99.Name = "Label99"
        Me.Label99.Location = New System.Drawing.Point(0, 0)
        Me.Label99.Size = New System.Drawing.Size(10, 10)
        Me.Label99.Text = ""
        Me.Label99.AutoSize = False
        Me.Label99.Visible = False
        Me.Controls.Add(Me.Label99)
        '
        'Label47
        '
        Me.Label47.Name = "Label47"
        Me.Label47.Location = New System.Drawing.Point(0, 0)
        Me.Label47.Size = New System.Drawing.Size(10, 10)
        Me.Label47.Text = ""
        Me.Label47.AutoSize = False
        Me.Label47.Visible = False
        Me.Controls.Add(Me.Label47)
        '
        'Label48
        '
        Me.Label48.Name = "Label48"
        Me.Label48.Location = New System.Drawing.Point(0, 0)
        Me.Label48.Size = New System.Drawing.Size(10, 10)
        Me.Label48.Text = ""
        Me.Label48.AutoSize = False
        Me.Label48.Visible = False
        Me.Controls.Add(Me.Label48)
        '
        'Label49
        '
        Me.Label49.Name = "Label49"
        Me.Label49.Location = New System.Drawing.Point(0, 0)
        Me.Label49.Size = New System.Drawing.Size(10, 10)
        Me.Label49.Text = ""
        Me.Label49.AutoSize = False
        Me.Label49.Visible = False
        Me.Controls.Add(Me.Label49)
        '
        'Label50
        '
        Me.Label50.Name = "Label50"
        Me.Label50.Location = New System.Drawing.Point(0, 0)
        Me.Label50.Size = New System.Drawing.Size(10, 10)
        Me.Label50.Text = ""
        Me.Label50.AutoSize = False
        Me.Label50.Visible = False
        Me.Controls.Add(Me.Label50)
        '
        'Label51
        '
        Me.Label51.Name = "Label51"
        Me.Label51.Location = New System.Drawing.Point(0, 0)
        Me.Label51.Size = New System.Drawing.Size(10, 10)
        Me.Label51.Text = ""
        Me.Label51.AutoSize = False
        Me.Label51.Visible = False
        Me.Controls.Add(Me.Label51)
        '
        'Label52
        '
        Me.Label52.Name = "Label52"
        Me.Label52.Location = New System.Drawing.Point(0, 0)
        Me.Label52.Size = New System.Drawing.Size(10, 10)
        Me.Label52.Text = ""
        Me.Label52.AutoSize = False
        Me.Label52.Visible = False
        Me.Controls.Add(Me.Label52)
        '
        'Label53
        '
        Me.Label53.Name = "Label53"
        Me.Label53.Location = New System.Drawing.Point(0, 0)
        Me.Label53.Size = New System.Drawing.Size(10, 10)
        Me.Label53.Text = ""
        Me.Label53.AutoSize = False
        Me.Label53.Visible = False
        Me.Controls.Add(Me.Label53)
        '
        'Label56
        '
        Me.Label56.Name = "Label56"
        Me.Label56.Location = New System.Drawing.Point(0, 0)
        Me.Label56.Size = New System.Drawing.Size(10, 10)
        Me.Label56.Text = ""
        Me.Label56.AutoSize = False
        Me.Label56.Visible = False
        Me.Controls.Add(Me.Label56)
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
        Me.ClientSize = New System.Drawing.Size(1272, 698)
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
