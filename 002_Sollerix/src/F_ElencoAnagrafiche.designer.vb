Partial Class F_ElencoAnagrafiche
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ElencoAnagrafiche))
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.PulsantePerImmagine = New System.Windows.Forms.Button
        Me.Indice = New System.Windows.Forms.TextBox
        Me.Griglia = New System.Windows.Forms.DataGridView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SoloNonAttivi = New System.Windows.Forms.RadioButton
        Me.Tutti = New System.Windows.Forms.RadioButton
        Me.SoloAttivi = New System.Windows.Forms.RadioButton
        Me.LabelAnagraficheVisualizzate = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.CercaAncheInDestinazione = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.CercaInQualunqueParte = New System.Windows.Forms.RadioButton
        Me.CercaIniziali = New System.Windows.Forms.RadioButton
        Me.LabelMenuTitolo = New System.Windows.Forms.Label
        Me.ResetCampiRicerca = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LabelZona = New System.Windows.Forms.Label
        Me.ZonaDestinazione = New System.Windows.Forms.ComboBox
        Me.VisualizzaPEC = New System.Windows.Forms.CheckBox
        Me.LabelPEC = New System.Windows.Forms.Label
        Me.PEC = New System.Windows.Forms.TextBox
        Me.VisualizzaCodiceIdentificativoFE = New System.Windows.Forms.CheckBox
        Me.LabelCodiceIdentificativoFE = New System.Windows.Forms.Label
        Me.CodiceIdentificativoFE = New System.Windows.Forms.TextBox
        Me.VisualizzaRecapiti = New System.Windows.Forms.CheckBox
        Me.LabelRecapiti = New System.Windows.Forms.Label
        Me.Recapiti = New System.Windows.Forms.TextBox
        Me.LabelCodiceFiscale = New System.Windows.Forms.Label
        Me.LabelPartitaIva = New System.Windows.Forms.Label
        Me.LabelStato = New System.Windows.Forms.Label
        Me.LabelProvincia = New System.Windows.Forms.Label
        Me.LabelCap = New System.Windows.Forms.Label
        Me.LabelCampo9 = New System.Windows.Forms.Label
        Me.LabelCampo8 = New System.Windows.Forms.Label
        Me.LabelCampo7 = New System.Windows.Forms.Label
        Me.LabelCampo6 = New System.Windows.Forms.Label
        Me.LabelCampo5 = New System.Windows.Forms.Label
        Me.LabelCampo4 = New System.Windows.Forms.Label
        Me.LabelCampo3 = New System.Windows.Forms.Label
        Me.LabelCampo2 = New System.Windows.Forms.Label
        Me.LabelCampo1 = New System.Windows.Forms.Label
        Me.LabelWeb = New System.Windows.Forms.Label
        Me.LabelEmail = New System.Windows.Forms.Label
        Me.LabelComune = New System.Windows.Forms.Label
        Me.LabelIndirizzo = New System.Windows.Forms.Label
        Me.LabelCognome = New System.Windows.Forms.Label
        Me.LabelNome = New System.Windows.Forms.Label
        Me.LabelRagioneSociale = New System.Windows.Forms.Label
        Me.LabelCodice = New System.Windows.Forms.Label
        Me.VisualizzaIndirizzo = New System.Windows.Forms.CheckBox
        Me.Indirizzo = New System.Windows.Forms.TextBox
        Me.Tipologia = New System.Windows.Forms.ComboBox
        Me.VisualizzaCodice = New System.Windows.Forms.CheckBox
        Me.Codice = New System.Windows.Forms.TextBox
        Me.VisualizzaPIva = New System.Windows.Forms.CheckBox
        Me.VisualizzaCampo9 = New System.Windows.Forms.CheckBox
        Me.VisualizzaCampo8 = New System.Windows.Forms.CheckBox
        Me.VisualizzaCampo7 = New System.Windows.Forms.CheckBox
        Me.VisualizzaCampo6 = New System.Windows.Forms.CheckBox
        Me.VisualizzaCampo5 = New System.Windows.Forms.CheckBox
        Me.VisualizzaCampo4 = New System.Windows.Forms.CheckBox
        Me.VisualizzaCampo3 = New System.Windows.Forms.CheckBox
        Me.VisualizzaCampo2 = New System.Windows.Forms.CheckBox
        Me.VisualizzaCampo1 = New System.Windows.Forms.CheckBox
        Me.VisualizzaWeb = New System.Windows.Forms.CheckBox
        Me.VisualizzaEmail = New System.Windows.Forms.CheckBox
        Me.VisualizzaCodiceFiscale = New System.Windows.Forms.CheckBox
        Me.VisualizzaStato = New System.Windows.Forms.CheckBox
        Me.VisualizzaComune = New System.Windows.Forms.CheckBox
        Me.VisualizzaCap = New System.Windows.Forms.CheckBox
        Me.VisualizzaProvincia = New System.Windows.Forms.CheckBox
        Me.VisualizzaCognome = New System.Windows.Forms.CheckBox
        Me.VisualizzaNome = New System.Windows.Forms.CheckBox
        Me.VisualizzaRagioneSociale = New System.Windows.Forms.CheckBox
        Me.Provincia = New System.Windows.Forms.TextBox
        Me.Cognome = New System.Windows.Forms.TextBox
        Me.Nome = New System.Windows.Forms.TextBox
        Me.Web = New System.Windows.Forms.TextBox
        Me.Email = New System.Windows.Forms.TextBox
        Me.RagioneSociale = New System.Windows.Forms.TextBox
        Me.Cap = New System.Windows.Forms.TextBox
        Me.Comune = New System.Windows.Forms.TextBox
        Me.Stato = New System.Windows.Forms.ComboBox
        Me.CodiceFiscale = New System.Windows.Forms.TextBox
        Me.PartitaIva = New System.Windows.Forms.TextBox
        Me.Campo9 = New System.Windows.Forms.ComboBox
        Me.Campo8 = New System.Windows.Forms.ComboBox
        Me.Campo7 = New System.Windows.Forms.ComboBox
        Me.Campo6 = New System.Windows.Forms.ComboBox
        Me.Campo5 = New System.Windows.Forms.ComboBox
        Me.Campo4 = New System.Windows.Forms.ComboBox
        Me.Campo3 = New System.Windows.Forms.ComboBox
        Me.Campo2 = New System.Windows.Forms.ComboBox
        Me.Campo1 = New System.Windows.Forms.ComboBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.InformazioneEsportazione = New System.Windows.Forms.PictureBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.DelimitatorePuntoeVirgola = New System.Windows.Forms.RadioButton
        Me.DelimitatoreTab = New System.Windows.Forms.RadioButton
        Me.Esporta = New System.Windows.Forms.Button
        Me.TimerProgressBarEsportazione = New System.Windows.Forms.Timer(Me.components)
        Me.Label6 = New System.Windows.Forms.Label
        Me.VisualizzaAgente = New System.Windows.Forms.CheckBox
        Me.CodiceAgente = New System.Windows.Forms.ComboBox
        Me.Agente = New System.Windows.Forms.ComboBox
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem
        Me.EsportaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InTXTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MailingListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Stampa = New System.Windows.Forms.ToolStripMenuItem
        Me.Etichette = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TimerStampa = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox4.SuspendLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.PulsantePerImmagine)
        Me.GroupBox4.Controls.Add(Me.Indice)
        Me.GroupBox4.Controls.Add(Me.Griglia)
        Me.GroupBox4.Controls.Add(Me.GroupBox1)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(248, 54)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1011, 627)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        '
        'PulsantePerImmagine
        '
        Me.PulsantePerImmagine.Image = CType(resources.GetObject("PulsantePerImmagine.Image"), System.Drawing.Image)
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(325, 305)
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(33, 27)
        Me.PulsantePerImmagine.TabIndex = 147
        Me.PulsantePerImmagine.UseVisualStyleBackColor = True
        Me.PulsantePerImmagine.Visible = False
        '
        'Indice
        '
        Me.Indice.BackColor = System.Drawing.Color.Red
        Me.Indice.Location = New System.Drawing.Point(13, 42)
        Me.Indice.Name = "Indice"
        Me.Indice.Size = New System.Drawing.Size(38, 21)
        Me.Indice.TabIndex = 15
        Me.Indice.Visible = False
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.AllowUserToResizeRows = False
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Griglia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.GridColor = System.Drawing.Color.Gainsboro
        Me.Griglia.Location = New System.Drawing.Point(6, 13)
        Me.Griglia.MultiSelect = False
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.Size = New System.Drawing.Size(999, 578)
        Me.Griglia.TabIndex = 1
        Me.Griglia.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.SoloNonAttivi)
        Me.GroupBox1.Controls.Add(Me.Tutti)
        Me.GroupBox1.Controls.Add(Me.SoloAttivi)
        Me.GroupBox1.Controls.Add(Me.LabelAnagraficheVisualizzate)
        Me.GroupBox1.Location = New System.Drawing.Point(575, 587)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(430, 34)
        Me.GroupBox1.TabIndex = 148
        Me.GroupBox1.TabStop = False
        '
        'SoloNonAttivi
        '
        Me.SoloNonAttivi.AutoSize = True
        Me.SoloNonAttivi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SoloNonAttivi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoloNonAttivi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SoloNonAttivi.Location = New System.Drawing.Point(170, 11)
        Me.SoloNonAttivi.Name = "SoloNonAttivi"
        Me.SoloNonAttivi.Size = New System.Drawing.Size(109, 19)
        Me.SoloNonAttivi.TabIndex = 4
        Me.SoloNonAttivi.Text = "Solo non Attive"
        Me.SoloNonAttivi.UseVisualStyleBackColor = True
        '
        'Tutti
        '
        Me.Tutti.AutoSize = True
        Me.Tutti.Checked = True
        Me.Tutti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tutti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tutti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tutti.Location = New System.Drawing.Point(8, 11)
        Me.Tutti.Name = "Tutti"
        Me.Tutti.Size = New System.Drawing.Size(53, 19)
        Me.Tutti.TabIndex = 5
        Me.Tutti.TabStop = True
        Me.Tutti.Text = "Tutte"
        Me.Tutti.UseVisualStyleBackColor = True
        '
        'SoloAttivi
        '
        Me.SoloAttivi.AutoSize = True
        Me.SoloAttivi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SoloAttivi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoloAttivi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SoloAttivi.Location = New System.Drawing.Point(77, 11)
        Me.SoloAttivi.Name = "SoloAttivi"
        Me.SoloAttivi.Size = New System.Drawing.Size(85, 19)
        Me.SoloAttivi.TabIndex = 3
        Me.SoloAttivi.Text = "Solo Attive"
        Me.SoloAttivi.UseVisualStyleBackColor = True
        '
        'LabelAnagraficheVisualizzate
        '
        Me.LabelAnagraficheVisualizzate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAnagraficheVisualizzate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAnagraficheVisualizzate.ForeColor = System.Drawing.Color.Black
        Me.LabelAnagraficheVisualizzate.Location = New System.Drawing.Point(168, 13)
        Me.LabelAnagraficheVisualizzate.Name = "LabelAnagraficheVisualizzate"
        Me.LabelAnagraficheVisualizzate.Size = New System.Drawing.Size(256, 14)
        Me.LabelAnagraficheVisualizzate.TabIndex = 111
        Me.LabelAnagraficheVisualizzate.Text = "Anagrafiche visualizzate:"
        Me.LabelAnagraficheVisualizzate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.CercaAncheInDestinazione)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.CercaInQualunqueParte)
        Me.GroupBox5.Controls.Add(Me.CercaIniziali)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 587)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(563, 34)
        Me.GroupBox5.TabIndex = 99
        Me.GroupBox5.TabStop = False
        '
        'CercaAncheInDestinazione
        '
        Me.CercaAncheInDestinazione.AutoSize = True
        Me.CercaAncheInDestinazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CercaAncheInDestinazione.Location = New System.Drawing.Point(372, 12)
        Me.CercaAncheInDestinazione.Name = "CercaAncheInDestinazione"
        Me.CercaAncheInDestinazione.Size = New System.Drawing.Size(182, 19)
        Me.CercaAncheInDestinazione.TabIndex = 207
        Me.CercaAncheInDestinazione.Text = "Cerca anche in destinazioni"
        Me.CercaAncheInDestinazione.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(124, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 15)
        Me.Label12.TabIndex = 206
        Me.Label12.Text = "/"
        '
        'CercaInQualunqueParte
        '
        Me.CercaInQualunqueParte.AutoSize = True
        Me.CercaInQualunqueParte.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CercaInQualunqueParte.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CercaInQualunqueParte.ForeColor = System.Drawing.Color.Black
        Me.CercaInQualunqueParte.Location = New System.Drawing.Point(146, 11)
        Me.CercaInQualunqueParte.Name = "CercaInQualunqueParte"
        Me.CercaInQualunqueParte.Size = New System.Drawing.Size(164, 19)
        Me.CercaInQualunqueParte.TabIndex = 2
        Me.CercaInQualunqueParte.Text = "Cerca in qualunque parte"
        Me.CercaInQualunqueParte.UseVisualStyleBackColor = True
        '
        'CercaIniziali
        '
        Me.CercaIniziali.AutoSize = True
        Me.CercaIniziali.Checked = True
        Me.CercaIniziali.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CercaIniziali.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CercaIniziali.ForeColor = System.Drawing.Color.Black
        Me.CercaIniziali.Location = New System.Drawing.Point(8, 10)
        Me.CercaIniziali.Name = "CercaIniziali"
        Me.CercaIniziali.Size = New System.Drawing.Size(112, 19)
        Me.CercaIniziali.TabIndex = 1
        Me.CercaIniziali.TabStop = True
        Me.CercaIniziali.Text = "Cerca da iniziali"
        Me.CercaIniziali.UseVisualStyleBackColor = True
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(796, 4)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(407, 43)
        Me.LabelMenuTitolo.TabIndex = 292
        Me.LabelMenuTitolo.Text = "» elenco anagrafiche ..."
        '
        'ResetCampiRicerca
        '
        Me.ResetCampiRicerca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetCampiRicerca.Image = CType(resources.GetObject("ResetCampiRicerca.Image"), System.Drawing.Image)
        Me.ResetCampiRicerca.Location = New System.Drawing.Point(184, 11)
        Me.ResetCampiRicerca.Name = "ResetCampiRicerca"
        Me.ResetCampiRicerca.Size = New System.Drawing.Size(49, 25)
        Me.ResetCampiRicerca.TabIndex = 6
        Me.ResetCampiRicerca.TabStop = False
        Me.ResetCampiRicerca.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelZona)
        Me.GroupBox3.Controls.Add(Me.ZonaDestinazione)
        Me.GroupBox3.Controls.Add(Me.VisualizzaPEC)
        Me.GroupBox3.Controls.Add(Me.LabelPEC)
        Me.GroupBox3.Controls.Add(Me.PEC)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCodiceIdentificativoFE)
        Me.GroupBox3.Controls.Add(Me.LabelCodiceIdentificativoFE)
        Me.GroupBox3.Controls.Add(Me.CodiceIdentificativoFE)
        Me.GroupBox3.Controls.Add(Me.VisualizzaRecapiti)
        Me.GroupBox3.Controls.Add(Me.LabelRecapiti)
        Me.GroupBox3.Controls.Add(Me.Recapiti)
        Me.GroupBox3.Controls.Add(Me.LabelCodiceFiscale)
        Me.GroupBox3.Controls.Add(Me.LabelPartitaIva)
        Me.GroupBox3.Controls.Add(Me.LabelStato)
        Me.GroupBox3.Controls.Add(Me.LabelProvincia)
        Me.GroupBox3.Controls.Add(Me.LabelCap)
        Me.GroupBox3.Controls.Add(Me.LabelCampo9)
        Me.GroupBox3.Controls.Add(Me.LabelCampo8)
        Me.GroupBox3.Controls.Add(Me.LabelCampo7)
        Me.GroupBox3.Controls.Add(Me.LabelCampo6)
        Me.GroupBox3.Controls.Add(Me.LabelCampo5)
        Me.GroupBox3.Controls.Add(Me.LabelCampo4)
        Me.GroupBox3.Controls.Add(Me.LabelCampo3)
        Me.GroupBox3.Controls.Add(Me.LabelCampo2)
        Me.GroupBox3.Controls.Add(Me.LabelCampo1)
        Me.GroupBox3.Controls.Add(Me.LabelWeb)
        Me.GroupBox3.Controls.Add(Me.LabelEmail)
        Me.GroupBox3.Controls.Add(Me.LabelComune)
        Me.GroupBox3.Controls.Add(Me.LabelIndirizzo)
        Me.GroupBox3.Controls.Add(Me.LabelCognome)
        Me.GroupBox3.Controls.Add(Me.LabelNome)
        Me.GroupBox3.Controls.Add(Me.LabelRagioneSociale)
        Me.GroupBox3.Controls.Add(Me.LabelCodice)
        Me.GroupBox3.Controls.Add(Me.VisualizzaIndirizzo)
        Me.GroupBox3.Controls.Add(Me.Indirizzo)
        Me.GroupBox3.Controls.Add(Me.ResetCampiRicerca)
        Me.GroupBox3.Controls.Add(Me.Tipologia)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCodice)
        Me.GroupBox3.Controls.Add(Me.Codice)
        Me.GroupBox3.Controls.Add(Me.VisualizzaPIva)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCampo9)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCampo8)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCampo7)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCampo6)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCampo5)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCampo4)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCampo3)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCampo2)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCampo1)
        Me.GroupBox3.Controls.Add(Me.VisualizzaWeb)
        Me.GroupBox3.Controls.Add(Me.VisualizzaEmail)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCodiceFiscale)
        Me.GroupBox3.Controls.Add(Me.VisualizzaStato)
        Me.GroupBox3.Controls.Add(Me.VisualizzaComune)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCap)
        Me.GroupBox3.Controls.Add(Me.VisualizzaProvincia)
        Me.GroupBox3.Controls.Add(Me.VisualizzaCognome)
        Me.GroupBox3.Controls.Add(Me.VisualizzaNome)
        Me.GroupBox3.Controls.Add(Me.VisualizzaRagioneSociale)
        Me.GroupBox3.Controls.Add(Me.Provincia)
        Me.GroupBox3.Controls.Add(Me.Cognome)
        Me.GroupBox3.Controls.Add(Me.Nome)
        Me.GroupBox3.Controls.Add(Me.Web)
        Me.GroupBox3.Controls.Add(Me.Email)
        Me.GroupBox3.Controls.Add(Me.RagioneSociale)
        Me.GroupBox3.Controls.Add(Me.Cap)
        Me.GroupBox3.Controls.Add(Me.Comune)
        Me.GroupBox3.Controls.Add(Me.Stato)
        Me.GroupBox3.Controls.Add(Me.CodiceFiscale)
        Me.GroupBox3.Controls.Add(Me.PartitaIva)
        Me.GroupBox3.Controls.Add(Me.Campo9)
        Me.GroupBox3.Controls.Add(Me.Campo8)
        Me.GroupBox3.Controls.Add(Me.Campo7)
        Me.GroupBox3.Controls.Add(Me.Campo6)
        Me.GroupBox3.Controls.Add(Me.Campo5)
        Me.GroupBox3.Controls.Add(Me.Campo4)
        Me.GroupBox3.Controls.Add(Me.Campo3)
        Me.GroupBox3.Controls.Add(Me.Campo2)
        Me.GroupBox3.Controls.Add(Me.Campo1)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(238, 568)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'LabelZona
        '
        Me.LabelZona.BackColor = System.Drawing.Color.White
        Me.LabelZona.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelZona.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZona.ForeColor = System.Drawing.Color.Silver
        Me.LabelZona.Location = New System.Drawing.Point(101, 193)
        Me.LabelZona.Name = "LabelZona"
        Me.LabelZona.Size = New System.Drawing.Size(95, 18)
        Me.LabelZona.TabIndex = 239
        Me.LabelZona.Text = "Zona ..."
        Me.LabelZona.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ZonaDestinazione
        '
        Me.ZonaDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZonaDestinazione.FormattingEnabled = True
        Me.ZonaDestinazione.Location = New System.Drawing.Point(97, 191)
        Me.ZonaDestinazione.Name = "ZonaDestinazione"
        Me.ZonaDestinazione.Size = New System.Drawing.Size(118, 23)
        Me.ZonaDestinazione.TabIndex = 238
        '
        'VisualizzaPEC
        '
        Me.VisualizzaPEC.AutoSize = True
        Me.VisualizzaPEC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaPEC.Location = New System.Drawing.Point(219, 263)
        Me.VisualizzaPEC.Name = "VisualizzaPEC"
        Me.VisualizzaPEC.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaPEC.TabIndex = 236
        Me.VisualizzaPEC.TabStop = False
        Me.VisualizzaPEC.UseVisualStyleBackColor = True
        '
        'LabelPEC
        '
        Me.LabelPEC.BackColor = System.Drawing.Color.White
        Me.LabelPEC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelPEC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPEC.ForeColor = System.Drawing.Color.Silver
        Me.LabelPEC.Location = New System.Drawing.Point(8, 260)
        Me.LabelPEC.Name = "LabelPEC"
        Me.LabelPEC.Size = New System.Drawing.Size(205, 18)
        Me.LabelPEC.TabIndex = 237
        Me.LabelPEC.Text = "PEC ..."
        Me.LabelPEC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PEC
        '
        Me.PEC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PEC.Location = New System.Drawing.Point(5, 259)
        Me.PEC.Name = "PEC"
        Me.PEC.Size = New System.Drawing.Size(210, 21)
        Me.PEC.TabIndex = 11
        '
        'VisualizzaCodiceIdentificativoFE
        '
        Me.VisualizzaCodiceIdentificativoFE.AutoSize = True
        Me.VisualizzaCodiceIdentificativoFE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCodiceIdentificativoFE.Location = New System.Drawing.Point(219, 241)
        Me.VisualizzaCodiceIdentificativoFE.Name = "VisualizzaCodiceIdentificativoFE"
        Me.VisualizzaCodiceIdentificativoFE.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCodiceIdentificativoFE.TabIndex = 233
        Me.VisualizzaCodiceIdentificativoFE.TabStop = False
        Me.VisualizzaCodiceIdentificativoFE.UseVisualStyleBackColor = True
        '
        'LabelCodiceIdentificativoFE
        '
        Me.LabelCodiceIdentificativoFE.BackColor = System.Drawing.Color.White
        Me.LabelCodiceIdentificativoFE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodiceIdentificativoFE.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodiceIdentificativoFE.ForeColor = System.Drawing.Color.Silver
        Me.LabelCodiceIdentificativoFE.Location = New System.Drawing.Point(8, 238)
        Me.LabelCodiceIdentificativoFE.Name = "LabelCodiceIdentificativoFE"
        Me.LabelCodiceIdentificativoFE.Size = New System.Drawing.Size(205, 18)
        Me.LabelCodiceIdentificativoFE.TabIndex = 234
        Me.LabelCodiceIdentificativoFE.Text = "Codice identificativo FE ..."
        Me.LabelCodiceIdentificativoFE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CodiceIdentificativoFE
        '
        Me.CodiceIdentificativoFE.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceIdentificativoFE.Location = New System.Drawing.Point(5, 237)
        Me.CodiceIdentificativoFE.Name = "CodiceIdentificativoFE"
        Me.CodiceIdentificativoFE.Size = New System.Drawing.Size(210, 21)
        Me.CodiceIdentificativoFE.TabIndex = 10
        '
        'VisualizzaRecapiti
        '
        Me.VisualizzaRecapiti.AutoSize = True
        Me.VisualizzaRecapiti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaRecapiti.Location = New System.Drawing.Point(219, 285)
        Me.VisualizzaRecapiti.Name = "VisualizzaRecapiti"
        Me.VisualizzaRecapiti.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaRecapiti.TabIndex = 230
        Me.VisualizzaRecapiti.TabStop = False
        Me.VisualizzaRecapiti.UseVisualStyleBackColor = True
        '
        'LabelRecapiti
        '
        Me.LabelRecapiti.BackColor = System.Drawing.Color.White
        Me.LabelRecapiti.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelRecapiti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRecapiti.ForeColor = System.Drawing.Color.Silver
        Me.LabelRecapiti.Location = New System.Drawing.Point(8, 282)
        Me.LabelRecapiti.Name = "LabelRecapiti"
        Me.LabelRecapiti.Size = New System.Drawing.Size(205, 18)
        Me.LabelRecapiti.TabIndex = 231
        Me.LabelRecapiti.Text = "Recapiti ..."
        Me.LabelRecapiti.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Recapiti
        '
        Me.Recapiti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Recapiti.Location = New System.Drawing.Point(5, 281)
        Me.Recapiti.Name = "Recapiti"
        Me.Recapiti.Size = New System.Drawing.Size(210, 21)
        Me.Recapiti.TabIndex = 12
        '
        'LabelCodiceFiscale
        '
        Me.LabelCodiceFiscale.BackColor = System.Drawing.Color.White
        Me.LabelCodiceFiscale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodiceFiscale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodiceFiscale.ForeColor = System.Drawing.Color.Silver
        Me.LabelCodiceFiscale.Location = New System.Drawing.Point(101, 216)
        Me.LabelCodiceFiscale.Name = "LabelCodiceFiscale"
        Me.LabelCodiceFiscale.Size = New System.Drawing.Size(95, 18)
        Me.LabelCodiceFiscale.TabIndex = 228
        Me.LabelCodiceFiscale.Text = "C.F. ..."
        Me.LabelCodiceFiscale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPartitaIva
        '
        Me.LabelPartitaIva.BackColor = System.Drawing.Color.White
        Me.LabelPartitaIva.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelPartitaIva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPartitaIva.ForeColor = System.Drawing.Color.Silver
        Me.LabelPartitaIva.Location = New System.Drawing.Point(8, 216)
        Me.LabelPartitaIva.Name = "LabelPartitaIva"
        Me.LabelPartitaIva.Size = New System.Drawing.Size(83, 18)
        Me.LabelPartitaIva.TabIndex = 227
        Me.LabelPartitaIva.Text = "P.Iva ..."
        Me.LabelPartitaIva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelStato
        '
        Me.LabelStato.BackColor = System.Drawing.Color.White
        Me.LabelStato.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelStato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStato.ForeColor = System.Drawing.Color.Silver
        Me.LabelStato.Location = New System.Drawing.Point(8, 193)
        Me.LabelStato.Name = "LabelStato"
        Me.LabelStato.Size = New System.Drawing.Size(67, 18)
        Me.LabelStato.TabIndex = 226
        Me.LabelStato.Text = "Stato ..."
        Me.LabelStato.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelProvincia
        '
        Me.LabelProvincia.BackColor = System.Drawing.Color.White
        Me.LabelProvincia.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelProvincia.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProvincia.ForeColor = System.Drawing.Color.Silver
        Me.LabelProvincia.Location = New System.Drawing.Point(141, 149)
        Me.LabelProvincia.Name = "LabelProvincia"
        Me.LabelProvincia.Size = New System.Drawing.Size(55, 18)
        Me.LabelProvincia.TabIndex = 225
        Me.LabelProvincia.Text = "Pr ..."
        Me.LabelProvincia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCap
        '
        Me.LabelCap.BackColor = System.Drawing.Color.White
        Me.LabelCap.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCap.ForeColor = System.Drawing.Color.Silver
        Me.LabelCap.Location = New System.Drawing.Point(8, 148)
        Me.LabelCap.Name = "LabelCap"
        Me.LabelCap.Size = New System.Drawing.Size(123, 18)
        Me.LabelCap.TabIndex = 224
        Me.LabelCap.Text = "Cap ..."
        Me.LabelCap.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo9
        '
        Me.LabelCampo9.BackColor = System.Drawing.Color.White
        Me.LabelCampo9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo9.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo9.Location = New System.Drawing.Point(8, 541)
        Me.LabelCampo9.Name = "LabelCampo9"
        Me.LabelCampo9.Size = New System.Drawing.Size(190, 18)
        Me.LabelCampo9.TabIndex = 223
        Me.LabelCampo9.Text = "Campo 9 ..."
        Me.LabelCampo9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo8
        '
        Me.LabelCampo8.BackColor = System.Drawing.Color.White
        Me.LabelCampo8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo8.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo8.Location = New System.Drawing.Point(8, 517)
        Me.LabelCampo8.Name = "LabelCampo8"
        Me.LabelCampo8.Size = New System.Drawing.Size(190, 18)
        Me.LabelCampo8.TabIndex = 222
        Me.LabelCampo8.Text = "Campo 8 ..."
        Me.LabelCampo8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo7
        '
        Me.LabelCampo7.BackColor = System.Drawing.Color.White
        Me.LabelCampo7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo7.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo7.Location = New System.Drawing.Point(8, 493)
        Me.LabelCampo7.Name = "LabelCampo7"
        Me.LabelCampo7.Size = New System.Drawing.Size(190, 18)
        Me.LabelCampo7.TabIndex = 221
        Me.LabelCampo7.Text = "Campo 7 ..."
        Me.LabelCampo7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo6
        '
        Me.LabelCampo6.BackColor = System.Drawing.Color.White
        Me.LabelCampo6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo6.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo6.Location = New System.Drawing.Point(8, 469)
        Me.LabelCampo6.Name = "LabelCampo6"
        Me.LabelCampo6.Size = New System.Drawing.Size(190, 18)
        Me.LabelCampo6.TabIndex = 220
        Me.LabelCampo6.Text = "Campo 6 ..."
        Me.LabelCampo6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo5
        '
        Me.LabelCampo5.BackColor = System.Drawing.Color.White
        Me.LabelCampo5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo5.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo5.Location = New System.Drawing.Point(8, 445)
        Me.LabelCampo5.Name = "LabelCampo5"
        Me.LabelCampo5.Size = New System.Drawing.Size(190, 18)
        Me.LabelCampo5.TabIndex = 219
        Me.LabelCampo5.Text = "Campo 5 ..."
        Me.LabelCampo5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo4
        '
        Me.LabelCampo4.BackColor = System.Drawing.Color.White
        Me.LabelCampo4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo4.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo4.Location = New System.Drawing.Point(8, 421)
        Me.LabelCampo4.Name = "LabelCampo4"
        Me.LabelCampo4.Size = New System.Drawing.Size(190, 18)
        Me.LabelCampo4.TabIndex = 218
        Me.LabelCampo4.Text = "Campo 4 ..."
        Me.LabelCampo4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo3
        '
        Me.LabelCampo3.BackColor = System.Drawing.Color.White
        Me.LabelCampo3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo3.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo3.Location = New System.Drawing.Point(8, 398)
        Me.LabelCampo3.Name = "LabelCampo3"
        Me.LabelCampo3.Size = New System.Drawing.Size(190, 18)
        Me.LabelCampo3.TabIndex = 217
        Me.LabelCampo3.Text = "Campo 3 ..."
        Me.LabelCampo3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo2
        '
        Me.LabelCampo2.BackColor = System.Drawing.Color.White
        Me.LabelCampo2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo2.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo2.Location = New System.Drawing.Point(8, 374)
        Me.LabelCampo2.Name = "LabelCampo2"
        Me.LabelCampo2.Size = New System.Drawing.Size(190, 18)
        Me.LabelCampo2.TabIndex = 216
        Me.LabelCampo2.Text = "Campo 2 ..."
        Me.LabelCampo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo1
        '
        Me.LabelCampo1.BackColor = System.Drawing.Color.White
        Me.LabelCampo1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo1.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo1.Location = New System.Drawing.Point(8, 350)
        Me.LabelCampo1.Name = "LabelCampo1"
        Me.LabelCampo1.Size = New System.Drawing.Size(190, 18)
        Me.LabelCampo1.TabIndex = 215
        Me.LabelCampo1.Text = "Campo 1 ..."
        Me.LabelCampo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelWeb
        '
        Me.LabelWeb.BackColor = System.Drawing.Color.White
        Me.LabelWeb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelWeb.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWeb.ForeColor = System.Drawing.Color.Silver
        Me.LabelWeb.Location = New System.Drawing.Point(8, 326)
        Me.LabelWeb.Name = "LabelWeb"
        Me.LabelWeb.Size = New System.Drawing.Size(205, 18)
        Me.LabelWeb.TabIndex = 214
        Me.LabelWeb.Text = "Web ..."
        Me.LabelWeb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelEmail
        '
        Me.LabelEmail.BackColor = System.Drawing.Color.White
        Me.LabelEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEmail.ForeColor = System.Drawing.Color.Silver
        Me.LabelEmail.Location = New System.Drawing.Point(8, 304)
        Me.LabelEmail.Name = "LabelEmail"
        Me.LabelEmail.Size = New System.Drawing.Size(205, 18)
        Me.LabelEmail.TabIndex = 213
        Me.LabelEmail.Text = "Email ..."
        Me.LabelEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelComune
        '
        Me.LabelComune.BackColor = System.Drawing.Color.White
        Me.LabelComune.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelComune.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelComune.ForeColor = System.Drawing.Color.Silver
        Me.LabelComune.Location = New System.Drawing.Point(8, 170)
        Me.LabelComune.Name = "LabelComune"
        Me.LabelComune.Size = New System.Drawing.Size(205, 18)
        Me.LabelComune.TabIndex = 209
        Me.LabelComune.Text = "Comune ..."
        Me.LabelComune.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIndirizzo
        '
        Me.LabelIndirizzo.BackColor = System.Drawing.Color.White
        Me.LabelIndirizzo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelIndirizzo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIndirizzo.ForeColor = System.Drawing.Color.Silver
        Me.LabelIndirizzo.Location = New System.Drawing.Point(8, 127)
        Me.LabelIndirizzo.Name = "LabelIndirizzo"
        Me.LabelIndirizzo.Size = New System.Drawing.Size(205, 18)
        Me.LabelIndirizzo.TabIndex = 208
        Me.LabelIndirizzo.Text = "Indirizzo ..."
        Me.LabelIndirizzo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCognome
        '
        Me.LabelCognome.BackColor = System.Drawing.Color.White
        Me.LabelCognome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCognome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCognome.ForeColor = System.Drawing.Color.Silver
        Me.LabelCognome.Location = New System.Drawing.Point(8, 105)
        Me.LabelCognome.Name = "LabelCognome"
        Me.LabelCognome.Size = New System.Drawing.Size(205, 18)
        Me.LabelCognome.TabIndex = 207
        Me.LabelCognome.Text = "Cognome ..."
        Me.LabelCognome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelNome
        '
        Me.LabelNome.BackColor = System.Drawing.Color.White
        Me.LabelNome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelNome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNome.ForeColor = System.Drawing.Color.Silver
        Me.LabelNome.Location = New System.Drawing.Point(8, 82)
        Me.LabelNome.Name = "LabelNome"
        Me.LabelNome.Size = New System.Drawing.Size(205, 18)
        Me.LabelNome.TabIndex = 206
        Me.LabelNome.Text = "Nome ..."
        Me.LabelNome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelRagioneSociale
        '
        Me.LabelRagioneSociale.BackColor = System.Drawing.Color.White
        Me.LabelRagioneSociale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelRagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRagioneSociale.ForeColor = System.Drawing.Color.Silver
        Me.LabelRagioneSociale.Location = New System.Drawing.Point(8, 60)
        Me.LabelRagioneSociale.Name = "LabelRagioneSociale"
        Me.LabelRagioneSociale.Size = New System.Drawing.Size(205, 18)
        Me.LabelRagioneSociale.TabIndex = 205
        Me.LabelRagioneSociale.Text = "Ragione Sociale ..."
        Me.LabelRagioneSociale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCodice
        '
        Me.LabelCodice.BackColor = System.Drawing.Color.White
        Me.LabelCodice.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodice.ForeColor = System.Drawing.Color.Silver
        Me.LabelCodice.Location = New System.Drawing.Point(8, 38)
        Me.LabelCodice.Name = "LabelCodice"
        Me.LabelCodice.Size = New System.Drawing.Size(205, 18)
        Me.LabelCodice.TabIndex = 204
        Me.LabelCodice.Text = "Codice ..."
        Me.LabelCodice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'VisualizzaIndirizzo
        '
        Me.VisualizzaIndirizzo.AutoSize = True
        Me.VisualizzaIndirizzo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaIndirizzo.Location = New System.Drawing.Point(219, 129)
        Me.VisualizzaIndirizzo.Name = "VisualizzaIndirizzo"
        Me.VisualizzaIndirizzo.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaIndirizzo.TabIndex = 106
        Me.VisualizzaIndirizzo.TabStop = False
        Me.VisualizzaIndirizzo.UseVisualStyleBackColor = True
        '
        'Indirizzo
        '
        Me.Indirizzo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Indirizzo.Location = New System.Drawing.Point(5, 125)
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Size = New System.Drawing.Size(210, 21)
        Me.Indirizzo.TabIndex = 4
        '
        'Tipologia
        '
        Me.Tipologia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tipologia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Tipologia.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tipologia.FormattingEnabled = True
        Me.Tipologia.Items.AddRange(New Object() {"Tutti", "", "Clienti", "Fornitori", "Vettori", "Dipendenti", "", "Azienda Privata", "Pubblica Amministrazione", "Utente Privato"})
        Me.Tipologia.Location = New System.Drawing.Point(5, 12)
        Me.Tipologia.Name = "Tipologia"
        Me.Tipologia.Size = New System.Drawing.Size(178, 23)
        Me.Tipologia.TabIndex = 102
        '
        'VisualizzaCodice
        '
        Me.VisualizzaCodice.AutoSize = True
        Me.VisualizzaCodice.Checked = True
        Me.VisualizzaCodice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.VisualizzaCodice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCodice.Enabled = False
        Me.VisualizzaCodice.Location = New System.Drawing.Point(219, 41)
        Me.VisualizzaCodice.Name = "VisualizzaCodice"
        Me.VisualizzaCodice.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCodice.TabIndex = 92
        Me.VisualizzaCodice.TabStop = False
        Me.VisualizzaCodice.UseVisualStyleBackColor = True
        '
        'Codice
        '
        Me.Codice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Codice.Location = New System.Drawing.Point(5, 37)
        Me.Codice.Name = "Codice"
        Me.Codice.Size = New System.Drawing.Size(210, 21)
        Me.Codice.TabIndex = 0
        '
        'VisualizzaPIva
        '
        Me.VisualizzaPIva.AutoSize = True
        Me.VisualizzaPIva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaPIva.Location = New System.Drawing.Point(202, 219)
        Me.VisualizzaPIva.Name = "VisualizzaPIva"
        Me.VisualizzaPIva.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaPIva.TabIndex = 89
        Me.VisualizzaPIva.TabStop = False
        Me.VisualizzaPIva.UseVisualStyleBackColor = True
        '
        'VisualizzaCampo9
        '
        Me.VisualizzaCampo9.AutoSize = True
        Me.VisualizzaCampo9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCampo9.Location = New System.Drawing.Point(219, 543)
        Me.VisualizzaCampo9.Name = "VisualizzaCampo9"
        Me.VisualizzaCampo9.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCampo9.TabIndex = 88
        Me.VisualizzaCampo9.TabStop = False
        Me.VisualizzaCampo9.UseVisualStyleBackColor = True
        '
        'VisualizzaCampo8
        '
        Me.VisualizzaCampo8.AutoSize = True
        Me.VisualizzaCampo8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCampo8.Location = New System.Drawing.Point(219, 519)
        Me.VisualizzaCampo8.Name = "VisualizzaCampo8"
        Me.VisualizzaCampo8.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCampo8.TabIndex = 87
        Me.VisualizzaCampo8.TabStop = False
        Me.VisualizzaCampo8.UseVisualStyleBackColor = True
        '
        'VisualizzaCampo7
        '
        Me.VisualizzaCampo7.AutoSize = True
        Me.VisualizzaCampo7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCampo7.Location = New System.Drawing.Point(219, 495)
        Me.VisualizzaCampo7.Name = "VisualizzaCampo7"
        Me.VisualizzaCampo7.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCampo7.TabIndex = 86
        Me.VisualizzaCampo7.TabStop = False
        Me.VisualizzaCampo7.UseVisualStyleBackColor = True
        '
        'VisualizzaCampo6
        '
        Me.VisualizzaCampo6.AutoSize = True
        Me.VisualizzaCampo6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCampo6.Location = New System.Drawing.Point(219, 471)
        Me.VisualizzaCampo6.Name = "VisualizzaCampo6"
        Me.VisualizzaCampo6.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCampo6.TabIndex = 85
        Me.VisualizzaCampo6.TabStop = False
        Me.VisualizzaCampo6.UseVisualStyleBackColor = True
        '
        'VisualizzaCampo5
        '
        Me.VisualizzaCampo5.AutoSize = True
        Me.VisualizzaCampo5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCampo5.Location = New System.Drawing.Point(219, 447)
        Me.VisualizzaCampo5.Name = "VisualizzaCampo5"
        Me.VisualizzaCampo5.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCampo5.TabIndex = 84
        Me.VisualizzaCampo5.TabStop = False
        Me.VisualizzaCampo5.UseVisualStyleBackColor = True
        '
        'VisualizzaCampo4
        '
        Me.VisualizzaCampo4.AutoSize = True
        Me.VisualizzaCampo4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCampo4.Location = New System.Drawing.Point(219, 423)
        Me.VisualizzaCampo4.Name = "VisualizzaCampo4"
        Me.VisualizzaCampo4.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCampo4.TabIndex = 83
        Me.VisualizzaCampo4.TabStop = False
        Me.VisualizzaCampo4.UseVisualStyleBackColor = True
        '
        'VisualizzaCampo3
        '
        Me.VisualizzaCampo3.AutoSize = True
        Me.VisualizzaCampo3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCampo3.Location = New System.Drawing.Point(219, 399)
        Me.VisualizzaCampo3.Name = "VisualizzaCampo3"
        Me.VisualizzaCampo3.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCampo3.TabIndex = 82
        Me.VisualizzaCampo3.TabStop = False
        Me.VisualizzaCampo3.UseVisualStyleBackColor = True
        '
        'VisualizzaCampo2
        '
        Me.VisualizzaCampo2.AutoSize = True
        Me.VisualizzaCampo2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCampo2.Location = New System.Drawing.Point(219, 375)
        Me.VisualizzaCampo2.Name = "VisualizzaCampo2"
        Me.VisualizzaCampo2.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCampo2.TabIndex = 81
        Me.VisualizzaCampo2.TabStop = False
        Me.VisualizzaCampo2.UseVisualStyleBackColor = True
        '
        'VisualizzaCampo1
        '
        Me.VisualizzaCampo1.AutoSize = True
        Me.VisualizzaCampo1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCampo1.Location = New System.Drawing.Point(219, 351)
        Me.VisualizzaCampo1.Name = "VisualizzaCampo1"
        Me.VisualizzaCampo1.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCampo1.TabIndex = 80
        Me.VisualizzaCampo1.TabStop = False
        Me.VisualizzaCampo1.UseVisualStyleBackColor = True
        '
        'VisualizzaWeb
        '
        Me.VisualizzaWeb.AutoSize = True
        Me.VisualizzaWeb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaWeb.Location = New System.Drawing.Point(219, 329)
        Me.VisualizzaWeb.Name = "VisualizzaWeb"
        Me.VisualizzaWeb.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaWeb.TabIndex = 79
        Me.VisualizzaWeb.TabStop = False
        Me.VisualizzaWeb.UseVisualStyleBackColor = True
        '
        'VisualizzaEmail
        '
        Me.VisualizzaEmail.AutoSize = True
        Me.VisualizzaEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaEmail.Location = New System.Drawing.Point(219, 307)
        Me.VisualizzaEmail.Name = "VisualizzaEmail"
        Me.VisualizzaEmail.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaEmail.TabIndex = 78
        Me.VisualizzaEmail.TabStop = False
        Me.VisualizzaEmail.UseVisualStyleBackColor = True
        '
        'VisualizzaCodiceFiscale
        '
        Me.VisualizzaCodiceFiscale.AutoSize = True
        Me.VisualizzaCodiceFiscale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCodiceFiscale.Location = New System.Drawing.Point(219, 219)
        Me.VisualizzaCodiceFiscale.Name = "VisualizzaCodiceFiscale"
        Me.VisualizzaCodiceFiscale.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCodiceFiscale.TabIndex = 74
        Me.VisualizzaCodiceFiscale.TabStop = False
        Me.VisualizzaCodiceFiscale.UseVisualStyleBackColor = True
        '
        'VisualizzaStato
        '
        Me.VisualizzaStato.AutoSize = True
        Me.VisualizzaStato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaStato.Location = New System.Drawing.Point(219, 195)
        Me.VisualizzaStato.Name = "VisualizzaStato"
        Me.VisualizzaStato.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaStato.TabIndex = 73
        Me.VisualizzaStato.TabStop = False
        Me.VisualizzaStato.UseVisualStyleBackColor = True
        '
        'VisualizzaComune
        '
        Me.VisualizzaComune.AutoSize = True
        Me.VisualizzaComune.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaComune.Location = New System.Drawing.Point(219, 173)
        Me.VisualizzaComune.Name = "VisualizzaComune"
        Me.VisualizzaComune.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaComune.TabIndex = 72
        Me.VisualizzaComune.TabStop = False
        Me.VisualizzaComune.UseVisualStyleBackColor = True
        '
        'VisualizzaCap
        '
        Me.VisualizzaCap.AutoSize = True
        Me.VisualizzaCap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCap.Location = New System.Drawing.Point(202, 151)
        Me.VisualizzaCap.Name = "VisualizzaCap"
        Me.VisualizzaCap.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCap.TabIndex = 71
        Me.VisualizzaCap.TabStop = False
        Me.VisualizzaCap.UseVisualStyleBackColor = True
        '
        'VisualizzaProvincia
        '
        Me.VisualizzaProvincia.AutoSize = True
        Me.VisualizzaProvincia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaProvincia.Location = New System.Drawing.Point(219, 151)
        Me.VisualizzaProvincia.Name = "VisualizzaProvincia"
        Me.VisualizzaProvincia.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaProvincia.TabIndex = 70
        Me.VisualizzaProvincia.TabStop = False
        Me.VisualizzaProvincia.UseVisualStyleBackColor = True
        '
        'VisualizzaCognome
        '
        Me.VisualizzaCognome.AutoSize = True
        Me.VisualizzaCognome.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaCognome.Location = New System.Drawing.Point(219, 107)
        Me.VisualizzaCognome.Name = "VisualizzaCognome"
        Me.VisualizzaCognome.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaCognome.TabIndex = 69
        Me.VisualizzaCognome.TabStop = False
        Me.VisualizzaCognome.UseVisualStyleBackColor = True
        '
        'VisualizzaNome
        '
        Me.VisualizzaNome.AutoSize = True
        Me.VisualizzaNome.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaNome.Location = New System.Drawing.Point(219, 85)
        Me.VisualizzaNome.Name = "VisualizzaNome"
        Me.VisualizzaNome.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaNome.TabIndex = 68
        Me.VisualizzaNome.TabStop = False
        Me.VisualizzaNome.UseVisualStyleBackColor = True
        '
        'VisualizzaRagioneSociale
        '
        Me.VisualizzaRagioneSociale.AutoSize = True
        Me.VisualizzaRagioneSociale.Checked = True
        Me.VisualizzaRagioneSociale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.VisualizzaRagioneSociale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaRagioneSociale.Enabled = False
        Me.VisualizzaRagioneSociale.Location = New System.Drawing.Point(219, 63)
        Me.VisualizzaRagioneSociale.Name = "VisualizzaRagioneSociale"
        Me.VisualizzaRagioneSociale.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaRagioneSociale.TabIndex = 67
        Me.VisualizzaRagioneSociale.TabStop = False
        Me.VisualizzaRagioneSociale.UseVisualStyleBackColor = True
        '
        'Provincia
        '
        Me.Provincia.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Provincia.Location = New System.Drawing.Point(137, 147)
        Me.Provincia.Name = "Provincia"
        Me.Provincia.Size = New System.Drawing.Size(62, 21)
        Me.Provincia.TabIndex = 5
        '
        'Cognome
        '
        Me.Cognome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cognome.Location = New System.Drawing.Point(5, 103)
        Me.Cognome.Name = "Cognome"
        Me.Cognome.Size = New System.Drawing.Size(210, 21)
        Me.Cognome.TabIndex = 3
        '
        'Nome
        '
        Me.Nome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nome.Location = New System.Drawing.Point(5, 81)
        Me.Nome.Name = "Nome"
        Me.Nome.Size = New System.Drawing.Size(210, 21)
        Me.Nome.TabIndex = 2
        '
        'Web
        '
        Me.Web.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Web.Location = New System.Drawing.Point(5, 325)
        Me.Web.Name = "Web"
        Me.Web.Size = New System.Drawing.Size(210, 21)
        Me.Web.TabIndex = 14
        '
        'Email
        '
        Me.Email.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Email.Location = New System.Drawing.Point(5, 303)
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(210, 21)
        Me.Email.TabIndex = 13
        '
        'RagioneSociale
        '
        Me.RagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RagioneSociale.Location = New System.Drawing.Point(5, 59)
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Size = New System.Drawing.Size(210, 21)
        Me.RagioneSociale.TabIndex = 1
        '
        'Cap
        '
        Me.Cap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cap.Location = New System.Drawing.Point(5, 147)
        Me.Cap.Name = "Cap"
        Me.Cap.Size = New System.Drawing.Size(130, 21)
        Me.Cap.TabIndex = 4
        '
        'Comune
        '
        Me.Comune.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Comune.Location = New System.Drawing.Point(5, 169)
        Me.Comune.Name = "Comune"
        Me.Comune.Size = New System.Drawing.Size(210, 21)
        Me.Comune.TabIndex = 6
        '
        'Stato
        '
        Me.Stato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stato.FormattingEnabled = True
        Me.Stato.Location = New System.Drawing.Point(5, 191)
        Me.Stato.Name = "Stato"
        Me.Stato.Size = New System.Drawing.Size(90, 23)
        Me.Stato.TabIndex = 7
        '
        'CodiceFiscale
        '
        Me.CodiceFiscale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceFiscale.Location = New System.Drawing.Point(97, 215)
        Me.CodiceFiscale.Name = "CodiceFiscale"
        Me.CodiceFiscale.Size = New System.Drawing.Size(102, 21)
        Me.CodiceFiscale.TabIndex = 9
        '
        'PartitaIva
        '
        Me.PartitaIva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartitaIva.Location = New System.Drawing.Point(5, 215)
        Me.PartitaIva.Name = "PartitaIva"
        Me.PartitaIva.Size = New System.Drawing.Size(90, 21)
        Me.PartitaIva.TabIndex = 8
        '
        'Campo9
        '
        Me.Campo9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Campo9.FormattingEnabled = True
        Me.Campo9.Location = New System.Drawing.Point(5, 539)
        Me.Campo9.Name = "Campo9"
        Me.Campo9.Size = New System.Drawing.Size(210, 23)
        Me.Campo9.TabIndex = 23
        '
        'Campo8
        '
        Me.Campo8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Campo8.FormattingEnabled = True
        Me.Campo8.Location = New System.Drawing.Point(5, 515)
        Me.Campo8.Name = "Campo8"
        Me.Campo8.Size = New System.Drawing.Size(210, 23)
        Me.Campo8.TabIndex = 22
        '
        'Campo7
        '
        Me.Campo7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Campo7.FormattingEnabled = True
        Me.Campo7.Location = New System.Drawing.Point(5, 491)
        Me.Campo7.Name = "Campo7"
        Me.Campo7.Size = New System.Drawing.Size(210, 23)
        Me.Campo7.TabIndex = 21
        '
        'Campo6
        '
        Me.Campo6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Campo6.FormattingEnabled = True
        Me.Campo6.Location = New System.Drawing.Point(5, 467)
        Me.Campo6.Name = "Campo6"
        Me.Campo6.Size = New System.Drawing.Size(210, 23)
        Me.Campo6.TabIndex = 20
        '
        'Campo5
        '
        Me.Campo5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Campo5.FormattingEnabled = True
        Me.Campo5.Location = New System.Drawing.Point(5, 443)
        Me.Campo5.Name = "Campo5"
        Me.Campo5.Size = New System.Drawing.Size(210, 23)
        Me.Campo5.TabIndex = 19
        '
        'Campo4
        '
        Me.Campo4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Campo4.FormattingEnabled = True
        Me.Campo4.Location = New System.Drawing.Point(5, 419)
        Me.Campo4.Name = "Campo4"
        Me.Campo4.Size = New System.Drawing.Size(210, 23)
        Me.Campo4.TabIndex = 18
        '
        'Campo3
        '
        Me.Campo3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Campo3.FormattingEnabled = True
        Me.Campo3.Location = New System.Drawing.Point(5, 395)
        Me.Campo3.Name = "Campo3"
        Me.Campo3.Size = New System.Drawing.Size(210, 23)
        Me.Campo3.TabIndex = 17
        '
        'Campo2
        '
        Me.Campo2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Campo2.FormattingEnabled = True
        Me.Campo2.Location = New System.Drawing.Point(5, 371)
        Me.Campo2.Name = "Campo2"
        Me.Campo2.Size = New System.Drawing.Size(210, 23)
        Me.Campo2.TabIndex = 16
        '
        'Campo1
        '
        Me.Campo1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Campo1.FormattingEnabled = True
        Me.Campo1.Location = New System.Drawing.Point(5, 347)
        Me.Campo1.Name = "Campo1"
        Me.Campo1.Size = New System.Drawing.Size(210, 23)
        Me.Campo1.TabIndex = 15
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.InformazioneEsportazione)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Controls.Add(Me.DelimitatorePuntoeVirgola)
        Me.GroupBox8.Controls.Add(Me.DelimitatoreTab)
        Me.GroupBox8.Controls.Add(Me.Esporta)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox8.Location = New System.Drawing.Point(237, 776)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(389, 47)
        Me.GroupBox8.TabIndex = 212
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Visible = False
        '
        'InformazioneEsportazione
        '
        Me.InformazioneEsportazione.BackColor = System.Drawing.SystemColors.Control
        Me.InformazioneEsportazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InformazioneEsportazione.Image = CType(resources.GetObject("InformazioneEsportazione.Image"), System.Drawing.Image)
        Me.InformazioneEsportazione.Location = New System.Drawing.Point(366, 12)
        Me.InformazioneEsportazione.Name = "InformazioneEsportazione"
        Me.InformazioneEsportazione.Size = New System.Drawing.Size(18, 18)
        Me.InformazioneEsportazione.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InformazioneEsportazione.TabIndex = 207
        Me.InformazioneEsportazione.TabStop = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(2, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 13)
        Me.Label30.TabIndex = 206
        Me.Label30.Text = "Delimitatore:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(123, 14)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(10, 15)
        Me.Label29.TabIndex = 205
        Me.Label29.Text = "/"
        '
        'DelimitatorePuntoeVirgola
        '
        Me.DelimitatorePuntoeVirgola.AutoSize = True
        Me.DelimitatorePuntoeVirgola.BackColor = System.Drawing.SystemColors.Control
        Me.DelimitatorePuntoeVirgola.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DelimitatorePuntoeVirgola.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DelimitatorePuntoeVirgola.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DelimitatorePuntoeVirgola.Location = New System.Drawing.Point(138, 13)
        Me.DelimitatorePuntoeVirgola.Name = "DelimitatorePuntoeVirgola"
        Me.DelimitatorePuntoeVirgola.Size = New System.Drawing.Size(98, 18)
        Me.DelimitatorePuntoeVirgola.TabIndex = 169
        Me.DelimitatorePuntoeVirgola.Text = "Punto e Virgola"
        Me.DelimitatorePuntoeVirgola.UseVisualStyleBackColor = False
        '
        'DelimitatoreTab
        '
        Me.DelimitatoreTab.AutoSize = True
        Me.DelimitatoreTab.BackColor = System.Drawing.SystemColors.Control
        Me.DelimitatoreTab.Checked = True
        Me.DelimitatoreTab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DelimitatoreTab.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DelimitatoreTab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DelimitatoreTab.Location = New System.Drawing.Point(83, 13)
        Me.DelimitatoreTab.Name = "DelimitatoreTab"
        Me.DelimitatoreTab.Size = New System.Drawing.Size(42, 18)
        Me.DelimitatoreTab.TabIndex = 168
        Me.DelimitatoreTab.TabStop = True
        Me.DelimitatoreTab.Text = "Tab"
        Me.DelimitatoreTab.UseVisualStyleBackColor = False
        '
        'Esporta
        '
        Me.Esporta.BackColor = System.Drawing.SystemColors.Control
        Me.Esporta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Esporta.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Esporta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Esporta.Image = CType(resources.GetObject("Esporta.Image"), System.Drawing.Image)
        Me.Esporta.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Esporta.Location = New System.Drawing.Point(240, 9)
        Me.Esporta.Name = "Esporta"
        Me.Esporta.Size = New System.Drawing.Size(126, 24)
        Me.Esporta.TabIndex = 166
        Me.Esporta.TabStop = False
        Me.Esporta.Text = "Esporta in "".txt"""
        Me.Esporta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Esporta.UseVisualStyleBackColor = True
        '
        'TimerProgressBarEsportazione
        '
        Me.TimerProgressBarEsportazione.Interval = 1000
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(4, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(230, 16)
        Me.Label6.TabIndex = 234
        Me.Label6.Text = "Agente"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'VisualizzaAgente
        '
        Me.VisualizzaAgente.AutoSize = True
        Me.VisualizzaAgente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaAgente.Location = New System.Drawing.Point(219, 36)
        Me.VisualizzaAgente.Name = "VisualizzaAgente"
        Me.VisualizzaAgente.Size = New System.Drawing.Size(15, 14)
        Me.VisualizzaAgente.TabIndex = 198
        Me.VisualizzaAgente.TabStop = False
        Me.VisualizzaAgente.UseVisualStyleBackColor = True
        '
        'CodiceAgente
        '
        Me.CodiceAgente.BackColor = System.Drawing.Color.White
        Me.CodiceAgente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CodiceAgente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceAgente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceAgente.FormattingEnabled = True
        Me.CodiceAgente.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CodiceAgente.ItemHeight = 15
        Me.CodiceAgente.Location = New System.Drawing.Point(6, 31)
        Me.CodiceAgente.MaxDropDownItems = 30
        Me.CodiceAgente.MaxLength = 255
        Me.CodiceAgente.Name = "CodiceAgente"
        Me.CodiceAgente.Size = New System.Drawing.Size(52, 23)
        Me.CodiceAgente.TabIndex = 196
        Me.CodiceAgente.TabStop = False
        '
        'Agente
        '
        Me.Agente.BackColor = System.Drawing.Color.White
        Me.Agente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Agente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Agente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Agente.FormattingEnabled = True
        Me.Agente.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Agente.ItemHeight = 15
        Me.Agente.Location = New System.Drawing.Point(59, 31)
        Me.Agente.MaxDropDownItems = 30
        Me.Agente.MaxLength = 255
        Me.Agente.Name = "Agente"
        Me.Agente.Size = New System.Drawing.Size(157, 23)
        Me.Agente.TabIndex = 195
        Me.Agente.TabStop = False
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1266, 6)
        Me.ProgressBarMenu.TabIndex = 280
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.EsportaToolStripMenuItem, Me.Stampa, Me.Etichette})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1264, 50)
        Me.MenuStrip2.TabIndex = 281
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'Chiudi
        '
        Me.Chiudi.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Chiudi.AutoSize = False
        Me.Chiudi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chiudi.ForeColor = System.Drawing.Color.Black
        Me.Chiudi.Image = CType(resources.GetObject("Chiudi.Image"), System.Drawing.Image)
        Me.Chiudi.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Chiudi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(60, 50)
        Me.Chiudi.Text = "Chiudi"
        Me.Chiudi.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Chiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'EsportaToolStripMenuItem
        '
        Me.EsportaToolStripMenuItem.AutoSize = False
        Me.EsportaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InTXTToolStripMenuItem, Me.MailingListToolStripMenuItem})
        Me.EsportaToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EsportaToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.EsportaToolStripMenuItem.Image = CType(resources.GetObject("EsportaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EsportaToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EsportaToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EsportaToolStripMenuItem.Name = "EsportaToolStripMenuItem"
        Me.EsportaToolStripMenuItem.Size = New System.Drawing.Size(80, 50)
        Me.EsportaToolStripMenuItem.Text = "Esporta"
        Me.EsportaToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.EsportaToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'InTXTToolStripMenuItem
        '
        Me.InTXTToolStripMenuItem.Name = "InTXTToolStripMenuItem"
        Me.InTXTToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.InTXTToolStripMenuItem.Text = "... in TXT"
        '
        'MailingListToolStripMenuItem
        '
        Me.MailingListToolStripMenuItem.Name = "MailingListToolStripMenuItem"
        Me.MailingListToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.MailingListToolStripMenuItem.Text = "... Mailing List"
        '
        'Stampa
        '
        Me.Stampa.AutoSize = False
        Me.Stampa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stampa.ForeColor = System.Drawing.Color.Black
        Me.Stampa.Image = CType(resources.GetObject("Stampa.Image"), System.Drawing.Image)
        Me.Stampa.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Stampa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Size = New System.Drawing.Size(80, 50)
        Me.Stampa.Text = "Stampa"
        Me.Stampa.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Stampa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Etichette
        '
        Me.Etichette.AutoSize = False
        Me.Etichette.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Etichette.ForeColor = System.Drawing.Color.Black
        Me.Etichette.Image = CType(resources.GetObject("Etichette.Image"), System.Drawing.Image)
        Me.Etichette.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Etichette.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Etichette.Name = "Etichette"
        Me.Etichette.Size = New System.Drawing.Size(80, 50)
        Me.Etichette.Text = "Etichette"
        Me.Etichette.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Etichette.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.CodiceAgente)
        Me.GroupBox2.Controls.Add(Me.Agente)
        Me.GroupBox2.Controls.Add(Me.VisualizzaAgente)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 620)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(238, 61)
        Me.GroupBox2.TabIndex = 293
        Me.GroupBox2.TabStop = False
        '
        'TimerStampa
        '
        Me.TimerStampa.Interval = 1000
        '
        'F_ElencoAnagrafiche
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox2)
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_ElencoAnagrafiche"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elenco Anagrafiche"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
