' Layout of F_EsportazioneInvioXML written in code (the form had its controls declared but no
' InitializeComponent). Generated once from the declarations: the texts and list items come from
' F_EsportazioneXML's designer where the same control exists there; the rest are plain defaults.
Partial Public Class F_EsportazioneInvioXML
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>A caption above an input box, named after the box.</summary>
    Private Shared Sub Didascalia(ByVal Contenitore As System.Windows.Forms.Control, ByVal Testo As String, ByVal X As Integer, ByVal Y As Integer)
        Dim Etichetta As New System.Windows.Forms.Label()
        Etichetta.AutoSize = True
        Etichetta.ForeColor = System.Drawing.Color.DimGray
        Etichetta.Font = New System.Drawing.Font("Arial", 7.5!)
        Etichetta.Location = New System.Drawing.Point(X, Y - 14)
        Etichetta.Text = Testo
        Contenitore.Controls.Add(Etichetta)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.SerieDocumento = New System.Windows.Forms.TextBox()
        Me.NumeroDocumento = New System.Windows.Forms.TextBox()
        Me.DataDocumento = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GrigliaAltriDati = New System.Windows.Forms.DataGridView()
        Me.Righe = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CodicePagamento = New System.Windows.Forms.TextBox()
        Me.Pagamento = New System.Windows.Forms.ComboBox()
        Me.GroupBoxSpeseIncasso = New System.Windows.Forms.GroupBox()
        Me.CodiceIvaSpeseIncasso = New System.Windows.Forms.ComboBox()
        Me.ImportoSpeseIncasso = New System.Windows.Forms.TextBox()
        Me.DescrizioneSpeseIncasso = New System.Windows.Forms.TextBox()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.BonificoPagamentoManuale = New System.Windows.Forms.CheckBox()
        Me.RiBaPagamentoManuale = New System.Windows.Forms.CheckBox()
        Me.PanelInserimentoManualeScadenze = New System.Windows.Forms.GroupBox()
        Me.ScadenzeAutomatiche = New System.Windows.Forms.RadioButton()
        Me.ScadenzeManuali = New System.Windows.Forms.RadioButton()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.LabelNettoDaPagare = New System.Windows.Forms.Label()
        Me.PercentualeScontoNettoDaPagare = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.AbilitaScontoNettoDaPagare = New System.Windows.Forms.CheckBox()
        Me.IndiceAnagrafica = New System.Windows.Forms.ComboBox()
        Me.GroupBoxIntestatario = New System.Windows.Forms.GroupBox()
        Me.Nome = New System.Windows.Forms.TextBox()
        Me.Cognome = New System.Windows.Forms.TextBox()
        Me.UtentePrivato = New System.Windows.Forms.RadioButton()
        Me.PubblicaAmministrazione = New System.Windows.Forms.RadioButton()
        Me.AziendaPrivata = New System.Windows.Forms.RadioButton()
        Me.Comune = New System.Windows.Forms.TextBox()
        Me.Provincia = New System.Windows.Forms.TextBox()
        Me.Stato = New System.Windows.Forms.TextBox()
        Me.Altro = New System.Windows.Forms.TextBox()
        Me.CodiceAnagrafica = New System.Windows.Forms.TextBox()
        Me.Cap = New System.Windows.Forms.TextBox()
        Me.PartitaIva = New System.Windows.Forms.TextBox()
        Me.CodiceUfficio = New System.Windows.Forms.TextBox()
        Me.PEC = New System.Windows.Forms.TextBox()
        Me.CodiceFiscale = New System.Windows.Forms.TextBox()
        Me.Indirizzo = New System.Windows.Forms.TextBox()
        Me.RagioneSociale = New System.Windows.Forms.ComboBox()
        Me.GroupBoxDestinazione = New System.Windows.Forms.GroupBox()
        Me.CodiceDestinazione = New System.Windows.Forms.TextBox()
        Me.IndiceDestinazione = New System.Windows.Forms.ComboBox()
        Me.RagioneSocialeDestinazione = New System.Windows.Forms.ComboBox()
        Me.ProvinciaDestinazione = New System.Windows.Forms.TextBox()
        Me.ComuneDestinazione = New System.Windows.Forms.TextBox()
        Me.StatoDestinazione = New System.Windows.Forms.TextBox()
        Me.CapDestinazione = New System.Windows.Forms.TextBox()
        Me.IndirizzoDestinazione = New System.Windows.Forms.TextBox()
        Me.GrigliaIvaDocumento = New System.Windows.Forms.DataGridView()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.AbilitaRitenuta = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxRitenuta = New System.Windows.Forms.GroupBox()
        Me.PercentualeCalcoloRitenuta = New System.Windows.Forms.TextBox()
        Me.TotaleRitenuta = New System.Windows.Forms.TextBox()
        Me.TotaleImponibileRitenuta = New System.Windows.Forms.TextBox()
        Me.PercentualeRitenuta = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CodicePagamentoAcconto = New System.Windows.Forms.TextBox()
        Me.IvaBollo = New System.Windows.Forms.ComboBox()
        Me.IvaSpese = New System.Windows.Forms.ComboBox()
        Me.NumeroBollo = New System.Windows.Forms.TextBox()
        Me.DescrizioneSpese = New System.Windows.Forms.ComboBox()
        Me.ImportoSpese = New System.Windows.Forms.TextBox()
        Me.ImportoAcconto = New System.Windows.Forms.TextBox()
        Me.ImportoSottraiAggiungi = New System.Windows.Forms.TextBox()
        Me.ImportoBollo = New System.Windows.Forms.TextBox()
        Me.DescrizioneAcconto = New System.Windows.Forms.ComboBox()
        Me.DescrizioneSottraiAggiungi = New System.Windows.Forms.ComboBox()
        Me.DescrizioneBollo = New System.Windows.Forms.ComboBox()
        Me.GroupBox37 = New System.Windows.Forms.GroupBox()
        Me.DataRiferimentoEnasarco = New System.Windows.Forms.TextBox()
        Me.InfoEnasarco = New System.Windows.Forms.PictureBox()
        Me.AbilitaEnasarco = New System.Windows.Forms.CheckBox()
        Me.GroupBox38 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxEnasarco = New System.Windows.Forms.GroupBox()
        Me.PercentualeCalcoloEnasarco = New System.Windows.Forms.TextBox()
        Me.TotaleEnasarco = New System.Windows.Forms.TextBox()
        Me.TotaleImponibileEnasarco = New System.Windows.Forms.TextBox()
        Me.PercentualeEnasarco = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.SplitPayment = New System.Windows.Forms.CheckBox()
        Me.GroupBoxStatoInvioFE = New System.Windows.Forms.GroupBox()
        Me.LabelProgressivoInvioFEInviato = New System.Windows.Forms.Label()
        Me.LabelProgressivoFE = New System.Windows.Forms.Label()
        Me.LabelStatoFE = New System.Windows.Forms.Label()
        Me.GroupBoxBancaPropria = New System.Windows.Forms.GroupBox()
        Me.Bic = New System.Windows.Forms.TextBox()
        Me.CodiceBanca = New System.Windows.Forms.ComboBox()
        Me.Iban = New System.Windows.Forms.TextBox()
        Me.Banca = New System.Windows.Forms.TextBox()
        Me.Agenzia = New System.Windows.Forms.TextBox()
        Me.GroupBoxBancaCliente = New System.Windows.Forms.GroupBox()
        Me.DescrizioneBancaCliente = New System.Windows.Forms.TextBox()
        Me.BicBancaCliente = New System.Windows.Forms.TextBox()
        Me.NoteBancaCliente = New System.Windows.Forms.TextBox()
        Me.IbanBancaCliente = New System.Windows.Forms.TextBox()
        Me.AgenziaBancaCliente = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.RitenutaSuSpese = New System.Windows.Forms.CheckBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GrigliaRiferimenti = New System.Windows.Forms.DataGridView()
        Me.TipoDocumentoFatturaElettronica = New System.Windows.Forms.TextBox()
        Me.CodiceDocumento = New System.Windows.Forms.TextBox()
        Me.IvaInclusa = New System.Windows.Forms.CheckBox()
        Me.FatturaSemplificata = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Riferimento = New System.Windows.Forms.TextBox()
        Me.NumeroRiferimento = New System.Windows.Forms.TextBox()
        Me.DataRiferimento = New System.Windows.Forms.TextBox()
        Me.EsigibilitaIva = New System.Windows.Forms.TextBox()
        Me.NettoDaPagare = New System.Windows.Forms.TextBox()
        Me.TotaleDocumento = New System.Windows.Forms.TextBox()
        Me.TotaleIva = New System.Windows.Forms.TextBox()
        Me.TotaleImponibile = New System.Windows.Forms.TextBox()
        Me.GrigliaScadenze = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.NazioneCessionarioStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.ComuneCessionarioStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.CapCessionarioStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.IndirizzoCessionarioStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.FormatoTrasmissione = New System.Windows.Forms.TextBox()
        Me.ProgressivoInvioTrasmissione = New System.Windows.Forms.TextBox()
        Me.IDCodiceTrasmittente = New System.Windows.Forms.TextBox()
        Me.IDPaeseTrasmittente = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.NomeFileBlocco01 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NomeFileBlocco02 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NomeFileBlocco03 = New System.Windows.Forms.TextBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.InformazioniNature = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TipoDocumentoFE = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.EmailPresaVisione = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.InviaEmailPerVisione = New System.Windows.Forms.CheckBox()
        Me.Invia = New System.Windows.Forms.Button()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.SelezionaPercorso = New System.Windows.Forms.Button()
        Me.Esporta = New System.Windows.Forms.Button()
        Me.PercorsoFile = New System.Windows.Forms.TextBox()
        Me.GroupBoxCodiceRitenutaEnasarco = New System.Windows.Forms.GroupBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.CodiceCausalePagamentoEnasarco = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.InfoCausalePagamento = New System.Windows.Forms.PictureBox()
        Me.CodiceCausalePagamentoRitenuta = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.NonEsportareImportoBollo = New System.Windows.Forms.CheckBox()
        Me.LabelAllegato = New System.Windows.Forms.Label()
        Me.EtichettaCodiceArticoloCliente = New System.Windows.Forms.TextBox()
        Me.EsportaRigheDescrittive = New System.Windows.Forms.CheckBox()
        Me.NonEsportareCodiciArticolo = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.AllegaFile = New System.Windows.Forms.CheckBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CodiceDestinatarioTrasmissione = New System.Windows.Forms.TextBox()
        Me.PECDestinatario = New System.Windows.Forms.TextBox()
        Me.TipoSottraiAggiungi = New System.Windows.Forms.ComboBox()
        Me.PagamentoAcconto = New System.Windows.Forms.ComboBox()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ApriAssociazioni = New System.Windows.Forms.Button()
        Me.ImportaDDT = New System.Windows.Forms.Button()
        Me.PulsantePerImmagine = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.RiferimentoAmministrazione = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.RegimeFiscaleCedente = New System.Windows.Forms.ComboBox()
        Me.IDPaeseCedente = New System.Windows.Forms.TextBox()
        Me.CognomeCedente = New System.Windows.Forms.TextBox()
        Me.PersonaFisica = New System.Windows.Forms.RadioButton()
        Me.NomeCedente = New System.Windows.Forms.TextBox()
        Me.PersonaGiuridica = New System.Windows.Forms.RadioButton()
        Me.IDCodiceCedente = New System.Windows.Forms.TextBox()
        Me.DenominazioneCedente = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Art73 = New System.Windows.Forms.CheckBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComuneCedente = New System.Windows.Forms.TextBox()
        Me.NazioneCedente = New System.Windows.Forms.TextBox()
        Me.CapCedente = New System.Windows.Forms.TextBox()
        Me.IndirizzoCedente = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComuneStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.NazioneStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.CapStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.IndirizzoStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.InLiquidazione = New System.Windows.Forms.CheckBox()
        Me.SocioUnico = New System.Windows.Forms.CheckBox()
        Me.CapitaleSociale = New System.Windows.Forms.TextBox()
        Me.NumeroREA = New System.Windows.Forms.TextBox()
        Me.Ufficio = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.PersonaFisicaRappresentanteFiscale = New System.Windows.Forms.RadioButton()
        Me.PersonaGiuridicaRappresentanteFiscale = New System.Windows.Forms.RadioButton()
        Me.IDPaeseRappresentanteFiscale = New System.Windows.Forms.TextBox()
        Me.CognomeRappresentanteFiscale = New System.Windows.Forms.TextBox()
        Me.NomeRappresentanteFiscale = New System.Windows.Forms.TextBox()
        Me.IDCodiceRappresentanteFiscale = New System.Windows.Forms.TextBox()
        Me.DenominazioneRappresentanteFiscale = New System.Windows.Forms.TextBox()
        Me.TipoDocumento = New System.Windows.Forms.TextBox()
        Me.GroupBoxAltriDatiGestionali = New System.Windows.Forms.GroupBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.RiferimentoNumero = New System.Windows.Forms.TextBox()
        Me.TipoDato = New System.Windows.Forms.TextBox()
        Me.RiferimentoData = New System.Windows.Forms.TextBox()
        Me.RiferimentoTesto = New System.Windows.Forms.TextBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.CausaleDocumento = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.InserisciRiferimentiDocumenti = New System.Windows.Forms.Button()
        Me.DataRiferimentiDocumenti = New System.Windows.Forms.TextBox()
        Me.NumeroRiferimentiDocumenti = New System.Windows.Forms.TextBox()
        Me.CodiceCIGRiferimentiDocumenti = New System.Windows.Forms.TextBox()
        Me.CodiceCUPRiferimentiDocumenti = New System.Windows.Forms.TextBox()
        Me.CodiceCommessaRiferimentiDocumenti = New System.Windows.Forms.TextBox()
        Me.CancellaTuttoRiferimentiDocumenti = New System.Windows.Forms.Button()
        Me.TipoRiferimentiDocumenti = New System.Windows.Forms.ComboBox()
        Me.IndiceSelezionatoRiferimentoDocumenti = New System.Windows.Forms.TextBox()
        Me.IndiceDocumentoRiferimentoDocumenti = New System.Windows.Forms.TextBox()
        Me.GrigliaRiferimentiDocumenti = New System.Windows.Forms.DataGridView()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.CreaCredito = New System.Windows.Forms.CheckBox()
        Me.CreaDebito = New System.Windows.Forms.CheckBox()
        Me.DocumentoDaTerzi = New System.Windows.Forms.CheckBox()
        Me.GrigliaErrori = New System.Windows.Forms.DataGridView()
        Me.Messaggi = New System.Windows.Forms.TextBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ImmaginePallino = New System.Windows.Forms.PictureBox()
        Me.FatturaContoTerzi = New System.Windows.Forms.CheckBox()
        Me.RegimeFiscale = New System.Windows.Forms.ComboBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LabelRegimeFiscale = New System.Windows.Forms.Label()
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti = New System.Windows.Forms.DataGridView()
        Me.DatiAccompagnatori = New System.Windows.Forms.CheckBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBoxDatiAccompagnatori = New System.Windows.Forms.GroupBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.IndiceVettore = New System.Windows.Forms.ComboBox()
        Me.CodiceVettore = New System.Windows.Forms.TextBox()
        Me.NumeroIscrizioneAlboVettore = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.PartitaIvaVettore = New System.Windows.Forms.TextBox()
        Me.ProvinciaVettore = New System.Windows.Forms.TextBox()
        Me.ComuneVettore = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.CapVettore = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.IndirizzoVettore = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.RagioneSocialeVettore = New System.Windows.Forms.ComboBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.DescrizioneAutomezzo = New System.Windows.Forms.TextBox()
        Me.Proprietario = New System.Windows.Forms.TextBox()
        Me.Targa = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Modello = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.CodiceAutomezzo = New System.Windows.Forms.ComboBox()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Porto = New System.Windows.Forms.ComboBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.UMPeso = New System.Windows.Forms.TextBox()
        Me.Peso = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Colli = New System.Windows.Forms.TextBox()
        Me.Aspetto = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Causale = New System.Windows.Forms.ComboBox()
        Me.OraInizioTrasporto = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TrasportoAMezzoDi = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.DataInizioTrasporto = New System.Windows.Forms.TextBox()
        Me.ModelloX = New System.Windows.Forms.CheckBox()
        Me.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive = New System.Windows.Forms.TextBox()
        Me.DicituraIvaAnagrafica = New System.Windows.Forms.TextBox()
        Me.CodiceIvaAnagrafica = New System.Windows.Forms.TextBox()
        Me.LabelEmailCortesia = New System.Windows.Forms.Label()
        Me.SolutionDOC_Hub1 = New com.welretec.SolutionDOC_Hub()
        Me.FatturaIntegrazione = New System.Windows.Forms.CheckBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.RiferimentoAmministrazioneRighe = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ClientSize = New System.Drawing.Size(1200, 780)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_EsportazioneInvioXML"
        Me.Text = "Esportazione / Invio Fatture XML"
        Me.Chiudi.Text = "Chiudi"
        Me.ToolStripMenuItem1.Text = "Dati aziendali FE"
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.ToolStripMenuItem1})
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MainMenuStrip = Me.MenuStrip2
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Documento"
        Me.TabPage1.AutoScroll = True
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Cliente e destinazione"
        Me.TabPage2.AutoScroll = True
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Pagamento e banche"
        Me.TabPage3.AutoScroll = True
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Totali, ritenute e spese"
        Me.TabPage4.AutoScroll = True
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Cedente"
        Me.TabPage5.AutoScroll = True
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Text = "Riferimenti e altri dati"
        Me.TabPage6.AutoScroll = True
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Text = "Trasporto"
        Me.TabPage7.AutoScroll = True
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Height = 178
        Me.Panel1.Name = "Panel1"
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip2)
        Me.SolutionDOC_Hub1.Credentials = Nothing
        Me.SolutionDOC_Hub1.UseDefaultCredentials = False
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Text = "5"
        Me.GroupBox5.Location = New System.Drawing.Point(5, 555)
        Me.GroupBox5.Size = New System.Drawing.Size(580, 89)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "4"
        Me.GroupBox4.Location = New System.Drawing.Point(595, 5)
        Me.GroupBox4.Size = New System.Drawing.Size(580, 68)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.GroupBoxSpeseIncasso.Name = "GroupBoxSpeseIncasso"
        Me.GroupBoxSpeseIncasso.Text = "Spese Incasso"
        Me.GroupBoxSpeseIncasso.Location = New System.Drawing.Point(595, 78)
        Me.GroupBoxSpeseIncasso.Size = New System.Drawing.Size(580, 68)
        Me.TabPage3.Controls.Add(Me.GroupBoxSpeseIncasso)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Text = "30"
        Me.GroupBox30.Location = New System.Drawing.Point(5, 130)
        Me.GroupBox30.Size = New System.Drawing.Size(580, 50)
        Me.TabPage3.Controls.Add(Me.GroupBox30)
        Me.PanelInserimentoManualeScadenze.Name = "PanelInserimentoManualeScadenze"
        Me.PanelInserimentoManualeScadenze.Text = "Panel Inserimento Manuale Scadenze"
        Me.PanelInserimentoManualeScadenze.Location = New System.Drawing.Point(595, 151)
        Me.PanelInserimentoManualeScadenze.Size = New System.Drawing.Size(580, 50)
        Me.TabPage3.Controls.Add(Me.PanelInserimentoManualeScadenze)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Text = "13"
        Me.GroupBox13.Location = New System.Drawing.Point(5, 185)
        Me.GroupBox13.Size = New System.Drawing.Size(580, 111)
        Me.TabPage3.Controls.Add(Me.GroupBox13)
        Me.GroupBoxIntestatario.Name = "GroupBoxIntestatario"
        Me.GroupBoxIntestatario.Text = "Intestatario"
        Me.GroupBoxIntestatario.Location = New System.Drawing.Point(5, 5)
        Me.GroupBoxIntestatario.Size = New System.Drawing.Size(580, 283)
        Me.TabPage2.Controls.Add(Me.GroupBoxIntestatario)
        Me.GroupBoxDestinazione.Name = "GroupBoxDestinazione"
        Me.GroupBoxDestinazione.Text = "Destinazione"
        Me.GroupBoxDestinazione.Location = New System.Drawing.Point(595, 5)
        Me.GroupBoxDestinazione.Size = New System.Drawing.Size(580, 154)
        Me.TabPage2.Controls.Add(Me.GroupBoxDestinazione)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Text = "35"
        Me.GroupBox35.Location = New System.Drawing.Point(595, 5)
        Me.GroupBox35.Size = New System.Drawing.Size(580, 50)
        Me.TabPage4.Controls.Add(Me.GroupBox35)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Text = "11"
        Me.GroupBox11.Location = New System.Drawing.Point(595, 60)
        Me.GroupBox11.Size = New System.Drawing.Size(580, 30)
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.GroupBoxRitenuta.Name = "GroupBoxRitenuta"
        Me.GroupBoxRitenuta.Text = "Ritenuta"
        Me.GroupBoxRitenuta.Location = New System.Drawing.Point(595, 95)
        Me.GroupBoxRitenuta.Size = New System.Drawing.Size(580, 132)
        Me.TabPage4.Controls.Add(Me.GroupBoxRitenuta)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "2"
        Me.GroupBox2.Location = New System.Drawing.Point(5, 130)
        Me.GroupBox2.Size = New System.Drawing.Size(580, 199)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Text = "37"
        Me.GroupBox37.Location = New System.Drawing.Point(595, 232)
        Me.GroupBox37.Size = New System.Drawing.Size(580, 67)
        Me.TabPage4.Controls.Add(Me.GroupBox37)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Text = "38"
        Me.GroupBox38.Location = New System.Drawing.Point(595, 304)
        Me.GroupBox38.Size = New System.Drawing.Size(580, 30)
        Me.TabPage4.Controls.Add(Me.GroupBox38)
        Me.GroupBoxEnasarco.Name = "GroupBoxEnasarco"
        Me.GroupBoxEnasarco.Text = "Enasarco"
        Me.GroupBoxEnasarco.Location = New System.Drawing.Point(5, 334)
        Me.GroupBoxEnasarco.Size = New System.Drawing.Size(580, 136)
        Me.TabPage4.Controls.Add(Me.GroupBoxEnasarco)
        Me.GroupBoxStatoInvioFE.Name = "GroupBoxStatoInvioFE"
        Me.GroupBoxStatoInvioFE.Text = "Stato Invio FE"
        Me.GroupBoxStatoInvioFE.Location = New System.Drawing.Point(595, 555)
        Me.GroupBoxStatoInvioFE.Size = New System.Drawing.Size(580, 46)
        Me.TabPage1.Controls.Add(Me.GroupBoxStatoInvioFE)
        Me.GroupBoxBancaPropria.Name = "GroupBoxBancaPropria"
        Me.GroupBoxBancaPropria.Text = "Banca Propria"
        Me.GroupBoxBancaPropria.Location = New System.Drawing.Point(595, 206)
        Me.GroupBoxBancaPropria.Size = New System.Drawing.Size(580, 111)
        Me.TabPage3.Controls.Add(Me.GroupBoxBancaPropria)
        Me.GroupBoxBancaCliente.Name = "GroupBoxBancaCliente"
        Me.GroupBoxBancaCliente.Text = "Banca Cliente"
        Me.GroupBoxBancaCliente.Location = New System.Drawing.Point(5, 301)
        Me.GroupBoxBancaCliente.Size = New System.Drawing.Size(580, 308)
        Me.TabPage3.Controls.Add(Me.GroupBoxBancaCliente)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "1"
        Me.GroupBox1.Location = New System.Drawing.Point(595, 164)
        Me.GroupBox1.Size = New System.Drawing.Size(580, 110)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "3"
        Me.GroupBox3.Location = New System.Drawing.Point(595, 606)
        Me.GroupBox3.Size = New System.Drawing.Size(580, 110)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Text = "6"
        Me.GroupBox6.Location = New System.Drawing.Point(5, 649)
        Me.GroupBox6.Size = New System.Drawing.Size(580, 110)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Text = "18"
        Me.GroupBox18.Location = New System.Drawing.Point(595, 721)
        Me.GroupBox18.Size = New System.Drawing.Size(580, 68)
        Me.TabPage1.Controls.Add(Me.GroupBox18)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Text = "7"
        Me.GroupBox7.Location = New System.Drawing.Point(595, 279)
        Me.GroupBox7.Size = New System.Drawing.Size(580, 30)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Text = "15"
        Me.GroupBox15.Location = New System.Drawing.Point(5, 764)
        Me.GroupBox15.Size = New System.Drawing.Size(580, 30)
        Me.TabPage1.Controls.Add(Me.GroupBox15)
        Me.GroupBoxCodiceRitenutaEnasarco.Name = "GroupBoxCodiceRitenutaEnasarco"
        Me.GroupBoxCodiceRitenutaEnasarco.Text = "Codice Ritenuta Enasarco"
        Me.GroupBoxCodiceRitenutaEnasarco.Location = New System.Drawing.Point(595, 339)
        Me.GroupBoxCodiceRitenutaEnasarco.Size = New System.Drawing.Size(580, 112)
        Me.TabPage4.Controls.Add(Me.GroupBoxCodiceRitenutaEnasarco)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Text = "16"
        Me.GroupBox16.Location = New System.Drawing.Point(595, 794)
        Me.GroupBox16.Size = New System.Drawing.Size(580, 93)
        Me.TabPage1.Controls.Add(Me.GroupBox16)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Text = "22"
        Me.GroupBox22.Location = New System.Drawing.Point(5, 799)
        Me.GroupBox22.Size = New System.Drawing.Size(580, 111)
        Me.TabPage1.Controls.Add(Me.GroupBox22)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Text = "8"
        Me.GroupBox8.Location = New System.Drawing.Point(595, 360)
        Me.GroupBox8.Size = New System.Drawing.Size(580, 56)
        Me.TabPage6.Controls.Add(Me.GroupBox8)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Text = "9"
        Me.GroupBox9.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox9.Size = New System.Drawing.Size(580, 267)
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Text = "12"
        Me.GroupBox12.Location = New System.Drawing.Point(595, 5)
        Me.GroupBox12.Size = New System.Drawing.Size(580, 132)
        Me.TabPage5.Controls.Add(Me.GroupBox12)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Text = "14"
        Me.GroupBox14.Location = New System.Drawing.Point(595, 142)
        Me.GroupBox14.Size = New System.Drawing.Size(580, 132)
        Me.TabPage5.Controls.Add(Me.GroupBox14)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Text = "19"
        Me.GroupBox19.Location = New System.Drawing.Point(5, 277)
        Me.GroupBox19.Size = New System.Drawing.Size(580, 115)
        Me.TabPage5.Controls.Add(Me.GroupBox19)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Text = "24"
        Me.GroupBox24.Location = New System.Drawing.Point(595, 279)
        Me.GroupBox24.Size = New System.Drawing.Size(580, 201)
        Me.TabPage5.Controls.Add(Me.GroupBox24)
        Me.GroupBoxAltriDatiGestionali.Name = "GroupBoxAltriDatiGestionali"
        Me.GroupBoxAltriDatiGestionali.Text = "Altri Dati Gestionali"
        Me.GroupBoxAltriDatiGestionali.Location = New System.Drawing.Point(595, 421)
        Me.GroupBoxAltriDatiGestionali.Size = New System.Drawing.Size(580, 132)
        Me.TabPage6.Controls.Add(Me.GroupBoxAltriDatiGestionali)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Text = "17"
        Me.GroupBox17.Location = New System.Drawing.Point(5, 475)
        Me.GroupBox17.Size = New System.Drawing.Size(580, 240)
        Me.TabPage6.Controls.Add(Me.GroupBox17)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Text = "10"
        Me.GroupBox10.Location = New System.Drawing.Point(595, 558)
        Me.GroupBox10.Size = New System.Drawing.Size(580, 76)
        Me.TabPage6.Controls.Add(Me.GroupBox10)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Text = "21"
        Me.GroupBox21.Location = New System.Drawing.Point(595, 639)
        Me.GroupBox21.Size = New System.Drawing.Size(580, 68)
        Me.TabPage6.Controls.Add(Me.GroupBox21)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Text = "23"
        Me.GroupBox23.Location = New System.Drawing.Point(5, 397)
        Me.GroupBox23.Size = New System.Drawing.Size(580, 50)
        Me.TabPage5.Controls.Add(Me.GroupBox23)
        Me.GroupBoxDatiAccompagnatori.Name = "GroupBoxDatiAccompagnatori"
        Me.GroupBoxDatiAccompagnatori.Text = "Dati Accompagnatori"
        Me.GroupBoxDatiAccompagnatori.Location = New System.Drawing.Point(5, 5)
        Me.GroupBoxDatiAccompagnatori.Size = New System.Drawing.Size(580, 30)
        Me.TabPage7.Controls.Add(Me.GroupBoxDatiAccompagnatori)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Text = "25"
        Me.GroupBox25.Location = New System.Drawing.Point(595, 5)
        Me.GroupBox25.Size = New System.Drawing.Size(580, 241)
        Me.TabPage7.Controls.Add(Me.GroupBox25)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Text = "26"
        Me.GroupBox26.Location = New System.Drawing.Point(5, 40)
        Me.GroupBox26.Size = New System.Drawing.Size(580, 154)
        Me.TabPage7.Controls.Add(Me.GroupBox26)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Text = "27"
        Me.GroupBox27.Location = New System.Drawing.Point(5, 199)
        Me.GroupBox27.Size = New System.Drawing.Size(580, 415)
        Me.TabPage7.Controls.Add(Me.GroupBox27)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Location = New System.Drawing.Point(320, 110)
        Me.ProgressBarMenu.Size = New System.Drawing.Size(400, 16)
        Me.Panel1.Controls.Add(Me.ProgressBarMenu)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Text = "» esportazione documenti in xml ..."
        Me.LabelMenuTitolo.AutoSize = False
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(320, 90)
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(400, 16)
        Me.Panel1.Controls.Add(Me.LabelMenuTitolo)
        Me.SerieDocumento.Name = "SerieDocumento"
        Me.SerieDocumento.Location = New System.Drawing.Point(10, 35)
        Me.SerieDocumento.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox5.Controls.Add(Me.SerieDocumento)
        Didascalia(Me.GroupBox5, "Serie Documento", 10, 35)
        Me.NumeroDocumento.Name = "NumeroDocumento"
        Me.NumeroDocumento.Location = New System.Drawing.Point(190, 35)
        Me.NumeroDocumento.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox5.Controls.Add(Me.NumeroDocumento)
        Didascalia(Me.GroupBox5, "Numero Documento", 190, 35)
        Me.DataDocumento.Name = "DataDocumento"
        Me.DataDocumento.Location = New System.Drawing.Point(370, 35)
        Me.DataDocumento.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox5.Controls.Add(Me.DataDocumento)
        Didascalia(Me.GroupBox5, "Data Documento", 370, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Tipo Documento"
        Me.Label2.AutoSize = False
        Me.Label2.Location = New System.Drawing.Point(10, 63)
        Me.Label2.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GrigliaAltriDati.Name = "GrigliaAltriDati"
        Me.GrigliaAltriDati.AllowUserToAddRows = False
        Me.GrigliaAltriDati.AllowUserToDeleteRows = False
        Me.GrigliaAltriDati.RowHeadersVisible = False
        Me.GrigliaAltriDati.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaAltriDati.ReadOnly = True
        Me.GrigliaAltriDati.Location = New System.Drawing.Point(5, 5)
        Me.GrigliaAltriDati.Size = New System.Drawing.Size(1170, 110)
        Me.TabPage6.Controls.Add(Me.GrigliaAltriDati)
        Me.Righe.Name = "Righe"
        Me.Righe.AllowUserToAddRows = False
        Me.Righe.AllowUserToDeleteRows = False
        Me.Righe.RowHeadersVisible = False
        Me.Righe.BackgroundColor = System.Drawing.Color.White
        Me.Righe.Location = New System.Drawing.Point(5, 915)
        Me.Righe.Size = New System.Drawing.Size(1170, 220)
        Me.TabPage1.Controls.Add(Me.Righe)
        Me.CodicePagamento.Name = "CodicePagamento"
        Me.CodicePagamento.Location = New System.Drawing.Point(10, 35)
        Me.CodicePagamento.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox4.Controls.Add(Me.CodicePagamento)
        Didascalia(Me.GroupBox4, "Codice Pagamento", 10, 35)
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.Location = New System.Drawing.Point(190, 35)
        Me.Pagamento.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox4.Controls.Add(Me.Pagamento)
        Didascalia(Me.GroupBox4, "Pagamento", 190, 35)
        Me.CodiceIvaSpeseIncasso.Name = "CodiceIvaSpeseIncasso"
        Me.CodiceIvaSpeseIncasso.Location = New System.Drawing.Point(10, 35)
        Me.CodiceIvaSpeseIncasso.Size = New System.Drawing.Size(170, 23)
        Me.GroupBoxSpeseIncasso.Controls.Add(Me.CodiceIvaSpeseIncasso)
        Didascalia(Me.GroupBoxSpeseIncasso, "Codice Iva Spese Incasso", 10, 35)
        Me.ImportoSpeseIncasso.Name = "ImportoSpeseIncasso"
        Me.ImportoSpeseIncasso.Location = New System.Drawing.Point(190, 35)
        Me.ImportoSpeseIncasso.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxSpeseIncasso.Controls.Add(Me.ImportoSpeseIncasso)
        Didascalia(Me.GroupBoxSpeseIncasso, "Importo Spese Incasso", 190, 35)
        Me.DescrizioneSpeseIncasso.Name = "DescrizioneSpeseIncasso"
        Me.DescrizioneSpeseIncasso.Location = New System.Drawing.Point(370, 35)
        Me.DescrizioneSpeseIncasso.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxSpeseIncasso.Controls.Add(Me.DescrizioneSpeseIncasso)
        Didascalia(Me.GroupBoxSpeseIncasso, "Descrizione Spese Incasso", 370, 35)
        Me.BonificoPagamentoManuale.Name = "BonificoPagamentoManuale"
        Me.BonificoPagamentoManuale.Text = "Bonifico Pagamento Manuale"
        Me.BonificoPagamentoManuale.Location = New System.Drawing.Point(10, 20)
        Me.BonificoPagamentoManuale.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox30.Controls.Add(Me.BonificoPagamentoManuale)
        Me.RiBaPagamentoManuale.Name = "RiBaPagamentoManuale"
        Me.RiBaPagamentoManuale.Text = "Ri Ba Pagamento Manuale"
        Me.RiBaPagamentoManuale.Location = New System.Drawing.Point(200, 20)
        Me.RiBaPagamentoManuale.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox30.Controls.Add(Me.RiBaPagamentoManuale)
        Me.ScadenzeAutomatiche.Name = "ScadenzeAutomatiche"
        Me.ScadenzeAutomatiche.Text = "Scadenze Automatiche"
        Me.ScadenzeAutomatiche.Location = New System.Drawing.Point(10, 20)
        Me.ScadenzeAutomatiche.Size = New System.Drawing.Size(180, 20)
        Me.PanelInserimentoManualeScadenze.Controls.Add(Me.ScadenzeAutomatiche)
        Me.ScadenzeManuali.Name = "ScadenzeManuali"
        Me.ScadenzeManuali.Text = "Scadenze Manuali"
        Me.ScadenzeManuali.Location = New System.Drawing.Point(200, 20)
        Me.ScadenzeManuali.Size = New System.Drawing.Size(180, 20)
        Me.PanelInserimentoManualeScadenze.Controls.Add(Me.ScadenzeManuali)
        Me.LabelNettoDaPagare.Name = "LabelNettoDaPagare"
        Me.LabelNettoDaPagare.AutoSize = False
        Me.LabelNettoDaPagare.Location = New System.Drawing.Point(10, 20)
        Me.LabelNettoDaPagare.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox13.Controls.Add(Me.LabelNettoDaPagare)
        Me.PercentualeScontoNettoDaPagare.Name = "PercentualeScontoNettoDaPagare"
        Me.PercentualeScontoNettoDaPagare.Location = New System.Drawing.Point(190, 35)
        Me.PercentualeScontoNettoDaPagare.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox13.Controls.Add(Me.PercentualeScontoNettoDaPagare)
        Didascalia(Me.GroupBox13, "Percentuale Sconto Netto Da Pagare", 190, 35)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "Cap / Comune / N.:"
        Me.Label41.AutoSize = False
        Me.Label41.Location = New System.Drawing.Point(370, 20)
        Me.Label41.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox13.Controls.Add(Me.Label41)
        Me.AbilitaScontoNettoDaPagare.Name = "AbilitaScontoNettoDaPagare"
        Me.AbilitaScontoNettoDaPagare.Text = "Abilita Sconto Netto Da Pagare"
        Me.AbilitaScontoNettoDaPagare.Location = New System.Drawing.Point(10, 63)
        Me.AbilitaScontoNettoDaPagare.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox13.Controls.Add(Me.AbilitaScontoNettoDaPagare)
        Me.IndiceAnagrafica.Name = "IndiceAnagrafica"
        Me.IndiceAnagrafica.Location = New System.Drawing.Point(200, 78)
        Me.IndiceAnagrafica.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox13.Controls.Add(Me.IndiceAnagrafica)
        Didascalia(Me.GroupBox13, "Indice Anagrafica", 200, 78)
        Me.Nome.Name = "Nome"
        Me.Nome.Location = New System.Drawing.Point(10, 35)
        Me.Nome.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Nome)
        Didascalia(Me.GroupBoxIntestatario, "Nome", 10, 35)
        Me.Cognome.Name = "Cognome"
        Me.Cognome.Location = New System.Drawing.Point(190, 35)
        Me.Cognome.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Cognome)
        Didascalia(Me.GroupBoxIntestatario, "Cognome", 190, 35)
        Me.UtentePrivato.Name = "UtentePrivato"
        Me.UtentePrivato.Text = "Utente Privato"
        Me.UtentePrivato.Location = New System.Drawing.Point(370, 20)
        Me.UtentePrivato.Size = New System.Drawing.Size(180, 20)
        Me.GroupBoxIntestatario.Controls.Add(Me.UtentePrivato)
        Me.PubblicaAmministrazione.Name = "PubblicaAmministrazione"
        Me.PubblicaAmministrazione.Text = "Pubblica Amministrazione"
        Me.PubblicaAmministrazione.Location = New System.Drawing.Point(10, 63)
        Me.PubblicaAmministrazione.Size = New System.Drawing.Size(180, 20)
        Me.GroupBoxIntestatario.Controls.Add(Me.PubblicaAmministrazione)
        Me.AziendaPrivata.Name = "AziendaPrivata"
        Me.AziendaPrivata.Text = "Azienda Privata"
        Me.AziendaPrivata.Location = New System.Drawing.Point(200, 63)
        Me.AziendaPrivata.Size = New System.Drawing.Size(180, 20)
        Me.GroupBoxIntestatario.Controls.Add(Me.AziendaPrivata)
        Me.Comune.Name = "Comune"
        Me.Comune.Location = New System.Drawing.Point(390, 78)
        Me.Comune.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Comune)
        Didascalia(Me.GroupBoxIntestatario, "Comune", 390, 78)
        Me.Provincia.Name = "Provincia"
        Me.Provincia.Location = New System.Drawing.Point(10, 121)
        Me.Provincia.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Provincia)
        Didascalia(Me.GroupBoxIntestatario, "Provincia", 10, 121)
        Me.Stato.Name = "Stato"
        Me.Stato.Location = New System.Drawing.Point(190, 121)
        Me.Stato.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Stato)
        Didascalia(Me.GroupBoxIntestatario, "Stato", 190, 121)
        Me.Altro.Name = "Altro"
        Me.Altro.Location = New System.Drawing.Point(370, 121)
        Me.Altro.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Altro)
        Didascalia(Me.GroupBoxIntestatario, "Altro", 370, 121)
        Me.CodiceAnagrafica.Name = "CodiceAnagrafica"
        Me.CodiceAnagrafica.Location = New System.Drawing.Point(10, 164)
        Me.CodiceAnagrafica.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.CodiceAnagrafica)
        Didascalia(Me.GroupBoxIntestatario, "Codice Anagrafica", 10, 164)
        Me.Cap.Name = "Cap"
        Me.Cap.Location = New System.Drawing.Point(190, 164)
        Me.Cap.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Cap)
        Didascalia(Me.GroupBoxIntestatario, "Cap", 190, 164)
        Me.PartitaIva.Name = "PartitaIva"
        Me.PartitaIva.Location = New System.Drawing.Point(370, 164)
        Me.PartitaIva.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.PartitaIva)
        Didascalia(Me.GroupBoxIntestatario, "Partita Iva", 370, 164)
        Me.CodiceUfficio.Name = "CodiceUfficio"
        Me.CodiceUfficio.Location = New System.Drawing.Point(10, 207)
        Me.CodiceUfficio.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.CodiceUfficio)
        Didascalia(Me.GroupBoxIntestatario, "Codice Ufficio", 10, 207)
        Me.PEC.Name = "PEC"
        Me.PEC.Location = New System.Drawing.Point(190, 207)
        Me.PEC.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.PEC)
        Didascalia(Me.GroupBoxIntestatario, "PEC", 190, 207)
        Me.CodiceFiscale.Name = "CodiceFiscale"
        Me.CodiceFiscale.Location = New System.Drawing.Point(370, 207)
        Me.CodiceFiscale.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.CodiceFiscale)
        Didascalia(Me.GroupBoxIntestatario, "Codice Fiscale", 370, 207)
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Location = New System.Drawing.Point(10, 250)
        Me.Indirizzo.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Indirizzo)
        Didascalia(Me.GroupBoxIntestatario, "Indirizzo", 10, 250)
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Location = New System.Drawing.Point(190, 250)
        Me.RagioneSociale.Size = New System.Drawing.Size(170, 23)
        Me.GroupBoxIntestatario.Controls.Add(Me.RagioneSociale)
        Didascalia(Me.GroupBoxIntestatario, "Ragione Sociale", 190, 250)
        Me.CodiceDestinazione.Name = "CodiceDestinazione"
        Me.CodiceDestinazione.Location = New System.Drawing.Point(10, 35)
        Me.CodiceDestinazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxDestinazione.Controls.Add(Me.CodiceDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Codice Destinazione", 10, 35)
        Me.IndiceDestinazione.Name = "IndiceDestinazione"
        Me.IndiceDestinazione.Location = New System.Drawing.Point(190, 35)
        Me.IndiceDestinazione.Size = New System.Drawing.Size(170, 23)
        Me.GroupBoxDestinazione.Controls.Add(Me.IndiceDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Indice Destinazione", 190, 35)
        Me.RagioneSocialeDestinazione.Name = "RagioneSocialeDestinazione"
        Me.RagioneSocialeDestinazione.Location = New System.Drawing.Point(370, 35)
        Me.RagioneSocialeDestinazione.Size = New System.Drawing.Size(170, 23)
        Me.GroupBoxDestinazione.Controls.Add(Me.RagioneSocialeDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Ragione Sociale Destinazione", 370, 35)
        Me.ProvinciaDestinazione.Name = "ProvinciaDestinazione"
        Me.ProvinciaDestinazione.Location = New System.Drawing.Point(10, 79)
        Me.ProvinciaDestinazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxDestinazione.Controls.Add(Me.ProvinciaDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Provincia Destinazione", 10, 79)
        Me.ComuneDestinazione.Name = "ComuneDestinazione"
        Me.ComuneDestinazione.Location = New System.Drawing.Point(190, 79)
        Me.ComuneDestinazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxDestinazione.Controls.Add(Me.ComuneDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Comune Destinazione", 190, 79)
        Me.StatoDestinazione.Name = "StatoDestinazione"
        Me.StatoDestinazione.Location = New System.Drawing.Point(370, 79)
        Me.StatoDestinazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxDestinazione.Controls.Add(Me.StatoDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Stato Destinazione", 370, 79)
        Me.CapDestinazione.Name = "CapDestinazione"
        Me.CapDestinazione.Location = New System.Drawing.Point(10, 122)
        Me.CapDestinazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxDestinazione.Controls.Add(Me.CapDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Cap Destinazione", 10, 122)
        Me.IndirizzoDestinazione.Name = "IndirizzoDestinazione"
        Me.IndirizzoDestinazione.Location = New System.Drawing.Point(190, 122)
        Me.IndirizzoDestinazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxDestinazione.Controls.Add(Me.IndirizzoDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Indirizzo Destinazione", 190, 122)
        Me.GrigliaIvaDocumento.Name = "GrigliaIvaDocumento"
        Me.GrigliaIvaDocumento.AllowUserToAddRows = False
        Me.GrigliaIvaDocumento.AllowUserToDeleteRows = False
        Me.GrigliaIvaDocumento.RowHeadersVisible = False
        Me.GrigliaIvaDocumento.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaIvaDocumento.ReadOnly = True
        Me.GrigliaIvaDocumento.Location = New System.Drawing.Point(5, 5)
        Me.GrigliaIvaDocumento.Size = New System.Drawing.Size(580, 120)
        Me.TabPage4.Controls.Add(Me.GrigliaIvaDocumento)
        Me.AbilitaRitenuta.Name = "AbilitaRitenuta"
        Me.AbilitaRitenuta.Text = "Abilita Ritenuta"
        Me.AbilitaRitenuta.Location = New System.Drawing.Point(10, 20)
        Me.AbilitaRitenuta.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox35.Controls.Add(Me.AbilitaRitenuta)
        Me.PercentualeCalcoloRitenuta.Name = "PercentualeCalcoloRitenuta"
        Me.PercentualeCalcoloRitenuta.Location = New System.Drawing.Point(10, 35)
        Me.PercentualeCalcoloRitenuta.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxRitenuta.Controls.Add(Me.PercentualeCalcoloRitenuta)
        Didascalia(Me.GroupBoxRitenuta, "Percentuale Calcolo Ritenuta", 10, 35)
        Me.TotaleRitenuta.Name = "TotaleRitenuta"
        Me.TotaleRitenuta.Location = New System.Drawing.Point(190, 35)
        Me.TotaleRitenuta.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxRitenuta.Controls.Add(Me.TotaleRitenuta)
        Didascalia(Me.GroupBoxRitenuta, "Totale Ritenuta", 190, 35)
        Me.TotaleImponibileRitenuta.Name = "TotaleImponibileRitenuta"
        Me.TotaleImponibileRitenuta.Location = New System.Drawing.Point(370, 35)
        Me.TotaleImponibileRitenuta.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxRitenuta.Controls.Add(Me.TotaleImponibileRitenuta)
        Didascalia(Me.GroupBoxRitenuta, "Totale Imponibile Ritenuta", 370, 35)
        Me.PercentualeRitenuta.Name = "PercentualeRitenuta"
        Me.PercentualeRitenuta.Location = New System.Drawing.Point(10, 78)
        Me.PercentualeRitenuta.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxRitenuta.Controls.Add(Me.PercentualeRitenuta)
        Didascalia(Me.GroupBoxRitenuta, "Percentuale Ritenuta", 10, 78)
        Me.Label53.Name = "Label53"
        Me.Label53.Text = "Cap / Comune / N.:"
        Me.Label53.AutoSize = False
        Me.Label53.Location = New System.Drawing.Point(190, 63)
        Me.Label53.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxRitenuta.Controls.Add(Me.Label53)
        Me.Label56.Name = "Label56"
        Me.Label56.Text = "Nro / Data:"
        Me.Label56.AutoSize = False
        Me.Label56.Location = New System.Drawing.Point(370, 63)
        Me.Label56.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxRitenuta.Controls.Add(Me.Label56)
        Me.Label81.Name = "Label81"
        Me.Label81.AutoSize = False
        Me.Label81.Location = New System.Drawing.Point(10, 106)
        Me.Label81.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxRitenuta.Controls.Add(Me.Label81)
        Me.CodicePagamentoAcconto.Name = "CodicePagamentoAcconto"
        Me.CodicePagamentoAcconto.Location = New System.Drawing.Point(10, 35)
        Me.CodicePagamentoAcconto.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox2.Controls.Add(Me.CodicePagamentoAcconto)
        Didascalia(Me.GroupBox2, "Codice Pagamento Acconto", 10, 35)
        Me.IvaBollo.Name = "IvaBollo"
        Me.IvaBollo.Location = New System.Drawing.Point(190, 35)
        Me.IvaBollo.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox2.Controls.Add(Me.IvaBollo)
        Didascalia(Me.GroupBox2, "Iva Bollo", 190, 35)
        Me.IvaSpese.Name = "IvaSpese"
        Me.IvaSpese.Location = New System.Drawing.Point(370, 35)
        Me.IvaSpese.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox2.Controls.Add(Me.IvaSpese)
        Didascalia(Me.GroupBox2, "Iva Spese", 370, 35)
        Me.NumeroBollo.Name = "NumeroBollo"
        Me.NumeroBollo.Location = New System.Drawing.Point(10, 79)
        Me.NumeroBollo.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox2.Controls.Add(Me.NumeroBollo)
        Didascalia(Me.GroupBox2, "Numero Bollo", 10, 79)
        Me.DescrizioneSpese.Name = "DescrizioneSpese"
        Me.DescrizioneSpese.Location = New System.Drawing.Point(190, 79)
        Me.DescrizioneSpese.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox2.Controls.Add(Me.DescrizioneSpese)
        Didascalia(Me.GroupBox2, "Descrizione Spese", 190, 79)
        Me.ImportoSpese.Name = "ImportoSpese"
        Me.ImportoSpese.Location = New System.Drawing.Point(370, 79)
        Me.ImportoSpese.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox2.Controls.Add(Me.ImportoSpese)
        Didascalia(Me.GroupBox2, "Importo Spese", 370, 79)
        Me.ImportoAcconto.Name = "ImportoAcconto"
        Me.ImportoAcconto.Location = New System.Drawing.Point(10, 123)
        Me.ImportoAcconto.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox2.Controls.Add(Me.ImportoAcconto)
        Didascalia(Me.GroupBox2, "Importo Acconto", 10, 123)
        Me.ImportoSottraiAggiungi.Name = "ImportoSottraiAggiungi"
        Me.ImportoSottraiAggiungi.Location = New System.Drawing.Point(190, 123)
        Me.ImportoSottraiAggiungi.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox2.Controls.Add(Me.ImportoSottraiAggiungi)
        Didascalia(Me.GroupBox2, "Importo Sottrai Aggiungi", 190, 123)
        Me.ImportoBollo.Name = "ImportoBollo"
        Me.ImportoBollo.Location = New System.Drawing.Point(370, 123)
        Me.ImportoBollo.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox2.Controls.Add(Me.ImportoBollo)
        Didascalia(Me.GroupBox2, "Importo Bollo", 370, 123)
        Me.DescrizioneAcconto.Name = "DescrizioneAcconto"
        Me.DescrizioneAcconto.Location = New System.Drawing.Point(10, 166)
        Me.DescrizioneAcconto.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox2.Controls.Add(Me.DescrizioneAcconto)
        Didascalia(Me.GroupBox2, "Descrizione Acconto", 10, 166)
        Me.DescrizioneSottraiAggiungi.Name = "DescrizioneSottraiAggiungi"
        Me.DescrizioneSottraiAggiungi.Location = New System.Drawing.Point(190, 166)
        Me.DescrizioneSottraiAggiungi.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox2.Controls.Add(Me.DescrizioneSottraiAggiungi)
        Didascalia(Me.GroupBox2, "Descrizione Sottrai Aggiungi", 190, 166)
        Me.DescrizioneBollo.Name = "DescrizioneBollo"
        Me.DescrizioneBollo.Location = New System.Drawing.Point(370, 166)
        Me.DescrizioneBollo.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox2.Controls.Add(Me.DescrizioneBollo)
        Didascalia(Me.GroupBox2, "Descrizione Bollo", 370, 166)
        Me.DataRiferimentoEnasarco.Name = "DataRiferimentoEnasarco"
        Me.DataRiferimentoEnasarco.Location = New System.Drawing.Point(10, 35)
        Me.DataRiferimentoEnasarco.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox37.Controls.Add(Me.DataRiferimentoEnasarco)
        Didascalia(Me.GroupBox37, "Data Riferimento Enasarco", 10, 35)
        Me.InfoEnasarco.Name = "InfoEnasarco"
        Me.InfoEnasarco.Location = New System.Drawing.Point(190, 20)
        Me.InfoEnasarco.Size = New System.Drawing.Size(18, 18)
        Me.GroupBox37.Controls.Add(Me.InfoEnasarco)
        Me.AbilitaEnasarco.Name = "AbilitaEnasarco"
        Me.AbilitaEnasarco.Text = "Abilita Enasarco"
        Me.AbilitaEnasarco.Location = New System.Drawing.Point(218, 20)
        Me.AbilitaEnasarco.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox37.Controls.Add(Me.AbilitaEnasarco)
        Me.PercentualeCalcoloEnasarco.Name = "PercentualeCalcoloEnasarco"
        Me.PercentualeCalcoloEnasarco.Location = New System.Drawing.Point(10, 35)
        Me.PercentualeCalcoloEnasarco.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxEnasarco.Controls.Add(Me.PercentualeCalcoloEnasarco)
        Didascalia(Me.GroupBoxEnasarco, "Percentuale Calcolo Enasarco", 10, 35)
        Me.TotaleEnasarco.Name = "TotaleEnasarco"
        Me.TotaleEnasarco.Location = New System.Drawing.Point(190, 35)
        Me.TotaleEnasarco.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxEnasarco.Controls.Add(Me.TotaleEnasarco)
        Didascalia(Me.GroupBoxEnasarco, "Totale Enasarco", 190, 35)
        Me.TotaleImponibileEnasarco.Name = "TotaleImponibileEnasarco"
        Me.TotaleImponibileEnasarco.Location = New System.Drawing.Point(370, 35)
        Me.TotaleImponibileEnasarco.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxEnasarco.Controls.Add(Me.TotaleImponibileEnasarco)
        Didascalia(Me.GroupBoxEnasarco, "Totale Imponibile Enasarco", 370, 35)
        Me.PercentualeEnasarco.Name = "PercentualeEnasarco"
        Me.PercentualeEnasarco.Location = New System.Drawing.Point(10, 78)
        Me.PercentualeEnasarco.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxEnasarco.Controls.Add(Me.PercentualeEnasarco)
        Didascalia(Me.GroupBoxEnasarco, "Percentuale Enasarco", 10, 78)
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "(il cedente può emettere documenti con lo stesso numero nello stesso anno)"
        Me.Label45.AutoSize = False
        Me.Label45.Location = New System.Drawing.Point(190, 63)
        Me.Label45.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxEnasarco.Controls.Add(Me.Label45)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "Codice causale del pagamento (modello CU)"
        Me.Label46.AutoSize = False
        Me.Label46.Location = New System.Drawing.Point(370, 63)
        Me.Label46.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxEnasarco.Controls.Add(Me.Label46)
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "Tipo Dato:"
        Me.Label54.AutoSize = False
        Me.Label54.Location = New System.Drawing.Point(10, 106)
        Me.Label54.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxEnasarco.Controls.Add(Me.Label54)
        Me.SplitPayment.Name = "SplitPayment"
        Me.SplitPayment.Text = "Split Payment"
        Me.SplitPayment.Location = New System.Drawing.Point(190, 106)
        Me.SplitPayment.Size = New System.Drawing.Size(180, 20)
        Me.GroupBoxEnasarco.Controls.Add(Me.SplitPayment)
        Me.LabelProgressivoInvioFEInviato.Name = "LabelProgressivoInvioFEInviato"
        Me.LabelProgressivoInvioFEInviato.AutoSize = False
        Me.LabelProgressivoInvioFEInviato.Location = New System.Drawing.Point(10, 20)
        Me.LabelProgressivoInvioFEInviato.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxStatoInvioFE.Controls.Add(Me.LabelProgressivoInvioFEInviato)
        Me.LabelProgressivoFE.Name = "LabelProgressivoFE"
        Me.LabelProgressivoFE.AutoSize = False
        Me.LabelProgressivoFE.Location = New System.Drawing.Point(190, 20)
        Me.LabelProgressivoFE.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxStatoInvioFE.Controls.Add(Me.LabelProgressivoFE)
        Me.LabelStatoFE.Name = "LabelStatoFE"
        Me.LabelStatoFE.AutoSize = False
        Me.LabelStatoFE.Location = New System.Drawing.Point(370, 20)
        Me.LabelStatoFE.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxStatoInvioFE.Controls.Add(Me.LabelStatoFE)
        Me.Bic.Name = "Bic"
        Me.Bic.Location = New System.Drawing.Point(10, 35)
        Me.Bic.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaPropria.Controls.Add(Me.Bic)
        Didascalia(Me.GroupBoxBancaPropria, "Bic", 10, 35)
        Me.CodiceBanca.Name = "CodiceBanca"
        Me.CodiceBanca.Location = New System.Drawing.Point(190, 35)
        Me.CodiceBanca.Size = New System.Drawing.Size(170, 23)
        Me.GroupBoxBancaPropria.Controls.Add(Me.CodiceBanca)
        Didascalia(Me.GroupBoxBancaPropria, "Codice Banca", 190, 35)
        Me.Iban.Name = "Iban"
        Me.Iban.Location = New System.Drawing.Point(370, 35)
        Me.Iban.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaPropria.Controls.Add(Me.Iban)
        Didascalia(Me.GroupBoxBancaPropria, "Iban", 370, 35)
        Me.Banca.Name = "Banca"
        Me.Banca.Location = New System.Drawing.Point(10, 79)
        Me.Banca.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaPropria.Controls.Add(Me.Banca)
        Didascalia(Me.GroupBoxBancaPropria, "Banca", 10, 79)
        Me.Agenzia.Name = "Agenzia"
        Me.Agenzia.Location = New System.Drawing.Point(190, 79)
        Me.Agenzia.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaPropria.Controls.Add(Me.Agenzia)
        Didascalia(Me.GroupBoxBancaPropria, "Agenzia", 190, 79)
        Me.DescrizioneBancaCliente.Name = "DescrizioneBancaCliente"
        Me.DescrizioneBancaCliente.Location = New System.Drawing.Point(10, 35)
        Me.DescrizioneBancaCliente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.DescrizioneBancaCliente)
        Didascalia(Me.GroupBoxBancaCliente, "Descrizione Banca Cliente", 10, 35)
        Me.BicBancaCliente.Name = "BicBancaCliente"
        Me.BicBancaCliente.Location = New System.Drawing.Point(190, 35)
        Me.BicBancaCliente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.BicBancaCliente)
        Didascalia(Me.GroupBoxBancaCliente, "Bic Banca Cliente", 190, 35)
        Me.NoteBancaCliente.Name = "NoteBancaCliente"
        Me.NoteBancaCliente.Location = New System.Drawing.Point(370, 35)
        Me.NoteBancaCliente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.NoteBancaCliente)
        Didascalia(Me.GroupBoxBancaCliente, "Note Banca Cliente", 370, 35)
        Me.IbanBancaCliente.Name = "IbanBancaCliente"
        Me.IbanBancaCliente.Location = New System.Drawing.Point(10, 78)
        Me.IbanBancaCliente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.IbanBancaCliente)
        Didascalia(Me.GroupBoxBancaCliente, "Iban Banca Cliente", 10, 78)
        Me.AgenziaBancaCliente.Name = "AgenziaBancaCliente"
        Me.AgenziaBancaCliente.Location = New System.Drawing.Point(190, 78)
        Me.AgenziaBancaCliente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.AgenziaBancaCliente)
        Didascalia(Me.GroupBoxBancaCliente, "Agenzia Banca Cliente", 190, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "_"
        Me.Label3.AutoSize = False
        Me.Label3.Location = New System.Drawing.Point(370, 63)
        Me.Label3.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxBancaCliente.Controls.Add(Me.Label3)
        Me.RitenutaSuSpese.Name = "RitenutaSuSpese"
        Me.RitenutaSuSpese.Text = "Ritenuta Su Spese"
        Me.RitenutaSuSpese.Location = New System.Drawing.Point(10, 106)
        Me.RitenutaSuSpese.Size = New System.Drawing.Size(180, 20)
        Me.GroupBoxBancaCliente.Controls.Add(Me.RitenutaSuSpese)
        Me.GrigliaRiferimenti.Name = "GrigliaRiferimenti"
        Me.GrigliaRiferimenti.AllowUserToAddRows = False
        Me.GrigliaRiferimenti.AllowUserToDeleteRows = False
        Me.GrigliaRiferimenti.RowHeadersVisible = False
        Me.GrigliaRiferimenti.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaRiferimenti.ReadOnly = True
        Me.GrigliaRiferimenti.Location = New System.Drawing.Point(5, 120)
        Me.GrigliaRiferimenti.Size = New System.Drawing.Size(580, 100)
        Me.TabPage6.Controls.Add(Me.GrigliaRiferimenti)
        Me.TipoDocumentoFatturaElettronica.Name = "TipoDocumentoFatturaElettronica"
        Me.TipoDocumentoFatturaElettronica.Location = New System.Drawing.Point(200, 121)
        Me.TipoDocumentoFatturaElettronica.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.TipoDocumentoFatturaElettronica)
        Didascalia(Me.GroupBoxBancaCliente, "Tipo Documento Fattura Elettronica", 200, 121)
        Me.CodiceDocumento.Name = "CodiceDocumento"
        Me.CodiceDocumento.Location = New System.Drawing.Point(380, 121)
        Me.CodiceDocumento.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.CodiceDocumento)
        Didascalia(Me.GroupBoxBancaCliente, "Codice Documento", 380, 121)
        Me.IvaInclusa.Name = "IvaInclusa"
        Me.IvaInclusa.Text = "Iva Inclusa"
        Me.IvaInclusa.Location = New System.Drawing.Point(10, 149)
        Me.IvaInclusa.Size = New System.Drawing.Size(180, 20)
        Me.GroupBoxBancaCliente.Controls.Add(Me.IvaInclusa)
        Me.FatturaSemplificata.Name = "FatturaSemplificata"
        Me.FatturaSemplificata.Text = "Fattura Semplificata"
        Me.FatturaSemplificata.Location = New System.Drawing.Point(200, 149)
        Me.FatturaSemplificata.Size = New System.Drawing.Size(180, 20)
        Me.GroupBoxBancaCliente.Controls.Add(Me.FatturaSemplificata)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Codice Destinatario      PEC Destinatario"
        Me.Label1.AutoSize = False
        Me.Label1.Location = New System.Drawing.Point(390, 149)
        Me.Label1.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxBancaCliente.Controls.Add(Me.Label1)
        Me.Riferimento.Name = "Riferimento"
        Me.Riferimento.Location = New System.Drawing.Point(10, 190)
        Me.Riferimento.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.Riferimento)
        Didascalia(Me.GroupBoxBancaCliente, "Riferimento", 10, 190)
        Me.NumeroRiferimento.Name = "NumeroRiferimento"
        Me.NumeroRiferimento.Location = New System.Drawing.Point(190, 190)
        Me.NumeroRiferimento.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.NumeroRiferimento)
        Didascalia(Me.GroupBoxBancaCliente, "Numero Riferimento", 190, 190)
        Me.DataRiferimento.Name = "DataRiferimento"
        Me.DataRiferimento.Location = New System.Drawing.Point(370, 190)
        Me.DataRiferimento.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.DataRiferimento)
        Didascalia(Me.GroupBoxBancaCliente, "Data Riferimento", 370, 190)
        Me.EsigibilitaIva.Name = "EsigibilitaIva"
        Me.EsigibilitaIva.Location = New System.Drawing.Point(10, 233)
        Me.EsigibilitaIva.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.EsigibilitaIva)
        Didascalia(Me.GroupBoxBancaCliente, "Esigibilita Iva", 10, 233)
        Me.NettoDaPagare.Name = "NettoDaPagare"
        Me.NettoDaPagare.Location = New System.Drawing.Point(190, 233)
        Me.NettoDaPagare.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.NettoDaPagare)
        Didascalia(Me.GroupBoxBancaCliente, "Netto Da Pagare", 190, 233)
        Me.TotaleDocumento.Name = "TotaleDocumento"
        Me.TotaleDocumento.Location = New System.Drawing.Point(370, 233)
        Me.TotaleDocumento.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.TotaleDocumento)
        Didascalia(Me.GroupBoxBancaCliente, "Totale Documento", 370, 233)
        Me.TotaleIva.Name = "TotaleIva"
        Me.TotaleIva.Location = New System.Drawing.Point(10, 276)
        Me.TotaleIva.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.TotaleIva)
        Didascalia(Me.GroupBoxBancaCliente, "Totale Iva", 10, 276)
        Me.TotaleImponibile.Name = "TotaleImponibile"
        Me.TotaleImponibile.Location = New System.Drawing.Point(190, 276)
        Me.TotaleImponibile.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.TotaleImponibile)
        Didascalia(Me.GroupBoxBancaCliente, "Totale Imponibile", 190, 276)
        Me.GrigliaScadenze.Name = "GrigliaScadenze"
        Me.GrigliaScadenze.AllowUserToAddRows = False
        Me.GrigliaScadenze.AllowUserToDeleteRows = False
        Me.GrigliaScadenze.RowHeadersVisible = False
        Me.GrigliaScadenze.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaScadenze.ReadOnly = True
        Me.GrigliaScadenze.Location = New System.Drawing.Point(5, 5)
        Me.GrigliaScadenze.Size = New System.Drawing.Size(580, 120)
        Me.TabPage3.Controls.Add(Me.GrigliaScadenze)
        Me.NazioneCessionarioStabileOrganizzazione.Name = "NazioneCessionarioStabileOrganizzazione"
        Me.NazioneCessionarioStabileOrganizzazione.Location = New System.Drawing.Point(10, 35)
        Me.NazioneCessionarioStabileOrganizzazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox1.Controls.Add(Me.NazioneCessionarioStabileOrganizzazione)
        Didascalia(Me.GroupBox1, "Nazione Cessionario Stabile Organizzazione", 10, 35)
        Me.ComuneCessionarioStabileOrganizzazione.Name = "ComuneCessionarioStabileOrganizzazione"
        Me.ComuneCessionarioStabileOrganizzazione.Location = New System.Drawing.Point(190, 35)
        Me.ComuneCessionarioStabileOrganizzazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox1.Controls.Add(Me.ComuneCessionarioStabileOrganizzazione)
        Didascalia(Me.GroupBox1, "Comune Cessionario Stabile Organizzazione", 190, 35)
        Me.CapCessionarioStabileOrganizzazione.Name = "CapCessionarioStabileOrganizzazione"
        Me.CapCessionarioStabileOrganizzazione.Location = New System.Drawing.Point(370, 35)
        Me.CapCessionarioStabileOrganizzazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox1.Controls.Add(Me.CapCessionarioStabileOrganizzazione)
        Didascalia(Me.GroupBox1, "Cap Cessionario Stabile Organizzazione", 370, 35)
        Me.IndirizzoCessionarioStabileOrganizzazione.Name = "IndirizzoCessionarioStabileOrganizzazione"
        Me.IndirizzoCessionarioStabileOrganizzazione.Location = New System.Drawing.Point(10, 78)
        Me.IndirizzoCessionarioStabileOrganizzazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox1.Controls.Add(Me.IndirizzoCessionarioStabileOrganizzazione)
        Didascalia(Me.GroupBox1, "Indirizzo Cessionario Stabile Organizzazione", 10, 78)
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "Paese      Codice                                      Progr.          Formato"
        Me.Label49.AutoSize = False
        Me.Label49.Location = New System.Drawing.Point(10, 20)
        Me.Label49.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox3.Controls.Add(Me.Label49)
        Me.FormatoTrasmissione.Name = "FormatoTrasmissione"
        Me.FormatoTrasmissione.Location = New System.Drawing.Point(190, 35)
        Me.FormatoTrasmissione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox3.Controls.Add(Me.FormatoTrasmissione)
        Didascalia(Me.GroupBox3, "Formato Trasmissione", 190, 35)
        Me.ProgressivoInvioTrasmissione.Name = "ProgressivoInvioTrasmissione"
        Me.ProgressivoInvioTrasmissione.Location = New System.Drawing.Point(370, 35)
        Me.ProgressivoInvioTrasmissione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox3.Controls.Add(Me.ProgressivoInvioTrasmissione)
        Didascalia(Me.GroupBox3, "Progressivo Invio Trasmissione", 370, 35)
        Me.IDCodiceTrasmittente.Name = "IDCodiceTrasmittente"
        Me.IDCodiceTrasmittente.Location = New System.Drawing.Point(10, 78)
        Me.IDCodiceTrasmittente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox3.Controls.Add(Me.IDCodiceTrasmittente)
        Didascalia(Me.GroupBox3, "IDCodice Trasmittente", 10, 78)
        Me.IDPaeseTrasmittente.Name = "IDPaeseTrasmittente"
        Me.IDPaeseTrasmittente.Location = New System.Drawing.Point(190, 78)
        Me.IDPaeseTrasmittente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox3.Controls.Add(Me.IDPaeseTrasmittente)
        Didascalia(Me.GroupBox3, "IDPaese Trasmittente", 190, 78)
        Me.NomeFileBlocco01.Name = "NomeFileBlocco01"
        Me.NomeFileBlocco01.Location = New System.Drawing.Point(10, 35)
        Me.NomeFileBlocco01.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox6.Controls.Add(Me.NomeFileBlocco01)
        Didascalia(Me.GroupBox6, "Nome File Blocco01", 10, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = ".xml"
        Me.Label4.AutoSize = False
        Me.Label4.Location = New System.Drawing.Point(190, 20)
        Me.Label4.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.NomeFileBlocco02.Name = "NomeFileBlocco02"
        Me.NomeFileBlocco02.Location = New System.Drawing.Point(370, 35)
        Me.NomeFileBlocco02.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox6.Controls.Add(Me.NomeFileBlocco02)
        Didascalia(Me.GroupBox6, "Nome File Blocco02", 370, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Codice per ritenuta d'acconto"
        Me.Label5.AutoSize = False
        Me.Label5.Location = New System.Drawing.Point(10, 63)
        Me.Label5.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.NomeFileBlocco03.Name = "NomeFileBlocco03"
        Me.NomeFileBlocco03.Location = New System.Drawing.Point(190, 78)
        Me.NomeFileBlocco03.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox6.Controls.Add(Me.NomeFileBlocco03)
        Didascalia(Me.GroupBox6, "Nome File Blocco03", 190, 78)
        Me.InformazioniNature.Name = "InformazioniNature"
        Me.InformazioniNature.Location = New System.Drawing.Point(10, 20)
        Me.InformazioniNature.Size = New System.Drawing.Size(18, 18)
        Me.GroupBox18.Controls.Add(Me.InformazioniNature)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Non sono stati riscontrati errori ..."
        Me.Label6.AutoSize = False
        Me.Label6.Location = New System.Drawing.Point(740, 6)
        Me.Label6.Size = New System.Drawing.Size(450, 18)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.TipoDocumentoFE.Name = "TipoDocumentoFE"
        Me.TipoDocumentoFE.Items.AddRange(New Object() {"", "TD01 - Fattura", "TD02 - Acconto / anticipo su fattura", "TD03 - Acconto / anticipo su parcella", "TD04 - Nota di credito", "TD05 - Nota di debito", "TD06 - Parcella", "TD07 - Fattura semplificata", "TD08 - Nota di credito semplificata", "TD09 - Nota di debito semplificata", "TD20 - Autofattura (denuncia)", "TD21 - Autofattura (splafonamento)", "TD24 - Fattura differita art. 21, c.4, lett. a)", "TD25 - Fattura differita art. 21, c.4, terzo periodo lett. b)", "TD26 - Cessione beni ammortizzabili e passaggi interni (ex art.36 DPR 633/72)", "TD27 - Fattura autoconsumo o cessioni gratuite senza rivalsa"})
        Me.TipoDocumentoFE.Location = New System.Drawing.Point(38, 35)
        Me.TipoDocumentoFE.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox18.Controls.Add(Me.TipoDocumentoFE)
        Didascalia(Me.GroupBox18, "Tipo Documento FE", 38, 35)
        Me.EmailPresaVisione.Name = "EmailPresaVisione"
        Me.EmailPresaVisione.Location = New System.Drawing.Point(8, 108)
        Me.EmailPresaVisione.Size = New System.Drawing.Size(300, 22)
        Me.Panel1.Controls.Add(Me.EmailPresaVisione)
        Me.InviaEmailPerVisione.Name = "InviaEmailPerVisione"
        Me.InviaEmailPerVisione.Text = "Invia fattura di cortesia a cliente"
        Me.InviaEmailPerVisione.Location = New System.Drawing.Point(8, 86)
        Me.InviaEmailPerVisione.Size = New System.Drawing.Size(300, 20)
        Me.Panel1.Controls.Add(Me.InviaEmailPerVisione)
        Me.Invia.Name = "Invia"
        Me.Invia.Text = "Invia, firma e conserva ..."
        Me.Invia.Location = New System.Drawing.Point(8, 46)
        Me.Invia.Size = New System.Drawing.Size(300, 34)
        Me.Panel1.Controls.Add(Me.Invia)
        Me.SelezionaPercorso.Name = "SelezionaPercorso"
        Me.SelezionaPercorso.Text = "Seleziona Percorso"
        Me.SelezionaPercorso.Location = New System.Drawing.Point(694, 24)
        Me.SelezionaPercorso.Size = New System.Drawing.Size(34, 26)
        Me.Panel1.Controls.Add(Me.SelezionaPercorso)
        Me.Esporta.Name = "Esporta"
        Me.Esporta.Text = "Esporta documento in XML  »"
        Me.Esporta.Location = New System.Drawing.Point(8, 8)
        Me.Esporta.Size = New System.Drawing.Size(300, 34)
        Me.Panel1.Controls.Add(Me.Esporta)
        Me.PercorsoFile.Name = "PercorsoFile"
        Me.PercorsoFile.Location = New System.Drawing.Point(320, 26)
        Me.PercorsoFile.Size = New System.Drawing.Size(370, 22)
        Me.Panel1.Controls.Add(Me.PercorsoFile)
        Me.Label63.Name = "Label63"
        Me.Label63.Text = "Codice per Enasarco"
        Me.Label63.AutoSize = False
        Me.Label63.Location = New System.Drawing.Point(10, 20)
        Me.Label63.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.Label63)
        Me.CodiceCausalePagamentoEnasarco.Name = "CodiceCausalePagamentoEnasarco"
        Me.CodiceCausalePagamentoEnasarco.Items.AddRange(New Object() {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "L1", "M", "M1", "M2", "N", "O", "O1", "P", "Q", "R", "S", "T", "U", "V", "V1", "V2", "W", "X", "Y", "ZO"})
        Me.CodiceCausalePagamentoEnasarco.Location = New System.Drawing.Point(190, 35)
        Me.CodiceCausalePagamentoEnasarco.Size = New System.Drawing.Size(170, 23)
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.CodiceCausalePagamentoEnasarco)
        Didascalia(Me.GroupBoxCodiceRitenutaEnasarco, "Codice Causale Pagamento Enasarco", 190, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Dati Anagrafici"
        Me.Label8.AutoSize = False
        Me.Label8.Location = New System.Drawing.Point(370, 20)
        Me.Label8.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.Label8)
        Me.InfoCausalePagamento.Name = "InfoCausalePagamento"
        Me.InfoCausalePagamento.Location = New System.Drawing.Point(550, 20)
        Me.InfoCausalePagamento.Size = New System.Drawing.Size(18, 18)
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.InfoCausalePagamento)
        Me.CodiceCausalePagamentoRitenuta.Name = "CodiceCausalePagamentoRitenuta"
        Me.CodiceCausalePagamentoRitenuta.Items.AddRange(New Object() {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "L1", "M", "M1", "M2", "N", "O", "O1", "P", "Q", "R", "S", "T", "U", "V", "V1", "V2", "W", "X", "Y", "ZO"})
        Me.CodiceCausalePagamentoRitenuta.Location = New System.Drawing.Point(10, 79)
        Me.CodiceCausalePagamentoRitenuta.Size = New System.Drawing.Size(170, 23)
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.CodiceCausalePagamentoRitenuta)
        Didascalia(Me.GroupBoxCodiceRitenutaEnasarco, "Codice Causale Pagamento Ritenuta", 10, 79)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Sede"
        Me.Label9.AutoSize = False
        Me.Label9.Location = New System.Drawing.Point(190, 64)
        Me.Label9.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.Label9)
        Me.NonEsportareImportoBollo.Name = "NonEsportareImportoBollo"
        Me.NonEsportareImportoBollo.Text = "Non Esportare Importo Bollo"
        Me.NonEsportareImportoBollo.Location = New System.Drawing.Point(10, 20)
        Me.NonEsportareImportoBollo.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox16.Controls.Add(Me.NonEsportareImportoBollo)
        Me.LabelAllegato.Name = "LabelAllegato"
        Me.LabelAllegato.Text = "(max 5mb)"
        Me.LabelAllegato.AutoSize = False
        Me.LabelAllegato.Location = New System.Drawing.Point(520, 58)
        Me.LabelAllegato.Size = New System.Drawing.Size(120, 16)
        Me.Panel1.Controls.Add(Me.LabelAllegato)
        Me.EtichettaCodiceArticoloCliente.Name = "EtichettaCodiceArticoloCliente"
        Me.EtichettaCodiceArticoloCliente.Location = New System.Drawing.Point(200, 35)
        Me.EtichettaCodiceArticoloCliente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox16.Controls.Add(Me.EtichettaCodiceArticoloCliente)
        Didascalia(Me.GroupBox16, "Etichetta Codice Articolo Cliente", 200, 35)
        Me.EsportaRigheDescrittive.Name = "EsportaRigheDescrittive"
        Me.EsportaRigheDescrittive.Text = "Esporta Righe Descrittive"
        Me.EsportaRigheDescrittive.Location = New System.Drawing.Point(380, 20)
        Me.EsportaRigheDescrittive.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox16.Controls.Add(Me.EsportaRigheDescrittive)
        Me.NonEsportareCodiciArticolo.Name = "NonEsportareCodiciArticolo"
        Me.NonEsportareCodiciArticolo.Text = "Non Esportare Codici Articolo"
        Me.NonEsportareCodiciArticolo.Location = New System.Drawing.Point(10, 63)
        Me.NonEsportareCodiciArticolo.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox16.Controls.Add(Me.NonEsportareCodiciArticolo)
        Me.Label60.Name = "Label60"
        Me.Label60.Text = "Opzioni Invio / Esportazione"
        Me.Label60.AutoSize = False
        Me.Label60.Location = New System.Drawing.Point(200, 63)
        Me.Label60.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox16.Controls.Add(Me.Label60)
        Me.AllegaFile.Name = "AllegaFile"
        Me.AllegaFile.Text = "Allega un file"
        Me.AllegaFile.Location = New System.Drawing.Point(320, 56)
        Me.AllegaFile.Size = New System.Drawing.Size(200, 20)
        Me.Panel1.Controls.Add(Me.AllegaFile)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Ragione Sociale:"
        Me.Label10.AutoSize = False
        Me.Label10.Location = New System.Drawing.Point(10, 20)
        Me.Label10.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox22.Controls.Add(Me.Label10)
        Me.CodiceDestinatarioTrasmissione.Name = "CodiceDestinatarioTrasmissione"
        Me.CodiceDestinatarioTrasmissione.Location = New System.Drawing.Point(190, 35)
        Me.CodiceDestinatarioTrasmissione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox22.Controls.Add(Me.CodiceDestinatarioTrasmissione)
        Didascalia(Me.GroupBox22, "Codice Destinatario Trasmissione", 190, 35)
        Me.PECDestinatario.Name = "PECDestinatario"
        Me.PECDestinatario.Location = New System.Drawing.Point(370, 35)
        Me.PECDestinatario.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox22.Controls.Add(Me.PECDestinatario)
        Didascalia(Me.GroupBox22, "PECDestinatario", 370, 35)
        Me.TipoSottraiAggiungi.Name = "TipoSottraiAggiungi"
        Me.TipoSottraiAggiungi.Items.AddRange(New Object() {"", "+", "-"})
        Me.TipoSottraiAggiungi.Location = New System.Drawing.Point(10, 78)
        Me.TipoSottraiAggiungi.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox22.Controls.Add(Me.TipoSottraiAggiungi)
        Didascalia(Me.GroupBox22, "Tipo Sottrai Aggiungi", 10, 78)
        Me.PagamentoAcconto.Name = "PagamentoAcconto"
        Me.PagamentoAcconto.Location = New System.Drawing.Point(190, 78)
        Me.PagamentoAcconto.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox22.Controls.Add(Me.PagamentoAcconto)
        Didascalia(Me.GroupBox22, "Pagamento Acconto", 190, 78)
        Me.ApriAssociazioni.Name = "ApriAssociazioni"
        Me.ApriAssociazioni.Text = "Associazione tra i riferimenti inseriti e le righe del documento"
        Me.ApriAssociazioni.Location = New System.Drawing.Point(10, 20)
        Me.ApriAssociazioni.Size = New System.Drawing.Size(170, 26)
        Me.GroupBox8.Controls.Add(Me.ApriAssociazioni)
        Me.ImportaDDT.Name = "ImportaDDT"
        Me.ImportaDDT.Text = "Importa Rif. DDT da ..."
        Me.ImportaDDT.Location = New System.Drawing.Point(190, 20)
        Me.ImportaDDT.Size = New System.Drawing.Size(170, 26)
        Me.GroupBox8.Controls.Add(Me.ImportaDDT)
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Text = "Pulsante Per Immagine"
        Me.PulsantePerImmagine.Visible = False
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(0, 0)
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(16, 16)
        Me.Panel1.Controls.Add(Me.PulsantePerImmagine)
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "Dati Anagrafici"
        Me.Label52.AutoSize = False
        Me.Label52.Location = New System.Drawing.Point(10, 20)
        Me.Label52.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox9.Controls.Add(Me.Label52)
        Me.RiferimentoAmministrazione.Name = "RiferimentoAmministrazione"
        Me.RiferimentoAmministrazione.Location = New System.Drawing.Point(190, 35)
        Me.RiferimentoAmministrazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox9.Controls.Add(Me.RiferimentoAmministrazione)
        Didascalia(Me.GroupBox9, "Riferimento Amministrazione", 190, 35)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Rif. Amministr.:"
        Me.Label15.AutoSize = False
        Me.Label15.Location = New System.Drawing.Point(370, 20)
        Me.Label15.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "Tipo:"
        Me.Label44.AutoSize = False
        Me.Label44.Location = New System.Drawing.Point(10, 63)
        Me.Label44.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox9.Controls.Add(Me.Label44)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "/"
        Me.Label17.AutoSize = False
        Me.Label17.Location = New System.Drawing.Point(190, 63)
        Me.Label17.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox9.Controls.Add(Me.Label17)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Regime Fiscale:"
        Me.Label16.AutoSize = False
        Me.Label16.Location = New System.Drawing.Point(370, 63)
        Me.Label16.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox9.Controls.Add(Me.Label16)
        Me.RegimeFiscaleCedente.Name = "RegimeFiscaleCedente"
        Me.RegimeFiscaleCedente.Items.AddRange(New Object() {"RF01 - Ordinario", "RF02 - Contribuenti minimi (art.1, c.96-117, L. 244/07)", "RF04 - Agricoltura e attività connesse e pesca (artt.34 e 34-bis, DPR 633/72)", "RF05 - Vendita sali e tabacchi (art.74, c.1, DPR. 633/72)", "RF06 - Commercio fiammiferi (art.74, c.1, DPR 633/72)", "RF07 - Editoria (art.74, c.1, DPR 633/72)", "RF08 - Gestione servizi telefonia pubblica (art.74, c.1, DPR 633/72)", "RF09 - Rivendita documenti di trasporto pubblico e di sosta (art.74, c.1, DPR 633/72)", "RF10 - Intrattenimenti, giochi e altre attività di cui alla tariffa allegata al DPR 640/7" & _
                    "2 (art.74, c.6, DPR 633/72)", "RF11 - Agenzie viaggi e turismo (art.74-ter, DPR 633/72)", "RF12 - Agriturismo (art.5, c.2, L. 413/91)", "RF13 - Vendite a domicilio (art.25-bis, c.6, DPR 600/73)", "RF14 - Rivendita beni usati, oggetti d’arte, d’antiquariato o da collezione (art.36, DL 41/95)", "RF15 - Agenzie di vendite all’asta di oggetti d’arte, antiquariato o da collezione (art.40-bis, DL 41/95)", "RF16 - IVA per cassa P.A. (art.6, c.5, DPR 633/72)", "RF17 - IVA per cassa soggetti con vol. d’affari inferio" & _
                    "re ad euro 200.000 (art.7, DL 185/2008)", "RF18 - Altro", "RF19 - Regime forfettario (art.1, c.54-89, L. 190/2014)"})
        Me.RegimeFiscaleCedente.Location = New System.Drawing.Point(10, 100)
        Me.RegimeFiscaleCedente.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox9.Controls.Add(Me.RegimeFiscaleCedente)
        Didascalia(Me.GroupBox9, "Regime Fiscale Cedente", 10, 100)
        Me.IDPaeseCedente.Name = "IDPaeseCedente"
        Me.IDPaeseCedente.Location = New System.Drawing.Point(190, 100)
        Me.IDPaeseCedente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox9.Controls.Add(Me.IDPaeseCedente)
        Didascalia(Me.GroupBox9, "IDPaese Cedente", 190, 100)
        Me.CognomeCedente.Name = "CognomeCedente"
        Me.CognomeCedente.Location = New System.Drawing.Point(370, 100)
        Me.CognomeCedente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox9.Controls.Add(Me.CognomeCedente)
        Didascalia(Me.GroupBox9, "Cognome Cedente", 370, 100)
        Me.PersonaFisica.Name = "PersonaFisica"
        Me.PersonaFisica.Text = "Persona fisica"
        Me.PersonaFisica.Location = New System.Drawing.Point(10, 129)
        Me.PersonaFisica.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox9.Controls.Add(Me.PersonaFisica)
        Me.NomeCedente.Name = "NomeCedente"
        Me.NomeCedente.Location = New System.Drawing.Point(200, 144)
        Me.NomeCedente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox9.Controls.Add(Me.NomeCedente)
        Didascalia(Me.GroupBox9, "Nome Cedente", 200, 144)
        Me.PersonaGiuridica.Name = "PersonaGiuridica"
        Me.PersonaGiuridica.Text = "Persona giuridica"
        Me.PersonaGiuridica.Location = New System.Drawing.Point(380, 129)
        Me.PersonaGiuridica.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox9.Controls.Add(Me.PersonaGiuridica)
        Me.IDCodiceCedente.Name = "IDCodiceCedente"
        Me.IDCodiceCedente.Location = New System.Drawing.Point(10, 187)
        Me.IDCodiceCedente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox9.Controls.Add(Me.IDCodiceCedente)
        Didascalia(Me.GroupBox9, "IDCodice Cedente", 10, 187)
        Me.DenominazioneCedente.Name = "DenominazioneCedente"
        Me.DenominazioneCedente.Location = New System.Drawing.Point(190, 187)
        Me.DenominazioneCedente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox9.Controls.Add(Me.DenominazioneCedente)
        Didascalia(Me.GroupBox9, "Denominazione Cedente", 190, 187)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "ID Paese / Codice:"
        Me.Label14.AutoSize = False
        Me.Label14.Location = New System.Drawing.Point(370, 172)
        Me.Label14.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Indirizzo:"
        Me.Label18.AutoSize = False
        Me.Label18.Location = New System.Drawing.Point(10, 215)
        Me.Label18.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox9.Controls.Add(Me.Label18)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Cap / Comune / N.:"
        Me.Label19.AutoSize = False
        Me.Label19.Location = New System.Drawing.Point(190, 215)
        Me.Label19.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox9.Controls.Add(Me.Label19)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Stabile Organizzazione"
        Me.Label20.AutoSize = False
        Me.Label20.Location = New System.Drawing.Point(370, 215)
        Me.Label20.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox9.Controls.Add(Me.Label20)
        Me.Art73.Name = "Art73"
        Me.Art73.Text = "Articolo 73"
        Me.Art73.Location = New System.Drawing.Point(10, 237)
        Me.Art73.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox9.Controls.Add(Me.Art73)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Sede"
        Me.Label23.AutoSize = False
        Me.Label23.Location = New System.Drawing.Point(10, 20)
        Me.Label23.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox12.Controls.Add(Me.Label23)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Ufficio / N° REA:"
        Me.Label21.AutoSize = False
        Me.Label21.Location = New System.Drawing.Point(190, 20)
        Me.Label21.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox12.Controls.Add(Me.Label21)
        Me.ComuneCedente.Name = "ComuneCedente"
        Me.ComuneCedente.Location = New System.Drawing.Point(370, 35)
        Me.ComuneCedente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox12.Controls.Add(Me.ComuneCedente)
        Didascalia(Me.GroupBox12, "Comune Cedente", 370, 35)
        Me.NazioneCedente.Name = "NazioneCedente"
        Me.NazioneCedente.Location = New System.Drawing.Point(10, 78)
        Me.NazioneCedente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox12.Controls.Add(Me.NazioneCedente)
        Didascalia(Me.GroupBox12, "Nazione Cedente", 10, 78)
        Me.CapCedente.Name = "CapCedente"
        Me.CapCedente.Location = New System.Drawing.Point(190, 78)
        Me.CapCedente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox12.Controls.Add(Me.CapCedente)
        Didascalia(Me.GroupBox12, "Cap Cedente", 190, 78)
        Me.IndirizzoCedente.Name = "IndirizzoCedente"
        Me.IndirizzoCedente.Location = New System.Drawing.Point(370, 78)
        Me.IndirizzoCedente.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox12.Controls.Add(Me.IndirizzoCedente)
        Didascalia(Me.GroupBox12, "Indirizzo Cedente", 370, 78)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Indirizzo:"
        Me.Label22.AutoSize = False
        Me.Label22.Location = New System.Drawing.Point(10, 106)
        Me.Label22.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox12.Controls.Add(Me.Label22)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Iscrizione REA"
        Me.Label24.AutoSize = False
        Me.Label24.Location = New System.Drawing.Point(10, 20)
        Me.Label24.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox14.Controls.Add(Me.Label24)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "/"
        Me.Label25.AutoSize = False
        Me.Label25.Location = New System.Drawing.Point(190, 20)
        Me.Label25.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox14.Controls.Add(Me.Label25)
        Me.ComuneStabileOrganizzazione.Name = "ComuneStabileOrganizzazione"
        Me.ComuneStabileOrganizzazione.Location = New System.Drawing.Point(370, 35)
        Me.ComuneStabileOrganizzazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox14.Controls.Add(Me.ComuneStabileOrganizzazione)
        Didascalia(Me.GroupBox14, "Comune Stabile Organizzazione", 370, 35)
        Me.NazioneStabileOrganizzazione.Name = "NazioneStabileOrganizzazione"
        Me.NazioneStabileOrganizzazione.Location = New System.Drawing.Point(10, 78)
        Me.NazioneStabileOrganizzazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox14.Controls.Add(Me.NazioneStabileOrganizzazione)
        Didascalia(Me.GroupBox14, "Nazione Stabile Organizzazione", 10, 78)
        Me.CapStabileOrganizzazione.Name = "CapStabileOrganizzazione"
        Me.CapStabileOrganizzazione.Location = New System.Drawing.Point(190, 78)
        Me.CapStabileOrganizzazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox14.Controls.Add(Me.CapStabileOrganizzazione)
        Didascalia(Me.GroupBox14, "Cap Stabile Organizzazione", 190, 78)
        Me.IndirizzoStabileOrganizzazione.Name = "IndirizzoStabileOrganizzazione"
        Me.IndirizzoStabileOrganizzazione.Location = New System.Drawing.Point(370, 78)
        Me.IndirizzoStabileOrganizzazione.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox14.Controls.Add(Me.IndirizzoStabileOrganizzazione)
        Didascalia(Me.GroupBox14, "Indirizzo Stabile Organizzazione", 370, 78)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Capitale Sociale:"
        Me.Label26.AutoSize = False
        Me.Label26.Location = New System.Drawing.Point(10, 106)
        Me.Label26.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox14.Controls.Add(Me.Label26)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "Rappresentante Legale"
        Me.Label27.AutoSize = False
        Me.Label27.Location = New System.Drawing.Point(10, 20)
        Me.Label27.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox19.Controls.Add(Me.Label27)
        Me.InLiquidazione.Name = "InLiquidazione"
        Me.InLiquidazione.Text = "In Liquidazione"
        Me.InLiquidazione.Location = New System.Drawing.Point(190, 20)
        Me.InLiquidazione.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox19.Controls.Add(Me.InLiquidazione)
        Me.SocioUnico.Name = "SocioUnico"
        Me.SocioUnico.Text = "Socio Unico"
        Me.SocioUnico.Location = New System.Drawing.Point(380, 20)
        Me.SocioUnico.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox19.Controls.Add(Me.SocioUnico)
        Me.CapitaleSociale.Name = "CapitaleSociale"
        Me.CapitaleSociale.Location = New System.Drawing.Point(10, 61)
        Me.CapitaleSociale.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox19.Controls.Add(Me.CapitaleSociale)
        Didascalia(Me.GroupBox19, "Capitale Sociale", 10, 61)
        Me.NumeroREA.Name = "NumeroREA"
        Me.NumeroREA.Location = New System.Drawing.Point(190, 61)
        Me.NumeroREA.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox19.Controls.Add(Me.NumeroREA)
        Didascalia(Me.GroupBox19, "Numero REA", 190, 61)
        Me.Ufficio.Name = "Ufficio"
        Me.Ufficio.Location = New System.Drawing.Point(370, 61)
        Me.Ufficio.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox19.Controls.Add(Me.Ufficio)
        Didascalia(Me.GroupBox19, "Ufficio", 370, 61)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "(obbligatori se il cedente/prestatore si avvale di un rappresentante fiscale in Italia, ai sensi del DPR 633 del 1972 e successive modifiche ed integrazioni)"
        Me.Label29.AutoSize = False
        Me.Label29.Location = New System.Drawing.Point(10, 89)
        Me.Label29.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox19.Controls.Add(Me.Label29)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "ID Paese / Codice"
        Me.Label30.AutoSize = False
        Me.Label30.Location = New System.Drawing.Point(190, 89)
        Me.Label30.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox19.Controls.Add(Me.Label30)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Nome                            / Cognome"
        Me.Label33.AutoSize = False
        Me.Label33.Location = New System.Drawing.Point(10, 20)
        Me.Label33.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox24.Controls.Add(Me.Label33)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "Ragione Sociale"
        Me.Label32.AutoSize = False
        Me.Label32.Location = New System.Drawing.Point(190, 20)
        Me.Label32.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox24.Controls.Add(Me.Label32)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "/"
        Me.Label31.AutoSize = False
        Me.Label31.Location = New System.Drawing.Point(370, 20)
        Me.Label31.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox24.Controls.Add(Me.Label31)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "ID Paese / P.Iva:"
        Me.Label36.AutoSize = False
        Me.Label36.Location = New System.Drawing.Point(10, 42)
        Me.Label36.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox24.Controls.Add(Me.Label36)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "Ragione Sociale:"
        Me.Label37.AutoSize = False
        Me.Label37.Location = New System.Drawing.Point(190, 42)
        Me.Label37.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox24.Controls.Add(Me.Label37)
        Me.PersonaFisicaRappresentanteFiscale.Name = "PersonaFisicaRappresentanteFiscale"
        Me.PersonaFisicaRappresentanteFiscale.Text = "Persona fisica"
        Me.PersonaFisicaRappresentanteFiscale.Location = New System.Drawing.Point(370, 42)
        Me.PersonaFisicaRappresentanteFiscale.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox24.Controls.Add(Me.PersonaFisicaRappresentanteFiscale)
        Me.PersonaGiuridicaRappresentanteFiscale.Name = "PersonaGiuridicaRappresentanteFiscale"
        Me.PersonaGiuridicaRappresentanteFiscale.Text = "Persona giuridica"
        Me.PersonaGiuridicaRappresentanteFiscale.Location = New System.Drawing.Point(10, 68)
        Me.PersonaGiuridicaRappresentanteFiscale.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox24.Controls.Add(Me.PersonaGiuridicaRappresentanteFiscale)
        Me.IDPaeseRappresentanteFiscale.Name = "IDPaeseRappresentanteFiscale"
        Me.IDPaeseRappresentanteFiscale.Location = New System.Drawing.Point(200, 83)
        Me.IDPaeseRappresentanteFiscale.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox24.Controls.Add(Me.IDPaeseRappresentanteFiscale)
        Didascalia(Me.GroupBox24, "IDPaese Rappresentante Fiscale", 200, 83)
        Me.CognomeRappresentanteFiscale.Name = "CognomeRappresentanteFiscale"
        Me.CognomeRappresentanteFiscale.Location = New System.Drawing.Point(380, 83)
        Me.CognomeRappresentanteFiscale.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox24.Controls.Add(Me.CognomeRappresentanteFiscale)
        Didascalia(Me.GroupBox24, "Cognome Rappresentante Fiscale", 380, 83)
        Me.NomeRappresentanteFiscale.Name = "NomeRappresentanteFiscale"
        Me.NomeRappresentanteFiscale.Location = New System.Drawing.Point(10, 126)
        Me.NomeRappresentanteFiscale.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox24.Controls.Add(Me.NomeRappresentanteFiscale)
        Didascalia(Me.GroupBox24, "Nome Rappresentante Fiscale", 10, 126)
        Me.IDCodiceRappresentanteFiscale.Name = "IDCodiceRappresentanteFiscale"
        Me.IDCodiceRappresentanteFiscale.Location = New System.Drawing.Point(190, 126)
        Me.IDCodiceRappresentanteFiscale.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox24.Controls.Add(Me.IDCodiceRappresentanteFiscale)
        Didascalia(Me.GroupBox24, "IDCodice Rappresentante Fiscale", 190, 126)
        Me.DenominazioneRappresentanteFiscale.Name = "DenominazioneRappresentanteFiscale"
        Me.DenominazioneRappresentanteFiscale.Location = New System.Drawing.Point(370, 126)
        Me.DenominazioneRappresentanteFiscale.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox24.Controls.Add(Me.DenominazioneRappresentanteFiscale)
        Didascalia(Me.GroupBox24, "Denominazione Rappresentante Fiscale", 370, 126)
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.Location = New System.Drawing.Point(10, 169)
        Me.TipoDocumento.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox24.Controls.Add(Me.TipoDocumento)
        Didascalia(Me.GroupBox24, "Tipo Documento", 10, 169)
        Me.Label57.Name = "Label57"
        Me.Label57.Text = "Riferimenti ..."
        Me.Label57.AutoSize = False
        Me.Label57.Location = New System.Drawing.Point(10, 20)
        Me.Label57.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label57)
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = False
        Me.Label7.Location = New System.Drawing.Point(190, 20)
        Me.Label7.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label7)
        Me.Label55.Name = "Label55"
        Me.Label55.Text = "Testo:"
        Me.Label55.AutoSize = False
        Me.Label55.Location = New System.Drawing.Point(370, 20)
        Me.Label55.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label55)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Cognome:"
        Me.Label12.AutoSize = False
        Me.Label12.Location = New System.Drawing.Point(10, 42)
        Me.Label12.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label12)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "Altri Dati Gestionali"
        Me.Label43.AutoSize = False
        Me.Label43.Location = New System.Drawing.Point(190, 42)
        Me.Label43.Size = New System.Drawing.Size(170, 16)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label43)
        Me.RiferimentoNumero.Name = "RiferimentoNumero"
        Me.RiferimentoNumero.Location = New System.Drawing.Point(370, 57)
        Me.RiferimentoNumero.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.RiferimentoNumero)
        Didascalia(Me.GroupBoxAltriDatiGestionali, "Riferimento Numero", 370, 57)
        Me.TipoDato.Name = "TipoDato"
        Me.TipoDato.Location = New System.Drawing.Point(10, 100)
        Me.TipoDato.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.TipoDato)
        Didascalia(Me.GroupBoxAltriDatiGestionali, "Tipo Dato", 10, 100)
        Me.RiferimentoData.Name = "RiferimentoData"
        Me.RiferimentoData.Location = New System.Drawing.Point(190, 100)
        Me.RiferimentoData.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.RiferimentoData)
        Didascalia(Me.GroupBoxAltriDatiGestionali, "Riferimento Data", 190, 100)
        Me.RiferimentoTesto.Name = "RiferimentoTesto"
        Me.RiferimentoTesto.Location = New System.Drawing.Point(370, 100)
        Me.RiferimentoTesto.Size = New System.Drawing.Size(170, 22)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.RiferimentoTesto)
        Didascalia(Me.GroupBoxAltriDatiGestionali, "Riferimento Testo", 370, 100)
        Me.CausaleDocumento.Name = "CausaleDocumento"
        Me.CausaleDocumento.Location = New System.Drawing.Point(10, 35)
        Me.CausaleDocumento.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox17.Controls.Add(Me.CausaleDocumento)
        Didascalia(Me.GroupBox17, "Causale Documento", 10, 35)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "Causale Documento"
        Me.Label35.AutoSize = False
        Me.Label35.Location = New System.Drawing.Point(190, 20)
        Me.Label35.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox17.Controls.Add(Me.Label35)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Codice Fiscale:"
        Me.Label13.AutoSize = False
        Me.Label13.Location = New System.Drawing.Point(370, 20)
        Me.Label13.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox17.Controls.Add(Me.Label13)
        Me.InserisciRiferimentiDocumenti.Name = "InserisciRiferimentiDocumenti"
        Me.InserisciRiferimentiDocumenti.Text = "Inserisci Riferimenti Documenti"
        Me.InserisciRiferimentiDocumenti.Location = New System.Drawing.Point(10, 63)
        Me.InserisciRiferimentiDocumenti.Size = New System.Drawing.Size(170, 26)
        Me.GroupBox17.Controls.Add(Me.InserisciRiferimentiDocumenti)
        Me.DataRiferimentiDocumenti.Name = "DataRiferimentiDocumenti"
        Me.DataRiferimentiDocumenti.Location = New System.Drawing.Point(190, 78)
        Me.DataRiferimentiDocumenti.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox17.Controls.Add(Me.DataRiferimentiDocumenti)
        Didascalia(Me.GroupBox17, "Data Riferimenti Documenti", 190, 78)
        Me.NumeroRiferimentiDocumenti.Name = "NumeroRiferimentiDocumenti"
        Me.NumeroRiferimentiDocumenti.Location = New System.Drawing.Point(370, 78)
        Me.NumeroRiferimentiDocumenti.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox17.Controls.Add(Me.NumeroRiferimentiDocumenti)
        Didascalia(Me.GroupBox17, "Numero Riferimenti Documenti", 370, 78)
        Me.CodiceCIGRiferimentiDocumenti.Name = "CodiceCIGRiferimentiDocumenti"
        Me.CodiceCIGRiferimentiDocumenti.Location = New System.Drawing.Point(10, 121)
        Me.CodiceCIGRiferimentiDocumenti.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox17.Controls.Add(Me.CodiceCIGRiferimentiDocumenti)
        Didascalia(Me.GroupBox17, "Codice CIGRiferimenti Documenti", 10, 121)
        Me.CodiceCUPRiferimentiDocumenti.Name = "CodiceCUPRiferimentiDocumenti"
        Me.CodiceCUPRiferimentiDocumenti.Location = New System.Drawing.Point(190, 121)
        Me.CodiceCUPRiferimentiDocumenti.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox17.Controls.Add(Me.CodiceCUPRiferimentiDocumenti)
        Didascalia(Me.GroupBox17, "Codice CUPRiferimenti Documenti", 190, 121)
        Me.CodiceCommessaRiferimentiDocumenti.Name = "CodiceCommessaRiferimentiDocumenti"
        Me.CodiceCommessaRiferimentiDocumenti.Location = New System.Drawing.Point(370, 121)
        Me.CodiceCommessaRiferimentiDocumenti.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox17.Controls.Add(Me.CodiceCommessaRiferimentiDocumenti)
        Didascalia(Me.GroupBox17, "Codice Commessa Riferimenti Documenti", 370, 121)
        Me.CancellaTuttoRiferimentiDocumenti.Name = "CancellaTuttoRiferimentiDocumenti"
        Me.CancellaTuttoRiferimentiDocumenti.Text = "Cancella Tutto Riferimenti Documenti"
        Me.CancellaTuttoRiferimentiDocumenti.Location = New System.Drawing.Point(10, 149)
        Me.CancellaTuttoRiferimentiDocumenti.Size = New System.Drawing.Size(170, 26)
        Me.GroupBox17.Controls.Add(Me.CancellaTuttoRiferimentiDocumenti)
        Me.TipoRiferimentiDocumenti.Name = "TipoRiferimentiDocumenti"
        Me.TipoRiferimentiDocumenti.Items.AddRange(New Object() {"DDT", "Ordine", "Contratto", "Convenzione", "Ricezione", "Fatture Collegate"})
        Me.TipoRiferimentiDocumenti.Location = New System.Drawing.Point(190, 164)
        Me.TipoRiferimentiDocumenti.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox17.Controls.Add(Me.TipoRiferimentiDocumenti)
        Didascalia(Me.GroupBox17, "Tipo Riferimenti Documenti", 190, 164)
        Me.IndiceSelezionatoRiferimentoDocumenti.Name = "IndiceSelezionatoRiferimentoDocumenti"
        Me.IndiceSelezionatoRiferimentoDocumenti.Location = New System.Drawing.Point(370, 164)
        Me.IndiceSelezionatoRiferimentoDocumenti.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox17.Controls.Add(Me.IndiceSelezionatoRiferimentoDocumenti)
        Didascalia(Me.GroupBox17, "Indice Selezionato Riferimento Documenti", 370, 164)
        Me.IndiceDocumentoRiferimentoDocumenti.Name = "IndiceDocumentoRiferimentoDocumenti"
        Me.IndiceDocumentoRiferimentoDocumenti.Location = New System.Drawing.Point(10, 208)
        Me.IndiceDocumentoRiferimentoDocumenti.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox17.Controls.Add(Me.IndiceDocumentoRiferimentoDocumenti)
        Didascalia(Me.GroupBox17, "Indice Documento Riferimento Documenti", 10, 208)
        Me.GrigliaRiferimentiDocumenti.Name = "GrigliaRiferimentiDocumenti"
        Me.GrigliaRiferimentiDocumenti.AllowUserToAddRows = False
        Me.GrigliaRiferimentiDocumenti.AllowUserToDeleteRows = False
        Me.GrigliaRiferimentiDocumenti.RowHeadersVisible = False
        Me.GrigliaRiferimentiDocumenti.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaRiferimentiDocumenti.ReadOnly = True
        Me.GrigliaRiferimentiDocumenti.Location = New System.Drawing.Point(5, 225)
        Me.GrigliaRiferimentiDocumenti.Size = New System.Drawing.Size(1170, 130)
        Me.TabPage6.Controls.Add(Me.GrigliaRiferimentiDocumenti)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "(obbligatori se società soggette al vincolo dell'iscrizione ai sensi dell'art. 2250 del codice civile)"
        Me.Label28.AutoSize = False
        Me.Label28.Location = New System.Drawing.Point(10, 20)
        Me.Label28.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox10.Controls.Add(Me.Label28)
        Me.CreaCredito.Name = "CreaCredito"
        Me.CreaCredito.Text = "Crea Credito"
        Me.CreaCredito.Location = New System.Drawing.Point(190, 20)
        Me.CreaCredito.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox10.Controls.Add(Me.CreaCredito)
        Me.CreaDebito.Name = "CreaDebito"
        Me.CreaDebito.Text = "Crea Debito"
        Me.CreaDebito.Location = New System.Drawing.Point(380, 20)
        Me.CreaDebito.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox10.Controls.Add(Me.CreaDebito)
        Me.DocumentoDaTerzi.Name = "DocumentoDaTerzi"
        Me.DocumentoDaTerzi.Text = "Documento Da Terzi"
        Me.DocumentoDaTerzi.Location = New System.Drawing.Point(10, 46)
        Me.DocumentoDaTerzi.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox10.Controls.Add(Me.DocumentoDaTerzi)
        Me.GrigliaErrori.Name = "GrigliaErrori"
        Me.GrigliaErrori.AllowUserToAddRows = False
        Me.GrigliaErrori.AllowUserToDeleteRows = False
        Me.GrigliaErrori.RowHeadersVisible = False
        Me.GrigliaErrori.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaErrori.ReadOnly = True
        Me.GrigliaErrori.Location = New System.Drawing.Point(740, 26)
        Me.GrigliaErrori.Size = New System.Drawing.Size(450, 140)
        Me.Panel1.Controls.Add(Me.GrigliaErrori)
        Me.Messaggi.Name = "Messaggi"
        Me.Messaggi.Visible = False
        Me.Messaggi.Location = New System.Drawing.Point(740, 170)
        Me.Messaggi.Size = New System.Drawing.Size(10, 10)
        Me.Panel1.Controls.Add(Me.Messaggi)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Nome:"
        Me.Label11.AutoSize = False
        Me.Label11.Location = New System.Drawing.Point(10, 20)
        Me.Label11.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox21.Controls.Add(Me.Label11)
        Me.ImmaginePallino.Name = "ImmaginePallino"
        Me.ImmaginePallino.Visible = False
        Me.ImmaginePallino.Location = New System.Drawing.Point(0, 0)
        Me.ImmaginePallino.Size = New System.Drawing.Size(8, 8)
        Me.Panel1.Controls.Add(Me.ImmaginePallino)
        Me.FatturaContoTerzi.Name = "FatturaContoTerzi"
        Me.FatturaContoTerzi.Text = "Fattura Conto Terzi"
        Me.FatturaContoTerzi.Location = New System.Drawing.Point(190, 20)
        Me.FatturaContoTerzi.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox21.Controls.Add(Me.FatturaContoTerzi)
        Me.RegimeFiscale.Name = "RegimeFiscale"
        Me.RegimeFiscale.Items.AddRange(New Object() {"RF01 - Ordinario", "RF02 - Contribuenti minimi (art.1, c.96-117, L. 244/07)", "RF04 - Agricoltura e attività connesse e pesca (artt.34 e 34-bis, DPR 633/72)", "RF05 - Vendita sali e tabacchi (art.74, c.1, DPR. 633/72)", "RF06 - Commercio fiammiferi (art.74, c.1, DPR 633/72)", "RF07 - Editoria (art.74, c.1, DPR 633/72)", "RF08 - Gestione servizi telefonia pubblica (art.74, c.1, DPR 633/72)", "RF09 - Rivendita documenti di trasporto pubblico e di sosta (art.74, c.1, DPR 633/72)", "RF10 - Intrattenimenti, giochi e altre attività di cui alla tariffa allegata al DPR 640/7" & _
                    "2 (art.74, c.6, DPR 633/72)", "RF11 - Agenzie viaggi e turismo (art.74-ter, DPR 633/72)", "RF12 - Agriturismo (art.5, c.2, L. 413/91)", "RF13 - Vendite a domicilio (art.25-bis, c.6, DPR 600/73)", "RF14 - Rivendita beni usati, oggetti d’arte, d’antiquariato o da collezione (art.36, DL 41/95)", "RF15 - Agenzie di vendite all’asta di oggetti d’arte, antiquariato o da collezione (art.40-bis, DL 41/95)", "RF16 - IVA per cassa P.A. (art.6, c.5, DPR 633/72)", "RF17 - IVA per cassa soggetti con vol. d’affari inferio" & _
                    "re ad euro 200.000 (art.7, DL 185/2008)", "RF18 - Altro", "RF19 - Regime forfettario (art.1, c.54-89, L. 190/2014)"})
        Me.RegimeFiscale.Location = New System.Drawing.Point(380, 35)
        Me.RegimeFiscale.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox21.Controls.Add(Me.RegimeFiscale)
        Didascalia(Me.GroupBox21, "Regime Fiscale", 380, 35)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "Riferimenti DDT"
        Me.Label34.AutoSize = False
        Me.Label34.Location = New System.Drawing.Point(10, 20)
        Me.Label34.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox23.Controls.Add(Me.Label34)
        Me.LabelRegimeFiscale.Name = "LabelRegimeFiscale"
        Me.LabelRegimeFiscale.AutoSize = False
        Me.LabelRegimeFiscale.Location = New System.Drawing.Point(190, 20)
        Me.LabelRegimeFiscale.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox23.Controls.Add(Me.LabelRegimeFiscale)
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.Name = "GrigliaCollegamentiRigheRiferimentiDocumenti"
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.AllowUserToAddRows = False
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.AllowUserToDeleteRows = False
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.RowHeadersVisible = False
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.ReadOnly = True
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.Location = New System.Drawing.Point(5, 360)
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.Size = New System.Drawing.Size(580, 110)
        Me.TabPage6.Controls.Add(Me.GrigliaCollegamentiRigheRiferimentiDocumenti)
        Me.DatiAccompagnatori.Name = "DatiAccompagnatori"
        Me.DatiAccompagnatori.Text = "Dati Accompagnatori"
        Me.DatiAccompagnatori.Location = New System.Drawing.Point(370, 20)
        Me.DatiAccompagnatori.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox23.Controls.Add(Me.DatiAccompagnatori)
        Me.IndiceVettore.Name = "IndiceVettore"
        Me.IndiceVettore.Location = New System.Drawing.Point(10, 35)
        Me.IndiceVettore.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox25.Controls.Add(Me.IndiceVettore)
        Didascalia(Me.GroupBox25, "Indice Vettore", 10, 35)
        Me.CodiceVettore.Name = "CodiceVettore"
        Me.CodiceVettore.Location = New System.Drawing.Point(190, 35)
        Me.CodiceVettore.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox25.Controls.Add(Me.CodiceVettore)
        Didascalia(Me.GroupBox25, "Codice Vettore", 190, 35)
        Me.NumeroIscrizioneAlboVettore.Name = "NumeroIscrizioneAlboVettore"
        Me.NumeroIscrizioneAlboVettore.Location = New System.Drawing.Point(370, 35)
        Me.NumeroIscrizioneAlboVettore.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox25.Controls.Add(Me.NumeroIscrizioneAlboVettore)
        Didascalia(Me.GroupBox25, "Numero Iscrizione Albo Vettore", 370, 35)
        Me.Label47.Name = "Label47"
        Me.Label47.AutoSize = False
        Me.Label47.Location = New System.Drawing.Point(10, 64)
        Me.Label47.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox25.Controls.Add(Me.Label47)
        Me.PartitaIvaVettore.Name = "PartitaIvaVettore"
        Me.PartitaIvaVettore.Location = New System.Drawing.Point(190, 79)
        Me.PartitaIvaVettore.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox25.Controls.Add(Me.PartitaIvaVettore)
        Didascalia(Me.GroupBox25, "Partita Iva Vettore", 190, 79)
        Me.ProvinciaVettore.Name = "ProvinciaVettore"
        Me.ProvinciaVettore.Location = New System.Drawing.Point(370, 79)
        Me.ProvinciaVettore.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox25.Controls.Add(Me.ProvinciaVettore)
        Didascalia(Me.GroupBox25, "Provincia Vettore", 370, 79)
        Me.ComuneVettore.Name = "ComuneVettore"
        Me.ComuneVettore.Location = New System.Drawing.Point(10, 122)
        Me.ComuneVettore.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox25.Controls.Add(Me.ComuneVettore)
        Didascalia(Me.GroupBox25, "Comune Vettore", 10, 122)
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "Cap / Comune / N.:"
        Me.Label48.AutoSize = False
        Me.Label48.Location = New System.Drawing.Point(190, 107)
        Me.Label48.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox25.Controls.Add(Me.Label48)
        Me.CapVettore.Name = "CapVettore"
        Me.CapVettore.Location = New System.Drawing.Point(370, 122)
        Me.CapVettore.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox25.Controls.Add(Me.CapVettore)
        Didascalia(Me.GroupBox25, "Cap Vettore", 370, 122)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "Nome:"
        Me.Label38.AutoSize = False
        Me.Label38.Location = New System.Drawing.Point(10, 150)
        Me.Label38.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox25.Controls.Add(Me.Label38)
        Me.IndirizzoVettore.Name = "IndirizzoVettore"
        Me.IndirizzoVettore.Location = New System.Drawing.Point(190, 165)
        Me.IndirizzoVettore.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox25.Controls.Add(Me.IndirizzoVettore)
        Didascalia(Me.GroupBox25, "Indirizzo Vettore", 190, 165)
        Me.Label50.Name = "Label50"
        Me.Label50.AutoSize = False
        Me.Label50.Location = New System.Drawing.Point(370, 150)
        Me.Label50.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox25.Controls.Add(Me.Label50)
        Me.RagioneSocialeVettore.Name = "RagioneSocialeVettore"
        Me.RagioneSocialeVettore.Location = New System.Drawing.Point(10, 208)
        Me.RagioneSocialeVettore.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox25.Controls.Add(Me.RagioneSocialeVettore)
        Didascalia(Me.GroupBox25, "Ragione Sociale Vettore", 10, 208)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "Cognome:"
        Me.Label39.AutoSize = False
        Me.Label39.Location = New System.Drawing.Point(10, 20)
        Me.Label39.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox26.Controls.Add(Me.Label39)
        Me.DescrizioneAutomezzo.Name = "DescrizioneAutomezzo"
        Me.DescrizioneAutomezzo.Location = New System.Drawing.Point(190, 35)
        Me.DescrizioneAutomezzo.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox26.Controls.Add(Me.DescrizioneAutomezzo)
        Didascalia(Me.GroupBox26, "Descrizione Automezzo", 190, 35)
        Me.Proprietario.Name = "Proprietario"
        Me.Proprietario.Location = New System.Drawing.Point(370, 35)
        Me.Proprietario.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox26.Controls.Add(Me.Proprietario)
        Didascalia(Me.GroupBox26, "Proprietario", 370, 35)
        Me.Targa.Name = "Targa"
        Me.Targa.Location = New System.Drawing.Point(10, 78)
        Me.Targa.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox26.Controls.Add(Me.Targa)
        Didascalia(Me.GroupBox26, "Targa", 10, 78)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "Indirizzo:"
        Me.Label40.AutoSize = False
        Me.Label40.Location = New System.Drawing.Point(190, 63)
        Me.Label40.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox26.Controls.Add(Me.Label40)
        Me.Modello.Name = "Modello"
        Me.Modello.Location = New System.Drawing.Point(370, 78)
        Me.Modello.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox26.Controls.Add(Me.Modello)
        Didascalia(Me.GroupBox26, "Modello", 370, 78)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "Stabile Organizzazione"
        Me.Label42.AutoSize = False
        Me.Label42.Location = New System.Drawing.Point(10, 106)
        Me.Label42.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox26.Controls.Add(Me.Label42)
        Me.CodiceAutomezzo.Name = "CodiceAutomezzo"
        Me.CodiceAutomezzo.Location = New System.Drawing.Point(190, 121)
        Me.CodiceAutomezzo.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox26.Controls.Add(Me.CodiceAutomezzo)
        Didascalia(Me.GroupBox26, "Codice Automezzo", 190, 121)
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "Indirizzo:"
        Me.Label51.AutoSize = False
        Me.Label51.Location = New System.Drawing.Point(10, 20)
        Me.Label51.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox27.Controls.Add(Me.Label51)
        Me.Label79.Name = "Label79"
        Me.Label79.AutoSize = False
        Me.Label79.Location = New System.Drawing.Point(190, 20)
        Me.Label79.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox27.Controls.Add(Me.Label79)
        Me.Porto.Name = "Porto"
        Me.Porto.Location = New System.Drawing.Point(370, 35)
        Me.Porto.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox27.Controls.Add(Me.Porto)
        Didascalia(Me.GroupBox27, "Porto", 370, 35)
        Me.Label78.Name = "Label78"
        Me.Label78.AutoSize = False
        Me.Label78.Location = New System.Drawing.Point(10, 64)
        Me.Label78.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox27.Controls.Add(Me.Label78)
        Me.UMPeso.Name = "UMPeso"
        Me.UMPeso.Location = New System.Drawing.Point(190, 79)
        Me.UMPeso.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox27.Controls.Add(Me.UMPeso)
        Didascalia(Me.GroupBox27, "UMPeso", 190, 79)
        Me.Peso.Name = "Peso"
        Me.Peso.Location = New System.Drawing.Point(370, 79)
        Me.Peso.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox27.Controls.Add(Me.Peso)
        Didascalia(Me.GroupBox27, "Peso", 370, 79)
        Me.Label58.Name = "Label58"
        Me.Label58.Text = "Tipo:"
        Me.Label58.AutoSize = False
        Me.Label58.Location = New System.Drawing.Point(10, 107)
        Me.Label58.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox27.Controls.Add(Me.Label58)
        Me.Colli.Name = "Colli"
        Me.Colli.Location = New System.Drawing.Point(190, 122)
        Me.Colli.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox27.Controls.Add(Me.Colli)
        Didascalia(Me.GroupBox27, "Colli", 190, 122)
        Me.Aspetto.Name = "Aspetto"
        Me.Aspetto.Location = New System.Drawing.Point(370, 122)
        Me.Aspetto.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox27.Controls.Add(Me.Aspetto)
        Didascalia(Me.GroupBox27, "Aspetto", 370, 122)
        Me.Label59.Name = "Label59"
        Me.Label59.AutoSize = False
        Me.Label59.Location = New System.Drawing.Point(10, 151)
        Me.Label59.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox27.Controls.Add(Me.Label59)
        Me.Label61.Name = "Label61"
        Me.Label61.AutoSize = False
        Me.Label61.Location = New System.Drawing.Point(190, 151)
        Me.Label61.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox27.Controls.Add(Me.Label61)
        Me.Causale.Name = "Causale"
        Me.Causale.Location = New System.Drawing.Point(370, 166)
        Me.Causale.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox27.Controls.Add(Me.Causale)
        Didascalia(Me.GroupBox27, "Causale", 370, 166)
        Me.OraInizioTrasporto.Name = "OraInizioTrasporto"
        Me.OraInizioTrasporto.Location = New System.Drawing.Point(10, 210)
        Me.OraInizioTrasporto.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox27.Controls.Add(Me.OraInizioTrasporto)
        Didascalia(Me.GroupBox27, "Ora Inizio Trasporto", 10, 210)
        Me.Label62.Name = "Label62"
        Me.Label62.Text = "Etichetta Codice Articolo"
        Me.Label62.AutoSize = False
        Me.Label62.Location = New System.Drawing.Point(190, 195)
        Me.Label62.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox27.Controls.Add(Me.Label62)
        Me.Label64.Name = "Label64"
        Me.Label64.AutoSize = False
        Me.Label64.Location = New System.Drawing.Point(370, 195)
        Me.Label64.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox27.Controls.Add(Me.Label64)
        Me.TrasportoAMezzoDi.Name = "TrasportoAMezzoDi"
        Me.TrasportoAMezzoDi.Location = New System.Drawing.Point(10, 253)
        Me.TrasportoAMezzoDi.Size = New System.Drawing.Size(170, 23)
        Me.GroupBox27.Controls.Add(Me.TrasportoAMezzoDi)
        Didascalia(Me.GroupBox27, "Trasporto AMezzo Di", 10, 253)
        Me.Label65.Name = "Label65"
        Me.Label65.AutoSize = False
        Me.Label65.Location = New System.Drawing.Point(190, 238)
        Me.Label65.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox27.Controls.Add(Me.Label65)
        Me.DataInizioTrasporto.Name = "DataInizioTrasporto"
        Me.DataInizioTrasporto.Location = New System.Drawing.Point(370, 253)
        Me.DataInizioTrasporto.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox27.Controls.Add(Me.DataInizioTrasporto)
        Didascalia(Me.GroupBox27, "Data Inizio Trasporto", 370, 253)
        Me.ModelloX.Name = "ModelloX"
        Me.ModelloX.Text = "Modello X"
        Me.ModelloX.Location = New System.Drawing.Point(10, 282)
        Me.ModelloX.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox27.Controls.Add(Me.ModelloX)
        Me.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive.Name = "CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive"
        Me.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive.Location = New System.Drawing.Point(200, 297)
        Me.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox27.Controls.Add(Me.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive)
        Didascalia(Me.GroupBox27, "Codice Iva Da Utilizzare Per Esportazioni Righe Descrittive", 200, 297)
        Me.DicituraIvaAnagrafica.Name = "DicituraIvaAnagrafica"
        Me.DicituraIvaAnagrafica.Location = New System.Drawing.Point(380, 297)
        Me.DicituraIvaAnagrafica.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox27.Controls.Add(Me.DicituraIvaAnagrafica)
        Didascalia(Me.GroupBox27, "Dicitura Iva Anagrafica", 380, 297)
        Me.CodiceIvaAnagrafica.Name = "CodiceIvaAnagrafica"
        Me.CodiceIvaAnagrafica.Location = New System.Drawing.Point(10, 340)
        Me.CodiceIvaAnagrafica.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox27.Controls.Add(Me.CodiceIvaAnagrafica)
        Didascalia(Me.GroupBox27, "Codice Iva Anagrafica", 10, 340)
        Me.LabelEmailCortesia.Name = "LabelEmailCortesia"
        Me.LabelEmailCortesia.AutoSize = False
        Me.LabelEmailCortesia.Location = New System.Drawing.Point(8, 134)
        Me.LabelEmailCortesia.Size = New System.Drawing.Size(300, 16)
        Me.Panel1.Controls.Add(Me.LabelEmailCortesia)
        Me.FatturaIntegrazione.Name = "FatturaIntegrazione"
        Me.FatturaIntegrazione.Text = "Fattura Integrazione"
        Me.FatturaIntegrazione.Location = New System.Drawing.Point(190, 325)
        Me.FatturaIntegrazione.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox27.Controls.Add(Me.FatturaIntegrazione)
        Me.Label67.Name = "Label67"
        Me.Label67.AutoSize = False
        Me.Label67.Location = New System.Drawing.Point(380, 325)
        Me.Label67.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox27.Controls.Add(Me.Label67)
        Me.Label66.Name = "Label66"
        Me.Label66.AutoSize = False
        Me.Label66.Location = New System.Drawing.Point(10, 368)
        Me.Label66.Size = New System.Drawing.Size(170, 16)
        Me.GroupBox27.Controls.Add(Me.Label66)
        Me.RiferimentoAmministrazioneRighe.Name = "RiferimentoAmministrazioneRighe"
        Me.RiferimentoAmministrazioneRighe.Location = New System.Drawing.Point(190, 383)
        Me.RiferimentoAmministrazioneRighe.Size = New System.Drawing.Size(170, 22)
        Me.GroupBox27.Controls.Add(Me.RiferimentoAmministrazioneRighe)
        Didascalia(Me.GroupBox27, "Riferimento Amministrazione Righe", 190, 383)
        Me.Messaggi.Multiline = True
        Dim Pallino As New System.Drawing.Bitmap(8, 8)
        Using Grafica As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Pallino)
            Grafica.FillEllipse(System.Drawing.Brushes.Maroon, 1, 1, 6, 6)
        End Using
        Me.ImmaginePallino.Image = Pallino
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
