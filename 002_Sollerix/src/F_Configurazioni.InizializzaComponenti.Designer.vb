Partial Class F_Configurazioni
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Ogni controllo dichiarato nei file F_Configurazioni*.vb viene creato e posto nella scheda
    'e nel riquadro indicati dal suo nome e dal codice che lo usa.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabGenerale = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Provincia = New System.Windows.Forms.TextBox()
        Me.Cap = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Comune = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Indirizzo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RagioneSociale = New System.Windows.Forms.TextBox()
        Me.Riga1 = New System.Windows.Forms.TextBox()
        Me.CodiceFiscale = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PIva = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PercorsoArchivioInUso = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NomeArchivioInUso = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Riga3 = New System.Windows.Forms.TextBox()
        Me.Riga2 = New System.Windows.Forms.TextBox()
        Me.TabUtenti = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NomeUtente = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PasswordUtente = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.LogoAzienda = New System.Windows.Forms.PictureBox()
        Me.CancellaImmagine = New System.Windows.Forms.Button()
        Me.SelezionaImmagine = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ConfermaPasswordUtente = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.NuovoUtente = New System.Windows.Forms.Button()
        Me.CancellaUtente = New System.Windows.Forms.Button()
        Me.InserisciUtente = New System.Windows.Forms.Button()
        Me.PercorsoImmagine = New System.Windows.Forms.TextBox()
        Me.Attivo = New System.Windows.Forms.CheckBox()
        Me.IndiceSelezioneUtente = New System.Windows.Forms.TextBox()
        Me.GrigliaUtenti = New System.Windows.Forms.DataGridView()
        Me.TimerTabUtenti = New System.Windows.Forms.Timer(Me.components)
        Me.VisualizzaLogoInStampa = New System.Windows.Forms.CheckBox()
        Me.VisualizzaIntestazioneInStampa = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NomeUtenteAmministratore = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ConfermaPasswordProgramma = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PasswordProgramma = New System.Windows.Forms.TextBox()
        Me.ImmagineAmministratore = New System.Windows.Forms.PictureBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.PercorsoImmagineAmministratore = New System.Windows.Forms.TextBox()
        Me.PercorsoImmagineUtente = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.ImmagineUtente = New System.Windows.Forms.PictureBox()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CCreazioneDB = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PermessiAnagraficheRicercaAvanzata = New System.Windows.Forms.CheckBox()
        Me.PermessiAnagrafiche = New System.Windows.Forms.CheckBox()
        Me.PermessiScadenzario = New System.Windows.Forms.CheckBox()
        Me.PermessiDocumenti = New System.Windows.Forms.CheckBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.PermessiStatistiche = New System.Windows.Forms.CheckBox()
        Me.PermessiMagazzino = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PermessiTabelle = New System.Windows.Forms.CheckBox()
        Me.PulsantePerImmagine = New System.Windows.Forms.Button()
        Me.txtpercoloregiallo = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.DecimaliQta = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.DecimaliPrezzo = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.PermessiUtility = New System.Windows.Forms.CheckBox()
        Me.PermessiDocumentiRicercaAvanzata = New System.Windows.Forms.CheckBox()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.VisualizzaLogoInDocumenti = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Nazione = New System.Windows.Forms.TextBox()
        Me.LineaIntestazione = New System.Windows.Forms.Panel()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.RitenutaAccontoProposta = New System.Windows.Forms.TextBox()
        Me.VisualizzaLineaInStampa = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.DimensioneCarattereRagioneSocialeInStampa = New System.Windows.Forms.ComboBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.NumeroCopieStampaDocumento = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.TestoPredefinitoEmail = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.StampantePredefinita = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RagioneSocialeInCorsivo = New System.Windows.Forms.CheckBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.FontRagioneSociale = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.RagioneSocialeGrassetto = New System.Windows.Forms.CheckBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.RigheGrassetto = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.FontRighe = New System.Windows.Forms.ComboBox()
        Me.DimensioneCarattereRigheInStampa = New System.Windows.Forms.ComboBox()
        Me.RigheInCorsivo = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.EsempioRighe = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ColoreRagioneSociale = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ColoreRighe = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ColoreLinea = New System.Windows.Forms.Button()
        Me.VisualizzaImmagineFinePaginaInDocumenti = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.PercorsoImmagineFinePagina = New System.Windows.Forms.TextBox()
        Me.ImmagineFinePaginaDocumenti = New System.Windows.Forms.PictureBox()
        Me.CancellaImmagineFinePagina = New System.Windows.Forms.Button()
        Me.SelezionaImmagineFinePagina = New System.Windows.Forms.Button()
        Me.ImpostaParametriDefault = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.DecimaliValuta = New System.Windows.Forms.TextBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.EsempioRagioneSociale = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.RispostaRecuperoPassword = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DomandaRecuperoPassword = New System.Windows.Forms.TextBox()
        Me.InformazioniRecuperoPassword = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.SuggerimentoRecuperoPassword = New System.Windows.Forms.TextBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.FormatoNumerazioneDocumenti = New System.Windows.Forms.ComboBox()
        Me.PermessiRiba = New System.Windows.Forms.CheckBox()
        Me.PermessiRegistroELiquidazioneIva = New System.Windows.Forms.CheckBox()
        Me.PermessiProvvigioniAgenti = New System.Windows.Forms.CheckBox()
        Me.PermessiRaggruppamentoDocumenti = New System.Windows.Forms.CheckBox()
        Me.PermessiBanco = New System.Windows.Forms.CheckBox()
        Me.IT = New System.Windows.Forms.CheckBox()
        Me.PermessiStampaMultiplaDocumenti = New System.Windows.Forms.CheckBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.NomeCodiceIdentificativoArticoloIMEI = New System.Windows.Forms.RadioButton()
        Me.NomeCodiceIdentificativoArticoloMatricola = New System.Windows.Forms.RadioButton()
        Me.NomeCodiceIdentificativoArticoloSeriale = New System.Windows.Forms.RadioButton()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PermessiPrimaNota = New System.Windows.Forms.CheckBox()
        Me.PermessiElencoClientiFornitori = New System.Windows.Forms.CheckBox()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ClientDiPostaPredefinito = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ImmagineImponibileAcquisto = New System.Windows.Forms.PictureBox()
        Me.ImmagineIvatoAcquisto = New System.Windows.Forms.PictureBox()
        Me.PredefinitoAcquisto = New System.Windows.Forms.RadioButton()
        Me.PredefinitoAcquistoIvato = New System.Windows.Forms.RadioButton()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.ImmagineImponibileVendita1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineIvatoVendita1 = New System.Windows.Forms.PictureBox()
        Me.PredefinitoVendita1 = New System.Windows.Forms.RadioButton()
        Me.PredefinitoVendita1Ivato = New System.Windows.Forms.RadioButton()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.ImmagineImponibileVendita2 = New System.Windows.Forms.PictureBox()
        Me.ImmagineIvatoVendita2 = New System.Windows.Forms.PictureBox()
        Me.PredefinitoVendita2 = New System.Windows.Forms.RadioButton()
        Me.PredefinitoVendita2Ivato = New System.Windows.Forms.RadioButton()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.ImmagineImponibileVendita3 = New System.Windows.Forms.PictureBox()
        Me.ImmagineIvatoVendita3 = New System.Windows.Forms.PictureBox()
        Me.PredefinitoVendita3 = New System.Windows.Forms.RadioButton()
        Me.PredefinitoVendita3Ivato = New System.Windows.Forms.RadioButton()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.ImmagineImponibileVendita4 = New System.Windows.Forms.PictureBox()
        Me.ImmagineIvatoVendita4 = New System.Windows.Forms.PictureBox()
        Me.PredefinitoVendita4 = New System.Windows.Forms.RadioButton()
        Me.PredefinitoVendita4Ivato = New System.Windows.Forms.RadioButton()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.ImmagineImponibileVendita5 = New System.Windows.Forms.PictureBox()
        Me.ImmagineIvatoVendita5 = New System.Windows.Forms.PictureBox()
        Me.PredefinitoVendita5 = New System.Windows.Forms.RadioButton()
        Me.PredefinitoVendita5Ivato = New System.Windows.Forms.RadioButton()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.ImmagineNoPredefinito = New System.Windows.Forms.PictureBox()
        Me.ImmaginePredefinito = New System.Windows.Forms.PictureBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.DimensioneCarattereRigheDocumento = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.DimensioneCarattereDescrizioneModelloSemplificato = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.DimensioneCarattereOggettoModelloSemplificato = New System.Windows.Forms.ComboBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.SezioneTotaliInMinuscolo = New System.Windows.Forms.CheckBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.PercentualeCalcoloRitenutaProposta = New System.Windows.Forms.TextBox()
        Me.TabUtentiMobili = New System.Windows.Forms.TabPage()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.InserisciUtenteDispositiviMobili = New System.Windows.Forms.Button()
        Me.IndiceUtenteDispositiviMobili = New System.Windows.Forms.TextBox()
        Me.Utente = New System.Windows.Forms.TextBox()
        Me.UtenteAttivo = New System.Windows.Forms.CheckBox()
        Me.Password = New System.Windows.Forms.TextBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.TimerTabUtentiDispositiviMobili = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.ImportoMinimoLiquidazioneIva = New System.Windows.Forms.TextBox()
        Me.IvaPerCassa = New System.Windows.Forms.CheckBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.GroupBox33 = New System.Windows.Forms.GroupBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.PercentualeContributoCassaPrevidenziale = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.PercentualeRivalsaINPS = New System.Windows.Forms.TextBox()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaConfigurazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.PermessiCalendarioAppuntamenti = New System.Windows.Forms.CheckBox()
        Me.SolutionDOC_Hub1 = New com.welretec.SolutionDOC_Hub()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.DecimaliQtaIngresso = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.DecimaliPrezzoIngresso = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.GroupBox41 = New System.Windows.Forms.GroupBox()
        Me.GroupBox42 = New System.Windows.Forms.GroupBox()
        Me.EseguiComando = New System.Windows.Forms.Button()
        Me.ComandoDaEseguire = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.PasswordComando = New System.Windows.Forms.TextBox()
        Me.PercentualeCalcoloEnasarcoProposto = New System.Windows.Forms.TextBox()
        Me.EnasarcoProposto = New System.Windows.Forms.TextBox()
        Me.AbilitaGestioneEnasarco = New System.Windows.Forms.CheckBox()
        Me.MassimaleEnasarco = New System.Windows.Forms.TextBox()
        Me.GroupBoxEnasarco = New System.Windows.Forms.GroupBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.AnnoEnasarco = New System.Windows.Forms.TextBox()
        Me.GrigliaEnasarco = New System.Windows.Forms.DataGridView()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.ResetCampiEnasarco = New System.Windows.Forms.Button()
        Me.InserisciEnasarco = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.IndiceEnasarco = New System.Windows.Forms.TextBox()
        Me.GroupBox43 = New System.Windows.Forms.GroupBox()
        Me.MetodoDiCompressioneFile = New System.Windows.Forms.ComboBox()
        Me.GroupBox44 = New System.Windows.Forms.GroupBox()
        Me.PercorsoAlternativoClientDiPosta = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.GroupBox45 = New System.Windows.Forms.GroupBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.PercorsoImmagineFull = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.CancellaImmagineFull = New System.Windows.Forms.Button()
        Me.SelezionaImmagineFull = New System.Windows.Forms.Button()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.LogoFull = New System.Windows.Forms.RadioButton()
        Me.LogoStandard = New System.Windows.Forms.RadioButton()
        Me.LogoAziendaFull = New System.Windows.Forms.PictureBox()
        Me.TabPageGestioneAssistenza = New System.Windows.Forms.TabPage()
        Me.GroupBox46 = New System.Windows.Forms.GroupBox()
        Me.ClausoleRiparazioni = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.CodiceRigaContributoCassaPrevidenziale = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.CodiceRigaRivalsaINPS = New System.Windows.Forms.TextBox()
        Me.TipoCassaFatturaPA = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.TipoCassaINPSFatturaPA = New System.Windows.Forms.ComboBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.GroupBox36 = New System.Windows.Forms.GroupBox()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.GroupBox37 = New System.Windows.Forms.GroupBox()
        Me.AbilitaMacro = New System.Windows.Forms.CheckBox()
        Me.GroupBoxMacro = New System.Windows.Forms.GroupBox()
        Me.AbilitaRitenutaMacroINPS = New System.Windows.Forms.CheckBox()
        Me.AbilitaRitenutaCassaMacro = New System.Windows.Forms.CheckBox()
        Me.InserisciINPSMacro = New System.Windows.Forms.CheckBox()
        Me.InserisciCassaMacro = New System.Windows.Forms.CheckBox()
        Me.ApplicaRitenutaATutteLeRigheMacro = New System.Windows.Forms.CheckBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox38 = New System.Windows.Forms.GroupBox()
        Me.DisattivaeSollerix = New System.Windows.Forms.CheckBox()
        Me.GroupBox39 = New System.Windows.Forms.GroupBox()
        Me.TipoAttivita = New System.Windows.Forms.ComboBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.TipoVendita = New System.Windows.Forms.ComboBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.SelezionaImmagineFinePaginaA5 = New System.Windows.Forms.Button()
        Me.PercorsoImmagineFinePaginaA5 = New System.Windows.Forms.TextBox()
        Me.CancellaImmagineFinePaginaA5 = New System.Windows.Forms.Button()
        Me.ImmagineFinePaginaDocumentiA5 = New System.Windows.Forms.PictureBox()
        Me.CopriImmagine = New System.Windows.Forms.PictureBox()
        Me.CopriImmagineA5 = New System.Windows.Forms.PictureBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.PermessiCloudScadenzario = New System.Windows.Forms.CheckBox()
        Me.PermessiCloudArticoli = New System.Windows.Forms.CheckBox()
        Me.PermessiCloudAnagrafiche = New System.Windows.Forms.CheckBox()
        Me.PermessiCloudScadenzarioSoloConsultazione = New System.Windows.Forms.CheckBox()
        Me.PermessiAnalisi = New System.Windows.Forms.CheckBox()
        Me.PermessiDiarioPresenze = New System.Windows.Forms.CheckBox()
        Me.PermessiGestioneAutomezziAziendali = New System.Windows.Forms.CheckBox()
        Me.GroupBox40 = New System.Windows.Forms.GroupBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.AggiornaAutomaticamentePrezziArticoliComposti = New System.Windows.Forms.CheckBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.PEC = New System.Windows.Forms.TextBox()
        Me.CodiceUfficio = New System.Windows.Forms.TextBox()
        Me.PermessiStampaEtichette = New System.Windows.Forms.CheckBox()
        Me.PermessiConsultazioneCommesse = New System.Windows.Forms.CheckBox()
        Me.PermessiRitenuteDAcconto = New System.Windows.Forms.CheckBox()
        Me.PermessiSollecitiPagamenti = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GroupBoxComunicazioni = New System.Windows.Forms.GroupBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.InviaMailAClienteRiparazioni = New System.Windows.Forms.CheckBox()
        Me.PubblicaStatoRiparazione = New System.Windows.Forms.CheckBox()
        Me.GroupBox47 = New System.Windows.Forms.GroupBox()
        Me.AmministratoreCloud = New System.Windows.Forms.CheckBox()
        Me.GroupBox48 = New System.Windows.Forms.GroupBox()
        Me.GroupBox49 = New System.Windows.Forms.GroupBox()
        Me.PermessiCloudInterventi = New System.Windows.Forms.CheckBox()
        Me.PermessiCloudInterventiSoloConsultazione = New System.Windows.Forms.CheckBox()
        Me.PermessiCloudInterventiIncaricato = New System.Windows.Forms.ComboBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.ConfiguraIncaricati = New System.Windows.Forms.Button()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.PermessiCloudFatturazioneElettronica = New System.Windows.Forms.CheckBox()
        Me.PermessiInterventi = New System.Windows.Forms.CheckBox()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.PasswordFE = New System.Windows.Forms.TextBox()
        Me.CodiceClienteFE = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.GroupBox50 = New System.Windows.Forms.GroupBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.ClausoleInterventi = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.EmailAziendaleRicevuteInterventi = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.PermessiCloudInterventiTipoVisualizzazioneCalendario = New System.Windows.Forms.ComboBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.GroupBoxImpegnato = New System.Windows.Forms.GroupBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.AbilitaGestioneImpegnato = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabGenerale.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabUtenti.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.LineaIntestazione.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.TabUtentiMobili.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox41.SuspendLayout()
        Me.GroupBox42.SuspendLayout()
        Me.GroupBoxEnasarco.SuspendLayout()
        Me.GroupBox43.SuspendLayout()
        Me.GroupBox44.SuspendLayout()
        Me.GroupBox45.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabPageGestioneAssistenza.SuspendLayout()
        Me.GroupBox46.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.GroupBoxMacro.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox40.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBoxComunicazioni.SuspendLayout()
        Me.GroupBox47.SuspendLayout()
        Me.GroupBox48.SuspendLayout()
        Me.GroupBox49.SuspendLayout()
        Me.GroupBox50.SuspendLayout()
        Me.GroupBoxImpegnato.SuspendLayout()
        CType(Me.LogoAzienda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaUtenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAmministratore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineUtente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineFinePaginaDocumenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InformazioniRecuperoPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineImponibileAcquisto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineIvatoAcquisto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineImponibileVendita1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineIvatoVendita1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineImponibileVendita2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineIvatoVendita2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineImponibileVendita3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineIvatoVendita3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineImponibileVendita4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineIvatoVendita4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineImponibileVendita5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineIvatoVendita5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineNoPredefinito, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmaginePredefinito, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaEnasarco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoAziendaFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineFinePaginaDocumentiA5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CopriImmagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CopriImmagineA5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvaConfigurazione, Me.Chiudi})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1110, 30)
        Me.MenuStrip1.TabIndex = 0
        Me.SalvaConfigurazione.Name = "SalvaConfigurazione"
        Me.SalvaConfigurazione.Size = New System.Drawing.Size(60, 26)
        Me.SalvaConfigurazione.Text = "Salva"
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(60, 26)
        Me.Chiudi.Text = "Chiudi"
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(810, 5)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(290, 20)
        Me.LabelMenuTitolo.TabIndex = 1
        Me.LabelMenuTitolo.Text = "Configurazioni"
        Me.LabelMenuTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.Location = New System.Drawing.Point(0, 30)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1110, 6)
        Me.ProgressBarMenu.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TabControl1.Location = New System.Drawing.Point(0, 38)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1110, 682)
        Me.TabControl1.TabIndex = 3
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.TimerTabUtenti.Interval = 100
        Me.TimerTabUtentiDispositiviMobili.Interval = 100
        Me.TabControl1.Controls.Add(Me.TabGenerale)
        '
        'TabGenerale
        '
        Me.TabGenerale.AutoScroll = True
        Me.TabGenerale.Location = New System.Drawing.Point(4, 24)
        Me.TabGenerale.Name = "TabGenerale"
        Me.TabGenerale.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGenerale.TabIndex = 1
        Me.TabGenerale.Text = "Generale"
        Me.TabGenerale.UseVisualStyleBackColor = True
        Me.TabGenerale.Controls.Add(Me.GroupBox2)
        Me.GroupBox2.Controls.Add(Me.Provincia)
        Me.Provincia.Location = New System.Drawing.Point(213, 124)
        Me.Provincia.Name = "Provincia"
        Me.Provincia.Size = New System.Drawing.Size(309, 23)
        Me.Provincia.TabIndex = 9
        Me.GroupBox2.Controls.Add(Me.Cap)
        Me.Cap.Location = New System.Drawing.Point(213, 72)
        Me.Cap.Name = "Cap"
        Me.Cap.Size = New System.Drawing.Size(309, 23)
        Me.Cap.TabIndex = 5
        Me.GroupBox2.Controls.Add(Me.Comune)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.Label3.Location = New System.Drawing.Point(8, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = False
        Me.Label3.Visible = True
        Me.Label3.Size = New System.Drawing.Size(200, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Comune"
        Me.Comune.Location = New System.Drawing.Point(213, 98)
        Me.Comune.Name = "Comune"
        Me.Comune.Size = New System.Drawing.Size(309, 23)
        Me.Comune.TabIndex = 7
        Me.GroupBox2.Controls.Add(Me.Indirizzo)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.Label2.Location = New System.Drawing.Point(8, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = False
        Me.Label2.Visible = True
        Me.Label2.Size = New System.Drawing.Size(200, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Indirizzo"
        Me.Indirizzo.Location = New System.Drawing.Point(213, 46)
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Size = New System.Drawing.Size(309, 23)
        Me.Indirizzo.TabIndex = 3
        Me.GroupBox2.Controls.Add(Me.RagioneSociale)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.Label1.Location = New System.Drawing.Point(8, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = False
        Me.Label1.Visible = True
        Me.Label1.Size = New System.Drawing.Size(200, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ragione sociale"
        Me.RagioneSociale.Location = New System.Drawing.Point(213, 20)
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Size = New System.Drawing.Size(309, 23)
        Me.RagioneSociale.TabIndex = 1
        Me.GroupBox2.Controls.Add(Me.Riga1)
        Me.Riga1.Location = New System.Drawing.Point(213, 228)
        Me.Riga1.Name = "Riga1"
        Me.Riga1.Size = New System.Drawing.Size(309, 23)
        Me.Riga1.TabIndex = 17
        Me.GroupBox2.Controls.Add(Me.CodiceFiscale)
        Me.CodiceFiscale.Location = New System.Drawing.Point(213, 202)
        Me.CodiceFiscale.Name = "CodiceFiscale"
        Me.CodiceFiscale.Size = New System.Drawing.Size(309, 23)
        Me.CodiceFiscale.TabIndex = 15
        Me.GroupBox2.Controls.Add(Me.PIva)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.Label4.Location = New System.Drawing.Point(8, 179)
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = False
        Me.Label4.Visible = True
        Me.Label4.Size = New System.Drawing.Size(200, 15)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Partita IVA"
        Me.PIva.Location = New System.Drawing.Point(213, 176)
        Me.PIva.Name = "PIva"
        Me.PIva.Size = New System.Drawing.Size(309, 23)
        Me.PIva.TabIndex = 13
        Me.GroupBox2.Controls.Add(Me.Riga3)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.Label6.Location = New System.Drawing.Point(8, 283)
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = False
        Me.Label6.Visible = True
        Me.Label6.Size = New System.Drawing.Size(200, 15)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Riga 3 intestazione (email)"
        Me.Riga3.Location = New System.Drawing.Point(213, 280)
        Me.Riga3.Name = "Riga3"
        Me.Riga3.Size = New System.Drawing.Size(309, 23)
        Me.Riga3.TabIndex = 21
        Me.GroupBox2.Controls.Add(Me.Riga2)
        Me.Riga2.Location = New System.Drawing.Point(213, 254)
        Me.Riga2.Name = "Riga2"
        Me.Riga2.Size = New System.Drawing.Size(309, 23)
        Me.Riga2.TabIndex = 19
        Me.GroupBox2.Controls.Add(Me.Nazione)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.Label24.Location = New System.Drawing.Point(8, 153)
        Me.Label24.Name = "Label24"
        Me.Label24.AutoSize = False
        Me.Label24.Visible = True
        Me.Label24.Size = New System.Drawing.Size(200, 15)
        Me.Label24.TabIndex = 10
        Me.Label24.Text = "Nazione"
        Me.Nazione.Location = New System.Drawing.Point(213, 150)
        Me.Nazione.Name = "Nazione"
        Me.Nazione.Size = New System.Drawing.Size(309, 23)
        Me.Nazione.TabIndex = 11
        Me.GroupBox2.Controls.Add(Me.PEC)
        Me.GroupBox2.Controls.Add(Me.Label82)
        Me.Label82.Location = New System.Drawing.Point(8, 309)
        Me.Label82.Name = "Label82"
        Me.Label82.AutoSize = False
        Me.Label82.Visible = True
        Me.Label82.Size = New System.Drawing.Size(200, 15)
        Me.Label82.TabIndex = 22
        Me.Label82.Text = "PEC"
        Me.PEC.Location = New System.Drawing.Point(213, 306)
        Me.PEC.Name = "PEC"
        Me.PEC.Size = New System.Drawing.Size(309, 23)
        Me.PEC.TabIndex = 23
        Me.GroupBox2.Controls.Add(Me.CodiceUfficio)
        Me.GroupBox2.Controls.Add(Me.Label83)
        Me.GroupBox2.Controls.Add(Me.Label70)
        Me.GroupBox2.Controls.Add(Me.Label81)
        Me.GroupBox2.Controls.Add(Me.Label97)
        Me.GroupBox2.Controls.Add(Me.Label98)
        Me.GroupBox2.Controls.Add(Me.Label109)
        Me.Label83.Location = New System.Drawing.Point(8, 335)
        Me.Label83.Name = "Label83"
        Me.Label83.AutoSize = False
        Me.Label83.Visible = True
        Me.Label83.Size = New System.Drawing.Size(200, 15)
        Me.Label83.TabIndex = 24
        Me.Label83.Text = "Codice ufficio"
        Me.CodiceUfficio.Location = New System.Drawing.Point(213, 332)
        Me.CodiceUfficio.MaxLength = 7
        Me.CodiceUfficio.Name = "CodiceUfficio"
        Me.CodiceUfficio.Size = New System.Drawing.Size(309, 23)
        Me.CodiceUfficio.TabIndex = 25
        Me.GroupBox2.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(530, 365)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intestazione azienda"
        Me.TabGenerale.Controls.Add(Me.GroupBox3)
        Me.GroupBox3.Controls.Add(Me.PercorsoArchivioInUso)
        Me.PercorsoArchivioInUso.Location = New System.Drawing.Point(213, 20)
        Me.PercorsoArchivioInUso.Name = "PercorsoArchivioInUso"
        Me.PercorsoArchivioInUso.Size = New System.Drawing.Size(309, 23)
        Me.PercorsoArchivioInUso.TabIndex = 1
        Me.GroupBox3.Controls.Add(Me.NomeArchivioInUso)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.Label7.Location = New System.Drawing.Point(8, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = False
        Me.Label7.Visible = True
        Me.Label7.Size = New System.Drawing.Size(200, 15)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Nome archivio in uso"
        Me.NomeArchivioInUso.Location = New System.Drawing.Point(213, 46)
        Me.NomeArchivioInUso.Name = "NomeArchivioInUso"
        Me.NomeArchivioInUso.Size = New System.Drawing.Size(309, 23)
        Me.NomeArchivioInUso.TabIndex = 3
        Me.GroupBox3.Location = New System.Drawing.Point(542, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(530, 79)
        Me.GroupBox3.TabIndex = 27
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Archivio in uso"
        Me.TabGenerale.Controls.Add(Me.GroupBox7)
        Me.GroupBox7.Controls.Add(Me.LogoAzienda)
        Me.LogoAzienda.Location = New System.Drawing.Point(8, 20)
        Me.LogoAzienda.Name = "LogoAzienda"
        Me.LogoAzienda.Size = New System.Drawing.Size(200, 100)
        Me.LogoAzienda.TabIndex = 28
        Me.LogoAzienda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LogoAzienda.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoAzienda.TabStop = False
        Me.GroupBox7.Controls.Add(Me.CancellaImmagine)
        Me.CancellaImmagine.Location = New System.Drawing.Point(216, 50)
        Me.CancellaImmagine.Name = "CancellaImmagine"
        Me.CancellaImmagine.Size = New System.Drawing.Size(160, 24)
        Me.CancellaImmagine.TabIndex = 29
        Me.CancellaImmagine.Text = "Cancella immagine"
        Me.CancellaImmagine.UseVisualStyleBackColor = True
        Me.GroupBox7.Controls.Add(Me.SelezionaImmagine)
        Me.SelezionaImmagine.Location = New System.Drawing.Point(216, 20)
        Me.SelezionaImmagine.Name = "SelezionaImmagine"
        Me.SelezionaImmagine.Size = New System.Drawing.Size(160, 24)
        Me.SelezionaImmagine.TabIndex = 30
        Me.SelezionaImmagine.Text = "Seleziona immagine"
        Me.SelezionaImmagine.UseVisualStyleBackColor = True
        Me.GroupBox7.Controls.Add(Me.PercorsoImmagine)
        Me.PercorsoImmagine.Location = New System.Drawing.Point(213, 126)
        Me.PercorsoImmagine.Name = "PercorsoImmagine"
        Me.PercorsoImmagine.Size = New System.Drawing.Size(309, 23)
        Me.PercorsoImmagine.TabIndex = 1
        Me.GroupBox7.Controls.Add(Me.VisualizzaLogoInStampa)
        Me.VisualizzaLogoInStampa.Location = New System.Drawing.Point(8, 155)
        Me.VisualizzaLogoInStampa.Name = "VisualizzaLogoInStampa"
        Me.VisualizzaLogoInStampa.Size = New System.Drawing.Size(245, 20)
        Me.VisualizzaLogoInStampa.TabIndex = 32
        Me.VisualizzaLogoInStampa.Text = "Visualizza logo in stampa"
        Me.GroupBox7.Controls.Add(Me.VisualizzaIntestazioneInStampa)
        Me.VisualizzaIntestazioneInStampa.Location = New System.Drawing.Point(258, 155)
        Me.VisualizzaIntestazioneInStampa.Name = "VisualizzaIntestazioneInStampa"
        Me.VisualizzaIntestazioneInStampa.Size = New System.Drawing.Size(260, 20)
        Me.VisualizzaIntestazioneInStampa.TabIndex = 33
        Me.VisualizzaIntestazioneInStampa.Text = "Visualizza intestazione in stampa"
        Me.GroupBox7.Controls.Add(Me.VisualizzaLogoInDocumenti)
        Me.VisualizzaLogoInDocumenti.Location = New System.Drawing.Point(8, 179)
        Me.VisualizzaLogoInDocumenti.Name = "VisualizzaLogoInDocumenti"
        Me.VisualizzaLogoInDocumenti.Size = New System.Drawing.Size(245, 20)
        Me.VisualizzaLogoInDocumenti.TabIndex = 34
        Me.VisualizzaLogoInDocumenti.Text = "Visualizza logo in documenti"
        Me.GroupBox7.Controls.Add(Me.VisualizzaLineaInStampa)
        Me.GroupBox7.Controls.Add(Me.Label87)
        Me.VisualizzaLineaInStampa.Location = New System.Drawing.Point(258, 179)
        Me.VisualizzaLineaInStampa.Name = "VisualizzaLineaInStampa"
        Me.VisualizzaLineaInStampa.Size = New System.Drawing.Size(260, 20)
        Me.VisualizzaLineaInStampa.TabIndex = 35
        Me.VisualizzaLineaInStampa.Text = "Visualizza linea in stampa"
        Me.GroupBox7.Location = New System.Drawing.Point(542, 93)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(530, 207)
        Me.GroupBox7.TabIndex = 36
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Logo"
        Me.TabGenerale.Controls.Add(Me.GroupBox8)
        Me.GroupBox8.Location = New System.Drawing.Point(542, 469)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(530, 20)
        Me.GroupBox8.TabIndex = 37
        Me.GroupBox8.Text = ""
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Visible = False
        Me.TabGenerale.Controls.Add(Me.GroupBox20)
        Me.GroupBox20.Location = New System.Drawing.Point(542, 469)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(530, 20)
        Me.GroupBox20.TabIndex = 38
        Me.GroupBox20.Text = ""
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Visible = False
        Me.TabGenerale.Controls.Add(Me.GroupBox23)
        Me.GroupBox23.Location = New System.Drawing.Point(542, 469)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(530, 20)
        Me.GroupBox23.TabIndex = 39
        Me.GroupBox23.Text = ""
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Visible = False
        Me.TabGenerale.Controls.Add(Me.GroupBox22)
        Me.GroupBox22.Location = New System.Drawing.Point(542, 469)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(530, 20)
        Me.GroupBox22.TabIndex = 40
        Me.GroupBox22.Text = ""
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Visible = False
        Me.TabGenerale.Controls.Add(Me.GroupBox27)
        Me.GroupBox27.Controls.Add(Me.Panel3)
        Me.Panel3.Location = New System.Drawing.Point(8, 20)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Visible = False
        Me.Panel3.Size = New System.Drawing.Size(514, 2)
        Me.Panel3.TabIndex = 41
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox27.Controls.Add(Me.AggiornaAutomaticamentePrezziArticoliComposti)
        Me.AggiornaAutomaticamentePrezziArticoliComposti.Location = New System.Drawing.Point(8, 20)
        Me.AggiornaAutomaticamentePrezziArticoliComposti.Name = "AggiornaAutomaticamentePrezziArticoliComposti"
        Me.AggiornaAutomaticamentePrezziArticoliComposti.Size = New System.Drawing.Size(500, 20)
        Me.AggiornaAutomaticamentePrezziArticoliComposti.TabIndex = 42
        Me.AggiornaAutomaticamentePrezziArticoliComposti.Text = "Aggiorna automaticamente prezzi articoli composti"
        Me.GroupBox27.Location = New System.Drawing.Point(542, 469)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(530, 48)
        Me.GroupBox27.TabIndex = 43
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Articoli"
        Me.TabGenerale.Controls.Add(Me.GroupBox31)
        Me.GroupBox31.Controls.Add(Me.ImportoMinimoLiquidazioneIva)
        Me.GroupBox31.Controls.Add(Me.Label69)
        Me.Label69.Location = New System.Drawing.Point(8, 23)
        Me.Label69.Name = "Label69"
        Me.Label69.AutoSize = False
        Me.Label69.Visible = True
        Me.Label69.Size = New System.Drawing.Size(200, 15)
        Me.Label69.TabIndex = 0
        Me.Label69.Text = "Importo minimo liquidazione IVA"
        Me.ImportoMinimoLiquidazioneIva.Location = New System.Drawing.Point(213, 20)
        Me.ImportoMinimoLiquidazioneIva.Name = "ImportoMinimoLiquidazioneIva"
        Me.ImportoMinimoLiquidazioneIva.Size = New System.Drawing.Size(309, 23)
        Me.ImportoMinimoLiquidazioneIva.TabIndex = 1
        Me.GroupBox31.Controls.Add(Me.IvaPerCassa)
        Me.IvaPerCassa.Location = New System.Drawing.Point(8, 46)
        Me.IvaPerCassa.Name = "IvaPerCassa"
        Me.IvaPerCassa.Size = New System.Drawing.Size(245, 20)
        Me.IvaPerCassa.TabIndex = 46
        Me.IvaPerCassa.Text = "IVA per cassa"
        Me.Label70.Location = New System.Drawing.Point(8, 75)
        Me.Label70.Name = "Label70"
        Me.Label70.Visible = True
        Me.Label70.Size = New System.Drawing.Size(200, 15)
        Me.Label70.TabIndex = 4
        Me.Label70.Text = "Cap"
        Me.Label70.AutoSize = False
        Me.GroupBox31.Location = New System.Drawing.Point(542, 523)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(530, 76)
        Me.GroupBox31.TabIndex = 48
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Iva"
        Me.TabGenerale.Controls.Add(Me.GroupBox35)
        Me.GroupBox35.Controls.Add(Me.GroupBox34)
        Me.GroupBox34.Location = New System.Drawing.Point(8, 20)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(514, 28)
        Me.GroupBox34.TabIndex = 49
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = ""
        Me.GroupBox35.Location = New System.Drawing.Point(542, 605)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Visible = False
        Me.GroupBox35.Size = New System.Drawing.Size(530, 20)
        Me.GroupBox35.TabIndex = 50
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = ""
        Me.TabGenerale.Controls.Add(Me.GroupBox41)
        Me.GroupBox41.Controls.Add(Me.CCreazioneDB)
        Me.GroupBox41.Controls.Add(Me.Label9)
        Me.Label9.Location = New System.Drawing.Point(8, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.AutoSize = False
        Me.Label9.Visible = True
        Me.Label9.Size = New System.Drawing.Size(200, 15)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Esito"
        Me.CCreazioneDB.Location = New System.Drawing.Point(213, 50)
        Me.CCreazioneDB.Name = "CCreazioneDB"
        Me.CCreazioneDB.Size = New System.Drawing.Size(309, 23)
        Me.CCreazioneDB.TabIndex = 1
        Me.GroupBox41.Controls.Add(Me.Button1)
        Me.Button1.Location = New System.Drawing.Point(8, 20)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(514, 24)
        Me.Button1.TabIndex = 53
        Me.Button1.Text = "Aggiornamento e controllo DataBase"
        Me.Button1.UseVisualStyleBackColor = True
        Me.GroupBox41.Controls.Add(Me.EseguiComando)
        Me.EseguiComando.Location = New System.Drawing.Point(362, 171)
        Me.EseguiComando.Name = "EseguiComando"
        Me.EseguiComando.Size = New System.Drawing.Size(160, 24)
        Me.EseguiComando.TabIndex = 54
        Me.EseguiComando.Text = "Esegui comando"
        Me.EseguiComando.UseVisualStyleBackColor = True
        Me.GroupBox41.Controls.Add(Me.ComandoDaEseguire)
        Me.ComandoDaEseguire.Location = New System.Drawing.Point(213, 76)
        Me.ComandoDaEseguire.Name = "ComandoDaEseguire"
        Me.ComandoDaEseguire.Size = New System.Drawing.Size(309, 60)
        Me.ComandoDaEseguire.TabIndex = 3
        Me.ComandoDaEseguire.Multiline = True
        Me.ComandoDaEseguire.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GroupBox41.Controls.Add(Me.PasswordComando)
        Me.GroupBox41.Controls.Add(Me.Label94)
        Me.GroupBox41.Controls.Add(Me.Label32)
        Me.Label94.Location = New System.Drawing.Point(8, 145)
        Me.Label94.Name = "Label94"
        Me.Label94.AutoSize = False
        Me.Label94.Visible = True
        Me.Label94.Size = New System.Drawing.Size(200, 15)
        Me.Label94.TabIndex = 4
        Me.Label94.Text = "Password comando"
        Me.PasswordComando.Location = New System.Drawing.Point(213, 142)
        Me.PasswordComando.Name = "PasswordComando"
        Me.PasswordComando.Size = New System.Drawing.Size(309, 23)
        Me.PasswordComando.TabIndex = 5
        Me.GroupBox41.Location = New System.Drawing.Point(542, 605)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(530, 205)
        Me.GroupBox41.TabIndex = 58
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "Comandi database"
        Me.TabGenerale.Controls.Add(Me.GroupBox44)
        Me.GroupBox44.Location = New System.Drawing.Point(542, 605)
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Size = New System.Drawing.Size(530, 20)
        Me.GroupBox44.TabIndex = 59
        Me.GroupBox44.Text = ""
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Visible = False
        Me.TabGenerale.Controls.Add(Me.GroupBox45)
        Me.GroupBox45.Controls.Add(Me.Panel2)
        Me.Panel2.Location = New System.Drawing.Point(8, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(514, 2)
        Me.Panel2.TabIndex = 60
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox45.Controls.Add(Me.Panel1)
        Me.Panel1.Location = New System.Drawing.Point(8, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(514, 2)
        Me.Panel1.TabIndex = 61
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox45.Location = New System.Drawing.Point(542, 605)
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Visible = False
        Me.GroupBox45.Size = New System.Drawing.Size(530, 20)
        Me.GroupBox45.TabIndex = 62
        Me.GroupBox45.TabStop = False
        Me.GroupBox45.Text = ""
        Me.Label81.Location = New System.Drawing.Point(8, 127)
        Me.Label81.Name = "Label81"
        Me.Label81.Visible = True
        Me.Label81.Size = New System.Drawing.Size(200, 15)
        Me.Label81.TabIndex = 8
        Me.Label81.Text = "Provincia (sigla)"
        Me.Label81.AutoSize = False
        Me.TabGenerale.Controls.Add(Me.GroupBox13)
        Me.GroupBox13.Controls.Add(Me.PercorsoImmagineFull)
        Me.GroupBox13.Controls.Add(Me.Label96)
        Me.Label96.Location = New System.Drawing.Point(8, 23)
        Me.Label96.Name = "Label96"
        Me.Label96.AutoSize = False
        Me.Label96.Visible = True
        Me.Label96.Size = New System.Drawing.Size(200, 15)
        Me.Label96.TabIndex = 0
        Me.Label96.Text = "Percorso immagine"
        Me.PercorsoImmagineFull.Location = New System.Drawing.Point(213, 20)
        Me.PercorsoImmagineFull.Name = "PercorsoImmagineFull"
        Me.PercorsoImmagineFull.Size = New System.Drawing.Size(309, 23)
        Me.PercorsoImmagineFull.TabIndex = 1
        Me.Label97.Location = New System.Drawing.Point(8, 205)
        Me.Label97.Name = "Label97"
        Me.Label97.Visible = True
        Me.Label97.Size = New System.Drawing.Size(200, 15)
        Me.Label97.TabIndex = 14
        Me.Label97.Text = "Codice fiscale"
        Me.Label97.AutoSize = False
        Me.GroupBox13.Controls.Add(Me.CancellaImmagineFull)
        Me.CancellaImmagineFull.Location = New System.Drawing.Point(216, 79)
        Me.CancellaImmagineFull.Name = "CancellaImmagineFull"
        Me.CancellaImmagineFull.Size = New System.Drawing.Size(160, 24)
        Me.CancellaImmagineFull.TabIndex = 67
        Me.CancellaImmagineFull.Text = "Cancella immagine"
        Me.CancellaImmagineFull.UseVisualStyleBackColor = True
        Me.GroupBox13.Controls.Add(Me.SelezionaImmagineFull)
        Me.SelezionaImmagineFull.Location = New System.Drawing.Point(216, 49)
        Me.SelezionaImmagineFull.Name = "SelezionaImmagineFull"
        Me.SelezionaImmagineFull.Size = New System.Drawing.Size(160, 24)
        Me.SelezionaImmagineFull.TabIndex = 68
        Me.SelezionaImmagineFull.Text = "Seleziona immagine"
        Me.SelezionaImmagineFull.UseVisualStyleBackColor = True
        Me.Label98.Location = New System.Drawing.Point(8, 231)
        Me.Label98.Name = "Label98"
        Me.Label98.Visible = True
        Me.Label98.Size = New System.Drawing.Size(200, 15)
        Me.Label98.TabIndex = 16
        Me.Label98.Text = "Riga 1 intestazione (telefono)"
        Me.Label98.AutoSize = False
        Me.GroupBox13.Controls.Add(Me.LogoFull)
        Me.LogoFull.Location = New System.Drawing.Point(382, 49)
        Me.LogoFull.Name = "LogoFull"
        Me.LogoFull.Size = New System.Drawing.Size(140, 20)
        Me.LogoFull.TabIndex = 70
        Me.LogoFull.Text = "Logo a tutta pagina"
        Me.GroupBox13.Controls.Add(Me.LogoStandard)
        Me.LogoStandard.Location = New System.Drawing.Point(382, 73)
        Me.LogoStandard.Name = "LogoStandard"
        Me.LogoStandard.Size = New System.Drawing.Size(140, 20)
        Me.LogoStandard.TabIndex = 71
        Me.LogoStandard.Text = "Logo standard"
        Me.GroupBox13.Controls.Add(Me.LogoAziendaFull)
        Me.LogoAziendaFull.Location = New System.Drawing.Point(8, 49)
        Me.LogoAziendaFull.Name = "LogoAziendaFull"
        Me.LogoAziendaFull.Size = New System.Drawing.Size(200, 100)
        Me.LogoAziendaFull.TabIndex = 72
        Me.LogoAziendaFull.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LogoAziendaFull.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoAziendaFull.TabStop = False
        Me.GroupBox13.Location = New System.Drawing.Point(542, 306)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(530, 157)
        Me.GroupBox13.TabIndex = 73
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Logo a tutta pagina"
        Me.TabGenerale.Controls.Add(Me.GroupBox36)
        Me.GroupBox36.Location = New System.Drawing.Point(6, 603)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(530, 20)
        Me.GroupBox36.TabIndex = 74
        Me.GroupBox36.Text = ""
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Visible = False
        Me.TabGenerale.Controls.Add(Me.GroupBox32)
        Me.GroupBox32.Location = New System.Drawing.Point(6, 603)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(530, 20)
        Me.GroupBox32.TabIndex = 75
        Me.GroupBox32.Text = ""
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Visible = False
        Me.TabGenerale.Controls.Add(Me.GroupBox38)
        Me.GroupBox38.Controls.Add(Me.DisattivaeSollerix)
        Me.DisattivaeSollerix.Location = New System.Drawing.Point(8, 20)
        Me.DisattivaeSollerix.Name = "DisattivaeSollerix"
        Me.DisattivaeSollerix.Size = New System.Drawing.Size(400, 20)
        Me.DisattivaeSollerix.TabIndex = 76
        Me.DisattivaeSollerix.Text = "Disattiva e-Sollerix"
        Me.GroupBox38.Location = New System.Drawing.Point(6, 549)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(530, 48)
        Me.GroupBox38.TabIndex = 77
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "e-Sollerix"
        Me.TabGenerale.Controls.Add(Me.GroupBox39)
        Me.GroupBox39.Controls.Add(Me.TipoAttivita)
        Me.GroupBox39.Controls.Add(Me.Label80)
        Me.Label80.Location = New System.Drawing.Point(8, 23)
        Me.Label80.Name = "Label80"
        Me.Label80.AutoSize = False
        Me.Label80.Visible = True
        Me.Label80.Size = New System.Drawing.Size(200, 15)
        Me.Label80.TabIndex = 0
        Me.Label80.Text = "Tipo attività"
        Me.TipoAttivita.Location = New System.Drawing.Point(213, 20)
        Me.TipoAttivita.Name = "TipoAttivita"
        Me.TipoAttivita.Size = New System.Drawing.Size(309, 23)
        Me.TipoAttivita.TabIndex = 1
        Me.GroupBox39.Controls.Add(Me.TipoVendita)
        Me.GroupBox39.Controls.Add(Me.Label79)
        Me.Label79.Location = New System.Drawing.Point(8, 49)
        Me.Label79.Name = "Label79"
        Me.Label79.AutoSize = False
        Me.Label79.Visible = True
        Me.Label79.Size = New System.Drawing.Size(200, 15)
        Me.Label79.TabIndex = 2
        Me.Label79.Text = "Tipo vendita"
        Me.TipoVendita.Location = New System.Drawing.Point(213, 46)
        Me.TipoVendita.Name = "TipoVendita"
        Me.TipoVendita.Size = New System.Drawing.Size(309, 23)
        Me.TipoVendita.TabIndex = 3
        Me.GroupBox39.Location = New System.Drawing.Point(6, 379)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(530, 79)
        Me.GroupBox39.TabIndex = 82
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "Attività"
        Me.TabGenerale.Controls.Add(Me.GroupBox40)
        Me.GroupBox40.Controls.Add(Me.PasswordFE)
        Me.PasswordFE.Location = New System.Drawing.Point(213, 46)
        Me.PasswordFE.Name = "PasswordFE"
        Me.PasswordFE.Size = New System.Drawing.Size(309, 23)
        Me.PasswordFE.TabIndex = 3
        Me.GroupBox40.Controls.Add(Me.CodiceClienteFE)
        Me.GroupBox40.Controls.Add(Me.Label103)
        Me.GroupBox40.Controls.Add(Me.Label12)
        Me.Label103.Location = New System.Drawing.Point(8, 23)
        Me.Label103.Name = "Label103"
        Me.Label103.AutoSize = False
        Me.Label103.Visible = True
        Me.Label103.Size = New System.Drawing.Size(200, 15)
        Me.Label103.TabIndex = 0
        Me.Label103.Text = "Codice cliente FE"
        Me.CodiceClienteFE.Location = New System.Drawing.Point(213, 20)
        Me.CodiceClienteFE.Name = "CodiceClienteFE"
        Me.CodiceClienteFE.Size = New System.Drawing.Size(309, 23)
        Me.CodiceClienteFE.TabIndex = 1
        Me.GroupBox40.Location = New System.Drawing.Point(6, 464)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(530, 79)
        Me.GroupBox40.TabIndex = 86
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "Fattura elettronica"
        Me.TabGenerale.Controls.Add(Me.GroupBox48)
        Me.GroupBox48.Location = New System.Drawing.Point(6, 603)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Size = New System.Drawing.Size(530, 20)
        Me.GroupBox48.TabIndex = 87
        Me.GroupBox48.Text = ""
        Me.GroupBox48.TabStop = False
        Me.GroupBox48.Visible = False
        Me.TabGenerale.Controls.Add(Me.GroupBoxImpegnato)
        Me.GroupBoxImpegnato.Controls.Add(Me.AbilitaGestioneImpegnato)
        Me.AbilitaGestioneImpegnato.Location = New System.Drawing.Point(8, 20)
        Me.AbilitaGestioneImpegnato.Name = "AbilitaGestioneImpegnato"
        Me.AbilitaGestioneImpegnato.Size = New System.Drawing.Size(400, 20)
        Me.AbilitaGestioneImpegnato.TabIndex = 88
        Me.AbilitaGestioneImpegnato.Text = "Abilita gestione impegnato"
        Me.GroupBoxImpegnato.Location = New System.Drawing.Point(6, 603)
        Me.GroupBoxImpegnato.Name = "GroupBoxImpegnato"
        Me.GroupBoxImpegnato.Size = New System.Drawing.Size(530, 48)
        Me.GroupBoxImpegnato.TabIndex = 89
        Me.GroupBoxImpegnato.TabStop = False
        Me.GroupBoxImpegnato.Text = "Impegnato"
        Me.Label109.Location = New System.Drawing.Point(8, 257)
        Me.Label109.Name = "Label109"
        Me.Label109.Visible = True
        Me.Label109.Size = New System.Drawing.Size(200, 15)
        Me.Label109.TabIndex = 18
        Me.Label109.Text = "Riga 2 intestazione (web)"
        Me.Label109.AutoSize = False
        Me.TabControl1.Controls.Add(Me.TabUtenti)
        '
        'TabUtenti
        '
        Me.TabUtenti.AutoScroll = True
        Me.TabUtenti.Location = New System.Drawing.Point(4, 24)
        Me.TabUtenti.Name = "TabUtenti"
        Me.TabUtenti.Padding = New System.Windows.Forms.Padding(3)
        Me.TabUtenti.TabIndex = 91
        Me.TabUtenti.Text = "Utenti e permessi"
        Me.TabUtenti.UseVisualStyleBackColor = True
        Me.TabUtenti.Controls.Add(Me.GroupBox5)
        Me.GroupBox5.Controls.Add(Me.NomeUtente)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.Label11.Location = New System.Drawing.Point(8, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(200, 15)
        Me.Label11.TabIndex = 92
        Me.Label11.Text = "Nome utente"
        Me.NomeUtente.Location = New System.Drawing.Point(213, 20)
        Me.NomeUtente.Name = "NomeUtente"
        Me.NomeUtente.Size = New System.Drawing.Size(309, 23)
        Me.NomeUtente.TabIndex = 93
        Me.GroupBox5.Controls.Add(Me.PasswordUtente)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.Label10.Location = New System.Drawing.Point(8, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(200, 15)
        Me.Label10.TabIndex = 94
        Me.Label10.Text = "Password utente"
        Me.PasswordUtente.Location = New System.Drawing.Point(213, 49)
        Me.PasswordUtente.Name = "PasswordUtente"
        Me.PasswordUtente.Size = New System.Drawing.Size(309, 23)
        Me.PasswordUtente.TabIndex = 95
        Me.GroupBox5.Controls.Add(Me.ConfermaPasswordUtente)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.Label14.Location = New System.Drawing.Point(8, 81)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(200, 15)
        Me.Label14.TabIndex = 96
        Me.Label14.Text = "Conferma password utente"
        Me.ConfermaPasswordUtente.Location = New System.Drawing.Point(213, 78)
        Me.ConfermaPasswordUtente.Name = "ConfermaPasswordUtente"
        Me.ConfermaPasswordUtente.Size = New System.Drawing.Size(309, 23)
        Me.ConfermaPasswordUtente.TabIndex = 97
        Me.GroupBox5.Controls.Add(Me.NuovoUtente)
        Me.NuovoUtente.Location = New System.Drawing.Point(8, 107)
        Me.NuovoUtente.Name = "NuovoUtente"
        Me.NuovoUtente.Size = New System.Drawing.Size(160, 24)
        Me.NuovoUtente.TabIndex = 98
        Me.NuovoUtente.Text = "Nuovo utente"
        Me.NuovoUtente.UseVisualStyleBackColor = True
        Me.GroupBox5.Controls.Add(Me.CancellaUtente)
        Me.CancellaUtente.Location = New System.Drawing.Point(173, 107)
        Me.CancellaUtente.Name = "CancellaUtente"
        Me.CancellaUtente.Size = New System.Drawing.Size(160, 24)
        Me.CancellaUtente.TabIndex = 99
        Me.CancellaUtente.Text = "Cancella utente"
        Me.CancellaUtente.UseVisualStyleBackColor = True
        Me.GroupBox5.Controls.Add(Me.InserisciUtente)
        Me.InserisciUtente.Location = New System.Drawing.Point(338, 107)
        Me.InserisciUtente.Name = "InserisciUtente"
        Me.InserisciUtente.Size = New System.Drawing.Size(160, 24)
        Me.InserisciUtente.TabIndex = 100
        Me.InserisciUtente.Text = "Inserisci utente"
        Me.InserisciUtente.UseVisualStyleBackColor = True
        Me.GroupBox5.Controls.Add(Me.Attivo)
        Me.Attivo.Location = New System.Drawing.Point(8, 135)
        Me.Attivo.Name = "Attivo"
        Me.Attivo.Size = New System.Drawing.Size(245, 20)
        Me.Attivo.TabIndex = 101
        Me.Attivo.Text = "Attivo"
        Me.GroupBox5.Controls.Add(Me.IndiceSelezioneUtente)
        Me.IndiceSelezioneUtente.Location = New System.Drawing.Point(213, 159)
        Me.IndiceSelezioneUtente.Name = "IndiceSelezioneUtente"
        Me.IndiceSelezioneUtente.Size = New System.Drawing.Size(309, 23)
        Me.IndiceSelezioneUtente.TabIndex = 102
        Me.IndiceSelezioneUtente.Visible = False
        Me.GroupBox5.Controls.Add(Me.PulsantePerImmagine)
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(8, 188)
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(160, 24)
        Me.PulsantePerImmagine.TabIndex = 103
        Me.PulsantePerImmagine.Text = "Pulsante per immagine"
        Me.PulsantePerImmagine.UseVisualStyleBackColor = True
        Me.PulsantePerImmagine.Visible = False
        Me.GroupBox5.Controls.Add(Me.txtpercoloregiallo)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.Label16.Location = New System.Drawing.Point(8, 219)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(200, 15)
        Me.Label16.TabIndex = 104
        Me.Label16.Text = "txtpercoloregiallo"
        Me.Label16.Visible = False
        Me.txtpercoloregiallo.Location = New System.Drawing.Point(213, 216)
        Me.txtpercoloregiallo.Name = "txtpercoloregiallo"
        Me.txtpercoloregiallo.Size = New System.Drawing.Size(309, 23)
        Me.txtpercoloregiallo.TabIndex = 105
        Me.txtpercoloregiallo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtpercoloregiallo.Visible = False
        Me.GroupBox5.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(530, 253)
        Me.GroupBox5.TabIndex = 106
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Utente"
        Me.TabUtenti.Controls.Add(Me.GroupBox6)
        Me.GroupBox6.Controls.Add(Me.GrigliaUtenti)
        Me.GrigliaUtenti.Location = New System.Drawing.Point(8, 20)
        Me.GrigliaUtenti.Name = "GrigliaUtenti"
        Me.GrigliaUtenti.Size = New System.Drawing.Size(514, 200)
        Me.GrigliaUtenti.TabIndex = 107
        Me.GrigliaUtenti.AllowUserToAddRows = False
        Me.GrigliaUtenti.AllowUserToDeleteRows = False
        Me.GrigliaUtenti.ReadOnly = True
        Me.GrigliaUtenti.RowHeadersVisible = False
        Me.GrigliaUtenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GroupBox6.Location = New System.Drawing.Point(542, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(530, 234)
        Me.GroupBox6.TabIndex = 108
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Elenco utenti"
        Me.TabUtenti.Controls.Add(Me.GroupBox4)
        Me.GroupBox4.Controls.Add(Me.NomeUtenteAmministratore)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.Label18.Location = New System.Drawing.Point(8, 23)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(200, 15)
        Me.Label18.TabIndex = 109
        Me.Label18.Text = "Nome utente amministratore"
        Me.NomeUtenteAmministratore.Location = New System.Drawing.Point(213, 20)
        Me.NomeUtenteAmministratore.Name = "NomeUtenteAmministratore"
        Me.NomeUtenteAmministratore.Size = New System.Drawing.Size(309, 23)
        Me.NomeUtenteAmministratore.TabIndex = 110
        Me.GroupBox4.Controls.Add(Me.ConfermaPasswordProgramma)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.Label5.Location = New System.Drawing.Point(8, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 15)
        Me.Label5.TabIndex = 111
        Me.Label5.Text = "Conferma password programma"
        Me.ConfermaPasswordProgramma.Location = New System.Drawing.Point(213, 49)
        Me.ConfermaPasswordProgramma.Name = "ConfermaPasswordProgramma"
        Me.ConfermaPasswordProgramma.Size = New System.Drawing.Size(309, 23)
        Me.ConfermaPasswordProgramma.TabIndex = 112
        Me.Label12.Location = New System.Drawing.Point(8, 49)
        Me.Label12.Name = "Label12"
        Me.Label12.Visible = True
        Me.Label12.Size = New System.Drawing.Size(200, 15)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Password FE"
        Me.Label12.AutoSize = False
        Me.GroupBox4.Controls.Add(Me.PasswordProgramma)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.Label13.Location = New System.Drawing.Point(8, 99)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(200, 15)
        Me.Label13.TabIndex = 114
        Me.Label13.Text = "Password programma"
        Me.PasswordProgramma.Location = New System.Drawing.Point(213, 96)
        Me.PasswordProgramma.Name = "PasswordProgramma"
        Me.PasswordProgramma.Size = New System.Drawing.Size(309, 23)
        Me.PasswordProgramma.TabIndex = 115
        Me.GroupBox4.Location = New System.Drawing.Point(542, 248)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(530, 133)
        Me.GroupBox4.TabIndex = 116
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Amministratore"
        Me.TabUtenti.Controls.Add(Me.GroupBox9)
        Me.GroupBox9.Controls.Add(Me.ImmagineAmministratore)
        Me.ImmagineAmministratore.Location = New System.Drawing.Point(8, 20)
        Me.ImmagineAmministratore.Name = "ImmagineAmministratore"
        Me.ImmagineAmministratore.Size = New System.Drawing.Size(200, 100)
        Me.ImmagineAmministratore.TabIndex = 117
        Me.ImmagineAmministratore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImmagineAmministratore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImmagineAmministratore.TabStop = False
        Me.GroupBox9.Controls.Add(Me.ShapeContainer3)
        Me.ShapeContainer3.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Size = New System.Drawing.Size(2, 2)
        Me.ShapeContainer3.TabIndex = 118
        Me.GroupBox9.Location = New System.Drawing.Point(6, 267)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(530, 134)
        Me.GroupBox9.TabIndex = 119
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Immagine amministratore"
        Me.TabUtenti.Controls.Add(Me.GroupBox10)
        Me.GroupBox10.Controls.Add(Me.PercorsoImmagineAmministratore)
        Me.GroupBox10.Controls.Add(Me.Label8)
        Me.Label8.Location = New System.Drawing.Point(8, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 15)
        Me.Label8.TabIndex = 120
        Me.Label8.Text = "Percorso immagine amministratore"
        Me.PercorsoImmagineAmministratore.Location = New System.Drawing.Point(213, 20)
        Me.PercorsoImmagineAmministratore.Name = "PercorsoImmagineAmministratore"
        Me.PercorsoImmagineAmministratore.Size = New System.Drawing.Size(309, 23)
        Me.PercorsoImmagineAmministratore.TabIndex = 121
        Me.GroupBox10.Controls.Add(Me.PercorsoImmagineUtente)
        Me.PercorsoImmagineUtente.Location = New System.Drawing.Point(213, 49)
        Me.PercorsoImmagineUtente.Name = "PercorsoImmagineUtente"
        Me.PercorsoImmagineUtente.Size = New System.Drawing.Size(309, 23)
        Me.PercorsoImmagineUtente.TabIndex = 122
        Me.GroupBox10.Location = New System.Drawing.Point(542, 387)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(530, 86)
        Me.GroupBox10.TabIndex = 123
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = ""
        Me.TabUtenti.Controls.Add(Me.GroupBox11)
        Me.GroupBox11.Controls.Add(Me.ImmagineUtente)
        Me.ImmagineUtente.Location = New System.Drawing.Point(8, 20)
        Me.ImmagineUtente.Name = "ImmagineUtente"
        Me.ImmagineUtente.Size = New System.Drawing.Size(200, 100)
        Me.ImmagineUtente.TabIndex = 124
        Me.ImmagineUtente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImmagineUtente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImmagineUtente.TabStop = False
        Me.GroupBox11.Controls.Add(Me.ShapeContainer2)
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Size = New System.Drawing.Size(2, 2)
        Me.ShapeContainer2.TabIndex = 125
        Me.GroupBox11.Location = New System.Drawing.Point(6, 407)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(530, 134)
        Me.GroupBox11.TabIndex = 126
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Immagine utente"
        Me.TabUtenti.Controls.Add(Me.GroupBox1)
        Me.GroupBox1.Controls.Add(Me.PermessiAnagraficheRicercaAvanzata)
        Me.PermessiAnagraficheRicercaAvanzata.Location = New System.Drawing.Point(8, 20)
        Me.PermessiAnagraficheRicercaAvanzata.Name = "PermessiAnagraficheRicercaAvanzata"
        Me.PermessiAnagraficheRicercaAvanzata.Size = New System.Drawing.Size(245, 20)
        Me.PermessiAnagraficheRicercaAvanzata.TabIndex = 127
        Me.PermessiAnagraficheRicercaAvanzata.Text = "Anagrafiche ricerca avanzata"
        Me.GroupBox1.Controls.Add(Me.PermessiAnagrafiche)
        Me.PermessiAnagrafiche.Location = New System.Drawing.Point(258, 20)
        Me.PermessiAnagrafiche.Name = "PermessiAnagrafiche"
        Me.PermessiAnagrafiche.Size = New System.Drawing.Size(245, 20)
        Me.PermessiAnagrafiche.TabIndex = 128
        Me.PermessiAnagrafiche.Text = "Anagrafiche"
        Me.GroupBox1.Controls.Add(Me.PermessiScadenzario)
        Me.PermessiScadenzario.Location = New System.Drawing.Point(8, 44)
        Me.PermessiScadenzario.Name = "PermessiScadenzario"
        Me.PermessiScadenzario.Size = New System.Drawing.Size(245, 20)
        Me.PermessiScadenzario.TabIndex = 129
        Me.PermessiScadenzario.Text = "Scadenzario"
        Me.GroupBox1.Controls.Add(Me.PermessiDocumenti)
        Me.PermessiDocumenti.Location = New System.Drawing.Point(258, 44)
        Me.PermessiDocumenti.Name = "PermessiDocumenti"
        Me.PermessiDocumenti.Size = New System.Drawing.Size(245, 20)
        Me.PermessiDocumenti.TabIndex = 130
        Me.PermessiDocumenti.Text = "Documenti"
        Me.GroupBox1.Controls.Add(Me.ShapeContainer1)
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Size = New System.Drawing.Size(2, 2)
        Me.ShapeContainer1.TabIndex = 131
        Me.GroupBox1.Controls.Add(Me.PermessiStatistiche)
        Me.PermessiStatistiche.Location = New System.Drawing.Point(8, 68)
        Me.PermessiStatistiche.Name = "PermessiStatistiche"
        Me.PermessiStatistiche.Size = New System.Drawing.Size(245, 20)
        Me.PermessiStatistiche.TabIndex = 132
        Me.PermessiStatistiche.Text = "Statistiche"
        Me.GroupBox1.Controls.Add(Me.PermessiMagazzino)
        Me.PermessiMagazzino.Location = New System.Drawing.Point(258, 68)
        Me.PermessiMagazzino.Name = "PermessiMagazzino"
        Me.PermessiMagazzino.Size = New System.Drawing.Size(245, 20)
        Me.PermessiMagazzino.TabIndex = 133
        Me.PermessiMagazzino.Text = "Magazzino"
        Me.GroupBox1.Controls.Add(Me.PermessiTabelle)
        Me.PermessiTabelle.Location = New System.Drawing.Point(8, 92)
        Me.PermessiTabelle.Name = "PermessiTabelle"
        Me.PermessiTabelle.Size = New System.Drawing.Size(245, 20)
        Me.PermessiTabelle.TabIndex = 134
        Me.PermessiTabelle.Text = "Tabelle"
        Me.GroupBox1.Controls.Add(Me.PermessiUtility)
        Me.PermessiUtility.Location = New System.Drawing.Point(258, 92)
        Me.PermessiUtility.Name = "PermessiUtility"
        Me.PermessiUtility.Size = New System.Drawing.Size(245, 20)
        Me.PermessiUtility.TabIndex = 135
        Me.PermessiUtility.Text = "Utility"
        Me.GroupBox1.Controls.Add(Me.PermessiDocumentiRicercaAvanzata)
        Me.PermessiDocumentiRicercaAvanzata.Location = New System.Drawing.Point(8, 116)
        Me.PermessiDocumentiRicercaAvanzata.Name = "PermessiDocumentiRicercaAvanzata"
        Me.PermessiDocumentiRicercaAvanzata.Size = New System.Drawing.Size(245, 20)
        Me.PermessiDocumentiRicercaAvanzata.TabIndex = 136
        Me.PermessiDocumentiRicercaAvanzata.Text = "Documenti ricerca avanzata"
        Me.GroupBox1.Controls.Add(Me.PermessiRiba)
        Me.PermessiRiba.Location = New System.Drawing.Point(258, 116)
        Me.PermessiRiba.Name = "PermessiRiba"
        Me.PermessiRiba.Size = New System.Drawing.Size(245, 20)
        Me.PermessiRiba.TabIndex = 137
        Me.PermessiRiba.Text = "Riba"
        Me.GroupBox1.Controls.Add(Me.PermessiRegistroELiquidazioneIva)
        Me.PermessiRegistroELiquidazioneIva.Location = New System.Drawing.Point(8, 140)
        Me.PermessiRegistroELiquidazioneIva.Name = "PermessiRegistroELiquidazioneIva"
        Me.PermessiRegistroELiquidazioneIva.Size = New System.Drawing.Size(245, 20)
        Me.PermessiRegistroELiquidazioneIva.TabIndex = 138
        Me.PermessiRegistroELiquidazioneIva.Text = "Registro e liquidazione Iva"
        Me.GroupBox1.Controls.Add(Me.PermessiProvvigioniAgenti)
        Me.PermessiProvvigioniAgenti.Location = New System.Drawing.Point(258, 140)
        Me.PermessiProvvigioniAgenti.Name = "PermessiProvvigioniAgenti"
        Me.PermessiProvvigioniAgenti.Size = New System.Drawing.Size(245, 20)
        Me.PermessiProvvigioniAgenti.TabIndex = 139
        Me.PermessiProvvigioniAgenti.Text = "Provvigioni agenti"
        Me.GroupBox1.Controls.Add(Me.PermessiRaggruppamentoDocumenti)
        Me.PermessiRaggruppamentoDocumenti.Location = New System.Drawing.Point(8, 164)
        Me.PermessiRaggruppamentoDocumenti.Name = "PermessiRaggruppamentoDocumenti"
        Me.PermessiRaggruppamentoDocumenti.Size = New System.Drawing.Size(245, 20)
        Me.PermessiRaggruppamentoDocumenti.TabIndex = 140
        Me.PermessiRaggruppamentoDocumenti.Text = "Raggruppamento documenti"
        Me.GroupBox1.Controls.Add(Me.PermessiBanco)
        Me.PermessiBanco.Location = New System.Drawing.Point(258, 164)
        Me.PermessiBanco.Name = "PermessiBanco"
        Me.PermessiBanco.Size = New System.Drawing.Size(245, 20)
        Me.PermessiBanco.TabIndex = 141
        Me.PermessiBanco.Text = "Banco"
        Me.GroupBox1.Controls.Add(Me.PermessiStampaMultiplaDocumenti)
        Me.PermessiStampaMultiplaDocumenti.Location = New System.Drawing.Point(8, 188)
        Me.PermessiStampaMultiplaDocumenti.Name = "PermessiStampaMultiplaDocumenti"
        Me.PermessiStampaMultiplaDocumenti.Size = New System.Drawing.Size(245, 20)
        Me.PermessiStampaMultiplaDocumenti.TabIndex = 142
        Me.PermessiStampaMultiplaDocumenti.Text = "Stampa multipla documenti"
        Me.GroupBox1.Controls.Add(Me.PermessiPrimaNota)
        Me.PermessiPrimaNota.Location = New System.Drawing.Point(258, 188)
        Me.PermessiPrimaNota.Name = "PermessiPrimaNota"
        Me.PermessiPrimaNota.Size = New System.Drawing.Size(245, 20)
        Me.PermessiPrimaNota.TabIndex = 143
        Me.PermessiPrimaNota.Text = "Prima nota"
        Me.GroupBox1.Controls.Add(Me.PermessiElencoClientiFornitori)
        Me.PermessiElencoClientiFornitori.Location = New System.Drawing.Point(8, 212)
        Me.PermessiElencoClientiFornitori.Name = "PermessiElencoClientiFornitori"
        Me.PermessiElencoClientiFornitori.Size = New System.Drawing.Size(245, 20)
        Me.PermessiElencoClientiFornitori.TabIndex = 144
        Me.PermessiElencoClientiFornitori.Text = "Elenco clienti fornitori"
        Me.GroupBox1.Controls.Add(Me.PermessiCalendarioAppuntamenti)
        Me.PermessiCalendarioAppuntamenti.Location = New System.Drawing.Point(258, 212)
        Me.PermessiCalendarioAppuntamenti.Name = "PermessiCalendarioAppuntamenti"
        Me.PermessiCalendarioAppuntamenti.Size = New System.Drawing.Size(245, 20)
        Me.PermessiCalendarioAppuntamenti.TabIndex = 145
        Me.PermessiCalendarioAppuntamenti.Text = "Calendario appuntamenti"
        Me.Label87.Location = New System.Drawing.Point(8, 129)
        Me.Label87.Name = "Label87"
        Me.Label87.Visible = True
        Me.Label87.Size = New System.Drawing.Size(200, 15)
        Me.Label87.TabIndex = 0
        Me.Label87.Text = "Percorso immagine"
        Me.Label87.AutoSize = False
        Me.GroupBox1.Controls.Add(Me.PermessiAnalisi)
        Me.PermessiAnalisi.Location = New System.Drawing.Point(258, 236)
        Me.PermessiAnalisi.Name = "PermessiAnalisi"
        Me.PermessiAnalisi.Size = New System.Drawing.Size(245, 20)
        Me.PermessiAnalisi.TabIndex = 147
        Me.PermessiAnalisi.Text = "Analisi"
        Me.GroupBox1.Controls.Add(Me.PermessiDiarioPresenze)
        Me.PermessiDiarioPresenze.Location = New System.Drawing.Point(8, 260)
        Me.PermessiDiarioPresenze.Name = "PermessiDiarioPresenze"
        Me.PermessiDiarioPresenze.Size = New System.Drawing.Size(245, 20)
        Me.PermessiDiarioPresenze.TabIndex = 148
        Me.PermessiDiarioPresenze.Text = "Diario presenze"
        Me.GroupBox1.Controls.Add(Me.PermessiGestioneAutomezziAziendali)
        Me.PermessiGestioneAutomezziAziendali.Location = New System.Drawing.Point(258, 260)
        Me.PermessiGestioneAutomezziAziendali.Name = "PermessiGestioneAutomezziAziendali"
        Me.PermessiGestioneAutomezziAziendali.Size = New System.Drawing.Size(245, 20)
        Me.PermessiGestioneAutomezziAziendali.TabIndex = 149
        Me.PermessiGestioneAutomezziAziendali.Text = "Gestione automezzi aziendali"
        Me.GroupBox1.Controls.Add(Me.PermessiStampaEtichette)
        Me.PermessiStampaEtichette.Location = New System.Drawing.Point(8, 284)
        Me.PermessiStampaEtichette.Name = "PermessiStampaEtichette"
        Me.PermessiStampaEtichette.Size = New System.Drawing.Size(245, 20)
        Me.PermessiStampaEtichette.TabIndex = 150
        Me.PermessiStampaEtichette.Text = "Stampa etichette"
        Me.GroupBox1.Controls.Add(Me.PermessiConsultazioneCommesse)
        Me.PermessiConsultazioneCommesse.Location = New System.Drawing.Point(258, 284)
        Me.PermessiConsultazioneCommesse.Name = "PermessiConsultazioneCommesse"
        Me.PermessiConsultazioneCommesse.Size = New System.Drawing.Size(245, 20)
        Me.PermessiConsultazioneCommesse.TabIndex = 151
        Me.PermessiConsultazioneCommesse.Text = "Consultazione commesse"
        Me.GroupBox1.Controls.Add(Me.PermessiRitenuteDAcconto)
        Me.PermessiRitenuteDAcconto.Location = New System.Drawing.Point(8, 308)
        Me.PermessiRitenuteDAcconto.Name = "PermessiRitenuteDAcconto"
        Me.PermessiRitenuteDAcconto.Size = New System.Drawing.Size(245, 20)
        Me.PermessiRitenuteDAcconto.TabIndex = 152
        Me.PermessiRitenuteDAcconto.Text = "Ritenute d'acconto"
        Me.GroupBox1.Controls.Add(Me.PermessiSollecitiPagamenti)
        Me.PermessiSollecitiPagamenti.Location = New System.Drawing.Point(258, 308)
        Me.PermessiSollecitiPagamenti.Name = "PermessiSollecitiPagamenti"
        Me.PermessiSollecitiPagamenti.Size = New System.Drawing.Size(245, 20)
        Me.PermessiSollecitiPagamenti.TabIndex = 153
        Me.PermessiSollecitiPagamenti.Text = "Solleciti pagamenti"
        Me.GroupBox1.Controls.Add(Me.PermessiInterventi)
        Me.PermessiInterventi.Location = New System.Drawing.Point(8, 332)
        Me.PermessiInterventi.Name = "PermessiInterventi"
        Me.PermessiInterventi.Size = New System.Drawing.Size(245, 20)
        Me.PermessiInterventi.TabIndex = 154
        Me.PermessiInterventi.Text = "Interventi"
        Me.GroupBox1.Location = New System.Drawing.Point(542, 479)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(530, 364)
        Me.GroupBox1.TabIndex = 155
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Permessi utente"
        Me.TabUtenti.Controls.Add(Me.GroupBox24)
        Me.GroupBox24.Controls.Add(Me.RispostaRecuperoPassword)
        Me.GroupBox24.Controls.Add(Me.Label27)
        Me.Label27.Location = New System.Drawing.Point(8, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(200, 15)
        Me.Label27.TabIndex = 156
        Me.Label27.Text = "Risposta recupero password"
        Me.RispostaRecuperoPassword.Location = New System.Drawing.Point(213, 20)
        Me.RispostaRecuperoPassword.Name = "RispostaRecuperoPassword"
        Me.RispostaRecuperoPassword.Size = New System.Drawing.Size(309, 23)
        Me.RispostaRecuperoPassword.TabIndex = 157
        Me.Label15.Location = New System.Drawing.Point(8, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Visible = True
        Me.Label15.Size = New System.Drawing.Size(200, 15)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Percorso archivio in uso"
        Me.Label15.AutoSize = False
        Me.GroupBox24.Controls.Add(Me.DomandaRecuperoPassword)
        Me.GroupBox24.Controls.Add(Me.Label25)
        Me.Label25.Location = New System.Drawing.Point(8, 70)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(200, 15)
        Me.Label25.TabIndex = 159
        Me.Label25.Text = "Domanda recupero password"
        Me.DomandaRecuperoPassword.Location = New System.Drawing.Point(213, 67)
        Me.DomandaRecuperoPassword.Name = "DomandaRecuperoPassword"
        Me.DomandaRecuperoPassword.Size = New System.Drawing.Size(309, 23)
        Me.DomandaRecuperoPassword.TabIndex = 160
        Me.GroupBox24.Controls.Add(Me.InformazioniRecuperoPassword)
        Me.InformazioniRecuperoPassword.Location = New System.Drawing.Point(8, 96)
        Me.InformazioniRecuperoPassword.Name = "InformazioniRecuperoPassword"
        Me.InformazioniRecuperoPassword.Size = New System.Drawing.Size(16, 16)
        Me.InformazioniRecuperoPassword.TabIndex = 161
        Me.InformazioniRecuperoPassword.TabStop = False
        Me.GroupBox24.Controls.Add(Me.SuggerimentoRecuperoPassword)
        Me.GroupBox24.Controls.Add(Me.Label26)
        Me.Label26.Location = New System.Drawing.Point(8, 119)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(200, 15)
        Me.Label26.TabIndex = 162
        Me.Label26.Text = "Suggerimento recupero password"
        Me.SuggerimentoRecuperoPassword.Location = New System.Drawing.Point(213, 116)
        Me.SuggerimentoRecuperoPassword.Name = "SuggerimentoRecuperoPassword"
        Me.SuggerimentoRecuperoPassword.Size = New System.Drawing.Size(309, 23)
        Me.SuggerimentoRecuperoPassword.TabIndex = 163
        Me.GroupBox24.Location = New System.Drawing.Point(6, 547)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(530, 153)
        Me.GroupBox24.TabIndex = 164
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Recupero password"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.TabIndex = 165
        Me.TabPage1.Text = "Documenti e stampa"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Controls.Add(Me.GroupBox12)
        Me.GroupBox12.Controls.Add(Me.DecimaliQta)
        Me.GroupBox12.Controls.Add(Me.Label19)
        Me.Label19.Location = New System.Drawing.Point(8, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(200, 15)
        Me.Label19.TabIndex = 166
        Me.Label19.Text = "Decimali qta"
        Me.DecimaliQta.Location = New System.Drawing.Point(213, 20)
        Me.DecimaliQta.Name = "DecimaliQta"
        Me.DecimaliQta.Size = New System.Drawing.Size(309, 23)
        Me.DecimaliQta.TabIndex = 167
        Me.GroupBox12.Controls.Add(Me.DecimaliPrezzo)
        Me.GroupBox12.Controls.Add(Me.Label17)
        Me.Label17.Location = New System.Drawing.Point(8, 52)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(200, 15)
        Me.Label17.TabIndex = 168
        Me.Label17.Text = "Decimali prezzo"
        Me.DecimaliPrezzo.Location = New System.Drawing.Point(213, 49)
        Me.DecimaliPrezzo.Name = "DecimaliPrezzo"
        Me.DecimaliPrezzo.Size = New System.Drawing.Size(309, 23)
        Me.DecimaliPrezzo.TabIndex = 169
        Me.GroupBox12.Controls.Add(Me.Label21)
        Me.Label21.Location = New System.Drawing.Point(8, 78)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(250, 15)
        Me.Label21.TabIndex = 170
        Me.Label21.Text = ""
        Me.Label21.AutoSize = True
        Me.GroupBox12.Controls.Add(Me.Label20)
        Me.Label20.Location = New System.Drawing.Point(258, 78)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(250, 15)
        Me.Label20.TabIndex = 171
        Me.Label20.Text = ""
        Me.Label20.AutoSize = True
        Me.GroupBox12.Controls.Add(Me.Label23)
        Me.Label23.Location = New System.Drawing.Point(8, 96)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(250, 15)
        Me.Label23.TabIndex = 172
        Me.Label23.Text = ""
        Me.Label23.AutoSize = True
        Me.GroupBox12.Controls.Add(Me.DecimaliValuta)
        Me.GroupBox12.Controls.Add(Me.Label40)
        Me.Label40.Location = New System.Drawing.Point(8, 117)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(200, 15)
        Me.Label40.TabIndex = 173
        Me.Label40.Text = "Decimali valuta"
        Me.DecimaliValuta.Location = New System.Drawing.Point(213, 114)
        Me.DecimaliValuta.Name = "DecimaliValuta"
        Me.DecimaliValuta.Size = New System.Drawing.Size(309, 23)
        Me.DecimaliValuta.TabIndex = 174
        Me.GroupBox12.Controls.Add(Me.DecimaliQtaIngresso)
        Me.GroupBox12.Controls.Add(Me.Label86)
        Me.Label86.Location = New System.Drawing.Point(8, 146)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(200, 15)
        Me.Label86.TabIndex = 175
        Me.Label86.Text = "Decimali qta ingresso"
        Me.DecimaliQtaIngresso.Location = New System.Drawing.Point(213, 143)
        Me.DecimaliQtaIngresso.Name = "DecimaliQtaIngresso"
        Me.DecimaliQtaIngresso.Size = New System.Drawing.Size(309, 23)
        Me.DecimaliQtaIngresso.TabIndex = 176
        Me.GroupBox12.Controls.Add(Me.Label89)
        Me.Label89.Location = New System.Drawing.Point(8, 172)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(250, 15)
        Me.Label89.TabIndex = 177
        Me.Label89.Text = ""
        Me.Label89.AutoSize = True
        Me.GroupBox12.Controls.Add(Me.DecimaliPrezzoIngresso)
        Me.GroupBox12.Controls.Add(Me.Label88)
        Me.Label88.Location = New System.Drawing.Point(8, 193)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(200, 15)
        Me.Label88.TabIndex = 178
        Me.Label88.Text = "Decimali prezzo ingresso"
        Me.DecimaliPrezzoIngresso.Location = New System.Drawing.Point(213, 190)
        Me.DecimaliPrezzoIngresso.Name = "DecimaliPrezzoIngresso"
        Me.DecimaliPrezzoIngresso.Size = New System.Drawing.Size(309, 23)
        Me.DecimaliPrezzoIngresso.TabIndex = 179
        Me.GroupBox12.Controls.Add(Me.Label90)
        Me.Label90.Location = New System.Drawing.Point(8, 219)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(250, 15)
        Me.Label90.TabIndex = 180
        Me.Label90.Text = ""
        Me.Label90.AutoSize = True
        Me.GroupBox12.Controls.Add(Me.Label91)
        Me.Label91.Location = New System.Drawing.Point(258, 219)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(250, 15)
        Me.Label91.TabIndex = 181
        Me.Label91.Text = ""
        Me.Label91.AutoSize = True
        Me.GroupBox12.Controls.Add(Me.Label92)
        Me.Label92.Location = New System.Drawing.Point(8, 237)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(250, 15)
        Me.Label92.TabIndex = 182
        Me.Label92.Text = ""
        Me.Label92.AutoSize = True
        Me.GroupBox12.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(530, 263)
        Me.GroupBox12.TabIndex = 183
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Decimali"
        Me.TabPage1.Controls.Add(Me.GroupBox16)
        Me.GroupBox16.Controls.Add(Me.NumeroCopieStampaDocumento)
        Me.GroupBox16.Controls.Add(Me.Label31)
        Me.Label31.Location = New System.Drawing.Point(8, 23)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(200, 15)
        Me.Label31.TabIndex = 184
        Me.Label31.Text = "Numero copie stampa documento"
        Me.NumeroCopieStampaDocumento.Location = New System.Drawing.Point(213, 20)
        Me.NumeroCopieStampaDocumento.Name = "NumeroCopieStampaDocumento"
        Me.NumeroCopieStampaDocumento.Size = New System.Drawing.Size(309, 23)
        Me.NumeroCopieStampaDocumento.TabIndex = 185
        Me.GroupBox16.Controls.Add(Me.StampantePredefinita)
        Me.GroupBox16.Controls.Add(Me.Label22)
        Me.Label22.Location = New System.Drawing.Point(8, 52)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(200, 15)
        Me.Label22.TabIndex = 186
        Me.Label22.Text = "Stampante predefinita"
        Me.StampantePredefinita.Location = New System.Drawing.Point(213, 49)
        Me.StampantePredefinita.Name = "StampantePredefinita"
        Me.StampantePredefinita.Size = New System.Drawing.Size(309, 23)
        Me.StampantePredefinita.TabIndex = 187
        Me.GroupBox16.Location = New System.Drawing.Point(542, 8)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(530, 86)
        Me.GroupBox16.TabIndex = 188
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Stampa"
        Me.TabPage1.Controls.Add(Me.GroupBox17)
        Me.GroupBox17.Controls.Add(Me.TestoPredefinitoEmail)
        Me.GroupBox17.Controls.Add(Me.Label50)
        Me.Label50.Location = New System.Drawing.Point(8, 23)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(200, 15)
        Me.Label50.TabIndex = 189
        Me.Label50.Text = "Testo predefinito email"
        Me.TestoPredefinitoEmail.Location = New System.Drawing.Point(213, 20)
        Me.TestoPredefinitoEmail.Name = "TestoPredefinitoEmail"
        Me.TestoPredefinitoEmail.Size = New System.Drawing.Size(309, 90)
        Me.TestoPredefinitoEmail.TabIndex = 190
        Me.TestoPredefinitoEmail.Multiline = True
        Me.TestoPredefinitoEmail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GroupBox17.Controls.Add(Me.CheckBox1)
        Me.CheckBox1.Location = New System.Drawing.Point(8, 116)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(245, 20)
        Me.CheckBox1.TabIndex = 191
        Me.CheckBox1.Text = ""
        Me.CheckBox1.Visible = False
        Me.GroupBox17.Controls.Add(Me.ClientDiPostaPredefinito)
        Me.GroupBox17.Controls.Add(Me.Label43)
        Me.Label43.Location = New System.Drawing.Point(8, 143)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(200, 15)
        Me.Label43.TabIndex = 192
        Me.Label43.Text = "Client di posta predefinito"
        Me.ClientDiPostaPredefinito.Location = New System.Drawing.Point(213, 140)
        Me.ClientDiPostaPredefinito.Name = "ClientDiPostaPredefinito"
        Me.ClientDiPostaPredefinito.Size = New System.Drawing.Size(309, 23)
        Me.ClientDiPostaPredefinito.TabIndex = 193
        Me.ClientDiPostaPredefinito.Items.AddRange(New Object() {"", "Outlook 2003 / Windows Live Mail / Outlook Express", "Mozilla Thunderbird", "Outlook 2007", "Outlook 2010", "Outlook 2013", "Outlook 2016"})
        Me.GroupBox17.Controls.Add(Me.Label49)
        Me.Label49.Location = New System.Drawing.Point(8, 169)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(250, 15)
        Me.Label49.TabIndex = 194
        Me.Label49.Text = ""
        Me.Label49.AutoSize = True
        Me.GroupBox17.Controls.Add(Me.Label48)
        Me.Label48.Location = New System.Drawing.Point(258, 169)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(250, 15)
        Me.Label48.TabIndex = 195
        Me.Label48.Text = ""
        Me.Label48.AutoSize = True
        Me.GroupBox17.Controls.Add(Me.Label47)
        Me.Label47.Location = New System.Drawing.Point(8, 187)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(250, 15)
        Me.Label47.TabIndex = 196
        Me.Label47.Text = ""
        Me.Label47.AutoSize = True
        Me.GroupBox17.Controls.Add(Me.Label46)
        Me.Label46.Location = New System.Drawing.Point(258, 187)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(250, 15)
        Me.Label46.TabIndex = 197
        Me.Label46.Text = ""
        Me.Label46.AutoSize = True
        Me.GroupBox17.Controls.Add(Me.Label45)
        Me.Label45.Location = New System.Drawing.Point(8, 205)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(250, 15)
        Me.Label45.TabIndex = 198
        Me.Label45.Text = ""
        Me.Label45.AutoSize = True
        Me.GroupBox17.Controls.Add(Me.PercorsoAlternativoClientDiPosta)
        Me.GroupBox17.Controls.Add(Me.Label85)
        Me.Label85.Location = New System.Drawing.Point(8, 226)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(200, 15)
        Me.Label85.TabIndex = 199
        Me.Label85.Text = "Percorso alternativo client di posta"
        Me.PercorsoAlternativoClientDiPosta.Location = New System.Drawing.Point(213, 223)
        Me.PercorsoAlternativoClientDiPosta.Name = "PercorsoAlternativoClientDiPosta"
        Me.PercorsoAlternativoClientDiPosta.Size = New System.Drawing.Size(309, 23)
        Me.PercorsoAlternativoClientDiPosta.TabIndex = 200
        Me.GroupBox17.Controls.Add(Me.Label33)
        Me.Label33.Location = New System.Drawing.Point(8, 252)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(250, 15)
        Me.Label33.TabIndex = 201
        Me.Label33.Text = ""
        Me.Label33.AutoSize = True
        Me.GroupBox17.Controls.Add(Me.Label93)
        Me.Label93.Location = New System.Drawing.Point(258, 252)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(250, 15)
        Me.Label93.TabIndex = 202
        Me.Label93.Text = ""
        Me.Label93.AutoSize = True
        Me.GroupBox17.Location = New System.Drawing.Point(542, 100)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(530, 278)
        Me.GroupBox17.TabIndex = 203
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Posta elettronica"
        Me.TabPage1.Controls.Add(Me.GroupBox18)
        Me.GroupBox18.Controls.Add(Me.DimensioneCarattereRagioneSocialeInStampa)
        Me.GroupBox18.Controls.Add(Me.Label28)
        Me.Label28.Location = New System.Drawing.Point(8, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(200, 15)
        Me.Label28.TabIndex = 204
        Me.Label28.Text = "Dimensione carattere ragione sociale in stampa"
        Me.DimensioneCarattereRagioneSocialeInStampa.Location = New System.Drawing.Point(213, 20)
        Me.DimensioneCarattereRagioneSocialeInStampa.Name = "DimensioneCarattereRagioneSocialeInStampa"
        Me.DimensioneCarattereRagioneSocialeInStampa.Size = New System.Drawing.Size(309, 23)
        Me.DimensioneCarattereRagioneSocialeInStampa.TabIndex = 205
        Me.GroupBox18.Controls.Add(Me.RagioneSocialeInCorsivo)
        Me.RagioneSocialeInCorsivo.Location = New System.Drawing.Point(8, 49)
        Me.RagioneSocialeInCorsivo.Name = "RagioneSocialeInCorsivo"
        Me.RagioneSocialeInCorsivo.Size = New System.Drawing.Size(245, 20)
        Me.RagioneSocialeInCorsivo.TabIndex = 206
        Me.RagioneSocialeInCorsivo.Text = "Ragione sociale in corsivo"
        Me.GroupBox18.Controls.Add(Me.FontRagioneSociale)
        Me.GroupBox18.Controls.Add(Me.Label35)
        Me.Label35.Location = New System.Drawing.Point(8, 76)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(200, 15)
        Me.Label35.TabIndex = 207
        Me.Label35.Text = "Font ragione sociale"
        Me.FontRagioneSociale.Location = New System.Drawing.Point(213, 73)
        Me.FontRagioneSociale.Name = "FontRagioneSociale"
        Me.FontRagioneSociale.Size = New System.Drawing.Size(309, 23)
        Me.FontRagioneSociale.TabIndex = 208
        Me.GroupBox18.Controls.Add(Me.RagioneSocialeGrassetto)
        Me.RagioneSocialeGrassetto.Location = New System.Drawing.Point(8, 102)
        Me.RagioneSocialeGrassetto.Name = "RagioneSocialeGrassetto"
        Me.RagioneSocialeGrassetto.Size = New System.Drawing.Size(245, 20)
        Me.RagioneSocialeGrassetto.TabIndex = 209
        Me.RagioneSocialeGrassetto.Text = "Ragione sociale grassetto"
        Me.GroupBox18.Controls.Add(Me.ColoreRagioneSociale)
        Me.ColoreRagioneSociale.Location = New System.Drawing.Point(258, 102)
        Me.ColoreRagioneSociale.Name = "ColoreRagioneSociale"
        Me.ColoreRagioneSociale.Size = New System.Drawing.Size(160, 24)
        Me.ColoreRagioneSociale.TabIndex = 210
        Me.ColoreRagioneSociale.Text = "Colore ragione sociale"
        Me.ColoreRagioneSociale.UseVisualStyleBackColor = True
        Me.GroupBox18.Controls.Add(Me.Label34)
        Me.Label34.Location = New System.Drawing.Point(8, 130)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(250, 15)
        Me.Label34.TabIndex = 211
        Me.Label34.Text = ""
        Me.Label34.AutoSize = True
        Me.GroupBox18.Location = New System.Drawing.Point(6, 277)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(530, 156)
        Me.GroupBox18.TabIndex = 212
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Ragione sociale in stampa"
        Me.TabPage1.Controls.Add(Me.GroupBox15)
        Me.GroupBox21.Controls.Add(Me.LineaIntestazione)
        Me.LineaIntestazione.Location = New System.Drawing.Point(234, 67)
        Me.LineaIntestazione.Name = "LineaIntestazione"
        Me.LineaIntestazione.Size = New System.Drawing.Size(280, 2)
        Me.LineaIntestazione.TabIndex = 213
        Me.LineaIntestazione.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox15.Controls.Add(Me.RigheGrassetto)
        Me.RigheGrassetto.Location = New System.Drawing.Point(8, 28)
        Me.RigheGrassetto.Name = "RigheGrassetto"
        Me.RigheGrassetto.Size = New System.Drawing.Size(245, 20)
        Me.RigheGrassetto.TabIndex = 214
        Me.RigheGrassetto.Text = "Righe grassetto"
        Me.GroupBox15.Controls.Add(Me.FontRighe)
        Me.GroupBox15.Controls.Add(Me.Label36)
        Me.Label36.Location = New System.Drawing.Point(8, 55)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(200, 15)
        Me.Label36.TabIndex = 215
        Me.Label36.Text = "Font righe"
        Me.FontRighe.Location = New System.Drawing.Point(213, 52)
        Me.FontRighe.Name = "FontRighe"
        Me.FontRighe.Size = New System.Drawing.Size(309, 23)
        Me.FontRighe.TabIndex = 216
        Me.GroupBox15.Controls.Add(Me.DimensioneCarattereRigheInStampa)
        Me.GroupBox15.Controls.Add(Me.Label38)
        Me.Label38.Location = New System.Drawing.Point(8, 84)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(200, 15)
        Me.Label38.TabIndex = 217
        Me.Label38.Text = "Dimensione carattere righe in stampa"
        Me.DimensioneCarattereRigheInStampa.Location = New System.Drawing.Point(213, 81)
        Me.DimensioneCarattereRigheInStampa.Name = "DimensioneCarattereRigheInStampa"
        Me.DimensioneCarattereRigheInStampa.Size = New System.Drawing.Size(309, 23)
        Me.DimensioneCarattereRigheInStampa.TabIndex = 218
        Me.GroupBox15.Controls.Add(Me.RigheInCorsivo)
        Me.RigheInCorsivo.Location = New System.Drawing.Point(8, 110)
        Me.RigheInCorsivo.Name = "RigheInCorsivo"
        Me.RigheInCorsivo.Size = New System.Drawing.Size(245, 20)
        Me.RigheInCorsivo.TabIndex = 219
        Me.RigheInCorsivo.Text = "Righe in corsivo"
        Me.GroupBox21.Controls.Add(Me.EsempioRighe)
        Me.EsempioRighe.Location = New System.Drawing.Point(231, 76)
        Me.EsempioRighe.Name = "EsempioRighe"
        Me.EsempioRighe.Size = New System.Drawing.Size(250, 15)
        Me.EsempioRighe.TabIndex = 220
        Me.EsempioRighe.Text = ""
        Me.EsempioRighe.AutoSize = True
        Me.GroupBox15.Controls.Add(Me.Label29)
        Me.Label29.Location = New System.Drawing.Point(8, 134)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(250, 15)
        Me.Label29.TabIndex = 221
        Me.Label29.Text = ""
        Me.Label29.AutoSize = True
        Me.GroupBox15.Controls.Add(Me.ColoreRighe)
        Me.ColoreRighe.Location = New System.Drawing.Point(258, 134)
        Me.ColoreRighe.Name = "ColoreRighe"
        Me.ColoreRighe.Size = New System.Drawing.Size(160, 24)
        Me.ColoreRighe.TabIndex = 222
        Me.ColoreRighe.Text = "Colore righe"
        Me.ColoreRighe.UseVisualStyleBackColor = True
        Me.GroupBox15.Controls.Add(Me.Label39)
        Me.Label39.Location = New System.Drawing.Point(8, 162)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(250, 15)
        Me.Label39.TabIndex = 223
        Me.Label39.Text = ""
        Me.Label39.AutoSize = True
        Me.GroupBox15.Controls.Add(Me.ColoreLinea)
        Me.ColoreLinea.Location = New System.Drawing.Point(258, 162)
        Me.ColoreLinea.Name = "ColoreLinea"
        Me.ColoreLinea.Size = New System.Drawing.Size(160, 24)
        Me.ColoreLinea.TabIndex = 224
        Me.ColoreLinea.Text = "Colore linea"
        Me.ColoreLinea.UseVisualStyleBackColor = True
        Me.GroupBox15.Location = New System.Drawing.Point(542, 384)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(530, 198)
        Me.GroupBox15.TabIndex = 225
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Righe in stampa"
        Me.TabPage1.Controls.Add(Me.GroupBox21)
        Me.GroupBox21.Controls.Add(Me.PictureBox2)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 20)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(200, 100)
        Me.PictureBox2.TabIndex = 226
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        Me.GroupBox21.Location = New System.Drawing.Point(6, 439)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(530, 205)
        Me.GroupBox21.TabIndex = 227
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Esempio"
        Me.GroupBox21.Controls.Add(Me.EsempioRagioneSociale)
        Me.EsempioRagioneSociale.Location = New System.Drawing.Point(231, 33)
        Me.EsempioRagioneSociale.Name = "EsempioRagioneSociale"
        Me.EsempioRagioneSociale.Size = New System.Drawing.Size(10, 15)
        Me.EsempioRagioneSociale.TabIndex = 228
        Me.EsempioRagioneSociale.Text = ""
        Me.EsempioRagioneSociale.AutoSize = True
        Me.TabPage1.Controls.Add(Me.GroupBox25)
        Me.GroupBox25.Controls.Add(Me.FormatoNumerazioneDocumenti)
        Me.GroupBox25.Controls.Add(Me.Label37)
        Me.Label37.Location = New System.Drawing.Point(8, 23)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(200, 15)
        Me.Label37.TabIndex = 229
        Me.Label37.Text = "Formato numerazione documenti"
        Me.FormatoNumerazioneDocumenti.Location = New System.Drawing.Point(213, 20)
        Me.FormatoNumerazioneDocumenti.Name = "FormatoNumerazioneDocumenti"
        Me.FormatoNumerazioneDocumenti.Size = New System.Drawing.Size(309, 23)
        Me.FormatoNumerazioneDocumenti.TabIndex = 230
        Me.GroupBox25.Controls.Add(Me.IT)
        Me.IT.Location = New System.Drawing.Point(8, 49)
        Me.IT.Name = "IT"
        Me.IT.Size = New System.Drawing.Size(245, 20)
        Me.IT.TabIndex = 231
        Me.IT.Text = "Prefisso IT nella partita IVA"
        Me.GroupBox25.Location = New System.Drawing.Point(6, 650)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(530, 81)
        Me.GroupBox25.TabIndex = 232
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Numerazione documenti"
        Me.TabPage1.Controls.Add(Me.GroupBox26)
        Me.GroupBox26.Controls.Add(Me.NomeCodiceIdentificativoArticoloIMEI)
        Me.NomeCodiceIdentificativoArticoloIMEI.Location = New System.Drawing.Point(8, 20)
        Me.NomeCodiceIdentificativoArticoloIMEI.Name = "NomeCodiceIdentificativoArticoloIMEI"
        Me.NomeCodiceIdentificativoArticoloIMEI.Size = New System.Drawing.Size(245, 20)
        Me.NomeCodiceIdentificativoArticoloIMEI.TabIndex = 233
        Me.NomeCodiceIdentificativoArticoloIMEI.Text = "IMEI"
        Me.GroupBox26.Controls.Add(Me.NomeCodiceIdentificativoArticoloMatricola)
        Me.NomeCodiceIdentificativoArticoloMatricola.Location = New System.Drawing.Point(258, 20)
        Me.NomeCodiceIdentificativoArticoloMatricola.Name = "NomeCodiceIdentificativoArticoloMatricola"
        Me.NomeCodiceIdentificativoArticoloMatricola.Size = New System.Drawing.Size(245, 20)
        Me.NomeCodiceIdentificativoArticoloMatricola.TabIndex = 234
        Me.NomeCodiceIdentificativoArticoloMatricola.Text = "Matricola"
        Me.GroupBox26.Controls.Add(Me.NomeCodiceIdentificativoArticoloSeriale)
        Me.NomeCodiceIdentificativoArticoloSeriale.Location = New System.Drawing.Point(8, 44)
        Me.NomeCodiceIdentificativoArticoloSeriale.Name = "NomeCodiceIdentificativoArticoloSeriale"
        Me.NomeCodiceIdentificativoArticoloSeriale.Size = New System.Drawing.Size(245, 20)
        Me.NomeCodiceIdentificativoArticoloSeriale.TabIndex = 235
        Me.NomeCodiceIdentificativoArticoloSeriale.Text = "Seriale"
        Me.GroupBox26.Location = New System.Drawing.Point(542, 588)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(530, 76)
        Me.GroupBox26.TabIndex = 236
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Codice identificativo articolo"
        Me.TabPage1.Controls.Add(Me.GroupBox28)
        Me.GroupBox28.Controls.Add(Me.Panel5)
        Me.Panel5.Location = New System.Drawing.Point(8, 20)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(514, 26)
        Me.Panel5.TabIndex = 237
        Me.Panel5.Controls.Add(Me.ImmagineImponibileAcquisto)
        Me.ImmagineImponibileAcquisto.Location = New System.Drawing.Point(4, 4)
        Me.ImmagineImponibileAcquisto.Name = "ImmagineImponibileAcquisto"
        Me.ImmagineImponibileAcquisto.Size = New System.Drawing.Size(16, 16)
        Me.ImmagineImponibileAcquisto.TabIndex = 238
        Me.ImmagineImponibileAcquisto.TabStop = False
        Me.Panel5.Controls.Add(Me.ImmagineIvatoAcquisto)
        Me.ImmagineIvatoAcquisto.Location = New System.Drawing.Point(24, 4)
        Me.ImmagineIvatoAcquisto.Name = "ImmagineIvatoAcquisto"
        Me.ImmagineIvatoAcquisto.Size = New System.Drawing.Size(16, 16)
        Me.ImmagineIvatoAcquisto.TabIndex = 239
        Me.ImmagineIvatoAcquisto.TabStop = False
        Me.Panel5.Controls.Add(Me.PredefinitoAcquisto)
        Me.PredefinitoAcquisto.Location = New System.Drawing.Point(44, 2)
        Me.PredefinitoAcquisto.Name = "PredefinitoAcquisto"
        Me.PredefinitoAcquisto.Size = New System.Drawing.Size(200, 22)
        Me.PredefinitoAcquisto.TabIndex = 240
        Me.PredefinitoAcquisto.Text = "Predefinito acquisto"
        Me.Panel5.Controls.Add(Me.PredefinitoAcquistoIvato)
        Me.PredefinitoAcquistoIvato.Location = New System.Drawing.Point(249, 2)
        Me.PredefinitoAcquistoIvato.Name = "PredefinitoAcquistoIvato"
        Me.PredefinitoAcquistoIvato.Size = New System.Drawing.Size(200, 22)
        Me.PredefinitoAcquistoIvato.TabIndex = 241
        Me.PredefinitoAcquistoIvato.Text = "Predefinito acquisto ivato"
        Me.GroupBox28.Controls.Add(Me.Panel7)
        Me.Panel7.Location = New System.Drawing.Point(8, 50)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(514, 26)
        Me.Panel7.TabIndex = 242
        Me.Panel7.Controls.Add(Me.ImmagineImponibileVendita1)
        Me.ImmagineImponibileVendita1.Location = New System.Drawing.Point(4, 4)
        Me.ImmagineImponibileVendita1.Name = "ImmagineImponibileVendita1"
        Me.ImmagineImponibileVendita1.Size = New System.Drawing.Size(16, 16)
        Me.ImmagineImponibileVendita1.TabIndex = 243
        Me.ImmagineImponibileVendita1.TabStop = False
        Me.Panel7.Controls.Add(Me.ImmagineIvatoVendita1)
        Me.ImmagineIvatoVendita1.Location = New System.Drawing.Point(24, 4)
        Me.ImmagineIvatoVendita1.Name = "ImmagineIvatoVendita1"
        Me.ImmagineIvatoVendita1.Size = New System.Drawing.Size(16, 16)
        Me.ImmagineIvatoVendita1.TabIndex = 244
        Me.ImmagineIvatoVendita1.TabStop = False
        Me.Panel7.Controls.Add(Me.PredefinitoVendita1)
        Me.PredefinitoVendita1.Location = New System.Drawing.Point(44, 2)
        Me.PredefinitoVendita1.Name = "PredefinitoVendita1"
        Me.PredefinitoVendita1.Size = New System.Drawing.Size(200, 22)
        Me.PredefinitoVendita1.TabIndex = 245
        Me.PredefinitoVendita1.Text = "Predefinito listino 1"
        Me.Panel7.Controls.Add(Me.PredefinitoVendita1Ivato)
        Me.PredefinitoVendita1Ivato.Location = New System.Drawing.Point(249, 2)
        Me.PredefinitoVendita1Ivato.Name = "PredefinitoVendita1Ivato"
        Me.PredefinitoVendita1Ivato.Size = New System.Drawing.Size(200, 22)
        Me.PredefinitoVendita1Ivato.TabIndex = 246
        Me.PredefinitoVendita1Ivato.Text = "Predefinito listino 1 ivato"
        Me.GroupBox28.Controls.Add(Me.Panel8)
        Me.Panel8.Location = New System.Drawing.Point(8, 80)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(514, 26)
        Me.Panel8.TabIndex = 247
        Me.Panel8.Controls.Add(Me.ImmagineImponibileVendita2)
        Me.ImmagineImponibileVendita2.Location = New System.Drawing.Point(4, 4)
        Me.ImmagineImponibileVendita2.Name = "ImmagineImponibileVendita2"
        Me.ImmagineImponibileVendita2.Size = New System.Drawing.Size(16, 16)
        Me.ImmagineImponibileVendita2.TabIndex = 248
        Me.ImmagineImponibileVendita2.TabStop = False
        Me.Panel8.Controls.Add(Me.ImmagineIvatoVendita2)
        Me.ImmagineIvatoVendita2.Location = New System.Drawing.Point(24, 4)
        Me.ImmagineIvatoVendita2.Name = "ImmagineIvatoVendita2"
        Me.ImmagineIvatoVendita2.Size = New System.Drawing.Size(16, 16)
        Me.ImmagineIvatoVendita2.TabIndex = 249
        Me.ImmagineIvatoVendita2.TabStop = False
        Me.Panel8.Controls.Add(Me.PredefinitoVendita2)
        Me.PredefinitoVendita2.Location = New System.Drawing.Point(44, 2)
        Me.PredefinitoVendita2.Name = "PredefinitoVendita2"
        Me.PredefinitoVendita2.Size = New System.Drawing.Size(200, 22)
        Me.PredefinitoVendita2.TabIndex = 250
        Me.PredefinitoVendita2.Text = "Predefinito listino 2"
        Me.Panel8.Controls.Add(Me.PredefinitoVendita2Ivato)
        Me.PredefinitoVendita2Ivato.Location = New System.Drawing.Point(249, 2)
        Me.PredefinitoVendita2Ivato.Name = "PredefinitoVendita2Ivato"
        Me.PredefinitoVendita2Ivato.Size = New System.Drawing.Size(200, 22)
        Me.PredefinitoVendita2Ivato.TabIndex = 251
        Me.PredefinitoVendita2Ivato.Text = "Predefinito listino 2 ivato"
        Me.GroupBox28.Controls.Add(Me.Panel9)
        Me.Panel9.Location = New System.Drawing.Point(8, 110)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(514, 26)
        Me.Panel9.TabIndex = 252
        Me.Panel9.Controls.Add(Me.ImmagineImponibileVendita3)
        Me.ImmagineImponibileVendita3.Location = New System.Drawing.Point(4, 4)
        Me.ImmagineImponibileVendita3.Name = "ImmagineImponibileVendita3"
        Me.ImmagineImponibileVendita3.Size = New System.Drawing.Size(16, 16)
        Me.ImmagineImponibileVendita3.TabIndex = 253
        Me.ImmagineImponibileVendita3.TabStop = False
        Me.Panel9.Controls.Add(Me.ImmagineIvatoVendita3)
        Me.ImmagineIvatoVendita3.Location = New System.Drawing.Point(24, 4)
        Me.ImmagineIvatoVendita3.Name = "ImmagineIvatoVendita3"
        Me.ImmagineIvatoVendita3.Size = New System.Drawing.Size(16, 16)
        Me.ImmagineIvatoVendita3.TabIndex = 254
        Me.ImmagineIvatoVendita3.TabStop = False
        Me.Panel9.Controls.Add(Me.PredefinitoVendita3)
        Me.PredefinitoVendita3.Location = New System.Drawing.Point(44, 2)
        Me.PredefinitoVendita3.Name = "PredefinitoVendita3"
        Me.PredefinitoVendita3.Size = New System.Drawing.Size(200, 22)
        Me.PredefinitoVendita3.TabIndex = 255
        Me.PredefinitoVendita3.Text = "Predefinito listino 3"
        Me.Panel9.Controls.Add(Me.PredefinitoVendita3Ivato)
        Me.PredefinitoVendita3Ivato.Location = New System.Drawing.Point(249, 2)
        Me.PredefinitoVendita3Ivato.Name = "PredefinitoVendita3Ivato"
        Me.PredefinitoVendita3Ivato.Size = New System.Drawing.Size(200, 22)
        Me.PredefinitoVendita3Ivato.TabIndex = 256
        Me.PredefinitoVendita3Ivato.Text = "Predefinito listino 3 ivato"
        Me.GroupBox28.Controls.Add(Me.Panel10)
        Me.Panel10.Location = New System.Drawing.Point(8, 140)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(514, 26)
        Me.Panel10.TabIndex = 257
        Me.Panel10.Controls.Add(Me.ImmagineImponibileVendita4)
        Me.ImmagineImponibileVendita4.Location = New System.Drawing.Point(4, 4)
        Me.ImmagineImponibileVendita4.Name = "ImmagineImponibileVendita4"
        Me.ImmagineImponibileVendita4.Size = New System.Drawing.Size(16, 16)
        Me.ImmagineImponibileVendita4.TabIndex = 258
        Me.ImmagineImponibileVendita4.TabStop = False
        Me.Panel10.Controls.Add(Me.ImmagineIvatoVendita4)
        Me.ImmagineIvatoVendita4.Location = New System.Drawing.Point(24, 4)
        Me.ImmagineIvatoVendita4.Name = "ImmagineIvatoVendita4"
        Me.ImmagineIvatoVendita4.Size = New System.Drawing.Size(16, 16)
        Me.ImmagineIvatoVendita4.TabIndex = 259
        Me.ImmagineIvatoVendita4.TabStop = False
        Me.Panel10.Controls.Add(Me.PredefinitoVendita4)
        Me.PredefinitoVendita4.Location = New System.Drawing.Point(44, 2)
        Me.PredefinitoVendita4.Name = "PredefinitoVendita4"
        Me.PredefinitoVendita4.Size = New System.Drawing.Size(200, 22)
        Me.PredefinitoVendita4.TabIndex = 260
        Me.PredefinitoVendita4.Text = "Predefinito listino 4"
        Me.Panel10.Controls.Add(Me.PredefinitoVendita4Ivato)
        Me.PredefinitoVendita4Ivato.Location = New System.Drawing.Point(249, 2)
        Me.PredefinitoVendita4Ivato.Name = "PredefinitoVendita4Ivato"
        Me.PredefinitoVendita4Ivato.Size = New System.Drawing.Size(200, 22)
        Me.PredefinitoVendita4Ivato.TabIndex = 261
        Me.PredefinitoVendita4Ivato.Text = "Predefinito listino 4 ivato"
        Me.GroupBox28.Controls.Add(Me.Panel11)
        Me.Panel11.Location = New System.Drawing.Point(8, 170)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(514, 26)
        Me.Panel11.TabIndex = 262
        Me.Panel11.Controls.Add(Me.ImmagineImponibileVendita5)
        Me.ImmagineImponibileVendita5.Location = New System.Drawing.Point(4, 4)
        Me.ImmagineImponibileVendita5.Name = "ImmagineImponibileVendita5"
        Me.ImmagineImponibileVendita5.Size = New System.Drawing.Size(16, 16)
        Me.ImmagineImponibileVendita5.TabIndex = 263
        Me.ImmagineImponibileVendita5.TabStop = False
        Me.Panel11.Controls.Add(Me.ImmagineIvatoVendita5)
        Me.ImmagineIvatoVendita5.Location = New System.Drawing.Point(24, 4)
        Me.ImmagineIvatoVendita5.Name = "ImmagineIvatoVendita5"
        Me.ImmagineIvatoVendita5.Size = New System.Drawing.Size(16, 16)
        Me.ImmagineIvatoVendita5.TabIndex = 264
        Me.ImmagineIvatoVendita5.TabStop = False
        Me.Panel11.Controls.Add(Me.PredefinitoVendita5)
        Me.PredefinitoVendita5.Location = New System.Drawing.Point(44, 2)
        Me.PredefinitoVendita5.Name = "PredefinitoVendita5"
        Me.PredefinitoVendita5.Size = New System.Drawing.Size(200, 22)
        Me.PredefinitoVendita5.TabIndex = 265
        Me.PredefinitoVendita5.Text = "Predefinito listino 5"
        Me.Panel11.Controls.Add(Me.PredefinitoVendita5Ivato)
        Me.PredefinitoVendita5Ivato.Location = New System.Drawing.Point(249, 2)
        Me.PredefinitoVendita5Ivato.Name = "PredefinitoVendita5Ivato"
        Me.PredefinitoVendita5Ivato.Size = New System.Drawing.Size(200, 22)
        Me.PredefinitoVendita5Ivato.TabIndex = 266
        Me.PredefinitoVendita5Ivato.Text = "Predefinito listino 5 ivato"
        Me.Panel11.Controls.Add(Me.Label51)
        Me.Label51.Location = New System.Drawing.Point(454, 4)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(10, 15)
        Me.Label51.TabIndex = 267
        Me.Label51.Text = ""
        Me.Label51.AutoSize = True
        Me.Panel11.Controls.Add(Me.Label52)
        Me.Label52.Location = New System.Drawing.Point(468, 4)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(10, 15)
        Me.Label52.TabIndex = 268
        Me.Label52.Text = ""
        Me.Label52.AutoSize = True
        Me.Panel11.Controls.Add(Me.Label53)
        Me.Label53.Location = New System.Drawing.Point(482, 4)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(10, 15)
        Me.Label53.TabIndex = 269
        Me.Label53.Text = ""
        Me.Label53.AutoSize = True
        Me.Panel11.Controls.Add(Me.Label54)
        Me.Label54.Location = New System.Drawing.Point(496, 4)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(10, 15)
        Me.Label54.TabIndex = 270
        Me.Label54.Text = ""
        Me.Label54.AutoSize = True
        Me.Panel11.Controls.Add(Me.Label55)
        Me.Label55.Location = New System.Drawing.Point(510, 4)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(10, 15)
        Me.Label55.TabIndex = 271
        Me.Label55.Text = ""
        Me.Label55.AutoSize = True
        Me.Panel11.Controls.Add(Me.Label56)
        Me.Label56.Location = New System.Drawing.Point(524, 4)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(10, 15)
        Me.Label56.TabIndex = 272
        Me.Label56.Text = ""
        Me.Label56.AutoSize = True
        Me.GroupBox28.Controls.Add(Me.ImmagineNoPredefinito)
        Me.ImmagineNoPredefinito.Location = New System.Drawing.Point(8, 200)
        Me.ImmagineNoPredefinito.Name = "ImmagineNoPredefinito"
        Me.ImmagineNoPredefinito.Size = New System.Drawing.Size(16, 16)
        Me.ImmagineNoPredefinito.TabIndex = 273
        Me.ImmagineNoPredefinito.TabStop = False
        Me.GroupBox28.Controls.Add(Me.ImmaginePredefinito)
        Me.ImmaginePredefinito.Location = New System.Drawing.Point(8, 220)
        Me.ImmaginePredefinito.Name = "ImmaginePredefinito"
        Me.ImmaginePredefinito.Size = New System.Drawing.Size(16, 16)
        Me.ImmaginePredefinito.TabIndex = 274
        Me.ImmaginePredefinito.TabStop = False
        Me.GroupBox28.Controls.Add(Me.Label61)
        Me.Label61.Location = New System.Drawing.Point(8, 240)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(250, 15)
        Me.Label61.TabIndex = 275
        Me.Label61.Text = ""
        Me.Label61.AutoSize = True
        Me.GroupBox28.Controls.Add(Me.Label60)
        Me.Label60.Location = New System.Drawing.Point(258, 240)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(250, 15)
        Me.Label60.TabIndex = 276
        Me.Label60.Text = ""
        Me.Label60.AutoSize = True
        Me.GroupBox28.Controls.Add(Me.Label58)
        Me.Label58.Location = New System.Drawing.Point(8, 258)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(250, 15)
        Me.Label58.TabIndex = 277
        Me.Label58.Text = ""
        Me.Label58.AutoSize = True
        Me.GroupBox28.Location = New System.Drawing.Point(6, 737)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(530, 284)
        Me.GroupBox28.TabIndex = 278
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Listino predefinito"
        Me.TabPage1.Controls.Add(Me.GroupBox29)
        Me.GroupBox29.Controls.Add(Me.ImpostaParametriDefault)
        Me.ImpostaParametriDefault.Location = New System.Drawing.Point(8, 20)
        Me.ImpostaParametriDefault.Name = "ImpostaParametriDefault"
        Me.ImpostaParametriDefault.Size = New System.Drawing.Size(160, 24)
        Me.ImpostaParametriDefault.TabIndex = 279
        Me.ImpostaParametriDefault.Text = "Imposta parametri default"
        Me.ImpostaParametriDefault.UseVisualStyleBackColor = True
        Me.GroupBox29.Controls.Add(Me.Label42)
        Me.Label42.Location = New System.Drawing.Point(173, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(250, 15)
        Me.Label42.TabIndex = 280
        Me.Label42.Text = ""
        Me.Label42.AutoSize = True
        Me.GroupBox29.Controls.Add(Me.DimensioneCarattereRigheDocumento)
        Me.GroupBox29.Controls.Add(Me.Label59)
        Me.Label59.Location = New System.Drawing.Point(8, 51)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(200, 15)
        Me.Label59.TabIndex = 281
        Me.Label59.Text = "Dimensione carattere righe documento"
        Me.DimensioneCarattereRigheDocumento.Location = New System.Drawing.Point(213, 48)
        Me.DimensioneCarattereRigheDocumento.Name = "DimensioneCarattereRigheDocumento"
        Me.DimensioneCarattereRigheDocumento.Size = New System.Drawing.Size(309, 23)
        Me.DimensioneCarattereRigheDocumento.TabIndex = 282
        Me.GroupBox29.Controls.Add(Me.DimensioneCarattereDescrizioneModelloSemplificato)
        Me.GroupBox29.Controls.Add(Me.Label57)
        Me.Label57.Location = New System.Drawing.Point(8, 80)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(200, 15)
        Me.Label57.TabIndex = 283
        Me.Label57.Text = "Dimensione carattere descrizione modello semplificato"
        Me.DimensioneCarattereDescrizioneModelloSemplificato.Location = New System.Drawing.Point(213, 77)
        Me.DimensioneCarattereDescrizioneModelloSemplificato.Name = "DimensioneCarattereDescrizioneModelloSemplificato"
        Me.DimensioneCarattereDescrizioneModelloSemplificato.Size = New System.Drawing.Size(309, 23)
        Me.DimensioneCarattereDescrizioneModelloSemplificato.TabIndex = 284
        Me.GroupBox29.Controls.Add(Me.Label63)
        Me.Label63.Location = New System.Drawing.Point(8, 106)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(250, 15)
        Me.Label63.TabIndex = 285
        Me.Label63.Text = ""
        Me.Label63.AutoSize = True
        Me.GroupBox29.Controls.Add(Me.DimensioneCarattereOggettoModelloSemplificato)
        Me.GroupBox29.Controls.Add(Me.Label62)
        Me.Label62.Location = New System.Drawing.Point(8, 127)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(200, 15)
        Me.Label62.TabIndex = 286
        Me.Label62.Text = "Dimensione carattere oggetto modello semplificato"
        Me.DimensioneCarattereOggettoModelloSemplificato.Location = New System.Drawing.Point(213, 124)
        Me.DimensioneCarattereOggettoModelloSemplificato.Name = "DimensioneCarattereOggettoModelloSemplificato"
        Me.DimensioneCarattereOggettoModelloSemplificato.Size = New System.Drawing.Size(309, 23)
        Me.DimensioneCarattereOggettoModelloSemplificato.TabIndex = 287
        Me.GroupBox29.Controls.Add(Me.Label64)
        Me.Label64.Location = New System.Drawing.Point(8, 153)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(250, 15)
        Me.Label64.TabIndex = 288
        Me.Label64.Text = ""
        Me.Label64.AutoSize = True
        Me.GroupBox29.Controls.Add(Me.SezioneTotaliInMinuscolo)
        Me.SezioneTotaliInMinuscolo.Location = New System.Drawing.Point(258, 153)
        Me.SezioneTotaliInMinuscolo.Name = "SezioneTotaliInMinuscolo"
        Me.SezioneTotaliInMinuscolo.Size = New System.Drawing.Size(245, 20)
        Me.SezioneTotaliInMinuscolo.TabIndex = 289
        Me.SezioneTotaliInMinuscolo.Text = "Sezione totali in minuscolo"
        Me.GroupBox29.Controls.Add(Me.Label68)
        Me.Label68.Location = New System.Drawing.Point(8, 177)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(250, 15)
        Me.Label68.TabIndex = 290
        Me.Label68.Text = ""
        Me.Label68.AutoSize = True
        Me.GroupBox29.Location = New System.Drawing.Point(542, 670)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(530, 203)
        Me.GroupBox29.TabIndex = 291
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "Caratteri documento"
        Me.TabPage1.Controls.Add(Me.GroupBox43)
        Me.GroupBox43.Controls.Add(Me.MetodoDiCompressioneFile)
        Me.MetodoDiCompressioneFile.Location = New System.Drawing.Point(213, 20)
        Me.MetodoDiCompressioneFile.Name = "MetodoDiCompressioneFile"
        Me.MetodoDiCompressioneFile.Size = New System.Drawing.Size(309, 23)
        Me.MetodoDiCompressioneFile.TabIndex = 292
        Me.GroupBox43.Location = New System.Drawing.Point(542, 879)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(530, 57)
        Me.GroupBox43.TabIndex = 293
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "Compressione file"
        Me.TabPage1.Controls.Add(Me.TabControl3)
        Me.TabControl3.Location = New System.Drawing.Point(542, 942)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.Size = New System.Drawing.Size(530, 230)
        Me.TabControl3.TabIndex = 294
        Me.TabControl3.Controls.Add(Me.TabPage6)
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.TabIndex = 295
        Me.TabPage6.Text = "Immagine fine pagina A4"
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.TabPage6.Controls.Add(Me.VisualizzaImmagineFinePaginaInDocumenti)
        Me.VisualizzaImmagineFinePaginaInDocumenti.Location = New System.Drawing.Point(6, 8)
        Me.VisualizzaImmagineFinePaginaInDocumenti.Name = "VisualizzaImmagineFinePaginaInDocumenti"
        Me.VisualizzaImmagineFinePaginaInDocumenti.Size = New System.Drawing.Size(400, 23)
        Me.VisualizzaImmagineFinePaginaInDocumenti.TabIndex = 296
        Me.VisualizzaImmagineFinePaginaInDocumenti.Text = "Visualizza immagine fine pagina nei documenti"
        Me.TabPage6.Controls.Add(Me.Label41)
        Me.Label41.Location = New System.Drawing.Point(412, 8)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(10, 15)
        Me.Label41.TabIndex = 297
        Me.Label41.Text = ""
        Me.Label41.AutoSize = True
        Me.TabPage6.Controls.Add(Me.PercorsoImmagineFinePagina)
        Me.PercorsoImmagineFinePagina.Location = New System.Drawing.Point(338, 38)
        Me.PercorsoImmagineFinePagina.Name = "PercorsoImmagineFinePagina"
        Me.PercorsoImmagineFinePagina.Size = New System.Drawing.Size(170, 23)
        Me.PercorsoImmagineFinePagina.TabIndex = 298
        Me.TabPage6.Controls.Add(Me.ImmagineFinePaginaDocumenti)
        Me.ImmagineFinePaginaDocumenti.Location = New System.Drawing.Point(6, 67)
        Me.ImmagineFinePaginaDocumenti.Name = "ImmagineFinePaginaDocumenti"
        Me.ImmagineFinePaginaDocumenti.Size = New System.Drawing.Size(502, 120)
        Me.ImmagineFinePaginaDocumenti.TabIndex = 299
        Me.ImmagineFinePaginaDocumenti.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImmagineFinePaginaDocumenti.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TabPage6.Controls.Add(Me.CancellaImmagineFinePagina)
        Me.CancellaImmagineFinePagina.Location = New System.Drawing.Point(172, 37)
        Me.CancellaImmagineFinePagina.Name = "CancellaImmagineFinePagina"
        Me.CancellaImmagineFinePagina.Size = New System.Drawing.Size(160, 24)
        Me.CancellaImmagineFinePagina.TabIndex = 300
        Me.CancellaImmagineFinePagina.Text = "Cancella immagine"
        Me.CancellaImmagineFinePagina.UseVisualStyleBackColor = True
        Me.TabPage6.Controls.Add(Me.SelezionaImmagineFinePagina)
        Me.SelezionaImmagineFinePagina.Location = New System.Drawing.Point(6, 37)
        Me.SelezionaImmagineFinePagina.Name = "SelezionaImmagineFinePagina"
        Me.SelezionaImmagineFinePagina.Size = New System.Drawing.Size(160, 24)
        Me.SelezionaImmagineFinePagina.TabIndex = 301
        Me.SelezionaImmagineFinePagina.Text = "Seleziona immagine"
        Me.SelezionaImmagineFinePagina.UseVisualStyleBackColor = True
        Me.TabPage6.Controls.Add(Me.CopriImmagine)
        Me.CopriImmagine.Location = New System.Drawing.Point(6, 67)
        Me.CopriImmagine.Name = "CopriImmagine"
        Me.CopriImmagine.Size = New System.Drawing.Size(502, 120)
        Me.CopriImmagine.TabIndex = 302
        Me.TabControl3.Controls.Add(Me.TabPage7)
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.TabIndex = 303
        Me.TabPage7.Text = "Immagine fine pagina A5"
        Me.TabPage7.UseVisualStyleBackColor = True
        Me.TabPage7.Controls.Add(Me.Label44)
        Me.Label44.Location = New System.Drawing.Point(6, 8)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(10, 15)
        Me.Label44.TabIndex = 304
        Me.Label44.Text = ""
        Me.Label44.AutoSize = True
        Me.TabPage7.Controls.Add(Me.SelezionaImmagineFinePaginaA5)
        Me.SelezionaImmagineFinePaginaA5.Location = New System.Drawing.Point(6, 8)
        Me.SelezionaImmagineFinePaginaA5.Name = "SelezionaImmagineFinePaginaA5"
        Me.SelezionaImmagineFinePaginaA5.Size = New System.Drawing.Size(160, 24)
        Me.SelezionaImmagineFinePaginaA5.TabIndex = 305
        Me.SelezionaImmagineFinePaginaA5.Text = "Seleziona immagine"
        Me.SelezionaImmagineFinePaginaA5.UseVisualStyleBackColor = True
        Me.TabPage7.Controls.Add(Me.PercorsoImmagineFinePaginaA5)
        Me.PercorsoImmagineFinePaginaA5.Location = New System.Drawing.Point(338, 9)
        Me.PercorsoImmagineFinePaginaA5.Name = "PercorsoImmagineFinePaginaA5"
        Me.PercorsoImmagineFinePaginaA5.Size = New System.Drawing.Size(170, 23)
        Me.PercorsoImmagineFinePaginaA5.TabIndex = 306
        Me.TabPage7.Controls.Add(Me.CancellaImmagineFinePaginaA5)
        Me.CancellaImmagineFinePaginaA5.Location = New System.Drawing.Point(172, 8)
        Me.CancellaImmagineFinePaginaA5.Name = "CancellaImmagineFinePaginaA5"
        Me.CancellaImmagineFinePaginaA5.Size = New System.Drawing.Size(160, 24)
        Me.CancellaImmagineFinePaginaA5.TabIndex = 307
        Me.CancellaImmagineFinePaginaA5.Text = "Cancella immagine"
        Me.CancellaImmagineFinePaginaA5.UseVisualStyleBackColor = True
        Me.TabPage7.Controls.Add(Me.ImmagineFinePaginaDocumentiA5)
        Me.ImmagineFinePaginaDocumentiA5.Location = New System.Drawing.Point(6, 38)
        Me.ImmagineFinePaginaDocumentiA5.Name = "ImmagineFinePaginaDocumentiA5"
        Me.ImmagineFinePaginaDocumentiA5.Size = New System.Drawing.Size(502, 149)
        Me.ImmagineFinePaginaDocumentiA5.TabIndex = 308
        Me.ImmagineFinePaginaDocumentiA5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImmagineFinePaginaDocumentiA5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TabPage7.Controls.Add(Me.CopriImmagineA5)
        Me.CopriImmagineA5.Location = New System.Drawing.Point(6, 38)
        Me.CopriImmagineA5.Name = "CopriImmagineA5"
        Me.CopriImmagineA5.Size = New System.Drawing.Size(502, 149)
        Me.CopriImmagineA5.TabIndex = 309
        Me.TabControl1.Controls.Add(Me.TabPage5)
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.TabIndex = 310
        Me.TabPage5.Text = "Ritenute e contributi"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabPage5.Controls.Add(Me.TabControl2)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.TabIndex = 311
        Me.TabControl2.Controls.Add(Me.TabPage2)
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.TabIndex = 312
        Me.TabPage2.Text = "Ritenuta d'acconto"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Controls.Add(Me.GroupBox14)
        Me.GroupBox14.Controls.Add(Me.RitenutaAccontoProposta)
        Me.GroupBox14.Controls.Add(Me.Label30)
        Me.Label30.Location = New System.Drawing.Point(8, 23)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(200, 15)
        Me.Label30.TabIndex = 313
        Me.Label30.Text = "Ritenuta acconto proposta"
        Me.RitenutaAccontoProposta.Location = New System.Drawing.Point(213, 20)
        Me.RitenutaAccontoProposta.Name = "RitenutaAccontoProposta"
        Me.RitenutaAccontoProposta.Size = New System.Drawing.Size(309, 23)
        Me.RitenutaAccontoProposta.TabIndex = 314
        Me.GroupBox14.Controls.Add(Me.PercentualeCalcoloRitenutaProposta)
        Me.GroupBox14.Controls.Add(Me.Label67)
        Me.Label67.Location = New System.Drawing.Point(8, 52)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(200, 15)
        Me.Label67.TabIndex = 315
        Me.Label67.Text = "Percentuale calcolo ritenuta proposta"
        Me.PercentualeCalcoloRitenutaProposta.Location = New System.Drawing.Point(213, 49)
        Me.PercentualeCalcoloRitenutaProposta.Name = "PercentualeCalcoloRitenutaProposta"
        Me.PercentualeCalcoloRitenutaProposta.Size = New System.Drawing.Size(309, 23)
        Me.PercentualeCalcoloRitenutaProposta.TabIndex = 316
        Me.GroupBox14.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(530, 86)
        Me.GroupBox14.TabIndex = 317
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Ritenuta d'acconto"
        Me.Label32.Location = New System.Drawing.Point(8, 79)
        Me.Label32.Name = "Label32"
        Me.Label32.Visible = True
        Me.Label32.Size = New System.Drawing.Size(200, 15)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Comando"
        Me.Label32.AutoSize = False
        Me.TabPage2.Controls.Add(Me.Label76)
        Me.Label76.Location = New System.Drawing.Point(542, 8)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(10, 15)
        Me.Label76.TabIndex = 319
        Me.Label76.Text = ""
        Me.Label76.AutoSize = True
        Me.TabPage2.Controls.Add(Me.GroupBox37)
        Me.GroupBox37.Controls.Add(Me.AbilitaMacro)
        Me.AbilitaMacro.Location = New System.Drawing.Point(8, 20)
        Me.AbilitaMacro.Name = "AbilitaMacro"
        Me.AbilitaMacro.Size = New System.Drawing.Size(245, 20)
        Me.AbilitaMacro.TabIndex = 320
        Me.AbilitaMacro.Text = "Abilita macro"
        Me.GroupBox37.Location = New System.Drawing.Point(542, 8)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(530, 52)
        Me.GroupBox37.TabIndex = 321
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "Macro"
        Me.TabPage2.Controls.Add(Me.GroupBoxMacro)
        Me.GroupBoxMacro.Controls.Add(Me.AbilitaRitenutaMacroINPS)
        Me.AbilitaRitenutaMacroINPS.Location = New System.Drawing.Point(8, 20)
        Me.AbilitaRitenutaMacroINPS.Name = "AbilitaRitenutaMacroINPS"
        Me.AbilitaRitenutaMacroINPS.Size = New System.Drawing.Size(245, 20)
        Me.AbilitaRitenutaMacroINPS.TabIndex = 322
        Me.AbilitaRitenutaMacroINPS.Text = "Abilita ritenuta macro INPS"
        Me.GroupBoxMacro.Controls.Add(Me.AbilitaRitenutaCassaMacro)
        Me.AbilitaRitenutaCassaMacro.Location = New System.Drawing.Point(258, 20)
        Me.AbilitaRitenutaCassaMacro.Name = "AbilitaRitenutaCassaMacro"
        Me.AbilitaRitenutaCassaMacro.Size = New System.Drawing.Size(245, 20)
        Me.AbilitaRitenutaCassaMacro.TabIndex = 323
        Me.AbilitaRitenutaCassaMacro.Text = "Abilita ritenuta cassa macro"
        Me.GroupBoxMacro.Controls.Add(Me.InserisciINPSMacro)
        Me.InserisciINPSMacro.Location = New System.Drawing.Point(8, 44)
        Me.InserisciINPSMacro.Name = "InserisciINPSMacro"
        Me.InserisciINPSMacro.Size = New System.Drawing.Size(245, 20)
        Me.InserisciINPSMacro.TabIndex = 324
        Me.InserisciINPSMacro.Text = "Inserisci INPS macro"
        Me.GroupBoxMacro.Controls.Add(Me.InserisciCassaMacro)
        Me.InserisciCassaMacro.Location = New System.Drawing.Point(258, 44)
        Me.InserisciCassaMacro.Name = "InserisciCassaMacro"
        Me.InserisciCassaMacro.Size = New System.Drawing.Size(245, 20)
        Me.InserisciCassaMacro.TabIndex = 325
        Me.InserisciCassaMacro.Text = "Inserisci cassa macro"
        Me.GroupBoxMacro.Controls.Add(Me.ApplicaRitenutaATutteLeRigheMacro)
        Me.ApplicaRitenutaATutteLeRigheMacro.Location = New System.Drawing.Point(8, 68)
        Me.ApplicaRitenutaATutteLeRigheMacro.Name = "ApplicaRitenutaATutteLeRigheMacro"
        Me.ApplicaRitenutaATutteLeRigheMacro.Size = New System.Drawing.Size(245, 20)
        Me.ApplicaRitenutaATutteLeRigheMacro.TabIndex = 326
        Me.ApplicaRitenutaATutteLeRigheMacro.Text = "Applica ritenuta a tutte le righe macro"
        Me.GroupBoxMacro.Location = New System.Drawing.Point(542, 66)
        Me.GroupBoxMacro.Name = "GroupBoxMacro"
        Me.GroupBoxMacro.Size = New System.Drawing.Size(530, 100)
        Me.GroupBoxMacro.TabIndex = 327
        Me.GroupBoxMacro.TabStop = False
        Me.GroupBoxMacro.Text = "Opzioni macro"
        Me.TabControl2.Controls.Add(Me.TabPage3)
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.TabIndex = 328
        Me.TabPage3.Text = "Cassa previdenziale e INPS"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.Controls.Add(Me.GroupBox33)
        Me.GroupBox33.Controls.Add(Me.PercentualeContributoCassaPrevidenziale)
        Me.GroupBox33.Controls.Add(Me.Label74)
        Me.Label74.Location = New System.Drawing.Point(8, 23)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(200, 15)
        Me.Label74.TabIndex = 329
        Me.Label74.Text = "Percentuale contributo cassa previdenziale"
        Me.PercentualeContributoCassaPrevidenziale.Location = New System.Drawing.Point(213, 20)
        Me.PercentualeContributoCassaPrevidenziale.Name = "PercentualeContributoCassaPrevidenziale"
        Me.PercentualeContributoCassaPrevidenziale.Size = New System.Drawing.Size(309, 23)
        Me.PercentualeContributoCassaPrevidenziale.TabIndex = 330
        Me.GroupBox33.Controls.Add(Me.Label73)
        Me.Label73.Location = New System.Drawing.Point(8, 49)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(250, 15)
        Me.Label73.TabIndex = 331
        Me.Label73.Text = ""
        Me.Label73.AutoSize = True
        Me.GroupBox33.Controls.Add(Me.PercentualeRivalsaINPS)
        Me.GroupBox33.Controls.Add(Me.Label72)
        Me.Label72.Location = New System.Drawing.Point(8, 70)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(200, 15)
        Me.Label72.TabIndex = 332
        Me.Label72.Text = "Percentuale rivalsa INPS"
        Me.PercentualeRivalsaINPS.Location = New System.Drawing.Point(213, 67)
        Me.PercentualeRivalsaINPS.Name = "PercentualeRivalsaINPS"
        Me.PercentualeRivalsaINPS.Size = New System.Drawing.Size(309, 23)
        Me.PercentualeRivalsaINPS.TabIndex = 333
        Me.GroupBox33.Controls.Add(Me.CodiceRigaContributoCassaPrevidenziale)
        Me.GroupBox33.Controls.Add(Me.Label66)
        Me.Label66.Location = New System.Drawing.Point(8, 99)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(200, 15)
        Me.Label66.TabIndex = 334
        Me.Label66.Text = "Codice riga contributo cassa previdenziale"
        Me.CodiceRigaContributoCassaPrevidenziale.Location = New System.Drawing.Point(213, 96)
        Me.CodiceRigaContributoCassaPrevidenziale.Name = "CodiceRigaContributoCassaPrevidenziale"
        Me.CodiceRigaContributoCassaPrevidenziale.Size = New System.Drawing.Size(309, 23)
        Me.CodiceRigaContributoCassaPrevidenziale.TabIndex = 335
        Me.GroupBox33.Controls.Add(Me.CodiceRigaRivalsaINPS)
        Me.GroupBox33.Controls.Add(Me.Label65)
        Me.Label65.Location = New System.Drawing.Point(8, 128)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(200, 15)
        Me.Label65.TabIndex = 336
        Me.Label65.Text = "Codice riga rivalsa INPS"
        Me.CodiceRigaRivalsaINPS.Location = New System.Drawing.Point(213, 125)
        Me.CodiceRigaRivalsaINPS.Name = "CodiceRigaRivalsaINPS"
        Me.CodiceRigaRivalsaINPS.Size = New System.Drawing.Size(309, 23)
        Me.CodiceRigaRivalsaINPS.TabIndex = 337
        Me.GroupBox33.Controls.Add(Me.TipoCassaFatturaPA)
        Me.GroupBox33.Controls.Add(Me.Label75)
        Me.Label75.Location = New System.Drawing.Point(8, 157)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(200, 15)
        Me.Label75.TabIndex = 338
        Me.Label75.Text = "Tipo cassa fattura PA"
        Me.TipoCassaFatturaPA.Location = New System.Drawing.Point(213, 154)
        Me.TipoCassaFatturaPA.Name = "TipoCassaFatturaPA"
        Me.TipoCassaFatturaPA.Size = New System.Drawing.Size(309, 23)
        Me.TipoCassaFatturaPA.TabIndex = 339
        Me.TipoCassaFatturaPA.Items.AddRange(New Object() {"", "TC01", "TC02", "TC03", "TC04", "TC05", "TC06", "TC07", "TC08", "TC09", "TC10", "TC11", "TC12", "TC13", "TC14", "TC15", "TC16", "TC17", "TC18", "TC19", "TC20", "TC21", "TC22"})
        Me.GroupBox33.Controls.Add(Me.TipoCassaINPSFatturaPA)
        Me.GroupBox33.Controls.Add(Me.Label77)
        Me.Label77.Location = New System.Drawing.Point(8, 186)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(200, 15)
        Me.Label77.TabIndex = 340
        Me.Label77.Text = "Tipo cassa INPS fattura PA"
        Me.TipoCassaINPSFatturaPA.Location = New System.Drawing.Point(213, 183)
        Me.TipoCassaINPSFatturaPA.Name = "TipoCassaINPSFatturaPA"
        Me.TipoCassaINPSFatturaPA.Size = New System.Drawing.Size(309, 23)
        Me.TipoCassaINPSFatturaPA.TabIndex = 341
        Me.GroupBox33.Controls.Add(Me.Label78)
        Me.Label78.Location = New System.Drawing.Point(8, 212)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(250, 15)
        Me.Label78.TabIndex = 342
        Me.Label78.Text = ""
        Me.Label78.AutoSize = True
        Me.GroupBox33.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(530, 238)
        Me.GroupBox33.TabIndex = 343
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Cassa previdenziale e rivalsa INPS"
        Me.TabPage3.Controls.Add(Me.Label71)
        Me.Label71.Location = New System.Drawing.Point(542, 8)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(10, 15)
        Me.Label71.TabIndex = 344
        Me.Label71.Text = ""
        Me.Label71.AutoSize = True
        Me.TabControl2.Controls.Add(Me.TabPage4)
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.TabIndex = 345
        Me.TabPage4.Text = "Enasarco"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.Controls.Add(Me.GroupBox42)
        Me.GroupBox42.Controls.Add(Me.AbilitaGestioneEnasarco)
        Me.AbilitaGestioneEnasarco.Location = New System.Drawing.Point(8, 20)
        Me.AbilitaGestioneEnasarco.Name = "AbilitaGestioneEnasarco"
        Me.AbilitaGestioneEnasarco.Size = New System.Drawing.Size(245, 20)
        Me.AbilitaGestioneEnasarco.TabIndex = 348
        Me.AbilitaGestioneEnasarco.Text = "Abilita gestione enasarco"
        Me.GroupBox42.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(530, 50)
        Me.GroupBox42.TabIndex = 350
        Me.GroupBox42.TabStop = False
        Me.GroupBox42.Text = "Enasarco"
        Me.TabPage4.Controls.Add(Me.GroupBoxEnasarco)
        Me.GroupBoxEnasarco.Controls.Add(Me.Label95)
        Me.Label95.Location = New System.Drawing.Point(8, 20)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(514, 15)
        Me.Label95.TabIndex = 345
        Me.Label95.Text = "Anno, percentuale, su % dell'imponibile e massimale"
        Me.GroupBoxEnasarco.Controls.Add(Me.AnnoEnasarco)
        Me.AnnoEnasarco.Location = New System.Drawing.Point(8, 40)
        Me.AnnoEnasarco.Name = "AnnoEnasarco"
        Me.AnnoEnasarco.Size = New System.Drawing.Size(115, 23)
        Me.AnnoEnasarco.TabIndex = 346
        Me.GroupBoxEnasarco.Controls.Add(Me.EnasarcoProposto)
        Me.EnasarcoProposto.Location = New System.Drawing.Point(123, 40)
        Me.EnasarcoProposto.Name = "EnasarcoProposto"
        Me.EnasarcoProposto.Size = New System.Drawing.Size(115, 23)
        Me.EnasarcoProposto.TabIndex = 347
        Me.GroupBoxEnasarco.Controls.Add(Me.PercentualeCalcoloEnasarcoProposto)
        Me.PercentualeCalcoloEnasarcoProposto.Location = New System.Drawing.Point(238, 40)
        Me.PercentualeCalcoloEnasarcoProposto.Name = "PercentualeCalcoloEnasarcoProposto"
        Me.PercentualeCalcoloEnasarcoProposto.Size = New System.Drawing.Size(115, 23)
        Me.PercentualeCalcoloEnasarcoProposto.TabIndex = 348
        Me.GroupBoxEnasarco.Controls.Add(Me.MassimaleEnasarco)
        Me.MassimaleEnasarco.Location = New System.Drawing.Point(353, 40)
        Me.MassimaleEnasarco.Name = "MassimaleEnasarco"
        Me.MassimaleEnasarco.Size = New System.Drawing.Size(115, 23)
        Me.MassimaleEnasarco.TabIndex = 349
        Me.GroupBoxEnasarco.Controls.Add(Me.GrigliaEnasarco)
        Me.GrigliaEnasarco.Location = New System.Drawing.Point(8, 64)
        Me.GrigliaEnasarco.Name = "GrigliaEnasarco"
        Me.GrigliaEnasarco.Size = New System.Drawing.Size(514, 185)
        Me.GrigliaEnasarco.TabIndex = 353
        Me.GrigliaEnasarco.AllowUserToAddRows = False
        Me.GrigliaEnasarco.AllowUserToDeleteRows = False
        Me.GrigliaEnasarco.ReadOnly = True
        Me.GrigliaEnasarco.RowHeadersVisible = False
        Me.GrigliaEnasarco.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GroupBoxEnasarco.Controls.Add(Me.ResetCampiEnasarco)
        Me.ResetCampiEnasarco.Location = New System.Drawing.Point(8, 255)
        Me.ResetCampiEnasarco.Name = "ResetCampiEnasarco"
        Me.ResetCampiEnasarco.Size = New System.Drawing.Size(160, 24)
        Me.ResetCampiEnasarco.TabIndex = 354
        Me.ResetCampiEnasarco.Text = "Reset campi enasarco"
        Me.ResetCampiEnasarco.UseVisualStyleBackColor = True
        Me.GroupBoxEnasarco.Controls.Add(Me.InserisciEnasarco)
        Me.InserisciEnasarco.Location = New System.Drawing.Point(173, 255)
        Me.InserisciEnasarco.Name = "InserisciEnasarco"
        Me.InserisciEnasarco.Size = New System.Drawing.Size(160, 24)
        Me.InserisciEnasarco.TabIndex = 355
        Me.InserisciEnasarco.Text = "Inserisci enasarco"
        Me.InserisciEnasarco.UseVisualStyleBackColor = True
        Me.GroupBoxEnasarco.Controls.Add(Me.Button2)
        Me.Button2.Location = New System.Drawing.Point(338, 255)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(160, 24)
        Me.Button2.TabIndex = 356
        Me.Button2.Text = ""
        Me.Button2.Visible = False
        Me.Button2.UseVisualStyleBackColor = True
        Me.GroupBoxEnasarco.Controls.Add(Me.IndiceEnasarco)
        Me.GroupBoxEnasarco.Controls.Add(Me.Label84)
        Me.Label84.Location = New System.Drawing.Point(8, 286)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(200, 15)
        Me.Label84.TabIndex = 357
        Me.Label84.Text = "Indice enasarco"
        Me.Label84.Visible = False
        Me.IndiceEnasarco.Location = New System.Drawing.Point(213, 283)
        Me.IndiceEnasarco.Name = "IndiceEnasarco"
        Me.IndiceEnasarco.Size = New System.Drawing.Size(309, 23)
        Me.IndiceEnasarco.TabIndex = 358
        Me.IndiceEnasarco.Visible = False
        Me.GroupBoxEnasarco.Location = New System.Drawing.Point(542, 8)
        Me.GroupBoxEnasarco.Name = "GroupBoxEnasarco"
        Me.GroupBoxEnasarco.Size = New System.Drawing.Size(530, 320)
        Me.GroupBoxEnasarco.TabIndex = 359
        Me.GroupBoxEnasarco.TabStop = False
        Me.GroupBoxEnasarco.Text = "Tabella Enasarco"
        Me.TabControl1.Controls.Add(Me.TabUtentiMobili)
        '
        'TabUtentiMobili
        '
        Me.TabUtentiMobili.AutoScroll = True
        Me.TabUtentiMobili.Location = New System.Drawing.Point(4, 24)
        Me.TabUtentiMobili.Name = "TabUtentiMobili"
        Me.TabUtentiMobili.Padding = New System.Windows.Forms.Padding(3)
        Me.TabUtentiMobili.TabIndex = 360
        Me.TabUtentiMobili.Text = "Utenti dispositivi mobili"
        Me.TabUtentiMobili.UseVisualStyleBackColor = True
        Me.TabUtentiMobili.Controls.Add(Me.GroupBox30)
        Me.GroupBox30.Controls.Add(Me.Button4)
        Me.Button4.Location = New System.Drawing.Point(8, 20)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(160, 24)
        Me.Button4.TabIndex = 361
        Me.Button4.Text = ""
        Me.Button4.UseVisualStyleBackColor = True
        Me.GroupBox30.Controls.Add(Me.InserisciUtenteDispositiviMobili)
        Me.InserisciUtenteDispositiviMobili.Location = New System.Drawing.Point(173, 20)
        Me.InserisciUtenteDispositiviMobili.Name = "InserisciUtenteDispositiviMobili"
        Me.InserisciUtenteDispositiviMobili.Size = New System.Drawing.Size(160, 24)
        Me.InserisciUtenteDispositiviMobili.TabIndex = 362
        Me.InserisciUtenteDispositiviMobili.Text = "Inserisci utente dispositivi mobili"
        Me.InserisciUtenteDispositiviMobili.UseVisualStyleBackColor = True
        Me.GroupBox30.Controls.Add(Me.IndiceUtenteDispositiviMobili)
        Me.IndiceUtenteDispositiviMobili.Location = New System.Drawing.Point(213, 48)
        Me.IndiceUtenteDispositiviMobili.Name = "IndiceUtenteDispositiviMobili"
        Me.IndiceUtenteDispositiviMobili.Size = New System.Drawing.Size(309, 23)
        Me.IndiceUtenteDispositiviMobili.TabIndex = 363
        Me.IndiceUtenteDispositiviMobili.Visible = False
        Me.GroupBox30.Controls.Add(Me.Utente)
        Me.Utente.Location = New System.Drawing.Point(213, 77)
        Me.Utente.Name = "Utente"
        Me.Utente.Size = New System.Drawing.Size(309, 23)
        Me.Utente.TabIndex = 364
        Me.GroupBox30.Controls.Add(Me.UtenteAttivo)
        Me.UtenteAttivo.Location = New System.Drawing.Point(8, 106)
        Me.UtenteAttivo.Name = "UtenteAttivo"
        Me.UtenteAttivo.Size = New System.Drawing.Size(245, 20)
        Me.UtenteAttivo.TabIndex = 365
        Me.UtenteAttivo.Text = "Utente attivo"
        Me.GroupBox30.Controls.Add(Me.Password)
        Me.Password.Location = New System.Drawing.Point(213, 130)
        Me.Password.Name = "Password"
        Me.Password.Size = New System.Drawing.Size(309, 23)
        Me.Password.TabIndex = 366
        Me.GroupBox30.Controls.Add(Me.Griglia)
        Me.Griglia.Location = New System.Drawing.Point(8, 159)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.Size = New System.Drawing.Size(514, 200)
        Me.Griglia.TabIndex = 367
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.ReadOnly = True
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GroupBox30.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(530, 373)
        Me.GroupBox30.TabIndex = 368
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Utente dispositivi mobili"
        Me.TabUtentiMobili.Controls.Add(Me.GroupBox19)
        Me.GroupBox19.Controls.Add(Me.PermessiCloudScadenzario)
        Me.PermessiCloudScadenzario.Location = New System.Drawing.Point(8, 20)
        Me.PermessiCloudScadenzario.Name = "PermessiCloudScadenzario"
        Me.PermessiCloudScadenzario.Size = New System.Drawing.Size(245, 20)
        Me.PermessiCloudScadenzario.TabIndex = 369
        Me.PermessiCloudScadenzario.Text = "Scadenzario"
        Me.GroupBox19.Controls.Add(Me.PermessiCloudArticoli)
        Me.PermessiCloudArticoli.Location = New System.Drawing.Point(258, 20)
        Me.PermessiCloudArticoli.Name = "PermessiCloudArticoli"
        Me.PermessiCloudArticoli.Size = New System.Drawing.Size(245, 20)
        Me.PermessiCloudArticoli.TabIndex = 370
        Me.PermessiCloudArticoli.Text = "Articoli"
        Me.GroupBox19.Controls.Add(Me.PermessiCloudAnagrafiche)
        Me.PermessiCloudAnagrafiche.Location = New System.Drawing.Point(8, 44)
        Me.PermessiCloudAnagrafiche.Name = "PermessiCloudAnagrafiche"
        Me.PermessiCloudAnagrafiche.Size = New System.Drawing.Size(245, 20)
        Me.PermessiCloudAnagrafiche.TabIndex = 371
        Me.PermessiCloudAnagrafiche.Text = "Anagrafiche"
        Me.GroupBox19.Controls.Add(Me.PermessiCloudScadenzarioSoloConsultazione)
        Me.PermessiCloudScadenzarioSoloConsultazione.Location = New System.Drawing.Point(258, 44)
        Me.PermessiCloudScadenzarioSoloConsultazione.Name = "PermessiCloudScadenzarioSoloConsultazione"
        Me.PermessiCloudScadenzarioSoloConsultazione.Size = New System.Drawing.Size(245, 20)
        Me.PermessiCloudScadenzarioSoloConsultazione.TabIndex = 372
        Me.PermessiCloudScadenzarioSoloConsultazione.Text = "Scadenzario solo consultazione"
        Me.GroupBox19.Location = New System.Drawing.Point(542, 8)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(530, 76)
        Me.GroupBox19.TabIndex = 373
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Permessi cloud"
        Me.TabUtentiMobili.Controls.Add(Me.GroupBox47)
        Me.GroupBox47.Controls.Add(Me.AmministratoreCloud)
        Me.AmministratoreCloud.Location = New System.Drawing.Point(8, 20)
        Me.AmministratoreCloud.Name = "AmministratoreCloud"
        Me.AmministratoreCloud.Size = New System.Drawing.Size(245, 20)
        Me.AmministratoreCloud.TabIndex = 374
        Me.AmministratoreCloud.Text = "Amministratore cloud"
        Me.GroupBox47.Location = New System.Drawing.Point(542, 90)
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Size = New System.Drawing.Size(530, 52)
        Me.GroupBox47.TabIndex = 375
        Me.GroupBox47.TabStop = False
        Me.GroupBox47.Text = "Amministratore cloud"
        Me.TabUtentiMobili.Controls.Add(Me.GroupBox49)
        Me.GroupBox49.Controls.Add(Me.PermessiCloudInterventi)
        Me.PermessiCloudInterventi.Location = New System.Drawing.Point(8, 20)
        Me.PermessiCloudInterventi.Name = "PermessiCloudInterventi"
        Me.PermessiCloudInterventi.Size = New System.Drawing.Size(245, 20)
        Me.PermessiCloudInterventi.TabIndex = 376
        Me.PermessiCloudInterventi.Text = "Interventi"
        Me.GroupBox49.Controls.Add(Me.PermessiCloudInterventiSoloConsultazione)
        Me.PermessiCloudInterventiSoloConsultazione.Location = New System.Drawing.Point(258, 20)
        Me.PermessiCloudInterventiSoloConsultazione.Name = "PermessiCloudInterventiSoloConsultazione"
        Me.PermessiCloudInterventiSoloConsultazione.Size = New System.Drawing.Size(245, 20)
        Me.PermessiCloudInterventiSoloConsultazione.TabIndex = 377
        Me.PermessiCloudInterventiSoloConsultazione.Text = "Interventi solo consultazione"
        Me.GroupBox49.Controls.Add(Me.PermessiCloudInterventiIncaricato)
        Me.GroupBox49.Controls.Add(Me.Label101)
        Me.Label101.Location = New System.Drawing.Point(8, 47)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(200, 15)
        Me.Label101.TabIndex = 378
        Me.Label101.Text = "Permessi cloud interventi incaricato"
        Me.PermessiCloudInterventiIncaricato.Location = New System.Drawing.Point(213, 44)
        Me.PermessiCloudInterventiIncaricato.Name = "PermessiCloudInterventiIncaricato"
        Me.PermessiCloudInterventiIncaricato.Size = New System.Drawing.Size(309, 23)
        Me.PermessiCloudInterventiIncaricato.TabIndex = 379
        Me.GroupBox49.Controls.Add(Me.ConfiguraIncaricati)
        Me.ConfiguraIncaricati.Location = New System.Drawing.Point(8, 73)
        Me.ConfiguraIncaricati.Name = "ConfiguraIncaricati"
        Me.ConfiguraIncaricati.Size = New System.Drawing.Size(160, 24)
        Me.ConfiguraIncaricati.TabIndex = 380
        Me.ConfiguraIncaricati.Text = "Configura incaricati"
        Me.ConfiguraIncaricati.UseVisualStyleBackColor = True
        Me.GroupBox49.Controls.Add(Me.Label102)
        Me.Label102.Location = New System.Drawing.Point(173, 73)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(250, 15)
        Me.Label102.TabIndex = 381
        Me.Label102.Text = ""
        Me.Label102.AutoSize = True
        Me.GroupBox49.Controls.Add(Me.PermessiCloudFatturazioneElettronica)
        Me.PermessiCloudFatturazioneElettronica.Location = New System.Drawing.Point(8, 101)
        Me.PermessiCloudFatturazioneElettronica.Name = "PermessiCloudFatturazioneElettronica"
        Me.PermessiCloudFatturazioneElettronica.Size = New System.Drawing.Size(245, 20)
        Me.PermessiCloudFatturazioneElettronica.TabIndex = 382
        Me.PermessiCloudFatturazioneElettronica.Text = "Fatturazione elettronica"
        Me.GroupBox49.Controls.Add(Me.PermessiCloudInterventiTipoVisualizzazioneCalendario)
        Me.GroupBox49.Controls.Add(Me.Label106)
        Me.Label106.Location = New System.Drawing.Point(8, 128)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(200, 15)
        Me.Label106.TabIndex = 383
        Me.Label106.Text = "Permessi cloud interventi tipo visualizzazione calendario"
        Me.PermessiCloudInterventiTipoVisualizzazioneCalendario.Location = New System.Drawing.Point(213, 125)
        Me.PermessiCloudInterventiTipoVisualizzazioneCalendario.Name = "PermessiCloudInterventiTipoVisualizzazioneCalendario"
        Me.PermessiCloudInterventiTipoVisualizzazioneCalendario.Size = New System.Drawing.Size(309, 23)
        Me.PermessiCloudInterventiTipoVisualizzazioneCalendario.TabIndex = 384
        Me.GroupBox49.Controls.Add(Me.Label108)
        Me.Label108.Location = New System.Drawing.Point(8, 154)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(250, 15)
        Me.Label108.TabIndex = 385
        Me.Label108.Text = ""
        Me.Label108.AutoSize = True
        Me.GroupBox49.Controls.Add(Me.Label107)
        Me.Label107.Location = New System.Drawing.Point(258, 154)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(250, 15)
        Me.Label107.TabIndex = 386
        Me.Label107.Text = ""
        Me.Label107.AutoSize = True
        Me.GroupBox49.Location = New System.Drawing.Point(542, 148)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(530, 180)
        Me.GroupBox49.TabIndex = 387
        Me.GroupBox49.TabStop = False
        Me.GroupBox49.Text = "Permessi interventi e FE (cloud)"
        Me.TabControl1.Controls.Add(Me.TabPageGestioneAssistenza)
        '
        'TabPageGestioneAssistenza
        '
        Me.TabPageGestioneAssistenza.AutoScroll = True
        Me.TabPageGestioneAssistenza.Location = New System.Drawing.Point(4, 24)
        Me.TabPageGestioneAssistenza.Name = "TabPageGestioneAssistenza"
        Me.TabPageGestioneAssistenza.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGestioneAssistenza.TabIndex = 388
        Me.TabPageGestioneAssistenza.Text = "Assistenza"
        Me.TabPageGestioneAssistenza.UseVisualStyleBackColor = True
        Me.TabPageGestioneAssistenza.Controls.Add(Me.GroupBox46)
        Me.GroupBox46.Controls.Add(Me.ClausoleRiparazioni)
        Me.GroupBox46.Controls.Add(Me.Label99)
        Me.Label99.Location = New System.Drawing.Point(8, 23)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(200, 15)
        Me.Label99.TabIndex = 389
        Me.Label99.Text = "Clausole riparazioni"
        Me.ClausoleRiparazioni.Location = New System.Drawing.Point(213, 20)
        Me.ClausoleRiparazioni.Name = "ClausoleRiparazioni"
        Me.ClausoleRiparazioni.Size = New System.Drawing.Size(309, 90)
        Me.ClausoleRiparazioni.TabIndex = 390
        Me.ClausoleRiparazioni.Multiline = True
        Me.ClausoleRiparazioni.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GroupBox46.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(530, 124)
        Me.GroupBox46.TabIndex = 391
        Me.GroupBox46.TabStop = False
        Me.GroupBox46.Text = "Riparazioni"
        Me.TabPageGestioneAssistenza.Controls.Add(Me.GroupBoxComunicazioni)
        Me.GroupBoxComunicazioni.Controls.Add(Me.InviaMailAClienteRiparazioni)
        Me.InviaMailAClienteRiparazioni.Location = New System.Drawing.Point(8, 20)
        Me.InviaMailAClienteRiparazioni.Name = "InviaMailAClienteRiparazioni"
        Me.InviaMailAClienteRiparazioni.Size = New System.Drawing.Size(245, 20)
        Me.InviaMailAClienteRiparazioni.TabIndex = 392
        Me.InviaMailAClienteRiparazioni.Text = "Invia mail a cliente riparazioni"
        Me.GroupBoxComunicazioni.Controls.Add(Me.PubblicaStatoRiparazione)
        Me.PubblicaStatoRiparazione.Location = New System.Drawing.Point(258, 20)
        Me.PubblicaStatoRiparazione.Name = "PubblicaStatoRiparazione"
        Me.PubblicaStatoRiparazione.Size = New System.Drawing.Size(245, 20)
        Me.PubblicaStatoRiparazione.TabIndex = 393
        Me.PubblicaStatoRiparazione.Text = "Pubblica stato riparazione"
        Me.GroupBoxComunicazioni.Location = New System.Drawing.Point(542, 8)
        Me.GroupBoxComunicazioni.Name = "GroupBoxComunicazioni"
        Me.GroupBoxComunicazioni.Size = New System.Drawing.Size(530, 52)
        Me.GroupBoxComunicazioni.TabIndex = 394
        Me.GroupBoxComunicazioni.TabStop = False
        Me.GroupBoxComunicazioni.Text = "Comunicazioni"
        Me.TabPageGestioneAssistenza.Controls.Add(Me.Label100)
        Me.Label100.Location = New System.Drawing.Point(542, 66)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(10, 15)
        Me.Label100.TabIndex = 395
        Me.Label100.Text = ""
        Me.Label100.AutoSize = True
        Me.TabPageGestioneAssistenza.Controls.Add(Me.GroupBox50)
        Me.GroupBox50.Controls.Add(Me.ClausoleInterventi)
        Me.GroupBox50.Controls.Add(Me.Label104)
        Me.Label104.Location = New System.Drawing.Point(8, 23)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(200, 15)
        Me.Label104.TabIndex = 396
        Me.Label104.Text = "Clausole interventi"
        Me.ClausoleInterventi.Location = New System.Drawing.Point(213, 20)
        Me.ClausoleInterventi.Name = "ClausoleInterventi"
        Me.ClausoleInterventi.Size = New System.Drawing.Size(309, 90)
        Me.ClausoleInterventi.TabIndex = 397
        Me.ClausoleInterventi.Multiline = True
        Me.ClausoleInterventi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GroupBox50.Controls.Add(Me.EmailAziendaleRicevuteInterventi)
        Me.GroupBox50.Controls.Add(Me.Label105)
        Me.Label105.Location = New System.Drawing.Point(8, 119)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(200, 15)
        Me.Label105.TabIndex = 398
        Me.Label105.Text = "Email aziendale ricevute interventi"
        Me.EmailAziendaleRicevuteInterventi.Location = New System.Drawing.Point(213, 116)
        Me.EmailAziendaleRicevuteInterventi.Name = "EmailAziendaleRicevuteInterventi"
        Me.EmailAziendaleRicevuteInterventi.Size = New System.Drawing.Size(309, 23)
        Me.EmailAziendaleRicevuteInterventi.TabIndex = 399
        Me.GroupBox50.Location = New System.Drawing.Point(542, 66)
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.Size = New System.Drawing.Size(530, 153)
        Me.GroupBox50.TabIndex = 400
        Me.GroupBox50.TabStop = False
        Me.GroupBox50.Text = "Interventi"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1, Me.LineShape2, Me.LineShape3})
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.Visible = False
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.Visible = False
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.Visible = False
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape2})
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Visible = False
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape3})
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Visible = False
        '
        'F_Configurazioni
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1110, 720)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "F_Configurazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Configurazioni"
        CType(Me.LogoAzienda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaUtenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAmministratore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineUtente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineFinePaginaDocumenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InformazioniRecuperoPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineImponibileAcquisto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineIvatoAcquisto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineImponibileVendita1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineIvatoVendita1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineImponibileVendita2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineIvatoVendita2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineImponibileVendita3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineIvatoVendita3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineImponibileVendita4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineIvatoVendita4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineImponibileVendita5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineIvatoVendita5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineNoPredefinito, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmaginePredefinito, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaEnasarco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoAziendaFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineFinePaginaDocumentiA5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CopriImmagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CopriImmagineA5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxImpegnato.ResumeLayout(False)
        Me.GroupBoxImpegnato.PerformLayout()
        Me.GroupBox50.ResumeLayout(False)
        Me.GroupBox50.PerformLayout()
        Me.GroupBox49.ResumeLayout(False)
        Me.GroupBox49.PerformLayout()
        Me.GroupBox48.ResumeLayout(False)
        Me.GroupBox48.PerformLayout()
        Me.GroupBox47.ResumeLayout(False)
        Me.GroupBox47.PerformLayout()
        Me.GroupBoxComunicazioni.ResumeLayout(False)
        Me.GroupBoxComunicazioni.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox40.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabControl3.ResumeLayout(False)
        Me.TabControl3.PerformLayout()
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBoxMacro.ResumeLayout(False)
        Me.GroupBoxMacro.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabControl2.PerformLayout()
        Me.GroupBox46.ResumeLayout(False)
        Me.GroupBox46.PerformLayout()
        Me.TabPageGestioneAssistenza.ResumeLayout(False)
        Me.TabPageGestioneAssistenza.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox45.ResumeLayout(False)
        Me.GroupBox45.PerformLayout()
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox44.PerformLayout()
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        Me.GroupBoxEnasarco.ResumeLayout(False)
        Me.GroupBoxEnasarco.PerformLayout()
        Me.GroupBox42.ResumeLayout(False)
        Me.GroupBox42.PerformLayout()
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.TabUtentiMobili.ResumeLayout(False)
        Me.TabUtentiMobili.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.LineaIntestazione.ResumeLayout(False)
        Me.LineaIntestazione.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabUtenti.ResumeLayout(False)
        Me.TabUtenti.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabGenerale.ResumeLayout(False)
        Me.TabGenerale.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControl1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
