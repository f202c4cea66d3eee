Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates every control the pieces of this form declare, for a 1280 x 725 form (the width the
    ''' code's own arithmetic assumes): under the menu the lines given to every document, with the
    ''' price mode combo over the header of the column after the quantity, where the code moves it;
    ''' under them the item list button, the warehouse, the price list and the totals; at the bottom
    ''' left the document to create, the payment, the options and the count of documents; at the
    ''' bottom right the customers, over which the code opens the item list (hidden until then). A
    ''' hint label sits inside its box; stores of images and colours, internal values and frames the
    ''' code never uses are kept out of sight.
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
        Me.CreaDocumenti.Text = "Crea documenti"
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        '
        'InfoArticoloNonDisponibile
        '
        Me.InfoArticoloNonDisponibile.Name = "InfoArticoloNonDisponibile"
        Me.InfoArticoloNonDisponibile.Location = New System.Drawing.Point(426, 150)
        Me.InfoArticoloNonDisponibile.Size = New System.Drawing.Size(420, 40)
        Me.InfoArticoloNonDisponibile.Text = "Articolo non disponibile in magazzino"
        Me.InfoArticoloNonDisponibile.AutoSize = False
        Me.InfoArticoloNonDisponibile.BackColor = System.Drawing.Color.FromArgb(255, 189, 189)
        Me.InfoArticoloNonDisponibile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.InfoArticoloNonDisponibile.Visible = False
        Me.Controls.Add(Me.InfoArticoloNonDisponibile)
        '
        'ComboPrezziIvaInclusa
        '
        Me.ComboPrezziIvaInclusa.Name = "ComboPrezziIvaInclusa"
        Me.ComboPrezziIvaInclusa.Location = New System.Drawing.Point(571, 32)
        Me.ComboPrezziIvaInclusa.Size = New System.Drawing.Size(86, 23)
        Me.ComboPrezziIvaInclusa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrezziIvaInclusa.Items.AddRange(New Object() {"Imponibile €", "Iva Inclusa €"})
        Me.Controls.Add(Me.ComboPrezziIvaInclusa)
        '
        'RigheCreazioneMultiplaDocumenti
        '
        Me.RigheCreazioneMultiplaDocumenti.Name = "RigheCreazioneMultiplaDocumenti"
        Me.RigheCreazioneMultiplaDocumenti.Location = New System.Drawing.Point(4, 28)
        Me.RigheCreazioneMultiplaDocumenti.Size = New System.Drawing.Size(1264, 266)
        Me.RigheCreazioneMultiplaDocumenti.RowHeadersVisible = False
        Me.RigheCreazioneMultiplaDocumenti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.RigheCreazioneMultiplaDocumenti.ColumnHeadersHeight = 28
        Me.RigheCreazioneMultiplaDocumenti.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.RigheCreazioneMultiplaDocumenti)
        '
        'GroupBoxArticoli
        '
        Me.GroupBoxArticoli.Name = "GroupBoxArticoli"
        Me.GroupBoxArticoli.Location = New System.Drawing.Point(282, 352)
        Me.GroupBoxArticoli.Size = New System.Drawing.Size(986, 342)
        Me.GroupBoxArticoli.Text = "Elenco articoli"
        Me.GroupBoxArticoli.Visible = False
        Me.GroupBoxArticoli.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.GroupBoxArticoli)
        '
        'GrigliaArticoli
        '
        Me.GrigliaArticoli.Name = "GrigliaArticoli"
        Me.GrigliaArticoli.Location = New System.Drawing.Point(6, 18)
        Me.GrigliaArticoli.Size = New System.Drawing.Size(756, 318)
        Me.GrigliaArticoli.AllowUserToAddRows = False
        Me.GrigliaArticoli.RowHeadersVisible = False
        Me.GrigliaArticoli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaArticoli.MultiSelect = False
        Me.GrigliaArticoli.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaArticoli.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxArticoli.Controls.Add(Me.GrigliaArticoli)
        '
        'GroupBox32
        '
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Location = New System.Drawing.Point(768, 12)
        Me.GroupBox32.Size = New System.Drawing.Size(212, 114)
        Me.GroupBox32.Text = "Ricerca"
        Me.GroupBox32.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxArticoli.Controls.Add(Me.GroupBox32)
        '
        'Label68
        '
        Me.Label68.Name = "Label68"
        Me.Label68.Location = New System.Drawing.Point(6, 19)
        Me.Label68.Size = New System.Drawing.Size(74, 17)
        Me.Label68.Text = "Codice"
        Me.Label68.AutoSize = False
        Me.GroupBox32.Controls.Add(Me.Label68)
        '
        'CodiceRic
        '
        Me.CodiceRic.Name = "CodiceRic"
        Me.CodiceRic.Location = New System.Drawing.Point(82, 16)
        Me.CodiceRic.Size = New System.Drawing.Size(124, 21)
        Me.GroupBox32.Controls.Add(Me.CodiceRic)
        '
        'Label99
        '
        Me.Label99.Name = "Label99"
        Me.Label99.Location = New System.Drawing.Point(6, 44)
        Me.Label99.Size = New System.Drawing.Size(74, 17)
        Me.Label99.Text = "Descrizione"
        Me.Label99.AutoSize = False
        Me.GroupBox32.Controls.Add(Me.Label99)
        '
        'DescrizioneRic
        '
        Me.DescrizioneRic.Name = "DescrizioneRic"
        Me.DescrizioneRic.Location = New System.Drawing.Point(82, 41)
        Me.DescrizioneRic.Size = New System.Drawing.Size(124, 21)
        Me.GroupBox32.Controls.Add(Me.DescrizioneRic)
        '
        'CercaIniziali
        '
        Me.CercaIniziali.Name = "CercaIniziali"
        Me.CercaIniziali.Location = New System.Drawing.Point(6, 66)
        Me.CercaIniziali.Size = New System.Drawing.Size(74, 20)
        Me.CercaIniziali.Text = "Iniziali"
        Me.GroupBox32.Controls.Add(Me.CercaIniziali)
        '
        'CercaInQualunqueParte
        '
        Me.CercaInQualunqueParte.Name = "CercaInQualunqueParte"
        Me.CercaInQualunqueParte.Location = New System.Drawing.Point(82, 66)
        Me.CercaInQualunqueParte.Size = New System.Drawing.Size(124, 20)
        Me.CercaInQualunqueParte.Text = "In ogni parte"
        Me.CercaInQualunqueParte.Checked = True
        Me.GroupBox32.Controls.Add(Me.CercaInQualunqueParte)
        '
        'NascondiPrezzoDiAcquisto
        '
        Me.NascondiPrezzoDiAcquisto.Name = "NascondiPrezzoDiAcquisto"
        Me.NascondiPrezzoDiAcquisto.Location = New System.Drawing.Point(6, 88)
        Me.NascondiPrezzoDiAcquisto.Size = New System.Drawing.Size(200, 20)
        Me.NascondiPrezzoDiAcquisto.Text = "Nascondi prezzo d'acquisto"
        Me.GroupBox32.Controls.Add(Me.NascondiPrezzoDiAcquisto)
        '
        'GroupBoxCampiRinominabili
        '
        Me.GroupBoxCampiRinominabili.Name = "GroupBoxCampiRinominabili"
        Me.GroupBoxCampiRinominabili.Location = New System.Drawing.Point(768, 128)
        Me.GroupBoxCampiRinominabili.Size = New System.Drawing.Size(212, 112)
        Me.GroupBoxCampiRinominabili.Text = "Filtri"
        Me.GroupBoxCampiRinominabili.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxArticoli.Controls.Add(Me.GroupBoxCampiRinominabili)
        '
        'LabelCampo1
        '
        Me.LabelCampo1.Name = "LabelCampo1"
        Me.LabelCampo1.Location = New System.Drawing.Point(8, 19)
        Me.LabelCampo1.Size = New System.Drawing.Size(170, 17)
        Me.LabelCampo1.Text = "Campo 1 ..."
        Me.LabelCampo1.AutoSize = False
        Me.LabelCampo1.BackColor = System.Drawing.Color.White
        Me.LabelCampo1.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo1)
        '
        'Campo1
        '
        Me.Campo1.Name = "Campo1"
        Me.Campo1.Location = New System.Drawing.Point(4, 16)
        Me.Campo1.Size = New System.Drawing.Size(204, 23)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo1)
        '
        'LabelCampo2
        '
        Me.LabelCampo2.Name = "LabelCampo2"
        Me.LabelCampo2.Location = New System.Drawing.Point(8, 43)
        Me.LabelCampo2.Size = New System.Drawing.Size(170, 17)
        Me.LabelCampo2.Text = "Campo 2 ..."
        Me.LabelCampo2.AutoSize = False
        Me.LabelCampo2.BackColor = System.Drawing.Color.White
        Me.LabelCampo2.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo2)
        '
        'Campo2
        '
        Me.Campo2.Name = "Campo2"
        Me.Campo2.Location = New System.Drawing.Point(4, 40)
        Me.Campo2.Size = New System.Drawing.Size(204, 23)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo2)
        '
        'LabelCampo3
        '
        Me.LabelCampo3.Name = "LabelCampo3"
        Me.LabelCampo3.Location = New System.Drawing.Point(8, 67)
        Me.LabelCampo3.Size = New System.Drawing.Size(170, 17)
        Me.LabelCampo3.Text = "Campo 3 ..."
        Me.LabelCampo3.AutoSize = False
        Me.LabelCampo3.BackColor = System.Drawing.Color.White
        Me.LabelCampo3.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo3)
        '
        'Campo3
        '
        Me.Campo3.Name = "Campo3"
        Me.Campo3.Location = New System.Drawing.Point(4, 64)
        Me.Campo3.Size = New System.Drawing.Size(204, 23)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo3)
        '
        'LabelCampo4
        '
        Me.LabelCampo4.Name = "LabelCampo4"
        Me.LabelCampo4.Location = New System.Drawing.Point(8, 91)
        Me.LabelCampo4.Size = New System.Drawing.Size(170, 17)
        Me.LabelCampo4.Text = "Campo 4 ..."
        Me.LabelCampo4.AutoSize = False
        Me.LabelCampo4.BackColor = System.Drawing.Color.White
        Me.LabelCampo4.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo4)
        '
        'Campo4
        '
        Me.Campo4.Name = "Campo4"
        Me.Campo4.Location = New System.Drawing.Point(4, 88)
        Me.Campo4.Size = New System.Drawing.Size(204, 23)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo4)
        '
        'GroupBox29
        '
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Location = New System.Drawing.Point(768, 242)
        Me.GroupBox29.Size = New System.Drawing.Size(212, 44)
        Me.GroupBox29.Text = ""
        Me.GroupBox29.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxArticoli.Controls.Add(Me.GroupBox29)
        '
        'Label69
        '
        Me.Label69.Name = "Label69"
        Me.Label69.Location = New System.Drawing.Point(6, 18)
        Me.Label69.Size = New System.Drawing.Size(110, 17)
        Me.Label69.Text = "Quantità proposta:"
        Me.Label69.AutoSize = False
        Me.GroupBox29.Controls.Add(Me.Label69)
        '
        'QtaInserimentoArticoloInGriglia
        '
        Me.QtaInserimentoArticoloInGriglia.Name = "QtaInserimentoArticoloInGriglia"
        Me.QtaInserimentoArticoloInGriglia.Location = New System.Drawing.Point(118, 15)
        Me.QtaInserimentoArticoloInGriglia.Size = New System.Drawing.Size(88, 21)
        Me.QtaInserimentoArticoloInGriglia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GroupBox29.Controls.Add(Me.QtaInserimentoArticoloInGriglia)
        '
        'GroupBox14
        '
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Location = New System.Drawing.Point(768, 288)
        Me.GroupBox14.Size = New System.Drawing.Size(212, 44)
        Me.GroupBox14.Text = ""
        Me.GroupBox14.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxArticoli.Controls.Add(Me.GroupBox14)
        '
        'AggiungiArticolo
        '
        Me.AggiungiArticolo.Name = "AggiungiArticolo"
        Me.AggiungiArticolo.Location = New System.Drawing.Point(6, 13)
        Me.AggiungiArticolo.Size = New System.Drawing.Size(96, 25)
        Me.AggiungiArticolo.Text = "Aggiungi"
        Me.GroupBox14.Controls.Add(Me.AggiungiArticolo)
        '
        'InserisciArticolo
        '
        Me.InserisciArticolo.Name = "InserisciArticolo"
        Me.InserisciArticolo.Location = New System.Drawing.Point(106, 13)
        Me.InserisciArticolo.Size = New System.Drawing.Size(100, 25)
        Me.InserisciArticolo.Text = "Inserisci"
        Me.GroupBox14.Controls.Add(Me.InserisciArticolo)
        '
        'CodiceArticolo
        '
        Me.CodiceArticolo.Name = "CodiceArticolo"
        Me.CodiceArticolo.Location = New System.Drawing.Point(6, 318)
        Me.CodiceArticolo.Size = New System.Drawing.Size(100, 21)
        Me.CodiceArticolo.Visible = False
        Me.GroupBoxArticoli.Controls.Add(Me.CodiceArticolo)
        '
        'Combo4
        '
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Location = New System.Drawing.Point(110, 318)
        Me.Combo4.Size = New System.Drawing.Size(40, 23)
        Me.Combo4.Visible = False
        Me.GroupBoxArticoli.Controls.Add(Me.Combo4)
        '
        'Combo5
        '
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Location = New System.Drawing.Point(154, 318)
        Me.Combo5.Size = New System.Drawing.Size(40, 23)
        Me.Combo5.Visible = False
        Me.GroupBoxArticoli.Controls.Add(Me.Combo5)
        '
        'GroupBoxColori
        '
        Me.GroupBoxColori.Name = "GroupBoxColori"
        Me.GroupBoxColori.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxColori.Size = New System.Drawing.Size(10, 10)
        Me.GroupBoxColori.Text = ""
        Me.GroupBoxColori.Visible = False
        Me.GroupBoxArticoli.Controls.Add(Me.GroupBoxColori)
        '
        'ColoreSoldi
        '
        Me.ColoreSoldi.Name = "ColoreSoldi"
        Me.ColoreSoldi.Location = New System.Drawing.Point(0, 0)
        Me.ColoreSoldi.Size = New System.Drawing.Size(10, 10)
        Me.GroupBoxColori.Controls.Add(Me.ColoreSoldi)
        '
        'ColoreSelezioneSezione
        '
        Me.ColoreSelezioneSezione.Name = "ColoreSelezioneSezione"
        Me.ColoreSelezioneSezione.Location = New System.Drawing.Point(0, 0)
        Me.ColoreSelezioneSezione.Size = New System.Drawing.Size(10, 10)
        Me.GroupBoxColori.Controls.Add(Me.ColoreSelezioneSezione)
        '
        'ColorePIvaErrata
        '
        Me.ColorePIvaErrata.Name = "ColorePIvaErrata"
        Me.ColorePIvaErrata.Location = New System.Drawing.Point(0, 0)
        Me.ColorePIvaErrata.Size = New System.Drawing.Size(10, 10)
        Me.GroupBoxColori.Controls.Add(Me.ColorePIvaErrata)
        '
        'ColoreRossoRitenuta
        '
        Me.ColoreRossoRitenuta.Name = "ColoreRossoRitenuta"
        Me.ColoreRossoRitenuta.Location = New System.Drawing.Point(0, 0)
        Me.ColoreRossoRitenuta.Size = New System.Drawing.Size(10, 10)
        Me.GroupBoxColori.Controls.Add(Me.ColoreRossoRitenuta)
        '
        'ColorePagatoParzialmente
        '
        Me.ColorePagatoParzialmente.Name = "ColorePagatoParzialmente"
        Me.ColorePagatoParzialmente.Location = New System.Drawing.Point(0, 0)
        Me.ColorePagatoParzialmente.Size = New System.Drawing.Size(10, 10)
        Me.GroupBoxColori.Controls.Add(Me.ColorePagatoParzialmente)
        '
        'ColoreInfo
        '
        Me.ColoreInfo.Name = "ColoreInfo"
        Me.ColoreInfo.Location = New System.Drawing.Point(0, 0)
        Me.ColoreInfo.Size = New System.Drawing.Size(10, 10)
        Me.GroupBoxColori.Controls.Add(Me.ColoreInfo)
        '
        'ColoreIva
        '
        Me.ColoreIva.Name = "ColoreIva"
        Me.ColoreIva.Location = New System.Drawing.Point(0, 0)
        Me.ColoreIva.Size = New System.Drawing.Size(10, 10)
        Me.GroupBoxColori.Controls.Add(Me.ColoreIva)
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Location = New System.Drawing.Point(282, 352)
        Me.GroupBox2.Size = New System.Drawing.Size(986, 342)
        Me.GroupBox2.Text = ""
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.GroupBox2)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(6, 12)
        Me.Label2.Size = New System.Drawing.Size(400, 16)
        Me.Label2.Text = "Clienti"
        Me.Label2.AutoSize = False
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.Controls.Add(Me.Label2)
        '
        'CodiceAnagrafica
        '
        Me.CodiceAnagrafica.Name = "CodiceAnagrafica"
        Me.CodiceAnagrafica.Location = New System.Drawing.Point(6, 32)
        Me.CodiceAnagrafica.Size = New System.Drawing.Size(90, 21)
        Me.GroupBox2.Controls.Add(Me.CodiceAnagrafica)
        '
        'ResetCampiAnagrafica
        '
        Me.ResetCampiAnagrafica.Name = "ResetCampiAnagrafica"
        Me.ResetCampiAnagrafica.Location = New System.Drawing.Point(98, 31)
        Me.ResetCampiAnagrafica.Size = New System.Drawing.Size(60, 23)
        Me.ResetCampiAnagrafica.Text = "Azzera"
        Me.GroupBox2.Controls.Add(Me.ResetCampiAnagrafica)
        '
        'RagioneSociale
        '
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Location = New System.Drawing.Point(160, 32)
        Me.RagioneSociale.Size = New System.Drawing.Size(320, 23)
        Me.GroupBox2.Controls.Add(Me.RagioneSociale)
        '
        'AggiungiCliente
        '
        Me.AggiungiCliente.Name = "AggiungiCliente"
        Me.AggiungiCliente.Location = New System.Drawing.Point(484, 31)
        Me.AggiungiCliente.Size = New System.Drawing.Size(90, 25)
        Me.AggiungiCliente.Text = "Aggiungi"
        Me.GroupBox2.Controls.Add(Me.AggiungiCliente)
        '
        'InserisciClientiConFatturazioneAutomaticaAttiva
        '
        Me.InserisciClientiConFatturazioneAutomaticaAttiva.Name = "InserisciClientiConFatturazioneAutomaticaAttiva"
        Me.InserisciClientiConFatturazioneAutomaticaAttiva.Location = New System.Drawing.Point(578, 31)
        Me.InserisciClientiConFatturazioneAutomaticaAttiva.Size = New System.Drawing.Size(402, 25)
        Me.InserisciClientiConFatturazioneAutomaticaAttiva.Text = "Inserisci i clienti con creazione multipla attiva"
        Me.GroupBox2.Controls.Add(Me.InserisciClientiConFatturazioneAutomaticaAttiva)
        '
        'GrigliaClienti
        '
        Me.GrigliaClienti.Name = "GrigliaClienti"
        Me.GrigliaClienti.Location = New System.Drawing.Point(6, 60)
        Me.GrigliaClienti.Size = New System.Drawing.Size(974, 276)
        Me.GrigliaClienti.AllowUserToAddRows = False
        Me.GrigliaClienti.RowHeadersWidth = 24
        Me.GrigliaClienti.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBox2.Controls.Add(Me.GrigliaClienti)
        '
        'IndiceAnagrafica
        '
        Me.IndiceAnagrafica.Name = "IndiceAnagrafica"
        Me.IndiceAnagrafica.Location = New System.Drawing.Point(0, 0)
        Me.IndiceAnagrafica.Size = New System.Drawing.Size(10, 10)
        Me.IndiceAnagrafica.Visible = False
        Me.GroupBox2.Controls.Add(Me.IndiceAnagrafica)
        '
        'PulsantePerImmagine
        '
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(0, 0)
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(10, 10)
        Me.PulsantePerImmagine.Text = ""
        Me.PulsantePerImmagine.Visible = False
        Me.GroupBox2.Controls.Add(Me.PulsantePerImmagine)
        '
        'GroupBox6
        '
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Location = New System.Drawing.Point(4, 298)
        Me.GroupBox6.Size = New System.Drawing.Size(274, 50)
        Me.GroupBox6.Text = ""
        Me.GroupBox6.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBox6)
        '
        'ApriMagazzino
        '
        Me.ApriMagazzino.Name = "ApriMagazzino"
        Me.ApriMagazzino.Location = New System.Drawing.Point(6, 14)
        Me.ApriMagazzino.Size = New System.Drawing.Size(262, 28)
        Me.ApriMagazzino.Text = "Apri Elenco Articoli"
        Me.GroupBox6.Controls.Add(Me.ApriMagazzino)
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Size = New System.Drawing.Size(10, 10)
        Me.Label12.Text = ""
        Me.Label12.AutoSize = False
        Me.Label12.Visible = False
        Me.GroupBox6.Controls.Add(Me.Label12)
        '
        'GroupBoxMagazzino
        '
        Me.GroupBoxMagazzino.Name = "GroupBoxMagazzino"
        Me.GroupBoxMagazzino.Location = New System.Drawing.Point(282, 298)
        Me.GroupBoxMagazzino.Size = New System.Drawing.Size(460, 50)
        Me.GroupBoxMagazzino.Text = ""
        Me.GroupBoxMagazzino.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBoxMagazzino)
        '
        'LabelMagazzino
        '
        Me.LabelMagazzino.Name = "LabelMagazzino"
        Me.LabelMagazzino.Location = New System.Drawing.Point(6, 20)
        Me.LabelMagazzino.Size = New System.Drawing.Size(66, 17)
        Me.LabelMagazzino.Text = "Magazzino"
        Me.LabelMagazzino.AutoSize = False
        Me.GroupBoxMagazzino.Controls.Add(Me.LabelMagazzino)
        '
        'CodiceMagazzino
        '
        Me.CodiceMagazzino.Name = "CodiceMagazzino"
        Me.CodiceMagazzino.Location = New System.Drawing.Point(76, 16)
        Me.CodiceMagazzino.Size = New System.Drawing.Size(50, 23)
        Me.GroupBoxMagazzino.Controls.Add(Me.CodiceMagazzino)
        '
        'Magazzino
        '
        Me.Magazzino.Name = "Magazzino"
        Me.Magazzino.Location = New System.Drawing.Point(128, 16)
        Me.Magazzino.Size = New System.Drawing.Size(150, 23)
        Me.GroupBoxMagazzino.Controls.Add(Me.Magazzino)
        '
        'VisualizzaMagazziniInRighe
        '
        Me.VisualizzaMagazziniInRighe.Name = "VisualizzaMagazziniInRighe"
        Me.VisualizzaMagazziniInRighe.Location = New System.Drawing.Point(284, 17)
        Me.VisualizzaMagazziniInRighe.Size = New System.Drawing.Size(170, 22)
        Me.VisualizzaMagazziniInRighe.Text = "Magazzini nelle righe"
        Me.GroupBoxMagazzino.Controls.Add(Me.VisualizzaMagazziniInRighe)
        '
        'GroupBox28
        '
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Location = New System.Drawing.Point(746, 298)
        Me.GroupBox28.Size = New System.Drawing.Size(214, 50)
        Me.GroupBox28.Text = ""
        Me.GroupBox28.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBox28)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(6, 20)
        Me.Label3.Size = New System.Drawing.Size(46, 17)
        Me.Label3.Text = "Listino"
        Me.Label3.AutoSize = False
        Me.GroupBox28.Controls.Add(Me.Label3)
        '
        'Listino
        '
        Me.Listino.Name = "Listino"
        Me.Listino.Location = New System.Drawing.Point(54, 16)
        Me.Listino.Size = New System.Drawing.Size(154, 23)
        Me.Listino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Listino.Items.AddRange(New Object() {"Acquisto", "Vendita 1", "Vendita 2", "Vendita 3", "Vendita 4", "Vendita 5"})
        Me.GroupBox28.Controls.Add(Me.Listino)
        '
        'GroupBox9
        '
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Location = New System.Drawing.Point(964, 298)
        Me.GroupBox9.Size = New System.Drawing.Size(304, 50)
        Me.GroupBox9.Text = "Imponibile / IVA / Totale"
        Me.GroupBox9.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.Controls.Add(Me.GroupBox9)
        '
        'TotaleImponibile
        '
        Me.TotaleImponibile.Name = "TotaleImponibile"
        Me.TotaleImponibile.Location = New System.Drawing.Point(6, 20)
        Me.TotaleImponibile.Size = New System.Drawing.Size(96, 21)
        Me.TotaleImponibile.ReadOnly = True
        Me.TotaleImponibile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GroupBox9.Controls.Add(Me.TotaleImponibile)
        '
        'TotaleIva
        '
        Me.TotaleIva.Name = "TotaleIva"
        Me.TotaleIva.Location = New System.Drawing.Point(104, 20)
        Me.TotaleIva.Size = New System.Drawing.Size(96, 21)
        Me.TotaleIva.ReadOnly = True
        Me.TotaleIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GroupBox9.Controls.Add(Me.TotaleIva)
        '
        'TotaleDocumento
        '
        Me.TotaleDocumento.Name = "TotaleDocumento"
        Me.TotaleDocumento.Location = New System.Drawing.Point(202, 20)
        Me.TotaleDocumento.Size = New System.Drawing.Size(96, 21)
        Me.TotaleDocumento.ReadOnly = True
        Me.TotaleDocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GroupBox9.Controls.Add(Me.TotaleDocumento)
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Location = New System.Drawing.Point(4, 352)
        Me.GroupBox1.Size = New System.Drawing.Size(274, 88)
        Me.GroupBox1.Text = ""
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBox1)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Location = New System.Drawing.Point(6, 12)
        Me.Label13.Size = New System.Drawing.Size(262, 16)
        Me.Label13.Text = "Documento da creare"
        Me.Label13.AutoSize = False
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.Controls.Add(Me.Label13)
        '
        'Documento
        '
        Me.Documento.Name = "Documento"
        Me.Documento.Location = New System.Drawing.Point(6, 32)
        Me.Documento.Size = New System.Drawing.Size(200, 23)
        Me.GroupBox1.Controls.Add(Me.Documento)
        '
        'CodicePrimoDocumento
        '
        Me.CodicePrimoDocumento.Name = "CodicePrimoDocumento"
        Me.CodicePrimoDocumento.Location = New System.Drawing.Point(208, 32)
        Me.CodicePrimoDocumento.Size = New System.Drawing.Size(60, 23)
        Me.GroupBox1.Controls.Add(Me.CodicePrimoDocumento)
        '
        'NumeroPrimoDocumento
        '
        Me.NumeroPrimoDocumento.Name = "NumeroPrimoDocumento"
        Me.NumeroPrimoDocumento.Location = New System.Drawing.Point(6, 60)
        Me.NumeroPrimoDocumento.Size = New System.Drawing.Size(60, 21)
        Me.NumeroPrimoDocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GroupBox1.Controls.Add(Me.NumeroPrimoDocumento)
        '
        'SeriePrimoDocumento
        '
        Me.SeriePrimoDocumento.Name = "SeriePrimoDocumento"
        Me.SeriePrimoDocumento.Location = New System.Drawing.Point(68, 60)
        Me.SeriePrimoDocumento.Size = New System.Drawing.Size(40, 21)
        Me.SeriePrimoDocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GroupBox1.Controls.Add(Me.SeriePrimoDocumento)
        '
        'DataPrimoDocumento
        '
        Me.DataPrimoDocumento.Name = "DataPrimoDocumento"
        Me.DataPrimoDocumento.Location = New System.Drawing.Point(110, 60)
        Me.DataPrimoDocumento.Size = New System.Drawing.Size(90, 21)
        Me.DataPrimoDocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GroupBox1.Controls.Add(Me.DataPrimoDocumento)
        '
        'TipoPrimoDocumento
        '
        Me.TipoPrimoDocumento.Name = "TipoPrimoDocumento"
        Me.TipoPrimoDocumento.Location = New System.Drawing.Point(0, 0)
        Me.TipoPrimoDocumento.Size = New System.Drawing.Size(10, 10)
        Me.TipoPrimoDocumento.Visible = False
        Me.GroupBox1.Controls.Add(Me.TipoPrimoDocumento)
        '
        'GruppoNumerazionePrimoDocumento
        '
        Me.GruppoNumerazionePrimoDocumento.Name = "GruppoNumerazionePrimoDocumento"
        Me.GruppoNumerazionePrimoDocumento.Location = New System.Drawing.Point(0, 0)
        Me.GruppoNumerazionePrimoDocumento.Size = New System.Drawing.Size(10, 10)
        Me.GruppoNumerazionePrimoDocumento.Visible = False
        Me.GroupBox1.Controls.Add(Me.GruppoNumerazionePrimoDocumento)
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Location = New System.Drawing.Point(4, 444)
        Me.GroupBox3.Size = New System.Drawing.Size(274, 62)
        Me.GroupBox3.Text = ""
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBox3)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(6, 12)
        Me.Label6.Size = New System.Drawing.Size(262, 16)
        Me.Label6.Text = "Pagamento"
        Me.Label6.AutoSize = False
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.Controls.Add(Me.Label6)
        '
        'CodicePagamento
        '
        Me.CodicePagamento.Name = "CodicePagamento"
        Me.CodicePagamento.Location = New System.Drawing.Point(6, 32)
        Me.CodicePagamento.Size = New System.Drawing.Size(56, 23)
        Me.GroupBox3.Controls.Add(Me.CodicePagamento)
        '
        'Pagamento
        '
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.Location = New System.Drawing.Point(64, 32)
        Me.Pagamento.Size = New System.Drawing.Size(204, 23)
        Me.GroupBox3.Controls.Add(Me.Pagamento)
        '
        'GroupBox7
        '
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Location = New System.Drawing.Point(4, 510)
        Me.GroupBox7.Size = New System.Drawing.Size(274, 62)
        Me.GroupBox7.Text = "Opzioni"
        Me.GroupBox7.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBox7)
        '
        'NonUtilizzarePagamentoCliente
        '
        Me.NonUtilizzarePagamentoCliente.Name = "NonUtilizzarePagamentoCliente"
        Me.NonUtilizzarePagamentoCliente.Location = New System.Drawing.Point(6, 16)
        Me.NonUtilizzarePagamentoCliente.Size = New System.Drawing.Size(262, 20)
        Me.NonUtilizzarePagamentoCliente.Text = "Non usare il pagamento del cliente"
        Me.GroupBox7.Controls.Add(Me.NonUtilizzarePagamentoCliente)
        '
        'NonUtilizzareScontoCliente
        '
        Me.NonUtilizzareScontoCliente.Name = "NonUtilizzareScontoCliente"
        Me.NonUtilizzareScontoCliente.Location = New System.Drawing.Point(6, 38)
        Me.NonUtilizzareScontoCliente.Size = New System.Drawing.Size(262, 20)
        Me.NonUtilizzareScontoCliente.Text = "Non usare lo sconto del cliente"
        Me.GroupBox7.Controls.Add(Me.NonUtilizzareScontoCliente)
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Location = New System.Drawing.Point(4, 576)
        Me.GroupBox4.Size = New System.Drawing.Size(274, 56)
        Me.GroupBox4.Text = ""
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Controls.Add(Me.GroupBox4)
        '
        'LabelFattureDaCreare
        '
        Me.LabelFattureDaCreare.Name = "LabelFattureDaCreare"
        Me.LabelFattureDaCreare.Location = New System.Drawing.Point(6, 12)
        Me.LabelFattureDaCreare.Size = New System.Drawing.Size(262, 18)
        Me.LabelFattureDaCreare.Text = "Documenti da creare: 0"
        Me.LabelFattureDaCreare.AutoSize = False
        Me.LabelFattureDaCreare.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox4.Controls.Add(Me.LabelFattureDaCreare)
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Location = New System.Drawing.Point(6, 34)
        Me.ProgressBarMenu.Size = New System.Drawing.Size(262, 14)
        Me.GroupBox4.Controls.Add(Me.ProgressBarMenu)
        '
        'IvaInclusa
        '
        Me.IvaInclusa.Name = "IvaInclusa"
        Me.IvaInclusa.Location = New System.Drawing.Point(0, 0)
        Me.IvaInclusa.Size = New System.Drawing.Size(10, 10)
        Me.IvaInclusa.Text = "IVA inclusa"
        Me.IvaInclusa.Visible = False
        Me.Controls.Add(Me.IvaInclusa)
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(0, 0)
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(10, 10)
        Me.LabelMenuTitolo.Text = ""
        Me.LabelMenuTitolo.AutoSize = False
        Me.LabelMenuTitolo.Visible = False
        Me.Controls.Add(Me.LabelMenuTitolo)
        '
        'GroupBoxInterventoRiparazioneEffettuata
        '
        Me.GroupBoxInterventoRiparazioneEffettuata.Name = "GroupBoxInterventoRiparazioneEffettuata"
        Me.GroupBoxInterventoRiparazioneEffettuata.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxInterventoRiparazioneEffettuata.Size = New System.Drawing.Size(10, 10)
        Me.GroupBoxInterventoRiparazioneEffettuata.Text = ""
        Me.GroupBoxInterventoRiparazioneEffettuata.Visible = False
        Me.Controls.Add(Me.GroupBoxInterventoRiparazioneEffettuata)
        '
        'LabelInterventoRiparazioneEffettuata
        '
        Me.LabelInterventoRiparazioneEffettuata.Name = "LabelInterventoRiparazioneEffettuata"
        Me.LabelInterventoRiparazioneEffettuata.Location = New System.Drawing.Point(0, 0)
        Me.LabelInterventoRiparazioneEffettuata.Size = New System.Drawing.Size(10, 10)
        Me.LabelInterventoRiparazioneEffettuata.Text = ""
        Me.LabelInterventoRiparazioneEffettuata.AutoSize = False
        Me.LabelInterventoRiparazioneEffettuata.Visible = False
        Me.GroupBoxInterventoRiparazioneEffettuata.Controls.Add(Me.LabelInterventoRiparazioneEffettuata)
        '
        'GroupBox5
        '
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox5.Size = New System.Drawing.Size(10, 10)
        Me.GroupBox5.Text = ""
        Me.GroupBox5.Visible = False
        Me.Controls.Add(Me.GroupBox5)
        '
        'GroupBox8
        '
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox8.Size = New System.Drawing.Size(10, 10)
        Me.GroupBox8.Text = ""
        Me.GroupBox8.Visible = False
        Me.Controls.Add(Me.GroupBox8)
        Me.TimerArticoloNonDisponibile.Interval = 3000
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Controls.Add(Me.MenuStrip2)
        Me.MainMenuStrip = Me.MenuStrip2
        '
        'F_CreazioneMultiplaDocumenti
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1272, 698)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.KeyPreview = True
        Me.Name = "F_CreazioneMultiplaDocumenti"
        Me.Text = "Creazione multipla documenti"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
