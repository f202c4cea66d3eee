Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates every control the pieces of this form declare, in the plainest layout: the menus
    ''' and tool strip at the top, the grid of lines, the tab controls with their pages, then the
    ''' other controls in rows. Generated from the declarations.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LabelCampo1 = New System.Windows.Forms.Label()
        Me.Campo4 = New System.Windows.Forms.ComboBox()
        Me.Campo3 = New System.Windows.Forms.ComboBox()
        Me.Campo2 = New System.Windows.Forms.ComboBox()
        Me.Campo1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.InserisciArticolo = New System.Windows.Forms.Button()
        Me.AggiungiArticolo = New System.Windows.Forms.Button()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.QtaInserimentoArticoloInGriglia = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.IvaInclusa = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.TotaleImponibile = New System.Windows.Forms.TextBox()
        Me.TotaleIva = New System.Windows.Forms.TextBox()
        Me.TotaleDocumento = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.InfoArticoloNonDisponibile = New System.Windows.Forms.Label()
        Me.TimerColonnaDescrizione = New System.Windows.Forms.Timer(Me.components)
        Me.TimerColonnaQta = New System.Windows.Forms.Timer(Me.components)
        Me.TimerGrigliaArticoli = New System.Windows.Forms.Timer(Me.components)
        Me.TimerArticoloNonDisponibile = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxMagazzino = New System.Windows.Forms.GroupBox()
        Me.VisualizzaMagazziniInRighe = New System.Windows.Forms.CheckBox()
        Me.LabelMagazzino = New System.Windows.Forms.Label()
        Me.CodiceMagazzino = New System.Windows.Forms.ComboBox()
        Me.Magazzino = New System.Windows.Forms.ComboBox()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Listino = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ApriMagazzino = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CodicePagamento = New System.Windows.Forms.ComboBox()
        Me.Pagamento = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GruppoNumerazionePrimoDocumento = New System.Windows.Forms.TextBox()
        Me.CodicePrimoDocumento = New System.Windows.Forms.ComboBox()
        Me.TipoPrimoDocumento = New System.Windows.Forms.TextBox()
        Me.Documento = New System.Windows.Forms.ComboBox()
        Me.SeriePrimoDocumento = New System.Windows.Forms.TextBox()
        Me.NumeroPrimoDocumento = New System.Windows.Forms.TextBox()
        Me.DataPrimoDocumento = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LabelFattureDaCreare = New System.Windows.Forms.Label()
        Me.CreaDocumenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.IndiceAnagrafica = New System.Windows.Forms.ComboBox()
        Me.CodiceAnagrafica = New System.Windows.Forms.TextBox()
        Me.ResetCampiAnagrafica = New System.Windows.Forms.Button()
        Me.RagioneSociale = New System.Windows.Forms.ComboBox()
        Me.AggiungiCliente = New System.Windows.Forms.Button()
        Me.PulsantePerImmagine = New System.Windows.Forms.Button()
        Me.GrigliaClienti = New System.Windows.Forms.DataGridView()
        Me.InserisciClientiConFatturazioneAutomaticaAttiva = New System.Windows.Forms.Button()
        Me.GroupBoxInterventoRiparazioneEffettuata = New System.Windows.Forms.GroupBox()
        Me.RigheCreazioneMultiplaDocumenti = New Sollerix.DataGridViewEnterChangeCellAndNotRow()
        Me.LabelInterventoRiparazioneEffettuata = New System.Windows.Forms.Label()
        Me.ComboPrezziIvaInclusa = New System.Windows.Forms.ComboBox()
        Me.GroupBoxArticoli = New System.Windows.Forms.GroupBox()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.NascondiPrezzoDiAcquisto = New System.Windows.Forms.CheckBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.CercaInQualunqueParte = New System.Windows.Forms.RadioButton()
        Me.CercaIniziali = New System.Windows.Forms.RadioButton()
        Me.GroupBoxColori = New System.Windows.Forms.GroupBox()
        Me.ColoreSoldi = New System.Windows.Forms.Panel()
        Me.ColoreSelezioneSezione = New System.Windows.Forms.Panel()
        Me.ColorePIvaErrata = New System.Windows.Forms.Panel()
        Me.ColoreRossoRitenuta = New System.Windows.Forms.Panel()
        Me.ColorePagatoParzialmente = New System.Windows.Forms.Panel()
        Me.ColoreInfo = New System.Windows.Forms.Panel()
        Me.ColoreIva = New System.Windows.Forms.Panel()
        Me.CodiceArticolo = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.DescrizioneRic = New System.Windows.Forms.TextBox()
        Me.CodiceRic = New System.Windows.Forms.TextBox()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.GrigliaArticoli = New System.Windows.Forms.DataGridView()
        Me.GroupBoxCampiRinominabili = New System.Windows.Forms.GroupBox()
        Me.LabelCampo4 = New System.Windows.Forms.Label()
        Me.LabelCampo3 = New System.Windows.Forms.Label()
        Me.LabelCampo2 = New System.Windows.Forms.Label()
        Me.NonUtilizzarePagamentoCliente = New System.Windows.Forms.CheckBox()
        Me.TimerProgressBarEsportazione = New System.Windows.Forms.Timer(Me.components)
        Me.NonUtilizzareScontoCliente = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New GroupBox()
        Me.SuspendLayout()
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.CreaDocumenti})
        Me.CreaDocumenti.Name = "CreaDocumenti"
        Me.CreaDocumenti.Text = "CreaDocumenti"
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        '
        'LabelCampo1
        '
        Me.LabelCampo1.Name = "LabelCampo1"
        Me.LabelCampo1.Location = New System.Drawing.Point(5, 290)
        Me.LabelCampo1.Size = New System.Drawing.Size(110, 20)
        Me.LabelCampo1.Text = "Campo1"
        Me.LabelCampo1.AutoSize = False
        Me.Controls.Add(Me.LabelCampo1)
        '
        'Campo4
        '
        Me.Campo4.Name = "Campo4"
        Me.Campo4.Location = New System.Drawing.Point(119, 290)
        Me.Campo4.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Campo4)
        '
        'Campo3
        '
        Me.Campo3.Name = "Campo3"
        Me.Campo3.Location = New System.Drawing.Point(253, 290)
        Me.Campo3.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Campo3)
        '
        'Campo2
        '
        Me.Campo2.Name = "Campo2"
        Me.Campo2.Location = New System.Drawing.Point(387, 290)
        Me.Campo2.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Campo2)
        '
        'Campo1
        '
        Me.Campo1.Name = "Campo1"
        Me.Campo1.Location = New System.Drawing.Point(521, 290)
        Me.Campo1.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Campo1)
        '
        'GroupBox14
        '
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Location = New System.Drawing.Point(655, 290)
        Me.GroupBox14.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox14.Text = "GroupBox14"
        Me.Controls.Add(Me.GroupBox14)
        '
        'InserisciArticolo
        '
        Me.InserisciArticolo.Name = "InserisciArticolo"
        Me.InserisciArticolo.Location = New System.Drawing.Point(879, 290)
        Me.InserisciArticolo.Size = New System.Drawing.Size(90, 25)
        Me.InserisciArticolo.Text = "InserisciArticolo"
        Me.Controls.Add(Me.InserisciArticolo)
        '
        'AggiungiArticolo
        '
        Me.AggiungiArticolo.Name = "AggiungiArticolo"
        Me.AggiungiArticolo.Location = New System.Drawing.Point(973, 290)
        Me.AggiungiArticolo.Size = New System.Drawing.Size(90, 25)
        Me.AggiungiArticolo.Text = "AggiungiArticolo"
        Me.Controls.Add(Me.AggiungiArticolo)
        '
        'GroupBox29
        '
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Location = New System.Drawing.Point(5, 334)
        Me.GroupBox29.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox29.Text = "GroupBox29"
        Me.Controls.Add(Me.GroupBox29)
        '
        'QtaInserimentoArticoloInGriglia
        '
        Me.QtaInserimentoArticoloInGriglia.Name = "QtaInserimentoArticoloInGriglia"
        Me.QtaInserimentoArticoloInGriglia.Location = New System.Drawing.Point(229, 334)
        Me.QtaInserimentoArticoloInGriglia.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.QtaInserimentoArticoloInGriglia)
        '
        'Label69
        '
        Me.Label69.Name = "Label69"
        Me.Label69.Location = New System.Drawing.Point(343, 334)
        Me.Label69.Size = New System.Drawing.Size(110, 20)
        Me.Label69.Text = "Label69"
        Me.Label69.AutoSize = False
        Me.Controls.Add(Me.Label69)
        '
        'IvaInclusa
        '
        Me.IvaInclusa.Name = "IvaInclusa"
        Me.IvaInclusa.Location = New System.Drawing.Point(457, 334)
        Me.IvaInclusa.Size = New System.Drawing.Size(160, 22)
        Me.IvaInclusa.Text = "IvaInclusa"
        Me.Controls.Add(Me.IvaInclusa)
        '
        'GroupBox9
        '
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Location = New System.Drawing.Point(621, 334)
        Me.GroupBox9.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox9.Text = "GroupBox9"
        Me.Controls.Add(Me.GroupBox9)
        '
        'TotaleImponibile
        '
        Me.TotaleImponibile.Name = "TotaleImponibile"
        Me.TotaleImponibile.Location = New System.Drawing.Point(845, 334)
        Me.TotaleImponibile.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TotaleImponibile)
        '
        'TotaleIva
        '
        Me.TotaleIva.Name = "TotaleIva"
        Me.TotaleIva.Location = New System.Drawing.Point(959, 334)
        Me.TotaleIva.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TotaleIva)
        '
        'TotaleDocumento
        '
        Me.TotaleDocumento.Name = "TotaleDocumento"
        Me.TotaleDocumento.Location = New System.Drawing.Point(5, 378)
        Me.TotaleDocumento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TotaleDocumento)
        '
        'GroupBox5
        '
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Location = New System.Drawing.Point(119, 378)
        Me.GroupBox5.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox5.Text = "GroupBox5"
        Me.Controls.Add(Me.GroupBox5)
        '
        'InfoArticoloNonDisponibile
        '
        Me.InfoArticoloNonDisponibile.Name = "InfoArticoloNonDisponibile"
        Me.InfoArticoloNonDisponibile.Location = New System.Drawing.Point(343, 378)
        Me.InfoArticoloNonDisponibile.Size = New System.Drawing.Size(110, 20)
        Me.InfoArticoloNonDisponibile.Text = ""
        Me.InfoArticoloNonDisponibile.AutoSize = False
        Me.Controls.Add(Me.InfoArticoloNonDisponibile)
        '
        'GroupBoxMagazzino
        '
        Me.GroupBoxMagazzino.Name = "GroupBoxMagazzino"
        Me.GroupBoxMagazzino.Location = New System.Drawing.Point(457, 378)
        Me.GroupBoxMagazzino.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxMagazzino.Text = "GroupBoxMagazzino"
        Me.Controls.Add(Me.GroupBoxMagazzino)
        '
        'VisualizzaMagazziniInRighe
        '
        Me.VisualizzaMagazziniInRighe.Name = "VisualizzaMagazziniInRighe"
        Me.VisualizzaMagazziniInRighe.Location = New System.Drawing.Point(681, 378)
        Me.VisualizzaMagazziniInRighe.Size = New System.Drawing.Size(160, 22)
        Me.VisualizzaMagazziniInRighe.Text = "VisualizzaMagazziniInRighe"
        Me.Controls.Add(Me.VisualizzaMagazziniInRighe)
        '
        'LabelMagazzino
        '
        Me.LabelMagazzino.Name = "LabelMagazzino"
        Me.LabelMagazzino.Location = New System.Drawing.Point(845, 378)
        Me.LabelMagazzino.Size = New System.Drawing.Size(110, 20)
        Me.LabelMagazzino.Text = "Magazzino"
        Me.LabelMagazzino.AutoSize = False
        Me.Controls.Add(Me.LabelMagazzino)
        '
        'CodiceMagazzino
        '
        Me.CodiceMagazzino.Name = "CodiceMagazzino"
        Me.CodiceMagazzino.Location = New System.Drawing.Point(959, 378)
        Me.CodiceMagazzino.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.CodiceMagazzino)
        '
        'Magazzino
        '
        Me.Magazzino.Name = "Magazzino"
        Me.Magazzino.Location = New System.Drawing.Point(5, 422)
        Me.Magazzino.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Magazzino)
        '
        'GroupBox28
        '
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Location = New System.Drawing.Point(139, 422)
        Me.GroupBox28.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox28.Text = "GroupBox28"
        Me.Controls.Add(Me.GroupBox28)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(363, 422)
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Text = "Label3"
        Me.Label3.AutoSize = False
        Me.Controls.Add(Me.Label3)
        '
        'Listino
        '
        Me.Listino.Name = "Listino"
        Me.Listino.Location = New System.Drawing.Point(477, 422)
        Me.Listino.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Listino)
        '
        'GroupBox6
        '
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Location = New System.Drawing.Point(611, 422)
        Me.GroupBox6.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox6.Text = "GroupBox6"
        Me.Controls.Add(Me.GroupBox6)
        '
        'ApriMagazzino
        '
        Me.ApriMagazzino.Name = "ApriMagazzino"
        Me.ApriMagazzino.Location = New System.Drawing.Point(835, 422)
        Me.ApriMagazzino.Size = New System.Drawing.Size(90, 25)
        Me.ApriMagazzino.Text = "ApriMagazzino"
        Me.Controls.Add(Me.ApriMagazzino)
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Location = New System.Drawing.Point(929, 422)
        Me.Label12.Size = New System.Drawing.Size(110, 20)
        Me.Label12.Text = "Label12"
        Me.Label12.AutoSize = False
        Me.Controls.Add(Me.Label12)
        '
        'GroupBox7
        '
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Location = New System.Drawing.Point(5, 466)
        Me.GroupBox7.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox7.Text = "GroupBox7"
        Me.Controls.Add(Me.GroupBox7)
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Location = New System.Drawing.Point(229, 466)
        Me.GroupBox3.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox3.Text = "GroupBox3"
        Me.Controls.Add(Me.GroupBox3)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(453, 466)
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Text = "Label6"
        Me.Label6.AutoSize = False
        Me.Controls.Add(Me.Label6)
        '
        'CodicePagamento
        '
        Me.CodicePagamento.Name = "CodicePagamento"
        Me.CodicePagamento.Location = New System.Drawing.Point(567, 466)
        Me.CodicePagamento.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.CodicePagamento)
        '
        'Pagamento
        '
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.Location = New System.Drawing.Point(701, 466)
        Me.Pagamento.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Pagamento)
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Location = New System.Drawing.Point(835, 466)
        Me.GroupBox1.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox1.Text = "GroupBox1"
        Me.Controls.Add(Me.GroupBox1)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Location = New System.Drawing.Point(1059, 466)
        Me.Label13.Size = New System.Drawing.Size(110, 20)
        Me.Label13.Text = "Label13"
        Me.Label13.AutoSize = False
        Me.Controls.Add(Me.Label13)
        '
        'GruppoNumerazionePrimoDocumento
        '
        Me.GruppoNumerazionePrimoDocumento.Name = "GruppoNumerazionePrimoDocumento"
        Me.GruppoNumerazionePrimoDocumento.Location = New System.Drawing.Point(5, 510)
        Me.GruppoNumerazionePrimoDocumento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.GruppoNumerazionePrimoDocumento)
        '
        'CodicePrimoDocumento
        '
        Me.CodicePrimoDocumento.Name = "CodicePrimoDocumento"
        Me.CodicePrimoDocumento.Location = New System.Drawing.Point(119, 510)
        Me.CodicePrimoDocumento.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.CodicePrimoDocumento)
        '
        'TipoPrimoDocumento
        '
        Me.TipoPrimoDocumento.Name = "TipoPrimoDocumento"
        Me.TipoPrimoDocumento.Location = New System.Drawing.Point(253, 510)
        Me.TipoPrimoDocumento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.TipoPrimoDocumento)
        '
        'Documento
        '
        Me.Documento.Name = "Documento"
        Me.Documento.Location = New System.Drawing.Point(367, 510)
        Me.Documento.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Documento)
        '
        'SeriePrimoDocumento
        '
        Me.SeriePrimoDocumento.Name = "SeriePrimoDocumento"
        Me.SeriePrimoDocumento.Location = New System.Drawing.Point(501, 510)
        Me.SeriePrimoDocumento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.SeriePrimoDocumento)
        '
        'NumeroPrimoDocumento
        '
        Me.NumeroPrimoDocumento.Name = "NumeroPrimoDocumento"
        Me.NumeroPrimoDocumento.Location = New System.Drawing.Point(615, 510)
        Me.NumeroPrimoDocumento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.NumeroPrimoDocumento)
        '
        'DataPrimoDocumento
        '
        Me.DataPrimoDocumento.Name = "DataPrimoDocumento"
        Me.DataPrimoDocumento.Location = New System.Drawing.Point(729, 510)
        Me.DataPrimoDocumento.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.DataPrimoDocumento)
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Location = New System.Drawing.Point(843, 510)
        Me.GroupBox4.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox4.Text = "GroupBox4"
        Me.Controls.Add(Me.GroupBox4)
        '
        'LabelFattureDaCreare
        '
        Me.LabelFattureDaCreare.Name = "LabelFattureDaCreare"
        Me.LabelFattureDaCreare.Location = New System.Drawing.Point(1067, 510)
        Me.LabelFattureDaCreare.Size = New System.Drawing.Size(110, 20)
        Me.LabelFattureDaCreare.Text = "FattureDaCreare"
        Me.LabelFattureDaCreare.AutoSize = False
        Me.Controls.Add(Me.LabelFattureDaCreare)
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(5, 554)
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(110, 20)
        Me.LabelMenuTitolo.Text = ""
        Me.LabelMenuTitolo.AutoSize = False
        Me.Controls.Add(Me.LabelMenuTitolo)
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Location = New System.Drawing.Point(119, 554)
        Me.ProgressBarMenu.Size = New System.Drawing.Size(200, 16)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Dock = System.Windows.Forms.DockStyle.Top
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Location = New System.Drawing.Point(323, 554)
        Me.GroupBox2.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox2.Text = "GroupBox2"
        Me.Controls.Add(Me.GroupBox2)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(547, 554)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Text = "Label2"
        Me.Label2.AutoSize = False
        Me.Controls.Add(Me.Label2)
        '
        'IndiceAnagrafica
        '
        Me.IndiceAnagrafica.Name = "IndiceAnagrafica"
        Me.IndiceAnagrafica.Location = New System.Drawing.Point(661, 554)
        Me.IndiceAnagrafica.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.IndiceAnagrafica)
        '
        'CodiceAnagrafica
        '
        Me.CodiceAnagrafica.Name = "CodiceAnagrafica"
        Me.CodiceAnagrafica.Location = New System.Drawing.Point(795, 554)
        Me.CodiceAnagrafica.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodiceAnagrafica)
        '
        'ResetCampiAnagrafica
        '
        Me.ResetCampiAnagrafica.Name = "ResetCampiAnagrafica"
        Me.ResetCampiAnagrafica.Location = New System.Drawing.Point(909, 554)
        Me.ResetCampiAnagrafica.Size = New System.Drawing.Size(90, 25)
        Me.ResetCampiAnagrafica.Text = "ResetCampiAnagrafica"
        Me.Controls.Add(Me.ResetCampiAnagrafica)
        '
        'RagioneSociale
        '
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Location = New System.Drawing.Point(1003, 554)
        Me.RagioneSociale.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.RagioneSociale)
        '
        'AggiungiCliente
        '
        Me.AggiungiCliente.Name = "AggiungiCliente"
        Me.AggiungiCliente.Location = New System.Drawing.Point(5, 598)
        Me.AggiungiCliente.Size = New System.Drawing.Size(90, 25)
        Me.AggiungiCliente.Text = "AggiungiCliente"
        Me.Controls.Add(Me.AggiungiCliente)
        '
        'PulsantePerImmagine
        '
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(99, 598)
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(90, 25)
        Me.PulsantePerImmagine.Text = "PulsantePerImmagine"
        Me.Controls.Add(Me.PulsantePerImmagine)
        '
        'GrigliaClienti
        '
        Me.GrigliaClienti.Name = "GrigliaClienti"
        Me.GrigliaClienti.Location = New System.Drawing.Point(193, 598)
        Me.GrigliaClienti.Size = New System.Drawing.Size(560, 150)
        Me.GrigliaClienti.AllowUserToAddRows = False
        Me.GrigliaClienti.RowHeadersWidth = 24
        Me.Controls.Add(Me.GrigliaClienti)
        '
        'InserisciClientiConFatturazioneAutomaticaAttiva
        '
        Me.InserisciClientiConFatturazioneAutomaticaAttiva.Name = "InserisciClientiConFatturazioneAutomaticaAttiva"
        Me.InserisciClientiConFatturazioneAutomaticaAttiva.Location = New System.Drawing.Point(757, 598)
        Me.InserisciClientiConFatturazioneAutomaticaAttiva.Size = New System.Drawing.Size(90, 25)
        Me.InserisciClientiConFatturazioneAutomaticaAttiva.Text = "InserisciClientiConFatturazioneAutomaticaAttiva"
        Me.Controls.Add(Me.InserisciClientiConFatturazioneAutomaticaAttiva)
        '
        'GroupBoxInterventoRiparazioneEffettuata
        '
        Me.GroupBoxInterventoRiparazioneEffettuata.Name = "GroupBoxInterventoRiparazioneEffettuata"
        Me.GroupBoxInterventoRiparazioneEffettuata.Location = New System.Drawing.Point(851, 598)
        Me.GroupBoxInterventoRiparazioneEffettuata.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxInterventoRiparazioneEffettuata.Text = "GroupBoxInterventoRiparazioneEffettuata"
        Me.Controls.Add(Me.GroupBoxInterventoRiparazioneEffettuata)
        '
        'RigheCreazioneMultiplaDocumenti
        '
        Me.RigheCreazioneMultiplaDocumenti.Name = "RigheCreazioneMultiplaDocumenti"
        Me.RigheCreazioneMultiplaDocumenti.Location = New System.Drawing.Point(5, 30)
        Me.RigheCreazioneMultiplaDocumenti.Size = New System.Drawing.Size(1180, 250)
        Me.RigheCreazioneMultiplaDocumenti.RowHeadersWidth = 24
        Me.Controls.Add(Me.RigheCreazioneMultiplaDocumenti)
        '
        'LabelInterventoRiparazioneEffettuata
        '
        Me.LabelInterventoRiparazioneEffettuata.Name = "LabelInterventoRiparazioneEffettuata"
        Me.LabelInterventoRiparazioneEffettuata.Location = New System.Drawing.Point(5, 752)
        Me.LabelInterventoRiparazioneEffettuata.Size = New System.Drawing.Size(110, 20)
        Me.LabelInterventoRiparazioneEffettuata.Text = "InterventoRiparazioneEffettuata"
        Me.LabelInterventoRiparazioneEffettuata.AutoSize = False
        Me.Controls.Add(Me.LabelInterventoRiparazioneEffettuata)
        '
        'ComboPrezziIvaInclusa
        '
        Me.ComboPrezziIvaInclusa.Name = "ComboPrezziIvaInclusa"
        Me.ComboPrezziIvaInclusa.Location = New System.Drawing.Point(119, 752)
        Me.ComboPrezziIvaInclusa.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.ComboPrezziIvaInclusa)
        '
        'GroupBoxArticoli
        '
        Me.GroupBoxArticoli.Name = "GroupBoxArticoli"
        Me.GroupBoxArticoli.Location = New System.Drawing.Point(253, 752)
        Me.GroupBoxArticoli.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxArticoli.Text = "GroupBoxArticoli"
        Me.Controls.Add(Me.GroupBoxArticoli)
        '
        'GroupBox32
        '
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Location = New System.Drawing.Point(477, 752)
        Me.GroupBox32.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox32.Text = "GroupBox32"
        Me.Controls.Add(Me.GroupBox32)
        '
        'NascondiPrezzoDiAcquisto
        '
        Me.NascondiPrezzoDiAcquisto.Name = "NascondiPrezzoDiAcquisto"
        Me.NascondiPrezzoDiAcquisto.Location = New System.Drawing.Point(701, 752)
        Me.NascondiPrezzoDiAcquisto.Size = New System.Drawing.Size(160, 22)
        Me.NascondiPrezzoDiAcquisto.Text = "NascondiPrezzoDiAcquisto"
        Me.Controls.Add(Me.NascondiPrezzoDiAcquisto)
        '
        'Label99
        '
        Me.Label99.Name = "Label99"
        Me.Label99.Location = New System.Drawing.Point(865, 752)
        Me.Label99.Size = New System.Drawing.Size(110, 20)
        Me.Label99.Text = "Label99"
        Me.Label99.AutoSize = False
        Me.Controls.Add(Me.Label99)
        '
        'CercaInQualunqueParte
        '
        Me.CercaInQualunqueParte.Name = "CercaInQualunqueParte"
        Me.CercaInQualunqueParte.Location = New System.Drawing.Point(979, 752)
        Me.CercaInQualunqueParte.Size = New System.Drawing.Size(140, 22)
        Me.CercaInQualunqueParte.Text = "CercaInQualunqueParte"
        Me.Controls.Add(Me.CercaInQualunqueParte)
        '
        'CercaIniziali
        '
        Me.CercaIniziali.Name = "CercaIniziali"
        Me.CercaIniziali.Location = New System.Drawing.Point(5, 796)
        Me.CercaIniziali.Size = New System.Drawing.Size(140, 22)
        Me.CercaIniziali.Text = "CercaIniziali"
        Me.Controls.Add(Me.CercaIniziali)
        '
        'GroupBoxColori
        '
        Me.GroupBoxColori.Name = "GroupBoxColori"
        Me.GroupBoxColori.Location = New System.Drawing.Point(149, 796)
        Me.GroupBoxColori.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxColori.Text = "GroupBoxColori"
        Me.Controls.Add(Me.GroupBoxColori)
        '
        'ColoreSoldi
        '
        Me.ColoreSoldi.Name = "ColoreSoldi"
        Me.ColoreSoldi.Location = New System.Drawing.Point(373, 796)
        Me.ColoreSoldi.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColoreSoldi)
        '
        'ColoreSelezioneSezione
        '
        Me.ColoreSelezioneSezione.Name = "ColoreSelezioneSezione"
        Me.ColoreSelezioneSezione.Location = New System.Drawing.Point(597, 796)
        Me.ColoreSelezioneSezione.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColoreSelezioneSezione)
        '
        'ColorePIvaErrata
        '
        Me.ColorePIvaErrata.Name = "ColorePIvaErrata"
        Me.ColorePIvaErrata.Location = New System.Drawing.Point(821, 796)
        Me.ColorePIvaErrata.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColorePIvaErrata)
        '
        'ColoreRossoRitenuta
        '
        Me.ColoreRossoRitenuta.Name = "ColoreRossoRitenuta"
        Me.ColoreRossoRitenuta.Location = New System.Drawing.Point(5, 840)
        Me.ColoreRossoRitenuta.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColoreRossoRitenuta)
        '
        'ColorePagatoParzialmente
        '
        Me.ColorePagatoParzialmente.Name = "ColorePagatoParzialmente"
        Me.ColorePagatoParzialmente.Location = New System.Drawing.Point(229, 840)
        Me.ColorePagatoParzialmente.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColorePagatoParzialmente)
        '
        'ColoreInfo
        '
        Me.ColoreInfo.Name = "ColoreInfo"
        Me.ColoreInfo.Location = New System.Drawing.Point(453, 840)
        Me.ColoreInfo.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColoreInfo)
        '
        'ColoreIva
        '
        Me.ColoreIva.Name = "ColoreIva"
        Me.ColoreIva.Location = New System.Drawing.Point(677, 840)
        Me.ColoreIva.Size = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.ColoreIva)
        '
        'CodiceArticolo
        '
        Me.CodiceArticolo.Name = "CodiceArticolo"
        Me.CodiceArticolo.Location = New System.Drawing.Point(901, 840)
        Me.CodiceArticolo.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodiceArticolo)
        '
        'Label68
        '
        Me.Label68.Name = "Label68"
        Me.Label68.Location = New System.Drawing.Point(1015, 840)
        Me.Label68.Size = New System.Drawing.Size(110, 20)
        Me.Label68.Text = "Label68"
        Me.Label68.AutoSize = False
        Me.Controls.Add(Me.Label68)
        '
        'DescrizioneRic
        '
        Me.DescrizioneRic.Name = "DescrizioneRic"
        Me.DescrizioneRic.Location = New System.Drawing.Point(5, 884)
        Me.DescrizioneRic.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.DescrizioneRic)
        '
        'CodiceRic
        '
        Me.CodiceRic.Name = "CodiceRic"
        Me.CodiceRic.Location = New System.Drawing.Point(119, 884)
        Me.CodiceRic.Size = New System.Drawing.Size(110, 23)
        Me.Controls.Add(Me.CodiceRic)
        '
        'Combo5
        '
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Location = New System.Drawing.Point(233, 884)
        Me.Combo5.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Combo5)
        '
        'Combo4
        '
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Location = New System.Drawing.Point(367, 884)
        Me.Combo4.Size = New System.Drawing.Size(130, 23)
        Me.Controls.Add(Me.Combo4)
        '
        'GrigliaArticoli
        '
        Me.GrigliaArticoli.Name = "GrigliaArticoli"
        Me.GrigliaArticoli.Location = New System.Drawing.Point(501, 884)
        Me.GrigliaArticoli.Size = New System.Drawing.Size(560, 150)
        Me.GrigliaArticoli.AllowUserToAddRows = False
        Me.GrigliaArticoli.RowHeadersWidth = 24
        Me.Controls.Add(Me.GrigliaArticoli)
        '
        'GroupBoxCampiRinominabili
        '
        Me.GroupBoxCampiRinominabili.Name = "GroupBoxCampiRinominabili"
        Me.GroupBoxCampiRinominabili.Location = New System.Drawing.Point(5, 1038)
        Me.GroupBoxCampiRinominabili.Size = New System.Drawing.Size(220, 40)
        Me.GroupBoxCampiRinominabili.Text = "GroupBoxCampiRinominabili"
        Me.Controls.Add(Me.GroupBoxCampiRinominabili)
        '
        'LabelCampo4
        '
        Me.LabelCampo4.Name = "LabelCampo4"
        Me.LabelCampo4.Location = New System.Drawing.Point(229, 1038)
        Me.LabelCampo4.Size = New System.Drawing.Size(110, 20)
        Me.LabelCampo4.Text = "Campo4"
        Me.LabelCampo4.AutoSize = False
        Me.Controls.Add(Me.LabelCampo4)
        '
        'LabelCampo3
        '
        Me.LabelCampo3.Name = "LabelCampo3"
        Me.LabelCampo3.Location = New System.Drawing.Point(343, 1038)
        Me.LabelCampo3.Size = New System.Drawing.Size(110, 20)
        Me.LabelCampo3.Text = "Campo3"
        Me.LabelCampo3.AutoSize = False
        Me.Controls.Add(Me.LabelCampo3)
        '
        'LabelCampo2
        '
        Me.LabelCampo2.Name = "LabelCampo2"
        Me.LabelCampo2.Location = New System.Drawing.Point(457, 1038)
        Me.LabelCampo2.Size = New System.Drawing.Size(110, 20)
        Me.LabelCampo2.Text = "Campo2"
        Me.LabelCampo2.AutoSize = False
        Me.Controls.Add(Me.LabelCampo2)
        '
        'NonUtilizzarePagamentoCliente
        '
        Me.NonUtilizzarePagamentoCliente.Name = "NonUtilizzarePagamentoCliente"
        Me.NonUtilizzarePagamentoCliente.Location = New System.Drawing.Point(571, 1038)
        Me.NonUtilizzarePagamentoCliente.Size = New System.Drawing.Size(160, 22)
        Me.NonUtilizzarePagamentoCliente.Text = "NonUtilizzarePagamentoCliente"
        Me.Controls.Add(Me.NonUtilizzarePagamentoCliente)
        '
        'NonUtilizzareScontoCliente
        '
        Me.NonUtilizzareScontoCliente.Name = "NonUtilizzareScontoCliente"
        Me.NonUtilizzareScontoCliente.Location = New System.Drawing.Point(735, 1038)
        Me.NonUtilizzareScontoCliente.Size = New System.Drawing.Size(160, 22)
        Me.NonUtilizzareScontoCliente.Text = "NonUtilizzareScontoCliente"
        Me.Controls.Add(Me.NonUtilizzareScontoCliente)
        '
        'GroupBox8
        '
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Location = New System.Drawing.Point(899, 1038)
        Me.GroupBox8.Size = New System.Drawing.Size(220, 40)
        Me.GroupBox8.Text = "GroupBox8"
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.MenuStrip2)
        Me.MainMenuStrip = Me.MenuStrip2
        '
        'F_CreazioneMultiplaDocumenti
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.KeyPreview = True
        Me.Name = "F_CreazioneMultiplaDocumenti"
        Me.Text = "Creazione multipla documenti"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
