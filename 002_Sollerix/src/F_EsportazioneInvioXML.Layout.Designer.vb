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
        Me.GroupBox5.Text = "Documento"
        Me.GroupBox5.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox5.Size = New System.Drawing.Size(580, 98)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.SerieDocumento.Name = "SerieDocumento"
        Me.SerieDocumento.Location = New System.Drawing.Point(10, 34)
        Me.SerieDocumento.Size = New System.Drawing.Size(80, 22)
        Me.GroupBox5.Controls.Add(Me.SerieDocumento)
        Didascalia(Me.GroupBox5, "Serie", 10, 34)
        Me.NumeroDocumento.Name = "NumeroDocumento"
        Me.NumeroDocumento.Location = New System.Drawing.Point(96, 34)
        Me.NumeroDocumento.Size = New System.Drawing.Size(100, 22)
        Me.GroupBox5.Controls.Add(Me.NumeroDocumento)
        Didascalia(Me.GroupBox5, "Numero", 96, 34)
        Me.DataDocumento.Name = "DataDocumento"
        Me.DataDocumento.Location = New System.Drawing.Point(202, 34)
        Me.DataDocumento.Size = New System.Drawing.Size(100, 22)
        Me.GroupBox5.Controls.Add(Me.DataDocumento)
        Didascalia(Me.GroupBox5, "Data", 202, 34)
        Me.CodiceDocumento.Name = "CodiceDocumento"
        Me.CodiceDocumento.Location = New System.Drawing.Point(308, 34)
        Me.CodiceDocumento.Size = New System.Drawing.Size(80, 22)
        Me.GroupBox5.Controls.Add(Me.CodiceDocumento)
        Didascalia(Me.GroupBox5, "Codice", 308, 34)
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.Location = New System.Drawing.Point(10, 72)
        Me.TipoDocumento.Size = New System.Drawing.Size(292, 22)
        Me.GroupBox5.Controls.Add(Me.TipoDocumento)
        Didascalia(Me.GroupBox5, "Tipo di documento", 10, 72)
        Me.TipoDocumentoFatturaElettronica.Name = "TipoDocumentoFatturaElettronica"
        Me.TipoDocumentoFatturaElettronica.Location = New System.Drawing.Point(308, 72)
        Me.TipoDocumentoFatturaElettronica.Size = New System.Drawing.Size(262, 22)
        Me.GroupBox5.Controls.Add(Me.TipoDocumentoFatturaElettronica)
        Didascalia(Me.GroupBox5, "Tipo di fattura elettronica del documento", 308, 72)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Text = "Tipo documento della fattura elettronica"
        Me.GroupBox18.Location = New System.Drawing.Point(5, 108)
        Me.GroupBox18.Size = New System.Drawing.Size(580, 50)
        Me.TabPage1.Controls.Add(Me.GroupBox18)
        Me.TipoDocumentoFE.Name = "TipoDocumentoFE"
        Me.TipoDocumentoFE.Location = New System.Drawing.Point(10, 20)
        Me.TipoDocumentoFE.Size = New System.Drawing.Size(530, 23)
        Me.TipoDocumentoFE.Items.AddRange(New Object() {"", "TD01 - Fattura", "TD02 - Acconto / anticipo su fattura", "TD03 - Acconto / anticipo su parcella", "TD04 - Nota di credito", "TD05 - Nota di debito", "TD06 - Parcella", "TD07 - Fattura semplificata", "TD08 - Nota di credito semplificata", "TD09 - Nota di debito semplificata", "TD20 - Autofattura (denuncia)", "TD21 - Autofattura (splafonamento)", "TD24 - Fattura differita art. 21, c.4, lett. a)", "TD25 - Fattura differita art. 21, c.4, terzo periodo lett. b)", "TD26 - Cessione beni ammortizzabili e passaggi interni (ex art.36 DPR 633/72)", "TD27 - Fattura autoconsumo o cessioni gratuite senza rivalsa"})
        Me.GroupBox18.Controls.Add(Me.TipoDocumentoFE)
        Me.InformazioniNature.Name = "InformazioniNature"
        Me.InformazioniNature.Location = New System.Drawing.Point(548, 22)
        Me.InformazioniNature.Size = New System.Drawing.Size(18, 18)
        Me.GroupBox18.Controls.Add(Me.InformazioniNature)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Text = "Destinatario"
        Me.GroupBox22.Location = New System.Drawing.Point(5, 163)
        Me.GroupBox22.Size = New System.Drawing.Size(580, 62)
        Me.TabPage1.Controls.Add(Me.GroupBox22)
        Me.CodiceDestinatarioTrasmissione.Name = "CodiceDestinatarioTrasmissione"
        Me.CodiceDestinatarioTrasmissione.Location = New System.Drawing.Point(10, 34)
        Me.CodiceDestinatarioTrasmissione.Size = New System.Drawing.Size(150, 22)
        Me.GroupBox22.Controls.Add(Me.CodiceDestinatarioTrasmissione)
        Didascalia(Me.GroupBox22, "Codice destinatario", 10, 34)
        Me.PECDestinatario.Name = "PECDestinatario"
        Me.PECDestinatario.Location = New System.Drawing.Point(166, 34)
        Me.PECDestinatario.Size = New System.Drawing.Size(404, 22)
        Me.GroupBox22.Controls.Add(Me.PECDestinatario)
        Didascalia(Me.GroupBox22, "PEC destinatario", 166, 34)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Text = "Causale del documento"
        Me.GroupBox17.Location = New System.Drawing.Point(5, 230)
        Me.GroupBox17.Size = New System.Drawing.Size(580, 50)
        Me.TabPage1.Controls.Add(Me.GroupBox17)
        Me.CausaleDocumento.Name = "CausaleDocumento"
        Me.CausaleDocumento.Location = New System.Drawing.Point(10, 20)
        Me.CausaleDocumento.Size = New System.Drawing.Size(560, 22)
        Me.GroupBox17.Controls.Add(Me.CausaleDocumento)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Text = "Opzioni del documento"
        Me.GroupBox15.Location = New System.Drawing.Point(5, 285)
        Me.GroupBox15.Size = New System.Drawing.Size(580, 64)
        Me.TabPage1.Controls.Add(Me.GroupBox15)
        Me.IvaInclusa.Name = "IvaInclusa"
        Me.IvaInclusa.Text = "Prezzi IVA inclusa"
        Me.IvaInclusa.Location = New System.Drawing.Point(10, 18)
        Me.IvaInclusa.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox15.Controls.Add(Me.IvaInclusa)
        Me.ModelloX.Name = "ModelloX"
        Me.ModelloX.Text = "Modello semplificato"
        Me.ModelloX.Location = New System.Drawing.Point(200, 18)
        Me.ModelloX.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox15.Controls.Add(Me.ModelloX)
        Me.SplitPayment.Name = "SplitPayment"
        Me.SplitPayment.Text = "Split payment"
        Me.SplitPayment.Location = New System.Drawing.Point(390, 18)
        Me.SplitPayment.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox15.Controls.Add(Me.SplitPayment)
        Me.DatiAccompagnatori.Name = "DatiAccompagnatori"
        Me.DatiAccompagnatori.Text = "Dati accompagnatori"
        Me.DatiAccompagnatori.Location = New System.Drawing.Point(10, 40)
        Me.DatiAccompagnatori.Size = New System.Drawing.Size(180, 20)
        Me.GroupBox15.Controls.Add(Me.DatiAccompagnatori)
        Me.GroupBoxStatoInvioFE.Name = "GroupBoxStatoInvioFE"
        Me.GroupBoxStatoInvioFE.Text = "Stato dell'invio"
        Me.GroupBoxStatoInvioFE.Location = New System.Drawing.Point(595, 5)
        Me.GroupBoxStatoInvioFE.Size = New System.Drawing.Size(585, 54)
        Me.TabPage1.Controls.Add(Me.GroupBoxStatoInvioFE)
        Me.LabelStatoFE.Name = "LabelStatoFE"
        Me.LabelStatoFE.Text = ""
        Me.LabelStatoFE.AutoSize = False
        Me.LabelStatoFE.Location = New System.Drawing.Point(10, 32)
        Me.LabelStatoFE.Size = New System.Drawing.Size(180, 16)
        Me.GroupBoxStatoInvioFE.Controls.Add(Me.LabelStatoFE)
        Didascalia(Me.GroupBoxStatoInvioFE, "Stato", 10, 32)
        Me.LabelProgressivoFE.Name = "LabelProgressivoFE"
        Me.LabelProgressivoFE.Text = ""
        Me.LabelProgressivoFE.AutoSize = False
        Me.LabelProgressivoFE.Location = New System.Drawing.Point(200, 32)
        Me.LabelProgressivoFE.Size = New System.Drawing.Size(180, 16)
        Me.GroupBoxStatoInvioFE.Controls.Add(Me.LabelProgressivoFE)
        Didascalia(Me.GroupBoxStatoInvioFE, "Progressivo", 200, 32)
        Me.LabelProgressivoInvioFEInviato.Name = "LabelProgressivoInvioFEInviato"
        Me.LabelProgressivoInvioFEInviato.Text = ""
        Me.LabelProgressivoInvioFEInviato.AutoSize = False
        Me.LabelProgressivoInvioFEInviato.Location = New System.Drawing.Point(390, 32)
        Me.LabelProgressivoInvioFEInviato.Size = New System.Drawing.Size(180, 16)
        Me.GroupBoxStatoInvioFE.Controls.Add(Me.LabelProgressivoInvioFEInviato)
        Didascalia(Me.GroupBoxStatoInvioFE, "Progressivo inviato", 390, 32)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "Trasmissione"
        Me.GroupBox3.Location = New System.Drawing.Point(595, 64)
        Me.GroupBox3.Size = New System.Drawing.Size(585, 62)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.FormatoTrasmissione.Name = "FormatoTrasmissione"
        Me.FormatoTrasmissione.Location = New System.Drawing.Point(10, 34)
        Me.FormatoTrasmissione.Size = New System.Drawing.Size(100, 22)
        Me.GroupBox3.Controls.Add(Me.FormatoTrasmissione)
        Didascalia(Me.GroupBox3, "Formato", 10, 34)
        Me.ProgressivoInvioTrasmissione.Name = "ProgressivoInvioTrasmissione"
        Me.ProgressivoInvioTrasmissione.Location = New System.Drawing.Point(116, 34)
        Me.ProgressivoInvioTrasmissione.Size = New System.Drawing.Size(120, 22)
        Me.GroupBox3.Controls.Add(Me.ProgressivoInvioTrasmissione)
        Didascalia(Me.GroupBox3, "Progressivo invio", 116, 34)
        Me.IDPaeseTrasmittente.Name = "IDPaeseTrasmittente"
        Me.IDPaeseTrasmittente.Location = New System.Drawing.Point(242, 34)
        Me.IDPaeseTrasmittente.Size = New System.Drawing.Size(50, 22)
        Me.GroupBox3.Controls.Add(Me.IDPaeseTrasmittente)
        Didascalia(Me.GroupBox3, "Paese", 242, 34)
        Me.IDCodiceTrasmittente.Name = "IDCodiceTrasmittente"
        Me.IDCodiceTrasmittente.Location = New System.Drawing.Point(298, 34)
        Me.IDCodiceTrasmittente.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox3.Controls.Add(Me.IDCodiceTrasmittente)
        Didascalia(Me.GroupBox3, "Codice del trasmittente", 298, 34)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Text = "Nome del file"
        Me.GroupBox6.Location = New System.Drawing.Point(595, 131)
        Me.GroupBox6.Size = New System.Drawing.Size(585, 62)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.NomeFileBlocco01.Name = "NomeFileBlocco01"
        Me.NomeFileBlocco01.Location = New System.Drawing.Point(10, 34)
        Me.NomeFileBlocco01.Size = New System.Drawing.Size(150, 22)
        Me.GroupBox6.Controls.Add(Me.NomeFileBlocco01)
        Didascalia(Me.GroupBox6, "Paese", 10, 34)
        Me.NomeFileBlocco02.Name = "NomeFileBlocco02"
        Me.NomeFileBlocco02.Location = New System.Drawing.Point(166, 34)
        Me.NomeFileBlocco02.Size = New System.Drawing.Size(150, 22)
        Me.GroupBox6.Controls.Add(Me.NomeFileBlocco02)
        Didascalia(Me.GroupBox6, "Codice fiscale", 166, 34)
        Me.NomeFileBlocco03.Name = "NomeFileBlocco03"
        Me.NomeFileBlocco03.Location = New System.Drawing.Point(322, 34)
        Me.NomeFileBlocco03.Size = New System.Drawing.Size(150, 22)
        Me.GroupBox6.Controls.Add(Me.NomeFileBlocco03)
        Didascalia(Me.GroupBox6, "Progressivo", 322, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = ".xml"
        Me.Label4.AutoSize = False
        Me.Label4.Location = New System.Drawing.Point(478, 38)
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Text = "Opzioni di invio / esportazione"
        Me.GroupBox16.Location = New System.Drawing.Point(595, 198)
        Me.GroupBox16.Size = New System.Drawing.Size(585, 82)
        Me.TabPage1.Controls.Add(Me.GroupBox16)
        Me.NonEsportareImportoBollo.Name = "NonEsportareImportoBollo"
        Me.NonEsportareImportoBollo.Text = "Non esportare l'importo del bollo"
        Me.NonEsportareImportoBollo.Location = New System.Drawing.Point(10, 18)
        Me.NonEsportareImportoBollo.Size = New System.Drawing.Size(260, 20)
        Me.GroupBox16.Controls.Add(Me.NonEsportareImportoBollo)
        Me.EsportaRigheDescrittive.Name = "EsportaRigheDescrittive"
        Me.EsportaRigheDescrittive.Text = "Esporta le righe descrittive"
        Me.EsportaRigheDescrittive.Location = New System.Drawing.Point(10, 38)
        Me.EsportaRigheDescrittive.Size = New System.Drawing.Size(260, 20)
        Me.GroupBox16.Controls.Add(Me.EsportaRigheDescrittive)
        Me.NonEsportareCodiciArticolo.Name = "NonEsportareCodiciArticolo"
        Me.NonEsportareCodiciArticolo.Text = "Non esportare i codici articolo"
        Me.NonEsportareCodiciArticolo.Location = New System.Drawing.Point(10, 58)
        Me.NonEsportareCodiciArticolo.Size = New System.Drawing.Size(260, 20)
        Me.GroupBox16.Controls.Add(Me.NonEsportareCodiciArticolo)
        Me.EtichettaCodiceArticoloCliente.Name = "EtichettaCodiceArticoloCliente"
        Me.EtichettaCodiceArticoloCliente.Location = New System.Drawing.Point(280, 46)
        Me.EtichettaCodiceArticoloCliente.Size = New System.Drawing.Size(150, 22)
        Me.GroupBox16.Controls.Add(Me.EtichettaCodiceArticoloCliente)
        Didascalia(Me.GroupBox16, "Etichetta codice articolo", 280, 46)
        Me.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive.Name = "CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive"
        Me.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive.Location = New System.Drawing.Point(436, 46)
        Me.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive.Size = New System.Drawing.Size(140, 22)
        Me.GroupBox16.Controls.Add(Me.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive)
        Didascalia(Me.GroupBox16, "IVA righe descrittive", 436, 46)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Text = "Tipo"
        Me.GroupBox10.Location = New System.Drawing.Point(595, 285)
        Me.GroupBox10.Size = New System.Drawing.Size(585, 40)
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.CreaCredito.Name = "CreaCredito"
        Me.CreaCredito.Text = "Crea credito"
        Me.CreaCredito.Location = New System.Drawing.Point(10, 16)
        Me.CreaCredito.Size = New System.Drawing.Size(110, 20)
        Me.GroupBox10.Controls.Add(Me.CreaCredito)
        Me.CreaDebito.Name = "CreaDebito"
        Me.CreaDebito.Text = "Crea debito"
        Me.CreaDebito.Location = New System.Drawing.Point(124, 16)
        Me.CreaDebito.Size = New System.Drawing.Size(110, 20)
        Me.GroupBox10.Controls.Add(Me.CreaDebito)
        Me.DocumentoDaTerzi.Name = "DocumentoDaTerzi"
        Me.DocumentoDaTerzi.Text = "Da terzi"
        Me.DocumentoDaTerzi.Location = New System.Drawing.Point(238, 16)
        Me.DocumentoDaTerzi.Size = New System.Drawing.Size(110, 20)
        Me.GroupBox10.Controls.Add(Me.DocumentoDaTerzi)
        Me.FatturaSemplificata.Name = "FatturaSemplificata"
        Me.FatturaSemplificata.Text = "Semplificata"
        Me.FatturaSemplificata.Location = New System.Drawing.Point(352, 16)
        Me.FatturaSemplificata.Size = New System.Drawing.Size(110, 20)
        Me.GroupBox10.Controls.Add(Me.FatturaSemplificata)
        Me.FatturaIntegrazione.Name = "FatturaIntegrazione"
        Me.FatturaIntegrazione.Text = "Integrazione"
        Me.FatturaIntegrazione.Location = New System.Drawing.Point(466, 16)
        Me.FatturaIntegrazione.Size = New System.Drawing.Size(110, 20)
        Me.GroupBox10.Controls.Add(Me.FatturaIntegrazione)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Text = "Fattura per conto terzi"
        Me.GroupBox21.Location = New System.Drawing.Point(595, 328)
        Me.GroupBox21.Size = New System.Drawing.Size(585, 62)
        Me.TabPage1.Controls.Add(Me.GroupBox21)
        Me.FatturaContoTerzi.Name = "FatturaContoTerzi"
        Me.FatturaContoTerzi.Text = "Per conto terzi"
        Me.FatturaContoTerzi.Location = New System.Drawing.Point(10, 34)
        Me.FatturaContoTerzi.Size = New System.Drawing.Size(150, 20)
        Me.GroupBox21.Controls.Add(Me.FatturaContoTerzi)
        Me.RegimeFiscale.Name = "RegimeFiscale"
        Me.RegimeFiscale.Location = New System.Drawing.Point(166, 34)
        Me.RegimeFiscale.Size = New System.Drawing.Size(290, 23)
        Me.RegimeFiscale.Items.AddRange(New Object() {"RF01 - Ordinario", "RF02 - Contribuenti minimi (art.1, c.96-117, L. 244/07)", "RF04 - Agricoltura e attività connesse e pesca (artt.34 e 34-bis, DPR 633/72)", "RF05 - Vendita sali e tabacchi (art.74, c.1, DPR. 633/72)", "RF06 - Commercio fiammiferi (art.74, c.1, DPR 633/72)", "RF07 - Editoria (art.74, c.1, DPR 633/72)", "RF08 - Gestione servizi telefonia pubblica (art.74, c.1, DPR 633/72)", "RF09 - Rivendita documenti di trasporto pubblico e di sosta (art.74, c.1, DPR 633/72)", "RF10 - Intrattenimenti, giochi e altre attività di cui alla tariffa allegata al DPR 640/7" & _
                    "2 (art.74, c.6, DPR 633/72)", "RF11 - Agenzie viaggi e turismo (art.74-ter, DPR 633/72)", "RF12 - Agriturismo (art.5, c.2, L. 413/91)", "RF13 - Vendite a domicilio (art.25-bis, c.6, DPR 600/73)", "RF14 - Rivendita beni usati, oggetti d’arte, d’antiquariato o da collezione (art.36, DL 41/95)", "RF15 - Agenzie di vendite all’asta di oggetti d’arte, antiquariato o da collezione (art.40-bis, DL 41/95)", "RF16 - IVA per cassa P.A. (art.6, c.5, DPR 633/72)", "RF17 - IVA per cassa soggetti con vol. d’affari inferio" & _
                    "re ad euro 200.000 (art.7, DL 185/2008)", "RF18 - Altro", "RF19 - Regime forfettario (art.1, c.54-89, L. 190/2014)"})
        Me.GroupBox21.Controls.Add(Me.RegimeFiscale)
        Didascalia(Me.GroupBox21, "Regime fiscale", 166, 34)
        Me.LabelRegimeFiscale.Name = "LabelRegimeFiscale"
        Me.LabelRegimeFiscale.Text = ""
        Me.LabelRegimeFiscale.AutoSize = False
        Me.LabelRegimeFiscale.Location = New System.Drawing.Point(462, 38)
        Me.LabelRegimeFiscale.Size = New System.Drawing.Size(114, 16)
        Me.GroupBox21.Controls.Add(Me.LabelRegimeFiscale)
        Me.Righe.Name = "Righe"
        Me.Righe.Location = New System.Drawing.Point(5, 394)
        Me.Righe.Size = New System.Drawing.Size(1175, 146)
        Me.Righe.AllowUserToAddRows = False
        Me.Righe.AllowUserToDeleteRows = False
        Me.Righe.RowHeadersVisible = False
        Me.Righe.BackgroundColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.Righe)
        Me.GroupBoxIntestatario.Name = "GroupBoxIntestatario"
        Me.GroupBoxIntestatario.Text = "Cliente"
        Me.GroupBoxIntestatario.Location = New System.Drawing.Point(5, 5)
        Me.GroupBoxIntestatario.Size = New System.Drawing.Size(580, 290)
        Me.TabPage2.Controls.Add(Me.GroupBoxIntestatario)
        Me.AziendaPrivata.Name = "AziendaPrivata"
        Me.AziendaPrivata.Text = "Azienda"
        Me.AziendaPrivata.Location = New System.Drawing.Point(10, 18)
        Me.AziendaPrivata.Size = New System.Drawing.Size(150, 20)
        Me.GroupBoxIntestatario.Controls.Add(Me.AziendaPrivata)
        Me.UtentePrivato.Name = "UtentePrivato"
        Me.UtentePrivato.Text = "Privato"
        Me.UtentePrivato.Location = New System.Drawing.Point(170, 18)
        Me.UtentePrivato.Size = New System.Drawing.Size(150, 20)
        Me.GroupBoxIntestatario.Controls.Add(Me.UtentePrivato)
        Me.PubblicaAmministrazione.Name = "PubblicaAmministrazione"
        Me.PubblicaAmministrazione.Text = "Pubblica amministrazione"
        Me.PubblicaAmministrazione.Location = New System.Drawing.Point(330, 18)
        Me.PubblicaAmministrazione.Size = New System.Drawing.Size(200, 20)
        Me.GroupBoxIntestatario.Controls.Add(Me.PubblicaAmministrazione)
        Me.CodiceAnagrafica.Name = "CodiceAnagrafica"
        Me.CodiceAnagrafica.Location = New System.Drawing.Point(10, 58)
        Me.CodiceAnagrafica.Size = New System.Drawing.Size(100, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.CodiceAnagrafica)
        Didascalia(Me.GroupBoxIntestatario, "Codice", 10, 58)
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Location = New System.Drawing.Point(116, 58)
        Me.RagioneSociale.Size = New System.Drawing.Size(454, 23)
        Me.GroupBoxIntestatario.Controls.Add(Me.RagioneSociale)
        Didascalia(Me.GroupBoxIntestatario, "Ragione sociale", 116, 58)
        Me.Cognome.Name = "Cognome"
        Me.Cognome.Location = New System.Drawing.Point(10, 98)
        Me.Cognome.Size = New System.Drawing.Size(270, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Cognome)
        Didascalia(Me.GroupBoxIntestatario, "Cognome", 10, 98)
        Me.Nome.Name = "Nome"
        Me.Nome.Location = New System.Drawing.Point(286, 98)
        Me.Nome.Size = New System.Drawing.Size(284, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Nome)
        Didascalia(Me.GroupBoxIntestatario, "Nome", 286, 98)
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Location = New System.Drawing.Point(10, 138)
        Me.Indirizzo.Size = New System.Drawing.Size(560, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Indirizzo)
        Didascalia(Me.GroupBoxIntestatario, "Indirizzo", 10, 138)
        Me.Cap.Name = "Cap"
        Me.Cap.Location = New System.Drawing.Point(10, 178)
        Me.Cap.Size = New System.Drawing.Size(60, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Cap)
        Didascalia(Me.GroupBoxIntestatario, "Cap", 10, 178)
        Me.Comune.Name = "Comune"
        Me.Comune.Location = New System.Drawing.Point(76, 178)
        Me.Comune.Size = New System.Drawing.Size(300, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Comune)
        Didascalia(Me.GroupBoxIntestatario, "Comune", 76, 178)
        Me.Provincia.Name = "Provincia"
        Me.Provincia.Location = New System.Drawing.Point(382, 178)
        Me.Provincia.Size = New System.Drawing.Size(40, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Provincia)
        Didascalia(Me.GroupBoxIntestatario, "Pr", 382, 178)
        Me.Stato.Name = "Stato"
        Me.Stato.Location = New System.Drawing.Point(428, 178)
        Me.Stato.Size = New System.Drawing.Size(60, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Stato)
        Didascalia(Me.GroupBoxIntestatario, "Nazione", 428, 178)
        Me.PartitaIva.Name = "PartitaIva"
        Me.PartitaIva.Location = New System.Drawing.Point(10, 218)
        Me.PartitaIva.Size = New System.Drawing.Size(140, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.PartitaIva)
        Didascalia(Me.GroupBoxIntestatario, "Partita IVA", 10, 218)
        Me.CodiceFiscale.Name = "CodiceFiscale"
        Me.CodiceFiscale.Location = New System.Drawing.Point(156, 218)
        Me.CodiceFiscale.Size = New System.Drawing.Size(180, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.CodiceFiscale)
        Didascalia(Me.GroupBoxIntestatario, "Codice fiscale", 156, 218)
        Me.CodiceUfficio.Name = "CodiceUfficio"
        Me.CodiceUfficio.Location = New System.Drawing.Point(342, 218)
        Me.CodiceUfficio.Size = New System.Drawing.Size(90, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.CodiceUfficio)
        Didascalia(Me.GroupBoxIntestatario, "Codice Sdi", 342, 218)
        Me.Altro.Name = "Altro"
        Me.Altro.Location = New System.Drawing.Point(438, 218)
        Me.Altro.Size = New System.Drawing.Size(132, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.Altro)
        Didascalia(Me.GroupBoxIntestatario, "Altro", 438, 218)
        Me.PEC.Name = "PEC"
        Me.PEC.Location = New System.Drawing.Point(10, 258)
        Me.PEC.Size = New System.Drawing.Size(270, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.PEC)
        Didascalia(Me.GroupBoxIntestatario, "PEC", 10, 258)
        Me.CodiceIvaAnagrafica.Name = "CodiceIvaAnagrafica"
        Me.CodiceIvaAnagrafica.Location = New System.Drawing.Point(286, 258)
        Me.CodiceIvaAnagrafica.Size = New System.Drawing.Size(70, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.CodiceIvaAnagrafica)
        Didascalia(Me.GroupBoxIntestatario, "Codice IVA", 286, 258)
        Me.DicituraIvaAnagrafica.Name = "DicituraIvaAnagrafica"
        Me.DicituraIvaAnagrafica.Location = New System.Drawing.Point(362, 258)
        Me.DicituraIvaAnagrafica.Size = New System.Drawing.Size(208, 22)
        Me.GroupBoxIntestatario.Controls.Add(Me.DicituraIvaAnagrafica)
        Didascalia(Me.GroupBoxIntestatario, "Dicitura IVA", 362, 258)
        Me.GroupBoxDestinazione.Name = "GroupBoxDestinazione"
        Me.GroupBoxDestinazione.Text = "Destinazione"
        Me.GroupBoxDestinazione.Location = New System.Drawing.Point(595, 5)
        Me.GroupBoxDestinazione.Size = New System.Drawing.Size(585, 140)
        Me.TabPage2.Controls.Add(Me.GroupBoxDestinazione)
        Me.CodiceDestinazione.Name = "CodiceDestinazione"
        Me.CodiceDestinazione.Location = New System.Drawing.Point(10, 34)
        Me.CodiceDestinazione.Size = New System.Drawing.Size(80, 22)
        Me.GroupBoxDestinazione.Controls.Add(Me.CodiceDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Codice", 10, 34)
        Me.RagioneSocialeDestinazione.Name = "RagioneSocialeDestinazione"
        Me.RagioneSocialeDestinazione.Location = New System.Drawing.Point(96, 34)
        Me.RagioneSocialeDestinazione.Size = New System.Drawing.Size(478, 23)
        Me.GroupBoxDestinazione.Controls.Add(Me.RagioneSocialeDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Destinazione", 96, 34)
        Me.IndirizzoDestinazione.Name = "IndirizzoDestinazione"
        Me.IndirizzoDestinazione.Location = New System.Drawing.Point(10, 74)
        Me.IndirizzoDestinazione.Size = New System.Drawing.Size(564, 22)
        Me.GroupBoxDestinazione.Controls.Add(Me.IndirizzoDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Indirizzo", 10, 74)
        Me.CapDestinazione.Name = "CapDestinazione"
        Me.CapDestinazione.Location = New System.Drawing.Point(10, 112)
        Me.CapDestinazione.Size = New System.Drawing.Size(60, 22)
        Me.GroupBoxDestinazione.Controls.Add(Me.CapDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Cap", 10, 112)
        Me.ComuneDestinazione.Name = "ComuneDestinazione"
        Me.ComuneDestinazione.Location = New System.Drawing.Point(76, 112)
        Me.ComuneDestinazione.Size = New System.Drawing.Size(300, 22)
        Me.GroupBoxDestinazione.Controls.Add(Me.ComuneDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Comune", 76, 112)
        Me.ProvinciaDestinazione.Name = "ProvinciaDestinazione"
        Me.ProvinciaDestinazione.Location = New System.Drawing.Point(382, 112)
        Me.ProvinciaDestinazione.Size = New System.Drawing.Size(40, 22)
        Me.GroupBoxDestinazione.Controls.Add(Me.ProvinciaDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Pr", 382, 112)
        Me.StatoDestinazione.Name = "StatoDestinazione"
        Me.StatoDestinazione.Location = New System.Drawing.Point(428, 112)
        Me.StatoDestinazione.Size = New System.Drawing.Size(60, 22)
        Me.GroupBoxDestinazione.Controls.Add(Me.StatoDestinazione)
        Didascalia(Me.GroupBoxDestinazione, "Nazione", 428, 112)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Text = "Stabile organizzazione del cliente"
        Me.GroupBox7.Location = New System.Drawing.Point(595, 150)
        Me.GroupBox7.Size = New System.Drawing.Size(585, 100)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.IndirizzoCessionarioStabileOrganizzazione.Name = "IndirizzoCessionarioStabileOrganizzazione"
        Me.IndirizzoCessionarioStabileOrganizzazione.Location = New System.Drawing.Point(10, 34)
        Me.IndirizzoCessionarioStabileOrganizzazione.Size = New System.Drawing.Size(564, 22)
        Me.GroupBox7.Controls.Add(Me.IndirizzoCessionarioStabileOrganizzazione)
        Didascalia(Me.GroupBox7, "Indirizzo", 10, 34)
        Me.CapCessionarioStabileOrganizzazione.Name = "CapCessionarioStabileOrganizzazione"
        Me.CapCessionarioStabileOrganizzazione.Location = New System.Drawing.Point(10, 72)
        Me.CapCessionarioStabileOrganizzazione.Size = New System.Drawing.Size(60, 22)
        Me.GroupBox7.Controls.Add(Me.CapCessionarioStabileOrganizzazione)
        Didascalia(Me.GroupBox7, "Cap", 10, 72)
        Me.ComuneCessionarioStabileOrganizzazione.Name = "ComuneCessionarioStabileOrganizzazione"
        Me.ComuneCessionarioStabileOrganizzazione.Location = New System.Drawing.Point(76, 72)
        Me.ComuneCessionarioStabileOrganizzazione.Size = New System.Drawing.Size(300, 22)
        Me.GroupBox7.Controls.Add(Me.ComuneCessionarioStabileOrganizzazione)
        Didascalia(Me.GroupBox7, "Comune", 76, 72)
        Me.NazioneCessionarioStabileOrganizzazione.Name = "NazioneCessionarioStabileOrganizzazione"
        Me.NazioneCessionarioStabileOrganizzazione.Location = New System.Drawing.Point(382, 72)
        Me.NazioneCessionarioStabileOrganizzazione.Size = New System.Drawing.Size(60, 22)
        Me.GroupBox7.Controls.Add(Me.NazioneCessionarioStabileOrganizzazione)
        Didascalia(Me.GroupBox7, "Nazione", 382, 72)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "Pagamento"
        Me.GroupBox4.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox4.Size = New System.Drawing.Size(580, 62)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.CodicePagamento.Name = "CodicePagamento"
        Me.CodicePagamento.Location = New System.Drawing.Point(10, 34)
        Me.CodicePagamento.Size = New System.Drawing.Size(80, 22)
        Me.GroupBox4.Controls.Add(Me.CodicePagamento)
        Didascalia(Me.GroupBox4, "Codice", 10, 34)
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.Location = New System.Drawing.Point(96, 34)
        Me.Pagamento.Size = New System.Drawing.Size(474, 23)
        Me.GroupBox4.Controls.Add(Me.Pagamento)
        Didascalia(Me.GroupBox4, "Pagamento", 96, 34)
        Me.PanelInserimentoManualeScadenze.Name = "PanelInserimentoManualeScadenze"
        Me.PanelInserimentoManualeScadenze.Text = "Scadenze"
        Me.PanelInserimentoManualeScadenze.Location = New System.Drawing.Point(5, 72)
        Me.PanelInserimentoManualeScadenze.Size = New System.Drawing.Size(580, 42)
        Me.TabPage3.Controls.Add(Me.PanelInserimentoManualeScadenze)
        Me.ScadenzeAutomatiche.Name = "ScadenzeAutomatiche"
        Me.ScadenzeAutomatiche.Text = "Automatiche"
        Me.ScadenzeAutomatiche.Location = New System.Drawing.Point(10, 16)
        Me.ScadenzeAutomatiche.Size = New System.Drawing.Size(150, 20)
        Me.PanelInserimentoManualeScadenze.Controls.Add(Me.ScadenzeAutomatiche)
        Me.ScadenzeManuali.Name = "ScadenzeManuali"
        Me.ScadenzeManuali.Text = "Manuali"
        Me.ScadenzeManuali.Location = New System.Drawing.Point(170, 16)
        Me.ScadenzeManuali.Size = New System.Drawing.Size(150, 20)
        Me.PanelInserimentoManualeScadenze.Controls.Add(Me.ScadenzeManuali)
        Me.GrigliaScadenze.Name = "GrigliaScadenze"
        Me.GrigliaScadenze.Location = New System.Drawing.Point(5, 118)
        Me.GrigliaScadenze.Size = New System.Drawing.Size(580, 150)
        Me.GrigliaScadenze.AllowUserToAddRows = False
        Me.GrigliaScadenze.AllowUserToDeleteRows = False
        Me.GrigliaScadenze.RowHeadersVisible = False
        Me.GrigliaScadenze.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaScadenze.ReadOnly = True
        Me.TabPage3.Controls.Add(Me.GrigliaScadenze)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Text = "Pagamento manuale"
        Me.GroupBox30.Location = New System.Drawing.Point(5, 272)
        Me.GroupBox30.Size = New System.Drawing.Size(580, 42)
        Me.TabPage3.Controls.Add(Me.GroupBox30)
        Me.BonificoPagamentoManuale.Name = "BonificoPagamentoManuale"
        Me.BonificoPagamentoManuale.Text = "Bonifico"
        Me.BonificoPagamentoManuale.Location = New System.Drawing.Point(10, 16)
        Me.BonificoPagamentoManuale.Size = New System.Drawing.Size(150, 20)
        Me.GroupBox30.Controls.Add(Me.BonificoPagamentoManuale)
        Me.RiBaPagamentoManuale.Name = "RiBaPagamentoManuale"
        Me.RiBaPagamentoManuale.Text = "RiBa"
        Me.RiBaPagamentoManuale.Location = New System.Drawing.Point(170, 16)
        Me.RiBaPagamentoManuale.Size = New System.Drawing.Size(150, 20)
        Me.GroupBox30.Controls.Add(Me.RiBaPagamentoManuale)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Text = "Sconto sul netto da pagare"
        Me.GroupBox13.Location = New System.Drawing.Point(5, 318)
        Me.GroupBox13.Size = New System.Drawing.Size(580, 62)
        Me.TabPage3.Controls.Add(Me.GroupBox13)
        Me.AbilitaScontoNettoDaPagare.Name = "AbilitaScontoNettoDaPagare"
        Me.AbilitaScontoNettoDaPagare.Text = "Applica lo sconto"
        Me.AbilitaScontoNettoDaPagare.Location = New System.Drawing.Point(10, 34)
        Me.AbilitaScontoNettoDaPagare.Size = New System.Drawing.Size(150, 20)
        Me.GroupBox13.Controls.Add(Me.AbilitaScontoNettoDaPagare)
        Me.PercentualeScontoNettoDaPagare.Name = "PercentualeScontoNettoDaPagare"
        Me.PercentualeScontoNettoDaPagare.Location = New System.Drawing.Point(170, 34)
        Me.PercentualeScontoNettoDaPagare.Size = New System.Drawing.Size(60, 22)
        Me.GroupBox13.Controls.Add(Me.PercentualeScontoNettoDaPagare)
        Didascalia(Me.GroupBox13, "%", 170, 34)
        Me.LabelNettoDaPagare.Name = "LabelNettoDaPagare"
        Me.LabelNettoDaPagare.Text = ""
        Me.LabelNettoDaPagare.AutoSize = False
        Me.LabelNettoDaPagare.Location = New System.Drawing.Point(240, 38)
        Me.LabelNettoDaPagare.Size = New System.Drawing.Size(200, 16)
        Me.GroupBox13.Controls.Add(Me.LabelNettoDaPagare)
        Me.GroupBoxSpeseIncasso.Name = "GroupBoxSpeseIncasso"
        Me.GroupBoxSpeseIncasso.Text = "Spese di incasso"
        Me.GroupBoxSpeseIncasso.Location = New System.Drawing.Point(595, 5)
        Me.GroupBoxSpeseIncasso.Size = New System.Drawing.Size(585, 62)
        Me.TabPage3.Controls.Add(Me.GroupBoxSpeseIncasso)
        Me.DescrizioneSpeseIncasso.Name = "DescrizioneSpeseIncasso"
        Me.DescrizioneSpeseIncasso.Location = New System.Drawing.Point(10, 34)
        Me.DescrizioneSpeseIncasso.Size = New System.Drawing.Size(300, 22)
        Me.GroupBoxSpeseIncasso.Controls.Add(Me.DescrizioneSpeseIncasso)
        Didascalia(Me.GroupBoxSpeseIncasso, "Descrizione", 10, 34)
        Me.ImportoSpeseIncasso.Name = "ImportoSpeseIncasso"
        Me.ImportoSpeseIncasso.Location = New System.Drawing.Point(316, 34)
        Me.ImportoSpeseIncasso.Size = New System.Drawing.Size(100, 22)
        Me.GroupBoxSpeseIncasso.Controls.Add(Me.ImportoSpeseIncasso)
        Didascalia(Me.GroupBoxSpeseIncasso, "Importo", 316, 34)
        Me.CodiceIvaSpeseIncasso.Name = "CodiceIvaSpeseIncasso"
        Me.CodiceIvaSpeseIncasso.Location = New System.Drawing.Point(422, 34)
        Me.CodiceIvaSpeseIncasso.Size = New System.Drawing.Size(80, 23)
        Me.GroupBoxSpeseIncasso.Controls.Add(Me.CodiceIvaSpeseIncasso)
        Didascalia(Me.GroupBoxSpeseIncasso, "IVA", 422, 34)
        Me.GroupBoxBancaPropria.Name = "GroupBoxBancaPropria"
        Me.GroupBoxBancaPropria.Text = "Banca di appoggio"
        Me.GroupBoxBancaPropria.Location = New System.Drawing.Point(595, 72)
        Me.GroupBoxBancaPropria.Size = New System.Drawing.Size(585, 100)
        Me.TabPage3.Controls.Add(Me.GroupBoxBancaPropria)
        Me.CodiceBanca.Name = "CodiceBanca"
        Me.CodiceBanca.Location = New System.Drawing.Point(10, 34)
        Me.CodiceBanca.Size = New System.Drawing.Size(80, 23)
        Me.GroupBoxBancaPropria.Controls.Add(Me.CodiceBanca)
        Didascalia(Me.GroupBoxBancaPropria, "Codice", 10, 34)
        Me.Banca.Name = "Banca"
        Me.Banca.Location = New System.Drawing.Point(96, 34)
        Me.Banca.Size = New System.Drawing.Size(240, 22)
        Me.GroupBoxBancaPropria.Controls.Add(Me.Banca)
        Didascalia(Me.GroupBoxBancaPropria, "Banca", 96, 34)
        Me.Agenzia.Name = "Agenzia"
        Me.Agenzia.Location = New System.Drawing.Point(342, 34)
        Me.Agenzia.Size = New System.Drawing.Size(232, 22)
        Me.GroupBoxBancaPropria.Controls.Add(Me.Agenzia)
        Didascalia(Me.GroupBoxBancaPropria, "Agenzia", 342, 34)
        Me.Iban.Name = "Iban"
        Me.Iban.Location = New System.Drawing.Point(10, 72)
        Me.Iban.Size = New System.Drawing.Size(300, 22)
        Me.GroupBoxBancaPropria.Controls.Add(Me.Iban)
        Didascalia(Me.GroupBoxBancaPropria, "IBAN", 10, 72)
        Me.Bic.Name = "Bic"
        Me.Bic.Location = New System.Drawing.Point(316, 72)
        Me.Bic.Size = New System.Drawing.Size(140, 22)
        Me.GroupBoxBancaPropria.Controls.Add(Me.Bic)
        Didascalia(Me.GroupBoxBancaPropria, "BIC", 316, 72)
        Me.GroupBoxBancaCliente.Name = "GroupBoxBancaCliente"
        Me.GroupBoxBancaCliente.Text = "Banca del cliente"
        Me.GroupBoxBancaCliente.Location = New System.Drawing.Point(595, 177)
        Me.GroupBoxBancaCliente.Size = New System.Drawing.Size(585, 100)
        Me.TabPage3.Controls.Add(Me.GroupBoxBancaCliente)
        Me.DescrizioneBancaCliente.Name = "DescrizioneBancaCliente"
        Me.DescrizioneBancaCliente.Location = New System.Drawing.Point(10, 34)
        Me.DescrizioneBancaCliente.Size = New System.Drawing.Size(240, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.DescrizioneBancaCliente)
        Didascalia(Me.GroupBoxBancaCliente, "Banca", 10, 34)
        Me.AgenziaBancaCliente.Name = "AgenziaBancaCliente"
        Me.AgenziaBancaCliente.Location = New System.Drawing.Point(256, 34)
        Me.AgenziaBancaCliente.Size = New System.Drawing.Size(318, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.AgenziaBancaCliente)
        Didascalia(Me.GroupBoxBancaCliente, "Agenzia", 256, 34)
        Me.IbanBancaCliente.Name = "IbanBancaCliente"
        Me.IbanBancaCliente.Location = New System.Drawing.Point(10, 72)
        Me.IbanBancaCliente.Size = New System.Drawing.Size(300, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.IbanBancaCliente)
        Didascalia(Me.GroupBoxBancaCliente, "IBAN", 10, 72)
        Me.BicBancaCliente.Name = "BicBancaCliente"
        Me.BicBancaCliente.Location = New System.Drawing.Point(316, 72)
        Me.BicBancaCliente.Size = New System.Drawing.Size(140, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.BicBancaCliente)
        Didascalia(Me.GroupBoxBancaCliente, "BIC", 316, 72)
        Me.NoteBancaCliente.Name = "NoteBancaCliente"
        Me.NoteBancaCliente.Location = New System.Drawing.Point(462, 72)
        Me.NoteBancaCliente.Size = New System.Drawing.Size(112, 22)
        Me.GroupBoxBancaCliente.Controls.Add(Me.NoteBancaCliente)
        Didascalia(Me.GroupBoxBancaCliente, "Note", 462, 72)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Text = "Riferimento del fornitore"
        Me.GroupBox23.Location = New System.Drawing.Point(595, 282)
        Me.GroupBox23.Size = New System.Drawing.Size(585, 62)
        Me.TabPage3.Controls.Add(Me.GroupBox23)
        Me.Riferimento.Name = "Riferimento"
        Me.Riferimento.Location = New System.Drawing.Point(10, 34)
        Me.Riferimento.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox23.Controls.Add(Me.Riferimento)
        Didascalia(Me.GroupBox23, "Documento", 10, 34)
        Me.NumeroRiferimento.Name = "NumeroRiferimento"
        Me.NumeroRiferimento.Location = New System.Drawing.Point(216, 34)
        Me.NumeroRiferimento.Size = New System.Drawing.Size(120, 22)
        Me.GroupBox23.Controls.Add(Me.NumeroRiferimento)
        Didascalia(Me.GroupBox23, "Numero", 216, 34)
        Me.DataRiferimento.Name = "DataRiferimento"
        Me.DataRiferimento.Location = New System.Drawing.Point(342, 34)
        Me.DataRiferimento.Size = New System.Drawing.Size(100, 22)
        Me.GroupBox23.Controls.Add(Me.DataRiferimento)
        Didascalia(Me.GroupBox23, "Data", 342, 34)
        Me.GrigliaIvaDocumento.Name = "GrigliaIvaDocumento"
        Me.GrigliaIvaDocumento.Location = New System.Drawing.Point(5, 5)
        Me.GrigliaIvaDocumento.Size = New System.Drawing.Size(580, 150)
        Me.GrigliaIvaDocumento.AllowUserToAddRows = False
        Me.GrigliaIvaDocumento.AllowUserToDeleteRows = False
        Me.GrigliaIvaDocumento.RowHeadersVisible = False
        Me.GrigliaIvaDocumento.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaIvaDocumento.ReadOnly = True
        Me.TabPage4.Controls.Add(Me.GrigliaIvaDocumento)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Text = "Totali"
        Me.GroupBox11.Location = New System.Drawing.Point(5, 160)
        Me.GroupBox11.Size = New System.Drawing.Size(580, 62)
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TotaleImponibile.Name = "TotaleImponibile"
        Me.TotaleImponibile.Location = New System.Drawing.Point(10, 34)
        Me.TotaleImponibile.Size = New System.Drawing.Size(100, 22)
        Me.GroupBox11.Controls.Add(Me.TotaleImponibile)
        Didascalia(Me.GroupBox11, "Imponibile", 10, 34)
        Me.TotaleIva.Name = "TotaleIva"
        Me.TotaleIva.Location = New System.Drawing.Point(116, 34)
        Me.TotaleIva.Size = New System.Drawing.Size(100, 22)
        Me.GroupBox11.Controls.Add(Me.TotaleIva)
        Didascalia(Me.GroupBox11, "IVA", 116, 34)
        Me.TotaleDocumento.Name = "TotaleDocumento"
        Me.TotaleDocumento.Location = New System.Drawing.Point(222, 34)
        Me.TotaleDocumento.Size = New System.Drawing.Size(100, 22)
        Me.GroupBox11.Controls.Add(Me.TotaleDocumento)
        Didascalia(Me.GroupBox11, "Totale documento", 222, 34)
        Me.NettoDaPagare.Name = "NettoDaPagare"
        Me.NettoDaPagare.Location = New System.Drawing.Point(328, 34)
        Me.NettoDaPagare.Size = New System.Drawing.Size(100, 22)
        Me.GroupBox11.Controls.Add(Me.NettoDaPagare)
        Didascalia(Me.GroupBox11, "Netto da pagare", 328, 34)
        Me.EsigibilitaIva.Name = "EsigibilitaIva"
        Me.EsigibilitaIva.Location = New System.Drawing.Point(434, 34)
        Me.EsigibilitaIva.Size = New System.Drawing.Size(136, 22)
        Me.GroupBox11.Controls.Add(Me.EsigibilitaIva)
        Didascalia(Me.GroupBox11, "Esigibilità IVA", 434, 34)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Spese e altri importi"
        Me.GroupBox2.Location = New System.Drawing.Point(5, 227)
        Me.GroupBox2.Size = New System.Drawing.Size(580, 184)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.DescrizioneSpese.Name = "DescrizioneSpese"
        Me.DescrizioneSpese.Location = New System.Drawing.Point(10, 34)
        Me.DescrizioneSpese.Size = New System.Drawing.Size(250, 23)
        Me.GroupBox2.Controls.Add(Me.DescrizioneSpese)
        Didascalia(Me.GroupBox2, "Spese", 10, 34)
        Me.ImportoSpese.Name = "ImportoSpese"
        Me.ImportoSpese.Location = New System.Drawing.Point(266, 34)
        Me.ImportoSpese.Size = New System.Drawing.Size(90, 22)
        Me.GroupBox2.Controls.Add(Me.ImportoSpese)
        Didascalia(Me.GroupBox2, "Importo", 266, 34)
        Me.IvaSpese.Name = "IvaSpese"
        Me.IvaSpese.Location = New System.Drawing.Point(362, 34)
        Me.IvaSpese.Size = New System.Drawing.Size(70, 23)
        Me.GroupBox2.Controls.Add(Me.IvaSpese)
        Didascalia(Me.GroupBox2, "IVA", 362, 34)
        Me.DescrizioneAcconto.Name = "DescrizioneAcconto"
        Me.DescrizioneAcconto.Location = New System.Drawing.Point(10, 74)
        Me.DescrizioneAcconto.Size = New System.Drawing.Size(250, 23)
        Me.GroupBox2.Controls.Add(Me.DescrizioneAcconto)
        Didascalia(Me.GroupBox2, "Acconto", 10, 74)
        Me.ImportoAcconto.Name = "ImportoAcconto"
        Me.ImportoAcconto.Location = New System.Drawing.Point(266, 74)
        Me.ImportoAcconto.Size = New System.Drawing.Size(90, 22)
        Me.GroupBox2.Controls.Add(Me.ImportoAcconto)
        Didascalia(Me.GroupBox2, "Importo", 266, 74)
        Me.CodicePagamentoAcconto.Name = "CodicePagamentoAcconto"
        Me.CodicePagamentoAcconto.Location = New System.Drawing.Point(362, 74)
        Me.CodicePagamentoAcconto.Size = New System.Drawing.Size(60, 22)
        Me.GroupBox2.Controls.Add(Me.CodicePagamentoAcconto)
        Didascalia(Me.GroupBox2, "Cod. pag.", 362, 74)
        Me.PagamentoAcconto.Name = "PagamentoAcconto"
        Me.PagamentoAcconto.Location = New System.Drawing.Point(428, 74)
        Me.PagamentoAcconto.Size = New System.Drawing.Size(142, 23)
        Me.GroupBox2.Controls.Add(Me.PagamentoAcconto)
        Didascalia(Me.GroupBox2, "Pagamento", 428, 74)
        Me.DescrizioneBollo.Name = "DescrizioneBollo"
        Me.DescrizioneBollo.Location = New System.Drawing.Point(10, 114)
        Me.DescrizioneBollo.Size = New System.Drawing.Size(250, 23)
        Me.GroupBox2.Controls.Add(Me.DescrizioneBollo)
        Didascalia(Me.GroupBox2, "Bollo", 10, 114)
        Me.ImportoBollo.Name = "ImportoBollo"
        Me.ImportoBollo.Location = New System.Drawing.Point(266, 114)
        Me.ImportoBollo.Size = New System.Drawing.Size(90, 22)
        Me.GroupBox2.Controls.Add(Me.ImportoBollo)
        Didascalia(Me.GroupBox2, "Importo", 266, 114)
        Me.NumeroBollo.Name = "NumeroBollo"
        Me.NumeroBollo.Location = New System.Drawing.Point(362, 114)
        Me.NumeroBollo.Size = New System.Drawing.Size(60, 22)
        Me.GroupBox2.Controls.Add(Me.NumeroBollo)
        Didascalia(Me.GroupBox2, "Numero", 362, 114)
        Me.IvaBollo.Name = "IvaBollo"
        Me.IvaBollo.Location = New System.Drawing.Point(428, 114)
        Me.IvaBollo.Size = New System.Drawing.Size(70, 23)
        Me.GroupBox2.Controls.Add(Me.IvaBollo)
        Didascalia(Me.GroupBox2, "IVA", 428, 114)
        Me.TipoSottraiAggiungi.Name = "TipoSottraiAggiungi"
        Me.TipoSottraiAggiungi.Location = New System.Drawing.Point(10, 154)
        Me.TipoSottraiAggiungi.Size = New System.Drawing.Size(60, 23)
        Me.TipoSottraiAggiungi.Items.AddRange(New Object() {"", "+", "-"})
        Me.GroupBox2.Controls.Add(Me.TipoSottraiAggiungi)
        Didascalia(Me.GroupBox2, "+ / -", 10, 154)
        Me.DescrizioneSottraiAggiungi.Name = "DescrizioneSottraiAggiungi"
        Me.DescrizioneSottraiAggiungi.Location = New System.Drawing.Point(76, 154)
        Me.DescrizioneSottraiAggiungi.Size = New System.Drawing.Size(184, 23)
        Me.GroupBox2.Controls.Add(Me.DescrizioneSottraiAggiungi)
        Didascalia(Me.GroupBox2, "Sottrai / aggiungi", 76, 154)
        Me.ImportoSottraiAggiungi.Name = "ImportoSottraiAggiungi"
        Me.ImportoSottraiAggiungi.Location = New System.Drawing.Point(266, 154)
        Me.ImportoSottraiAggiungi.Size = New System.Drawing.Size(90, 22)
        Me.GroupBox2.Controls.Add(Me.ImportoSottraiAggiungi)
        Didascalia(Me.GroupBox2, "Importo", 266, 154)
        Me.GroupBoxRitenuta.Name = "GroupBoxRitenuta"
        Me.GroupBoxRitenuta.Text = "Ritenuta d'acconto"
        Me.GroupBoxRitenuta.Location = New System.Drawing.Point(595, 5)
        Me.GroupBoxRitenuta.Size = New System.Drawing.Size(585, 100)
        Me.TabPage4.Controls.Add(Me.GroupBoxRitenuta)
        Me.AbilitaRitenuta.Name = "AbilitaRitenuta"
        Me.AbilitaRitenuta.Text = "Applica"
        Me.AbilitaRitenuta.Location = New System.Drawing.Point(10, 18)
        Me.AbilitaRitenuta.Size = New System.Drawing.Size(150, 20)
        Me.GroupBoxRitenuta.Controls.Add(Me.AbilitaRitenuta)
        Me.RitenutaSuSpese.Name = "RitenutaSuSpese"
        Me.RitenutaSuSpese.Text = "Anche sulle spese"
        Me.RitenutaSuSpese.Location = New System.Drawing.Point(170, 18)
        Me.RitenutaSuSpese.Size = New System.Drawing.Size(200, 20)
        Me.GroupBoxRitenuta.Controls.Add(Me.RitenutaSuSpese)
        Me.PercentualeRitenuta.Name = "PercentualeRitenuta"
        Me.PercentualeRitenuta.Location = New System.Drawing.Point(10, 66)
        Me.PercentualeRitenuta.Size = New System.Drawing.Size(60, 22)
        Me.GroupBoxRitenuta.Controls.Add(Me.PercentualeRitenuta)
        Didascalia(Me.GroupBoxRitenuta, "%", 10, 66)
        Me.PercentualeCalcoloRitenuta.Name = "PercentualeCalcoloRitenuta"
        Me.PercentualeCalcoloRitenuta.Location = New System.Drawing.Point(76, 66)
        Me.PercentualeCalcoloRitenuta.Size = New System.Drawing.Size(60, 22)
        Me.GroupBoxRitenuta.Controls.Add(Me.PercentualeCalcoloRitenuta)
        Didascalia(Me.GroupBoxRitenuta, "su %", 76, 66)
        Me.TotaleImponibileRitenuta.Name = "TotaleImponibileRitenuta"
        Me.TotaleImponibileRitenuta.Location = New System.Drawing.Point(142, 66)
        Me.TotaleImponibileRitenuta.Size = New System.Drawing.Size(100, 22)
        Me.GroupBoxRitenuta.Controls.Add(Me.TotaleImponibileRitenuta)
        Didascalia(Me.GroupBoxRitenuta, "Imponibile", 142, 66)
        Me.TotaleRitenuta.Name = "TotaleRitenuta"
        Me.TotaleRitenuta.Location = New System.Drawing.Point(248, 66)
        Me.TotaleRitenuta.Size = New System.Drawing.Size(100, 22)
        Me.GroupBoxRitenuta.Controls.Add(Me.TotaleRitenuta)
        Didascalia(Me.GroupBoxRitenuta, "Ritenuta", 248, 66)
        Me.GroupBoxEnasarco.Name = "GroupBoxEnasarco"
        Me.GroupBoxEnasarco.Text = "Enasarco"
        Me.GroupBoxEnasarco.Location = New System.Drawing.Point(595, 110)
        Me.GroupBoxEnasarco.Size = New System.Drawing.Size(585, 100)
        Me.TabPage4.Controls.Add(Me.GroupBoxEnasarco)
        Me.AbilitaEnasarco.Name = "AbilitaEnasarco"
        Me.AbilitaEnasarco.Text = "Applica"
        Me.AbilitaEnasarco.Location = New System.Drawing.Point(10, 18)
        Me.AbilitaEnasarco.Size = New System.Drawing.Size(150, 20)
        Me.GroupBoxEnasarco.Controls.Add(Me.AbilitaEnasarco)
        Me.InfoEnasarco.Name = "InfoEnasarco"
        Me.InfoEnasarco.Location = New System.Drawing.Point(170, 20)
        Me.InfoEnasarco.Size = New System.Drawing.Size(18, 18)
        Me.GroupBoxEnasarco.Controls.Add(Me.InfoEnasarco)
        Me.PercentualeEnasarco.Name = "PercentualeEnasarco"
        Me.PercentualeEnasarco.Location = New System.Drawing.Point(10, 66)
        Me.PercentualeEnasarco.Size = New System.Drawing.Size(60, 22)
        Me.GroupBoxEnasarco.Controls.Add(Me.PercentualeEnasarco)
        Didascalia(Me.GroupBoxEnasarco, "%", 10, 66)
        Me.PercentualeCalcoloEnasarco.Name = "PercentualeCalcoloEnasarco"
        Me.PercentualeCalcoloEnasarco.Location = New System.Drawing.Point(76, 66)
        Me.PercentualeCalcoloEnasarco.Size = New System.Drawing.Size(60, 22)
        Me.GroupBoxEnasarco.Controls.Add(Me.PercentualeCalcoloEnasarco)
        Didascalia(Me.GroupBoxEnasarco, "su %", 76, 66)
        Me.TotaleImponibileEnasarco.Name = "TotaleImponibileEnasarco"
        Me.TotaleImponibileEnasarco.Location = New System.Drawing.Point(142, 66)
        Me.TotaleImponibileEnasarco.Size = New System.Drawing.Size(100, 22)
        Me.GroupBoxEnasarco.Controls.Add(Me.TotaleImponibileEnasarco)
        Didascalia(Me.GroupBoxEnasarco, "Imponibile", 142, 66)
        Me.TotaleEnasarco.Name = "TotaleEnasarco"
        Me.TotaleEnasarco.Location = New System.Drawing.Point(248, 66)
        Me.TotaleEnasarco.Size = New System.Drawing.Size(100, 22)
        Me.GroupBoxEnasarco.Controls.Add(Me.TotaleEnasarco)
        Didascalia(Me.GroupBoxEnasarco, "Enasarco", 248, 66)
        Me.DataRiferimentoEnasarco.Name = "DataRiferimentoEnasarco"
        Me.DataRiferimentoEnasarco.Location = New System.Drawing.Point(354, 66)
        Me.DataRiferimentoEnasarco.Size = New System.Drawing.Size(100, 22)
        Me.GroupBoxEnasarco.Controls.Add(Me.DataRiferimentoEnasarco)
        Didascalia(Me.GroupBoxEnasarco, "Data di riferimento", 354, 66)
        Me.GroupBoxCodiceRitenutaEnasarco.Name = "GroupBoxCodiceRitenutaEnasarco"
        Me.GroupBoxCodiceRitenutaEnasarco.Text = "Causale del pagamento (modello CU)"
        Me.GroupBoxCodiceRitenutaEnasarco.Location = New System.Drawing.Point(595, 215)
        Me.GroupBoxCodiceRitenutaEnasarco.Size = New System.Drawing.Size(585, 100)
        Me.TabPage4.Controls.Add(Me.GroupBoxCodiceRitenutaEnasarco)
        Me.CodiceCausalePagamentoRitenuta.Name = "CodiceCausalePagamentoRitenuta"
        Me.CodiceCausalePagamentoRitenuta.Location = New System.Drawing.Point(10, 34)
        Me.CodiceCausalePagamentoRitenuta.Size = New System.Drawing.Size(80, 23)
        Me.CodiceCausalePagamentoRitenuta.Items.AddRange(New Object() {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "L1", "M", "M1", "M2", "N", "O", "O1", "P", "Q", "R", "S", "T", "U", "V", "V1", "V2", "W", "X", "Y", "ZO"})
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.CodiceCausalePagamentoRitenuta)
        Didascalia(Me.GroupBoxCodiceRitenutaEnasarco, "Ritenuta", 10, 34)
        Me.CodiceCausalePagamentoEnasarco.Name = "CodiceCausalePagamentoEnasarco"
        Me.CodiceCausalePagamentoEnasarco.Location = New System.Drawing.Point(10, 72)
        Me.CodiceCausalePagamentoEnasarco.Size = New System.Drawing.Size(80, 23)
        Me.CodiceCausalePagamentoEnasarco.Items.AddRange(New Object() {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "L1", "M", "M1", "M2", "N", "O", "O1", "P", "Q", "R", "S", "T", "U", "V", "V1", "V2", "W", "X", "Y", "ZO"})
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.CodiceCausalePagamentoEnasarco)
        Didascalia(Me.GroupBoxCodiceRitenutaEnasarco, "Enasarco", 10, 72)
        Me.InfoCausalePagamento.Name = "InfoCausalePagamento"
        Me.InfoCausalePagamento.Location = New System.Drawing.Point(560, 18)
        Me.InfoCausalePagamento.Size = New System.Drawing.Size(18, 18)
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.InfoCausalePagamento)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Text = "Dati anagrafici del cedente"
        Me.GroupBox9.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox9.Size = New System.Drawing.Size(580, 248)
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.PersonaGiuridica.Name = "PersonaGiuridica"
        Me.PersonaGiuridica.Text = "Persona giuridica"
        Me.PersonaGiuridica.Location = New System.Drawing.Point(10, 18)
        Me.PersonaGiuridica.Size = New System.Drawing.Size(150, 20)
        Me.GroupBox9.Controls.Add(Me.PersonaGiuridica)
        Me.PersonaFisica.Name = "PersonaFisica"
        Me.PersonaFisica.Text = "Persona fisica"
        Me.PersonaFisica.Location = New System.Drawing.Point(170, 18)
        Me.PersonaFisica.Size = New System.Drawing.Size(150, 20)
        Me.GroupBox9.Controls.Add(Me.PersonaFisica)
        Me.Art73.Name = "Art73"
        Me.Art73.Text = "Articolo 73"
        Me.Art73.Location = New System.Drawing.Point(330, 18)
        Me.Art73.Size = New System.Drawing.Size(150, 20)
        Me.GroupBox9.Controls.Add(Me.Art73)
        Me.RegimeFiscaleCedente.Name = "RegimeFiscaleCedente"
        Me.RegimeFiscaleCedente.Location = New System.Drawing.Point(10, 58)
        Me.RegimeFiscaleCedente.Size = New System.Drawing.Size(560, 23)
        Me.RegimeFiscaleCedente.Items.AddRange(New Object() {"RF01 - Ordinario", "RF02 - Contribuenti minimi (art.1, c.96-117, L. 244/07)", "RF04 - Agricoltura e attività connesse e pesca (artt.34 e 34-bis, DPR 633/72)", "RF05 - Vendita sali e tabacchi (art.74, c.1, DPR. 633/72)", "RF06 - Commercio fiammiferi (art.74, c.1, DPR 633/72)", "RF07 - Editoria (art.74, c.1, DPR 633/72)", "RF08 - Gestione servizi telefonia pubblica (art.74, c.1, DPR 633/72)", "RF09 - Rivendita documenti di trasporto pubblico e di sosta (art.74, c.1, DPR 633/72)", "RF10 - Intrattenimenti, giochi e altre attività di cui alla tariffa allegata al DPR 640/7" & _
                    "2 (art.74, c.6, DPR 633/72)", "RF11 - Agenzie viaggi e turismo (art.74-ter, DPR 633/72)", "RF12 - Agriturismo (art.5, c.2, L. 413/91)", "RF13 - Vendite a domicilio (art.25-bis, c.6, DPR 600/73)", "RF14 - Rivendita beni usati, oggetti d’arte, d’antiquariato o da collezione (art.36, DL 41/95)", "RF15 - Agenzie di vendite all’asta di oggetti d’arte, antiquariato o da collezione (art.40-bis, DL 41/95)", "RF16 - IVA per cassa P.A. (art.6, c.5, DPR 633/72)", "RF17 - IVA per cassa soggetti con vol. d’affari inferio" & _
                    "re ad euro 200.000 (art.7, DL 185/2008)", "RF18 - Altro", "RF19 - Regime forfettario (art.1, c.54-89, L. 190/2014)"})
        Me.GroupBox9.Controls.Add(Me.RegimeFiscaleCedente)
        Didascalia(Me.GroupBox9, "Regime fiscale", 10, 58)
        Me.IDPaeseCedente.Name = "IDPaeseCedente"
        Me.IDPaeseCedente.Location = New System.Drawing.Point(10, 98)
        Me.IDPaeseCedente.Size = New System.Drawing.Size(50, 22)
        Me.GroupBox9.Controls.Add(Me.IDPaeseCedente)
        Didascalia(Me.GroupBox9, "Paese", 10, 98)
        Me.IDCodiceCedente.Name = "IDCodiceCedente"
        Me.IDCodiceCedente.Location = New System.Drawing.Point(66, 98)
        Me.IDCodiceCedente.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox9.Controls.Add(Me.IDCodiceCedente)
        Didascalia(Me.GroupBox9, "Codice (partita IVA)", 66, 98)
        Me.RiferimentoAmministrazione.Name = "RiferimentoAmministrazione"
        Me.RiferimentoAmministrazione.Location = New System.Drawing.Point(272, 98)
        Me.RiferimentoAmministrazione.Size = New System.Drawing.Size(298, 22)
        Me.GroupBox9.Controls.Add(Me.RiferimentoAmministrazione)
        Didascalia(Me.GroupBox9, "Riferimento amministrazione", 272, 98)
        Me.DenominazioneCedente.Name = "DenominazioneCedente"
        Me.DenominazioneCedente.Location = New System.Drawing.Point(10, 138)
        Me.DenominazioneCedente.Size = New System.Drawing.Size(560, 22)
        Me.GroupBox9.Controls.Add(Me.DenominazioneCedente)
        Didascalia(Me.GroupBox9, "Denominazione", 10, 138)
        Me.NomeCedente.Name = "NomeCedente"
        Me.NomeCedente.Location = New System.Drawing.Point(10, 178)
        Me.NomeCedente.Size = New System.Drawing.Size(270, 22)
        Me.GroupBox9.Controls.Add(Me.NomeCedente)
        Didascalia(Me.GroupBox9, "Nome", 10, 178)
        Me.CognomeCedente.Name = "CognomeCedente"
        Me.CognomeCedente.Location = New System.Drawing.Point(286, 178)
        Me.CognomeCedente.Size = New System.Drawing.Size(284, 22)
        Me.GroupBox9.Controls.Add(Me.CognomeCedente)
        Didascalia(Me.GroupBox9, "Cognome", 286, 178)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Text = "Rappresentante fiscale"
        Me.GroupBox24.Location = New System.Drawing.Point(5, 258)
        Me.GroupBox24.Size = New System.Drawing.Size(580, 178)
        Me.TabPage5.Controls.Add(Me.GroupBox24)
        Me.PersonaGiuridicaRappresentanteFiscale.Name = "PersonaGiuridicaRappresentanteFiscale"
        Me.PersonaGiuridicaRappresentanteFiscale.Text = "Persona giuridica"
        Me.PersonaGiuridicaRappresentanteFiscale.Location = New System.Drawing.Point(10, 18)
        Me.PersonaGiuridicaRappresentanteFiscale.Size = New System.Drawing.Size(150, 20)
        Me.GroupBox24.Controls.Add(Me.PersonaGiuridicaRappresentanteFiscale)
        Me.PersonaFisicaRappresentanteFiscale.Name = "PersonaFisicaRappresentanteFiscale"
        Me.PersonaFisicaRappresentanteFiscale.Text = "Persona fisica"
        Me.PersonaFisicaRappresentanteFiscale.Location = New System.Drawing.Point(170, 18)
        Me.PersonaFisicaRappresentanteFiscale.Size = New System.Drawing.Size(150, 20)
        Me.GroupBox24.Controls.Add(Me.PersonaFisicaRappresentanteFiscale)
        Me.IDPaeseRappresentanteFiscale.Name = "IDPaeseRappresentanteFiscale"
        Me.IDPaeseRappresentanteFiscale.Location = New System.Drawing.Point(10, 58)
        Me.IDPaeseRappresentanteFiscale.Size = New System.Drawing.Size(50, 22)
        Me.GroupBox24.Controls.Add(Me.IDPaeseRappresentanteFiscale)
        Didascalia(Me.GroupBox24, "Paese", 10, 58)
        Me.IDCodiceRappresentanteFiscale.Name = "IDCodiceRappresentanteFiscale"
        Me.IDCodiceRappresentanteFiscale.Location = New System.Drawing.Point(66, 58)
        Me.IDCodiceRappresentanteFiscale.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox24.Controls.Add(Me.IDCodiceRappresentanteFiscale)
        Didascalia(Me.GroupBox24, "Codice", 66, 58)
        Me.DenominazioneRappresentanteFiscale.Name = "DenominazioneRappresentanteFiscale"
        Me.DenominazioneRappresentanteFiscale.Location = New System.Drawing.Point(10, 98)
        Me.DenominazioneRappresentanteFiscale.Size = New System.Drawing.Size(560, 22)
        Me.GroupBox24.Controls.Add(Me.DenominazioneRappresentanteFiscale)
        Didascalia(Me.GroupBox24, "Denominazione", 10, 98)
        Me.NomeRappresentanteFiscale.Name = "NomeRappresentanteFiscale"
        Me.NomeRappresentanteFiscale.Location = New System.Drawing.Point(10, 138)
        Me.NomeRappresentanteFiscale.Size = New System.Drawing.Size(270, 22)
        Me.GroupBox24.Controls.Add(Me.NomeRappresentanteFiscale)
        Didascalia(Me.GroupBox24, "Nome", 10, 138)
        Me.CognomeRappresentanteFiscale.Name = "CognomeRappresentanteFiscale"
        Me.CognomeRappresentanteFiscale.Location = New System.Drawing.Point(286, 138)
        Me.CognomeRappresentanteFiscale.Size = New System.Drawing.Size(284, 22)
        Me.GroupBox24.Controls.Add(Me.CognomeRappresentanteFiscale)
        Didascalia(Me.GroupBox24, "Cognome", 286, 138)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Text = "Sede"
        Me.GroupBox12.Location = New System.Drawing.Point(595, 5)
        Me.GroupBox12.Size = New System.Drawing.Size(585, 100)
        Me.TabPage5.Controls.Add(Me.GroupBox12)
        Me.IndirizzoCedente.Name = "IndirizzoCedente"
        Me.IndirizzoCedente.Location = New System.Drawing.Point(10, 34)
        Me.IndirizzoCedente.Size = New System.Drawing.Size(564, 22)
        Me.GroupBox12.Controls.Add(Me.IndirizzoCedente)
        Didascalia(Me.GroupBox12, "Indirizzo", 10, 34)
        Me.CapCedente.Name = "CapCedente"
        Me.CapCedente.Location = New System.Drawing.Point(10, 72)
        Me.CapCedente.Size = New System.Drawing.Size(60, 22)
        Me.GroupBox12.Controls.Add(Me.CapCedente)
        Didascalia(Me.GroupBox12, "Cap", 10, 72)
        Me.ComuneCedente.Name = "ComuneCedente"
        Me.ComuneCedente.Location = New System.Drawing.Point(76, 72)
        Me.ComuneCedente.Size = New System.Drawing.Size(300, 22)
        Me.GroupBox12.Controls.Add(Me.ComuneCedente)
        Didascalia(Me.GroupBox12, "Comune", 76, 72)
        Me.NazioneCedente.Name = "NazioneCedente"
        Me.NazioneCedente.Location = New System.Drawing.Point(382, 72)
        Me.NazioneCedente.Size = New System.Drawing.Size(60, 22)
        Me.GroupBox12.Controls.Add(Me.NazioneCedente)
        Didascalia(Me.GroupBox12, "Nazione", 382, 72)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Text = "Stabile organizzazione"
        Me.GroupBox14.Location = New System.Drawing.Point(595, 110)
        Me.GroupBox14.Size = New System.Drawing.Size(585, 100)
        Me.TabPage5.Controls.Add(Me.GroupBox14)
        Me.IndirizzoStabileOrganizzazione.Name = "IndirizzoStabileOrganizzazione"
        Me.IndirizzoStabileOrganizzazione.Location = New System.Drawing.Point(10, 34)
        Me.IndirizzoStabileOrganizzazione.Size = New System.Drawing.Size(564, 22)
        Me.GroupBox14.Controls.Add(Me.IndirizzoStabileOrganizzazione)
        Didascalia(Me.GroupBox14, "Indirizzo", 10, 34)
        Me.CapStabileOrganizzazione.Name = "CapStabileOrganizzazione"
        Me.CapStabileOrganizzazione.Location = New System.Drawing.Point(10, 72)
        Me.CapStabileOrganizzazione.Size = New System.Drawing.Size(60, 22)
        Me.GroupBox14.Controls.Add(Me.CapStabileOrganizzazione)
        Didascalia(Me.GroupBox14, "Cap", 10, 72)
        Me.ComuneStabileOrganizzazione.Name = "ComuneStabileOrganizzazione"
        Me.ComuneStabileOrganizzazione.Location = New System.Drawing.Point(76, 72)
        Me.ComuneStabileOrganizzazione.Size = New System.Drawing.Size(300, 22)
        Me.GroupBox14.Controls.Add(Me.ComuneStabileOrganizzazione)
        Didascalia(Me.GroupBox14, "Comune", 76, 72)
        Me.NazioneStabileOrganizzazione.Name = "NazioneStabileOrganizzazione"
        Me.NazioneStabileOrganizzazione.Location = New System.Drawing.Point(382, 72)
        Me.NazioneStabileOrganizzazione.Size = New System.Drawing.Size(60, 22)
        Me.GroupBox14.Controls.Add(Me.NazioneStabileOrganizzazione)
        Didascalia(Me.GroupBox14, "Nazione", 382, 72)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Text = "Iscrizione REA"
        Me.GroupBox19.Location = New System.Drawing.Point(595, 215)
        Me.GroupBox19.Size = New System.Drawing.Size(585, 90)
        Me.TabPage5.Controls.Add(Me.GroupBox19)
        Me.Ufficio.Name = "Ufficio"
        Me.Ufficio.Location = New System.Drawing.Point(10, 34)
        Me.Ufficio.Size = New System.Drawing.Size(60, 22)
        Me.GroupBox19.Controls.Add(Me.Ufficio)
        Didascalia(Me.GroupBox19, "Ufficio", 10, 34)
        Me.NumeroREA.Name = "NumeroREA"
        Me.NumeroREA.Location = New System.Drawing.Point(76, 34)
        Me.NumeroREA.Size = New System.Drawing.Size(150, 22)
        Me.GroupBox19.Controls.Add(Me.NumeroREA)
        Didascalia(Me.GroupBox19, "Numero REA", 76, 34)
        Me.CapitaleSociale.Name = "CapitaleSociale"
        Me.CapitaleSociale.Location = New System.Drawing.Point(232, 34)
        Me.CapitaleSociale.Size = New System.Drawing.Size(120, 22)
        Me.GroupBox19.Controls.Add(Me.CapitaleSociale)
        Didascalia(Me.GroupBox19, "Capitale sociale", 232, 34)
        Me.SocioUnico.Name = "SocioUnico"
        Me.SocioUnico.Text = "Socio unico"
        Me.SocioUnico.Location = New System.Drawing.Point(10, 62)
        Me.SocioUnico.Size = New System.Drawing.Size(150, 20)
        Me.GroupBox19.Controls.Add(Me.SocioUnico)
        Me.InLiquidazione.Name = "InLiquidazione"
        Me.InLiquidazione.Text = "In liquidazione"
        Me.InLiquidazione.Location = New System.Drawing.Point(170, 62)
        Me.InLiquidazione.Size = New System.Drawing.Size(150, 20)
        Me.GroupBox19.Controls.Add(Me.InLiquidazione)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Text = "Riferimenti ai documenti (ordini, contratti, convenzioni, ricezioni, fatture, DDT)"
        Me.GroupBox8.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox8.Size = New System.Drawing.Size(1175, 240)
        Me.TabPage6.Controls.Add(Me.GroupBox8)
        Me.TipoRiferimentiDocumenti.Name = "TipoRiferimentiDocumenti"
        Me.TipoRiferimentiDocumenti.Location = New System.Drawing.Point(10, 34)
        Me.TipoRiferimentiDocumenti.Size = New System.Drawing.Size(120, 23)
        Me.TipoRiferimentiDocumenti.Items.AddRange(New Object() {"DDT", "Ordine", "Contratto", "Convenzione", "Ricezione", "Fatture Collegate"})
        Me.GroupBox8.Controls.Add(Me.TipoRiferimentiDocumenti)
        Didascalia(Me.GroupBox8, "Tipo", 10, 34)
        Me.NumeroRiferimentiDocumenti.Name = "NumeroRiferimentiDocumenti"
        Me.NumeroRiferimentiDocumenti.Location = New System.Drawing.Point(136, 34)
        Me.NumeroRiferimentiDocumenti.Size = New System.Drawing.Size(150, 22)
        Me.GroupBox8.Controls.Add(Me.NumeroRiferimentiDocumenti)
        Didascalia(Me.GroupBox8, "Numero", 136, 34)
        Me.DataRiferimentiDocumenti.Name = "DataRiferimentiDocumenti"
        Me.DataRiferimentiDocumenti.Location = New System.Drawing.Point(292, 34)
        Me.DataRiferimentiDocumenti.Size = New System.Drawing.Size(100, 22)
        Me.GroupBox8.Controls.Add(Me.DataRiferimentiDocumenti)
        Didascalia(Me.GroupBox8, "Data", 292, 34)
        Me.CodiceCommessaRiferimentiDocumenti.Name = "CodiceCommessaRiferimentiDocumenti"
        Me.CodiceCommessaRiferimentiDocumenti.Location = New System.Drawing.Point(398, 34)
        Me.CodiceCommessaRiferimentiDocumenti.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox8.Controls.Add(Me.CodiceCommessaRiferimentiDocumenti)
        Didascalia(Me.GroupBox8, "Commessa / convenzione", 398, 34)
        Me.CodiceCUPRiferimentiDocumenti.Name = "CodiceCUPRiferimentiDocumenti"
        Me.CodiceCUPRiferimentiDocumenti.Location = New System.Drawing.Point(604, 34)
        Me.CodiceCUPRiferimentiDocumenti.Size = New System.Drawing.Size(140, 22)
        Me.GroupBox8.Controls.Add(Me.CodiceCUPRiferimentiDocumenti)
        Didascalia(Me.GroupBox8, "CUP", 604, 34)
        Me.CodiceCIGRiferimentiDocumenti.Name = "CodiceCIGRiferimentiDocumenti"
        Me.CodiceCIGRiferimentiDocumenti.Location = New System.Drawing.Point(750, 34)
        Me.CodiceCIGRiferimentiDocumenti.Size = New System.Drawing.Size(140, 22)
        Me.GroupBox8.Controls.Add(Me.CodiceCIGRiferimentiDocumenti)
        Didascalia(Me.GroupBox8, "CIG", 750, 34)
        Me.InserisciRiferimentiDocumenti.Name = "InserisciRiferimentiDocumenti"
        Me.InserisciRiferimentiDocumenti.Text = "Inserisci"
        Me.InserisciRiferimentiDocumenti.Location = New System.Drawing.Point(896, 33)
        Me.InserisciRiferimentiDocumenti.Size = New System.Drawing.Size(130, 24)
        Me.GroupBox8.Controls.Add(Me.InserisciRiferimentiDocumenti)
        Me.CancellaTuttoRiferimentiDocumenti.Name = "CancellaTuttoRiferimentiDocumenti"
        Me.CancellaTuttoRiferimentiDocumenti.Text = "Cancella tutto"
        Me.CancellaTuttoRiferimentiDocumenti.Location = New System.Drawing.Point(1030, 33)
        Me.CancellaTuttoRiferimentiDocumenti.Size = New System.Drawing.Size(135, 24)
        Me.GroupBox8.Controls.Add(Me.CancellaTuttoRiferimentiDocumenti)
        Me.GrigliaRiferimentiDocumenti.Name = "GrigliaRiferimentiDocumenti"
        Me.GrigliaRiferimentiDocumenti.Location = New System.Drawing.Point(10, 62)
        Me.GrigliaRiferimentiDocumenti.Size = New System.Drawing.Size(700, 140)
        Me.GrigliaRiferimentiDocumenti.AllowUserToAddRows = False
        Me.GrigliaRiferimentiDocumenti.AllowUserToDeleteRows = False
        Me.GrigliaRiferimentiDocumenti.RowHeadersVisible = False
        Me.GrigliaRiferimentiDocumenti.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaRiferimentiDocumenti.ReadOnly = True
        Me.GroupBox8.Controls.Add(Me.GrigliaRiferimentiDocumenti)
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.Name = "GrigliaCollegamentiRigheRiferimentiDocumenti"
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.Location = New System.Drawing.Point(716, 62)
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.Size = New System.Drawing.Size(449, 140)
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.AllowUserToAddRows = False
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.AllowUserToDeleteRows = False
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.RowHeadersVisible = False
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaCollegamentiRigheRiferimentiDocumenti.ReadOnly = True
        Me.GroupBox8.Controls.Add(Me.GrigliaCollegamentiRigheRiferimentiDocumenti)
        Me.ImportaDDT.Name = "ImportaDDT"
        Me.ImportaDDT.Text = "Importa rif. DDT da ..."
        Me.ImportaDDT.Location = New System.Drawing.Point(10, 206)
        Me.ImportaDDT.Size = New System.Drawing.Size(300, 26)
        Me.GroupBox8.Controls.Add(Me.ImportaDDT)
        Me.ApriAssociazioni.Name = "ApriAssociazioni"
        Me.ApriAssociazioni.Text = "Associazione tra i riferimenti inseriti e le righe"
        Me.ApriAssociazioni.Location = New System.Drawing.Point(716, 206)
        Me.ApriAssociazioni.Size = New System.Drawing.Size(449, 26)
        Me.GroupBox8.Controls.Add(Me.ApriAssociazioni)
        Me.GrigliaRiferimenti.Name = "GrigliaRiferimenti"
        Me.GrigliaRiferimenti.Location = New System.Drawing.Point(5, 266)
        Me.GrigliaRiferimenti.Size = New System.Drawing.Size(580, 236)
        Me.GrigliaRiferimenti.AllowUserToAddRows = False
        Me.GrigliaRiferimenti.AllowUserToDeleteRows = False
        Me.GrigliaRiferimenti.RowHeadersVisible = False
        Me.GrigliaRiferimenti.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaRiferimenti.ReadOnly = True
        Me.TabPage6.Controls.Add(Me.GrigliaRiferimenti)
        Didascalia(Me.TabPage6, "Documenti di riferimento del documento", 5, 266)
        Me.GroupBoxAltriDatiGestionali.Name = "GroupBoxAltriDatiGestionali"
        Me.GroupBoxAltriDatiGestionali.Text = "Altri dati gestionali"
        Me.GroupBoxAltriDatiGestionali.Location = New System.Drawing.Point(595, 250)
        Me.GroupBoxAltriDatiGestionali.Size = New System.Drawing.Size(585, 100)
        Me.TabPage6.Controls.Add(Me.GroupBoxAltriDatiGestionali)
        Me.TipoDato.Name = "TipoDato"
        Me.TipoDato.Location = New System.Drawing.Point(10, 34)
        Me.TipoDato.Size = New System.Drawing.Size(150, 22)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.TipoDato)
        Didascalia(Me.GroupBoxAltriDatiGestionali, "Tipo dato", 10, 34)
        Me.RiferimentoTesto.Name = "RiferimentoTesto"
        Me.RiferimentoTesto.Location = New System.Drawing.Point(166, 34)
        Me.RiferimentoTesto.Size = New System.Drawing.Size(408, 22)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.RiferimentoTesto)
        Didascalia(Me.GroupBoxAltriDatiGestionali, "Testo", 166, 34)
        Me.RiferimentoNumero.Name = "RiferimentoNumero"
        Me.RiferimentoNumero.Location = New System.Drawing.Point(10, 72)
        Me.RiferimentoNumero.Size = New System.Drawing.Size(150, 22)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.RiferimentoNumero)
        Didascalia(Me.GroupBoxAltriDatiGestionali, "Numero", 10, 72)
        Me.RiferimentoData.Name = "RiferimentoData"
        Me.RiferimentoData.Location = New System.Drawing.Point(166, 72)
        Me.RiferimentoData.Size = New System.Drawing.Size(100, 22)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.RiferimentoData)
        Didascalia(Me.GroupBoxAltriDatiGestionali, "Data", 166, 72)
        Me.RiferimentoAmministrazioneRighe.Name = "RiferimentoAmministrazioneRighe"
        Me.RiferimentoAmministrazioneRighe.Location = New System.Drawing.Point(272, 72)
        Me.RiferimentoAmministrazioneRighe.Size = New System.Drawing.Size(200, 22)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.RiferimentoAmministrazioneRighe)
        Didascalia(Me.GroupBoxAltriDatiGestionali, "Rif. amministrazione righe", 272, 72)
        Me.GrigliaAltriDati.Name = "GrigliaAltriDati"
        Me.GrigliaAltriDati.Location = New System.Drawing.Point(595, 370)
        Me.GrigliaAltriDati.Size = New System.Drawing.Size(585, 132)
        Me.GrigliaAltriDati.AllowUserToAddRows = False
        Me.GrigliaAltriDati.AllowUserToDeleteRows = False
        Me.GrigliaAltriDati.RowHeadersVisible = False
        Me.GrigliaAltriDati.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaAltriDati.ReadOnly = True
        Me.TabPage6.Controls.Add(Me.GrigliaAltriDati)
        Didascalia(Me.TabPage6, "Altri dati delle righe", 595, 370)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Text = "Trasporto"
        Me.GroupBox27.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox27.Size = New System.Drawing.Size(580, 190)
        Me.TabPage7.Controls.Add(Me.GroupBox27)
        Me.TrasportoAMezzoDi.Name = "TrasportoAMezzoDi"
        Me.TrasportoAMezzoDi.Location = New System.Drawing.Point(10, 34)
        Me.TrasportoAMezzoDi.Size = New System.Drawing.Size(270, 23)
        Me.GroupBox27.Controls.Add(Me.TrasportoAMezzoDi)
        Didascalia(Me.GroupBox27, "Trasporto a mezzo", 10, 34)
        Me.Causale.Name = "Causale"
        Me.Causale.Location = New System.Drawing.Point(286, 34)
        Me.Causale.Size = New System.Drawing.Size(284, 23)
        Me.GroupBox27.Controls.Add(Me.Causale)
        Didascalia(Me.GroupBox27, "Causale", 286, 34)
        Me.Aspetto.Name = "Aspetto"
        Me.Aspetto.Location = New System.Drawing.Point(10, 74)
        Me.Aspetto.Size = New System.Drawing.Size(270, 23)
        Me.GroupBox27.Controls.Add(Me.Aspetto)
        Didascalia(Me.GroupBox27, "Aspetto dei beni", 10, 74)
        Me.Porto.Name = "Porto"
        Me.Porto.Location = New System.Drawing.Point(286, 74)
        Me.Porto.Size = New System.Drawing.Size(284, 23)
        Me.GroupBox27.Controls.Add(Me.Porto)
        Didascalia(Me.GroupBox27, "Porto", 286, 74)
        Me.Colli.Name = "Colli"
        Me.Colli.Location = New System.Drawing.Point(10, 114)
        Me.Colli.Size = New System.Drawing.Size(80, 22)
        Me.GroupBox27.Controls.Add(Me.Colli)
        Didascalia(Me.GroupBox27, "Colli", 10, 114)
        Me.Peso.Name = "Peso"
        Me.Peso.Location = New System.Drawing.Point(96, 114)
        Me.Peso.Size = New System.Drawing.Size(80, 22)
        Me.GroupBox27.Controls.Add(Me.Peso)
        Didascalia(Me.GroupBox27, "Peso", 96, 114)
        Me.UMPeso.Name = "UMPeso"
        Me.UMPeso.Location = New System.Drawing.Point(182, 114)
        Me.UMPeso.Size = New System.Drawing.Size(50, 22)
        Me.GroupBox27.Controls.Add(Me.UMPeso)
        Didascalia(Me.GroupBox27, "UM", 182, 114)
        Me.DataInizioTrasporto.Name = "DataInizioTrasporto"
        Me.DataInizioTrasporto.Location = New System.Drawing.Point(10, 154)
        Me.DataInizioTrasporto.Size = New System.Drawing.Size(100, 22)
        Me.GroupBox27.Controls.Add(Me.DataInizioTrasporto)
        Didascalia(Me.GroupBox27, "Data inizio", 10, 154)
        Me.OraInizioTrasporto.Name = "OraInizioTrasporto"
        Me.OraInizioTrasporto.Location = New System.Drawing.Point(116, 154)
        Me.OraInizioTrasporto.Size = New System.Drawing.Size(70, 22)
        Me.GroupBox27.Controls.Add(Me.OraInizioTrasporto)
        Didascalia(Me.GroupBox27, "Ora", 116, 154)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Text = "Vettore"
        Me.GroupBox25.Location = New System.Drawing.Point(595, 5)
        Me.GroupBox25.Size = New System.Drawing.Size(585, 180)
        Me.TabPage7.Controls.Add(Me.GroupBox25)
        Me.CodiceVettore.Name = "CodiceVettore"
        Me.CodiceVettore.Location = New System.Drawing.Point(10, 34)
        Me.CodiceVettore.Size = New System.Drawing.Size(80, 22)
        Me.GroupBox25.Controls.Add(Me.CodiceVettore)
        Didascalia(Me.GroupBox25, "Codice", 10, 34)
        Me.RagioneSocialeVettore.Name = "RagioneSocialeVettore"
        Me.RagioneSocialeVettore.Location = New System.Drawing.Point(96, 34)
        Me.RagioneSocialeVettore.Size = New System.Drawing.Size(478, 23)
        Me.GroupBox25.Controls.Add(Me.RagioneSocialeVettore)
        Didascalia(Me.GroupBox25, "Ragione sociale", 96, 34)
        Me.IndirizzoVettore.Name = "IndirizzoVettore"
        Me.IndirizzoVettore.Location = New System.Drawing.Point(10, 74)
        Me.IndirizzoVettore.Size = New System.Drawing.Size(564, 22)
        Me.GroupBox25.Controls.Add(Me.IndirizzoVettore)
        Didascalia(Me.GroupBox25, "Indirizzo", 10, 74)
        Me.CapVettore.Name = "CapVettore"
        Me.CapVettore.Location = New System.Drawing.Point(10, 114)
        Me.CapVettore.Size = New System.Drawing.Size(60, 22)
        Me.GroupBox25.Controls.Add(Me.CapVettore)
        Didascalia(Me.GroupBox25, "Cap", 10, 114)
        Me.ComuneVettore.Name = "ComuneVettore"
        Me.ComuneVettore.Location = New System.Drawing.Point(76, 114)
        Me.ComuneVettore.Size = New System.Drawing.Size(300, 22)
        Me.GroupBox25.Controls.Add(Me.ComuneVettore)
        Didascalia(Me.GroupBox25, "Comune", 76, 114)
        Me.ProvinciaVettore.Name = "ProvinciaVettore"
        Me.ProvinciaVettore.Location = New System.Drawing.Point(382, 114)
        Me.ProvinciaVettore.Size = New System.Drawing.Size(40, 22)
        Me.GroupBox25.Controls.Add(Me.ProvinciaVettore)
        Didascalia(Me.GroupBox25, "Pr", 382, 114)
        Me.PartitaIvaVettore.Name = "PartitaIvaVettore"
        Me.PartitaIvaVettore.Location = New System.Drawing.Point(10, 154)
        Me.PartitaIvaVettore.Size = New System.Drawing.Size(150, 22)
        Me.GroupBox25.Controls.Add(Me.PartitaIvaVettore)
        Didascalia(Me.GroupBox25, "Partita IVA", 10, 154)
        Me.NumeroIscrizioneAlboVettore.Name = "NumeroIscrizioneAlboVettore"
        Me.NumeroIscrizioneAlboVettore.Location = New System.Drawing.Point(166, 154)
        Me.NumeroIscrizioneAlboVettore.Size = New System.Drawing.Size(150, 22)
        Me.GroupBox25.Controls.Add(Me.NumeroIscrizioneAlboVettore)
        Didascalia(Me.GroupBox25, "Iscrizione albo", 166, 154)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Text = "Automezzo"
        Me.GroupBox26.Location = New System.Drawing.Point(595, 190)
        Me.GroupBox26.Size = New System.Drawing.Size(585, 100)
        Me.TabPage7.Controls.Add(Me.GroupBox26)
        Me.CodiceAutomezzo.Name = "CodiceAutomezzo"
        Me.CodiceAutomezzo.Location = New System.Drawing.Point(10, 34)
        Me.CodiceAutomezzo.Size = New System.Drawing.Size(100, 23)
        Me.GroupBox26.Controls.Add(Me.CodiceAutomezzo)
        Didascalia(Me.GroupBox26, "Codice", 10, 34)
        Me.DescrizioneAutomezzo.Name = "DescrizioneAutomezzo"
        Me.DescrizioneAutomezzo.Location = New System.Drawing.Point(116, 34)
        Me.DescrizioneAutomezzo.Size = New System.Drawing.Size(458, 22)
        Me.GroupBox26.Controls.Add(Me.DescrizioneAutomezzo)
        Didascalia(Me.GroupBox26, "Descrizione", 116, 34)
        Me.Modello.Name = "Modello"
        Me.Modello.Location = New System.Drawing.Point(10, 72)
        Me.Modello.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox26.Controls.Add(Me.Modello)
        Didascalia(Me.GroupBox26, "Modello", 10, 72)
        Me.Targa.Name = "Targa"
        Me.Targa.Location = New System.Drawing.Point(216, 72)
        Me.Targa.Size = New System.Drawing.Size(120, 22)
        Me.GroupBox26.Controls.Add(Me.Targa)
        Didascalia(Me.GroupBox26, "Targa", 216, 72)
        Me.Proprietario.Name = "Proprietario"
        Me.Proprietario.Location = New System.Drawing.Point(342, 72)
        Me.Proprietario.Size = New System.Drawing.Size(232, 22)
        Me.GroupBox26.Controls.Add(Me.Proprietario)
        Didascalia(Me.GroupBox26, "Proprietario", 342, 72)
        Me.Esporta.Name = "Esporta"
        Me.Esporta.Text = "Esporta documento in XML  »"
        Me.Esporta.Location = New System.Drawing.Point(8, 8)
        Me.Esporta.Size = New System.Drawing.Size(300, 34)
        Me.Panel1.Controls.Add(Me.Esporta)
        Me.Invia.Name = "Invia"
        Me.Invia.Text = "Invia, firma e conserva ..."
        Me.Invia.Location = New System.Drawing.Point(8, 46)
        Me.Invia.Size = New System.Drawing.Size(300, 34)
        Me.Panel1.Controls.Add(Me.Invia)
        Me.InviaEmailPerVisione.Name = "InviaEmailPerVisione"
        Me.InviaEmailPerVisione.Text = "Invia fattura di cortesia a cliente"
        Me.InviaEmailPerVisione.Location = New System.Drawing.Point(8, 86)
        Me.InviaEmailPerVisione.Size = New System.Drawing.Size(300, 20)
        Me.Panel1.Controls.Add(Me.InviaEmailPerVisione)
        Me.EmailPresaVisione.Name = "EmailPresaVisione"
        Me.EmailPresaVisione.Location = New System.Drawing.Point(8, 108)
        Me.EmailPresaVisione.Size = New System.Drawing.Size(300, 22)
        Me.Panel1.Controls.Add(Me.EmailPresaVisione)
        Me.LabelEmailCortesia.Name = "LabelEmailCortesia"
        Me.LabelEmailCortesia.Text = ""
        Me.LabelEmailCortesia.AutoSize = False
        Me.LabelEmailCortesia.Location = New System.Drawing.Point(8, 134)
        Me.LabelEmailCortesia.Size = New System.Drawing.Size(300, 16)
        Me.Panel1.Controls.Add(Me.LabelEmailCortesia)
        Me.PercorsoFile.Name = "PercorsoFile"
        Me.PercorsoFile.Location = New System.Drawing.Point(320, 26)
        Me.PercorsoFile.Size = New System.Drawing.Size(370, 22)
        Me.Panel1.Controls.Add(Me.PercorsoFile)
        Didascalia(Me.Panel1, "Cartella del file", 320, 26)
        Me.SelezionaPercorso.Name = "SelezionaPercorso"
        Me.SelezionaPercorso.Text = "..."
        Me.SelezionaPercorso.Location = New System.Drawing.Point(694, 24)
        Me.SelezionaPercorso.Size = New System.Drawing.Size(34, 26)
        Me.Panel1.Controls.Add(Me.SelezionaPercorso)
        Me.AllegaFile.Name = "AllegaFile"
        Me.AllegaFile.Text = "Allega un file"
        Me.AllegaFile.Location = New System.Drawing.Point(320, 56)
        Me.AllegaFile.Size = New System.Drawing.Size(200, 20)
        Me.Panel1.Controls.Add(Me.AllegaFile)
        Me.LabelAllegato.Name = "LabelAllegato"
        Me.LabelAllegato.Text = "(max 5mb)"
        Me.LabelAllegato.AutoSize = False
        Me.LabelAllegato.Location = New System.Drawing.Point(520, 58)
        Me.LabelAllegato.Size = New System.Drawing.Size(120, 16)
        Me.Panel1.Controls.Add(Me.LabelAllegato)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Text = "» esportazione documenti in xml ..."
        Me.LabelMenuTitolo.AutoSize = False
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(320, 90)
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(400, 16)
        Me.Panel1.Controls.Add(Me.LabelMenuTitolo)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Location = New System.Drawing.Point(320, 110)
        Me.ProgressBarMenu.Size = New System.Drawing.Size(400, 16)
        Me.Panel1.Controls.Add(Me.ProgressBarMenu)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Non sono stati riscontrati errori ..."
        Me.Label6.AutoSize = False
        Me.Label6.Location = New System.Drawing.Point(740, 6)
        Me.Label6.Size = New System.Drawing.Size(450, 18)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.GrigliaErrori.Name = "GrigliaErrori"
        Me.GrigliaErrori.Location = New System.Drawing.Point(740, 26)
        Me.GrigliaErrori.Size = New System.Drawing.Size(450, 140)
        Me.GrigliaErrori.AllowUserToAddRows = False
        Me.GrigliaErrori.AllowUserToDeleteRows = False
        Me.GrigliaErrori.RowHeadersVisible = False
        Me.GrigliaErrori.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaErrori.ReadOnly = True
        Me.Panel1.Controls.Add(Me.GrigliaErrori)
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Text = ""
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(0, 0)
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(16, 16)
        Me.PulsantePerImmagine.Visible = False
        Me.Panel1.Controls.Add(Me.PulsantePerImmagine)
        Me.ImmaginePallino.Name = "ImmaginePallino"
        Me.ImmaginePallino.Location = New System.Drawing.Point(0, 0)
        Me.ImmaginePallino.Size = New System.Drawing.Size(8, 8)
        Me.ImmaginePallino.Visible = False
        Me.Panel1.Controls.Add(Me.ImmaginePallino)
        Me.Messaggi.Name = "Messaggi"
        Me.Messaggi.Location = New System.Drawing.Point(740, 170)
        Me.Messaggi.Size = New System.Drawing.Size(10, 10)
        Me.Messaggi.Visible = False
        Me.Panel1.Controls.Add(Me.Messaggi)
        Me.IndiceAnagrafica.Name = "IndiceAnagrafica"
        Me.IndiceAnagrafica.Location = New System.Drawing.Point(0, 0)
        Me.IndiceAnagrafica.Size = New System.Drawing.Size(10, 10)
        Me.IndiceAnagrafica.Visible = False
        Me.TabPage1.Controls.Add(Me.IndiceAnagrafica)
        Me.IndiceDestinazione.Name = "IndiceDestinazione"
        Me.IndiceDestinazione.Location = New System.Drawing.Point(0, 0)
        Me.IndiceDestinazione.Size = New System.Drawing.Size(10, 10)
        Me.IndiceDestinazione.Visible = False
        Me.TabPage1.Controls.Add(Me.IndiceDestinazione)
        Me.IndiceVettore.Name = "IndiceVettore"
        Me.IndiceVettore.Location = New System.Drawing.Point(0, 0)
        Me.IndiceVettore.Size = New System.Drawing.Size(10, 10)
        Me.IndiceVettore.Visible = False
        Me.TabPage1.Controls.Add(Me.IndiceVettore)
        Me.IndiceSelezionatoRiferimentoDocumenti.Name = "IndiceSelezionatoRiferimentoDocumenti"
        Me.IndiceSelezionatoRiferimentoDocumenti.Location = New System.Drawing.Point(0, 0)
        Me.IndiceSelezionatoRiferimentoDocumenti.Size = New System.Drawing.Size(10, 10)
        Me.IndiceSelezionatoRiferimentoDocumenti.Visible = False
        Me.TabPage1.Controls.Add(Me.IndiceSelezionatoRiferimentoDocumenti)
        Me.IndiceDocumentoRiferimentoDocumenti.Name = "IndiceDocumentoRiferimentoDocumenti"
        Me.IndiceDocumentoRiferimentoDocumenti.Location = New System.Drawing.Point(0, 0)
        Me.IndiceDocumentoRiferimentoDocumenti.Size = New System.Drawing.Size(10, 10)
        Me.IndiceDocumentoRiferimentoDocumenti.Visible = False
        Me.TabPage1.Controls.Add(Me.IndiceDocumentoRiferimentoDocumenti)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = ""
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Size = New System.Drawing.Size(10, 10)
        Me.GroupBox1.Visible = False
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Text = ""
        Me.GroupBox35.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox35.Size = New System.Drawing.Size(10, 10)
        Me.GroupBox35.Visible = False
        Me.TabPage1.Controls.Add(Me.GroupBox35)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Text = ""
        Me.GroupBox37.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox37.Size = New System.Drawing.Size(10, 10)
        Me.GroupBox37.Visible = False
        Me.TabPage1.Controls.Add(Me.GroupBox37)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Text = ""
        Me.GroupBox38.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox38.Size = New System.Drawing.Size(10, 10)
        Me.GroupBox38.Visible = False
        Me.TabPage1.Controls.Add(Me.GroupBox38)
        Me.GroupBoxDatiAccompagnatori.Name = "GroupBoxDatiAccompagnatori"
        Me.GroupBoxDatiAccompagnatori.Text = ""
        Me.GroupBoxDatiAccompagnatori.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxDatiAccompagnatori.Size = New System.Drawing.Size(10, 10)
        Me.GroupBoxDatiAccompagnatori.Visible = False
        Me.TabPage1.Controls.Add(Me.GroupBoxDatiAccompagnatori)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = ""
        Me.Label1.AutoSize = False
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Size = New System.Drawing.Size(10, 10)
        Me.Label1.Visible = False
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = ""
        Me.Label2.AutoSize = False
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Size = New System.Drawing.Size(10, 10)
        Me.Label2.Visible = False
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = ""
        Me.Label3.AutoSize = False
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Size = New System.Drawing.Size(10, 10)
        Me.Label3.Visible = False
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = ""
        Me.Label5.AutoSize = False
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Size = New System.Drawing.Size(10, 10)
        Me.Label5.Visible = False
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = ""
        Me.Label7.AutoSize = False
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Size = New System.Drawing.Size(10, 10)
        Me.Label7.Visible = False
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = ""
        Me.Label8.AutoSize = False
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Size = New System.Drawing.Size(10, 10)
        Me.Label8.Visible = False
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = ""
        Me.Label9.AutoSize = False
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Size = New System.Drawing.Size(10, 10)
        Me.Label9.Visible = False
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = ""
        Me.Label10.AutoSize = False
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Size = New System.Drawing.Size(10, 10)
        Me.Label10.Visible = False
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = ""
        Me.Label11.AutoSize = False
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Size = New System.Drawing.Size(10, 10)
        Me.Label11.Visible = False
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = ""
        Me.Label12.AutoSize = False
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Size = New System.Drawing.Size(10, 10)
        Me.Label12.Visible = False
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = ""
        Me.Label13.AutoSize = False
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Size = New System.Drawing.Size(10, 10)
        Me.Label13.Visible = False
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = ""
        Me.Label14.AutoSize = False
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Size = New System.Drawing.Size(10, 10)
        Me.Label14.Visible = False
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = ""
        Me.Label15.AutoSize = False
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Size = New System.Drawing.Size(10, 10)
        Me.Label15.Visible = False
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = ""
        Me.Label16.AutoSize = False
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Size = New System.Drawing.Size(10, 10)
        Me.Label16.Visible = False
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = ""
        Me.Label17.AutoSize = False
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Size = New System.Drawing.Size(10, 10)
        Me.Label17.Visible = False
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = ""
        Me.Label18.AutoSize = False
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Size = New System.Drawing.Size(10, 10)
        Me.Label18.Visible = False
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = ""
        Me.Label19.AutoSize = False
        Me.Label19.Location = New System.Drawing.Point(0, 0)
        Me.Label19.Size = New System.Drawing.Size(10, 10)
        Me.Label19.Visible = False
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = ""
        Me.Label20.AutoSize = False
        Me.Label20.Location = New System.Drawing.Point(0, 0)
        Me.Label20.Size = New System.Drawing.Size(10, 10)
        Me.Label20.Visible = False
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = ""
        Me.Label21.AutoSize = False
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Size = New System.Drawing.Size(10, 10)
        Me.Label21.Visible = False
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = ""
        Me.Label22.AutoSize = False
        Me.Label22.Location = New System.Drawing.Point(0, 0)
        Me.Label22.Size = New System.Drawing.Size(10, 10)
        Me.Label22.Visible = False
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = ""
        Me.Label23.AutoSize = False
        Me.Label23.Location = New System.Drawing.Point(0, 0)
        Me.Label23.Size = New System.Drawing.Size(10, 10)
        Me.Label23.Visible = False
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = ""
        Me.Label24.AutoSize = False
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Size = New System.Drawing.Size(10, 10)
        Me.Label24.Visible = False
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = ""
        Me.Label25.AutoSize = False
        Me.Label25.Location = New System.Drawing.Point(0, 0)
        Me.Label25.Size = New System.Drawing.Size(10, 10)
        Me.Label25.Visible = False
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = ""
        Me.Label26.AutoSize = False
        Me.Label26.Location = New System.Drawing.Point(0, 0)
        Me.Label26.Size = New System.Drawing.Size(10, 10)
        Me.Label26.Visible = False
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = ""
        Me.Label27.AutoSize = False
        Me.Label27.Location = New System.Drawing.Point(0, 0)
        Me.Label27.Size = New System.Drawing.Size(10, 10)
        Me.Label27.Visible = False
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = ""
        Me.Label28.AutoSize = False
        Me.Label28.Location = New System.Drawing.Point(0, 0)
        Me.Label28.Size = New System.Drawing.Size(10, 10)
        Me.Label28.Visible = False
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = ""
        Me.Label29.AutoSize = False
        Me.Label29.Location = New System.Drawing.Point(0, 0)
        Me.Label29.Size = New System.Drawing.Size(10, 10)
        Me.Label29.Visible = False
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = ""
        Me.Label30.AutoSize = False
        Me.Label30.Location = New System.Drawing.Point(0, 0)
        Me.Label30.Size = New System.Drawing.Size(10, 10)
        Me.Label30.Visible = False
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = ""
        Me.Label31.AutoSize = False
        Me.Label31.Location = New System.Drawing.Point(0, 0)
        Me.Label31.Size = New System.Drawing.Size(10, 10)
        Me.Label31.Visible = False
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = ""
        Me.Label32.AutoSize = False
        Me.Label32.Location = New System.Drawing.Point(0, 0)
        Me.Label32.Size = New System.Drawing.Size(10, 10)
        Me.Label32.Visible = False
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = ""
        Me.Label33.AutoSize = False
        Me.Label33.Location = New System.Drawing.Point(0, 0)
        Me.Label33.Size = New System.Drawing.Size(10, 10)
        Me.Label33.Visible = False
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = ""
        Me.Label34.AutoSize = False
        Me.Label34.Location = New System.Drawing.Point(0, 0)
        Me.Label34.Size = New System.Drawing.Size(10, 10)
        Me.Label34.Visible = False
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = ""
        Me.Label35.AutoSize = False
        Me.Label35.Location = New System.Drawing.Point(0, 0)
        Me.Label35.Size = New System.Drawing.Size(10, 10)
        Me.Label35.Visible = False
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = ""
        Me.Label36.AutoSize = False
        Me.Label36.Location = New System.Drawing.Point(0, 0)
        Me.Label36.Size = New System.Drawing.Size(10, 10)
        Me.Label36.Visible = False
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = ""
        Me.Label37.AutoSize = False
        Me.Label37.Location = New System.Drawing.Point(0, 0)
        Me.Label37.Size = New System.Drawing.Size(10, 10)
        Me.Label37.Visible = False
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = ""
        Me.Label38.AutoSize = False
        Me.Label38.Location = New System.Drawing.Point(0, 0)
        Me.Label38.Size = New System.Drawing.Size(10, 10)
        Me.Label38.Visible = False
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = ""
        Me.Label39.AutoSize = False
        Me.Label39.Location = New System.Drawing.Point(0, 0)
        Me.Label39.Size = New System.Drawing.Size(10, 10)
        Me.Label39.Visible = False
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = ""
        Me.Label40.AutoSize = False
        Me.Label40.Location = New System.Drawing.Point(0, 0)
        Me.Label40.Size = New System.Drawing.Size(10, 10)
        Me.Label40.Visible = False
        Me.TabPage1.Controls.Add(Me.Label40)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = ""
        Me.Label41.AutoSize = False
        Me.Label41.Location = New System.Drawing.Point(0, 0)
        Me.Label41.Size = New System.Drawing.Size(10, 10)
        Me.Label41.Visible = False
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = ""
        Me.Label42.AutoSize = False
        Me.Label42.Location = New System.Drawing.Point(0, 0)
        Me.Label42.Size = New System.Drawing.Size(10, 10)
        Me.Label42.Visible = False
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = ""
        Me.Label43.AutoSize = False
        Me.Label43.Location = New System.Drawing.Point(0, 0)
        Me.Label43.Size = New System.Drawing.Size(10, 10)
        Me.Label43.Visible = False
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = ""
        Me.Label44.AutoSize = False
        Me.Label44.Location = New System.Drawing.Point(0, 0)
        Me.Label44.Size = New System.Drawing.Size(10, 10)
        Me.Label44.Visible = False
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.Label45.Name = "Label45"
        Me.Label45.Text = ""
        Me.Label45.AutoSize = False
        Me.Label45.Location = New System.Drawing.Point(0, 0)
        Me.Label45.Size = New System.Drawing.Size(10, 10)
        Me.Label45.Visible = False
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = ""
        Me.Label46.AutoSize = False
        Me.Label46.Location = New System.Drawing.Point(0, 0)
        Me.Label46.Size = New System.Drawing.Size(10, 10)
        Me.Label46.Visible = False
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.Label47.Name = "Label47"
        Me.Label47.Text = ""
        Me.Label47.AutoSize = False
        Me.Label47.Location = New System.Drawing.Point(0, 0)
        Me.Label47.Size = New System.Drawing.Size(10, 10)
        Me.Label47.Visible = False
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.Label48.Name = "Label48"
        Me.Label48.Text = ""
        Me.Label48.AutoSize = False
        Me.Label48.Location = New System.Drawing.Point(0, 0)
        Me.Label48.Size = New System.Drawing.Size(10, 10)
        Me.Label48.Visible = False
        Me.TabPage1.Controls.Add(Me.Label48)
        Me.Label49.Name = "Label49"
        Me.Label49.Text = ""
        Me.Label49.AutoSize = False
        Me.Label49.Location = New System.Drawing.Point(0, 0)
        Me.Label49.Size = New System.Drawing.Size(10, 10)
        Me.Label49.Visible = False
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.Label50.Name = "Label50"
        Me.Label50.Text = ""
        Me.Label50.AutoSize = False
        Me.Label50.Location = New System.Drawing.Point(0, 0)
        Me.Label50.Size = New System.Drawing.Size(10, 10)
        Me.Label50.Visible = False
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.Label51.Name = "Label51"
        Me.Label51.Text = ""
        Me.Label51.AutoSize = False
        Me.Label51.Location = New System.Drawing.Point(0, 0)
        Me.Label51.Size = New System.Drawing.Size(10, 10)
        Me.Label51.Visible = False
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.Label52.Name = "Label52"
        Me.Label52.Text = ""
        Me.Label52.AutoSize = False
        Me.Label52.Location = New System.Drawing.Point(0, 0)
        Me.Label52.Size = New System.Drawing.Size(10, 10)
        Me.Label52.Visible = False
        Me.TabPage1.Controls.Add(Me.Label52)
        Me.Label53.Name = "Label53"
        Me.Label53.Text = ""
        Me.Label53.AutoSize = False
        Me.Label53.Location = New System.Drawing.Point(0, 0)
        Me.Label53.Size = New System.Drawing.Size(10, 10)
        Me.Label53.Visible = False
        Me.TabPage1.Controls.Add(Me.Label53)
        Me.Label54.Name = "Label54"
        Me.Label54.Text = ""
        Me.Label54.AutoSize = False
        Me.Label54.Location = New System.Drawing.Point(0, 0)
        Me.Label54.Size = New System.Drawing.Size(10, 10)
        Me.Label54.Visible = False
        Me.TabPage1.Controls.Add(Me.Label54)
        Me.Label55.Name = "Label55"
        Me.Label55.Text = ""
        Me.Label55.AutoSize = False
        Me.Label55.Location = New System.Drawing.Point(0, 0)
        Me.Label55.Size = New System.Drawing.Size(10, 10)
        Me.Label55.Visible = False
        Me.TabPage1.Controls.Add(Me.Label55)
        Me.Label56.Name = "Label56"
        Me.Label56.Text = ""
        Me.Label56.AutoSize = False
        Me.Label56.Location = New System.Drawing.Point(0, 0)
        Me.Label56.Size = New System.Drawing.Size(10, 10)
        Me.Label56.Visible = False
        Me.TabPage1.Controls.Add(Me.Label56)
        Me.Label57.Name = "Label57"
        Me.Label57.Text = ""
        Me.Label57.AutoSize = False
        Me.Label57.Location = New System.Drawing.Point(0, 0)
        Me.Label57.Size = New System.Drawing.Size(10, 10)
        Me.Label57.Visible = False
        Me.TabPage1.Controls.Add(Me.Label57)
        Me.Label58.Name = "Label58"
        Me.Label58.Text = ""
        Me.Label58.AutoSize = False
        Me.Label58.Location = New System.Drawing.Point(0, 0)
        Me.Label58.Size = New System.Drawing.Size(10, 10)
        Me.Label58.Visible = False
        Me.TabPage1.Controls.Add(Me.Label58)
        Me.Label59.Name = "Label59"
        Me.Label59.Text = ""
        Me.Label59.AutoSize = False
        Me.Label59.Location = New System.Drawing.Point(0, 0)
        Me.Label59.Size = New System.Drawing.Size(10, 10)
        Me.Label59.Visible = False
        Me.TabPage1.Controls.Add(Me.Label59)
        Me.Label60.Name = "Label60"
        Me.Label60.Text = ""
        Me.Label60.AutoSize = False
        Me.Label60.Location = New System.Drawing.Point(0, 0)
        Me.Label60.Size = New System.Drawing.Size(10, 10)
        Me.Label60.Visible = False
        Me.TabPage1.Controls.Add(Me.Label60)
        Me.Label61.Name = "Label61"
        Me.Label61.Text = ""
        Me.Label61.AutoSize = False
        Me.Label61.Location = New System.Drawing.Point(0, 0)
        Me.Label61.Size = New System.Drawing.Size(10, 10)
        Me.Label61.Visible = False
        Me.TabPage1.Controls.Add(Me.Label61)
        Me.Label62.Name = "Label62"
        Me.Label62.Text = ""
        Me.Label62.AutoSize = False
        Me.Label62.Location = New System.Drawing.Point(0, 0)
        Me.Label62.Size = New System.Drawing.Size(10, 10)
        Me.Label62.Visible = False
        Me.TabPage1.Controls.Add(Me.Label62)
        Me.Label63.Name = "Label63"
        Me.Label63.Text = ""
        Me.Label63.AutoSize = False
        Me.Label63.Location = New System.Drawing.Point(0, 0)
        Me.Label63.Size = New System.Drawing.Size(10, 10)
        Me.Label63.Visible = False
        Me.TabPage1.Controls.Add(Me.Label63)
        Me.Label64.Name = "Label64"
        Me.Label64.Text = ""
        Me.Label64.AutoSize = False
        Me.Label64.Location = New System.Drawing.Point(0, 0)
        Me.Label64.Size = New System.Drawing.Size(10, 10)
        Me.Label64.Visible = False
        Me.TabPage1.Controls.Add(Me.Label64)
        Me.Label65.Name = "Label65"
        Me.Label65.Text = ""
        Me.Label65.AutoSize = False
        Me.Label65.Location = New System.Drawing.Point(0, 0)
        Me.Label65.Size = New System.Drawing.Size(10, 10)
        Me.Label65.Visible = False
        Me.TabPage1.Controls.Add(Me.Label65)
        Me.Label66.Name = "Label66"
        Me.Label66.Text = ""
        Me.Label66.AutoSize = False
        Me.Label66.Location = New System.Drawing.Point(0, 0)
        Me.Label66.Size = New System.Drawing.Size(10, 10)
        Me.Label66.Visible = False
        Me.TabPage1.Controls.Add(Me.Label66)
        Me.Label67.Name = "Label67"
        Me.Label67.Text = ""
        Me.Label67.AutoSize = False
        Me.Label67.Location = New System.Drawing.Point(0, 0)
        Me.Label67.Size = New System.Drawing.Size(10, 10)
        Me.Label67.Visible = False
        Me.TabPage1.Controls.Add(Me.Label67)
        Me.Label78.Name = "Label78"
        Me.Label78.Text = ""
        Me.Label78.AutoSize = False
        Me.Label78.Location = New System.Drawing.Point(0, 0)
        Me.Label78.Size = New System.Drawing.Size(10, 10)
        Me.Label78.Visible = False
        Me.TabPage1.Controls.Add(Me.Label78)
        Me.Label79.Name = "Label79"
        Me.Label79.Text = ""
        Me.Label79.AutoSize = False
        Me.Label79.Location = New System.Drawing.Point(0, 0)
        Me.Label79.Size = New System.Drawing.Size(10, 10)
        Me.Label79.Visible = False
        Me.TabPage1.Controls.Add(Me.Label79)
        Me.Label81.Name = "Label81"
        Me.Label81.Text = ""
        Me.Label81.AutoSize = False
        Me.Label81.Location = New System.Drawing.Point(0, 0)
        Me.Label81.Size = New System.Drawing.Size(10, 10)
        Me.Label81.Visible = False
        Me.TabPage1.Controls.Add(Me.Label81)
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
