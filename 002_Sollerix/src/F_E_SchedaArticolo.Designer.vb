Partial Class F_E_SchedaArticolo
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_E_SchedaArticolo))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ContinuaConLaCreazioneAnnuncio = New System.Windows.Forms.Button()
        Me.ColoreInfo = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Condizioni = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Categoria = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SpecificheArticolo = New System.Windows.Forms.TextBox()
        Me.Indice = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DescrizioneArticolo255 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CodiceArticolo = New System.Windows.Forms.TextBox()
        Me.Offerta = New System.Windows.Forms.CheckBox()
        Me.Ivato = New System.Windows.Forms.RadioButton()
        Me.Imponibile = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ValoreIva = New System.Windows.Forms.TextBox()
        Me.CodiceIva = New System.Windows.Forms.ComboBox()
        Me.PrezzoIvato = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.PrezzoImponibile = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ImmagineArticolo = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CancellaImmagineArticolo = New System.Windows.Forms.Button()
        Me.SelezionaImmagineArticolo = New System.Windows.Forms.Button()
        Me.WebBrowserCancellazioneImmagineArticolo = New System.Windows.Forms.WebBrowser()
        Me.PercorsoImmagine = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TipoVendita = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TipoAttivita = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Indirizzo = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Comune = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Cap = New System.Windows.Forms.TextBox()
        Me.Provincia = New System.Windows.Forms.TextBox()
        Me.PartitaIva = New System.Windows.Forms.TextBox()
        Me.RagioneSociale = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ClickRicevuti = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Riga4 = New System.Windows.Forms.Label()
        Me.AnteprimaOfferta = New System.Windows.Forms.PictureBox()
        Me.Riga3 = New System.Windows.Forms.Label()
        Me.AnteprimaIva = New System.Windows.Forms.Label()
        Me.AnteprimaDescrizione = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PrezzoAnteprima = New System.Windows.Forms.Label()
        Me.ImmagineAnteprima = New System.Windows.Forms.PictureBox()
        Me.AnteprimaCodice = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ImmagineNoImage = New System.Windows.Forms.PictureBox()
        Me.PanelStato = New System.Windows.Forms.Panel()
        Me.Stato = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Facebook = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Web = New System.Windows.Forms.TextBox()
        Me.Email = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Telefono = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TramiteEmail = New System.Windows.Forms.CheckBox()
        Me.TramiteTelefono = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Prezzo = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.CancellaImmagineArticolo3 = New System.Windows.Forms.Button()
        Me.ImmagineArticolo3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CancellaImmagineArticolo2 = New System.Windows.Forms.Button()
        Me.ImmagineArticolo2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.CancellaImmagineArticolo5 = New System.Windows.Forms.Button()
        Me.ImmagineArticolo5 = New System.Windows.Forms.PictureBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.CancellaImmagineArticolo4 = New System.Windows.Forms.Button()
        Me.ImmagineArticolo4 = New System.Windows.Forms.PictureBox()
        Me.PercorsoImmagine2 = New System.Windows.Forms.TextBox()
        Me.PercorsoImmagine3 = New System.Windows.Forms.TextBox()
        Me.PercorsoImmagine4 = New System.Windows.Forms.TextBox()
        Me.PercorsoImmagine5 = New System.Windows.Forms.TextBox()
        Me.WebBrowserCancellazioneImmagineArticolo2 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowserCancellazioneImmagineArticolo3 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowserCancellazioneImmagineArticolo4 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowserCancellazioneImmagineArticolo5 = New System.Windows.Forms.WebBrowser()
        Me.ImmagineNoImagePiccolo = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Salva = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cancella = New System.Windows.Forms.ToolStripMenuItem()
        Me.Nuovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ImmagineArticolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.AnteprimaOfferta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAnteprima, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineNoImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.ImmagineArticolo3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ImmagineArticolo2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.ImmagineArticolo5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.ImmagineArticolo4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineNoImagePiccolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ContinuaConLaCreazioneAnnuncio)
        Me.GroupBox2.Controls.Add(Me.ColoreInfo)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Condizioni)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Categoria)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.SpecificheArticolo)
        Me.GroupBox2.Controls.Add(Me.Indice)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.DescrizioneArticolo255)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.GroupBox6)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 179)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1060, 438)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        '
        'ContinuaConLaCreazioneAnnuncio
        '
        Me.ContinuaConLaCreazioneAnnuncio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ContinuaConLaCreazioneAnnuncio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ContinuaConLaCreazioneAnnuncio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContinuaConLaCreazioneAnnuncio.ForeColor = System.Drawing.Color.Black
        Me.ContinuaConLaCreazioneAnnuncio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ContinuaConLaCreazioneAnnuncio.Location = New System.Drawing.Point(776, 31)
        Me.ContinuaConLaCreazioneAnnuncio.Name = "ContinuaConLaCreazioneAnnuncio"
        Me.ContinuaConLaCreazioneAnnuncio.Size = New System.Drawing.Size(279, 34)
        Me.ContinuaConLaCreazioneAnnuncio.TabIndex = 269
        Me.ContinuaConLaCreazioneAnnuncio.TabStop = False
        Me.ContinuaConLaCreazioneAnnuncio.Text = "Continua con la creazione dell'annuncio ... »"
        Me.ContinuaConLaCreazioneAnnuncio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ContinuaConLaCreazioneAnnuncio.UseVisualStyleBackColor = True
        '
        'ColoreInfo
        '
        Me.ColoreInfo.BackColor = System.Drawing.SystemColors.Info
        Me.ColoreInfo.Location = New System.Drawing.Point(6, 178)
        Me.ColoreInfo.Name = "ColoreInfo"
        Me.ColoreInfo.Size = New System.Drawing.Size(43, 21)
        Me.ColoreInfo.TabIndex = 285
        Me.ColoreInfo.Visible = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(2, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1056, 17)
        Me.Label12.TabIndex = 268
        Me.Label12.Text = "Dati articolo da pubblicare ..."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 70)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 15)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Condizioni:"
        '
        'Condizioni
        '
        Me.Condizioni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Condizioni.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Condizioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Condizioni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Condizioni.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Condizioni.FormattingEnabled = True
        Me.Condizioni.IntegralHeight = False
        Me.Condizioni.Items.AddRange(New Object() {"", "Nuovo", "Usato", "Fine serie", "Prodotto da esposizione", "Prodotto ricondizionato", "Servizio"})
        Me.Condizioni.Location = New System.Drawing.Point(85, 67)
        Me.Condizioni.Name = "Condizioni"
        Me.Condizioni.Size = New System.Drawing.Size(969, 22)
        Me.Condizioni.TabIndex = 29
        Me.Condizioni.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 15)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Categoria:"
        '
        'Categoria
        '
        Me.Categoria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Categoria.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Categoria.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Categoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Categoria.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Categoria.FormattingEnabled = True
        Me.Categoria.IntegralHeight = False
        Me.Categoria.Items.AddRange(New Object() {"", "0100 » Veicoli", "0101 - Auto", "0102 - Accessori auto", "0103 - Moto", "0104 - Accessori moto", "0105 - Camper e Caravan", "0106 - Nautica", "0107 - Veicoli commerciali", "0108 - Veicoli industriali", "", "0200 » Elettronica", "0201 - Informatica", "0202 - Console e Videogiochi", "0203 - Audio / Video" _
    , "0204 - Fotografia", "0205 - Telefonia e Tablet", "0206 - Tv e intrattenimento", "0207 - Stampanti", "0208 - Cartucce e toner", "0209 - Registratori di cassa", "", "0300 » Arredamento", "0301 - Mobili per ufficio", "0302 - Mobili per la casa", "0303 - Antiquariato", "0304 - Accessori", "", "0400 » Persona", "0401 - Abbigliamento uomo", "0402 - Abbigliamento donna", "0403 - Abbigliamento bambino" _
    , "0404 - Scarpe", "0405 - Orologi e gioielli", "0406 - Salute e bellezza", "0407 - Borse ed accessori", "0408 - Articoli per l'infanzia", "", "0500 » Sport", "0501 - Abbigliamento uomo", "0502 - Abbigliamento donna", "0503 - Abbigliamento bambino", "0504 - Accessori sportivi", "0505 - Attrezzature sportive", "", "0600 » Fai da te", "0601 - Utensileria" _
    , "0602 - Ferramenta", "0603 - Vernici", "0604 - Giardinaggio", "0605 - Illuminazione", "0606 - Edilizia", "", "0700 » Casa e Giardino", "0701 - Elettrodomestici", "0702 - Giardino e arredamento esterni", "0703 - Cucina", "0704 - Decorazioni", "0705 - Riscaldamento / Raffreddamento", "0706 - Pulizia", "", "0800 » Divertimento e hobby" _
    , "0801 - Strumenti musicali", "0802 - Giocattoli", "0803 - Modellismo", "0804 - Collezionismo", "0805 - Arte", "0806 - Musica, cd e vinili", "", "0900 » Prodotti per ufficio", "0901 - Carta", "0902 - Cancelleria", "0903 - Macchine da ufficio", "", "1000 » Animali", "1001 - Attrezzature per animali", "1002 - Mangimi", "", "1100 » Alimentazione", "1101 - Prodotti biologici" _
    , "1102 - Integratori", "1103 - Bevande", "", "1200 » Imballaggi", "1201 - Imballaggi alimentari", "1202 - Imballaggi industriali", "1203 - Attrezzature per imballaggi", "", "2000 » Servizi"})
        Me.Categoria.Location = New System.Drawing.Point(85, 91)
        Me.Categoria.Name = "Categoria"
        Me.Categoria.Size = New System.Drawing.Size(969, 22)
        Me.Categoria.TabIndex = 10
        Me.Categoria.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 142)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 15)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Specifiche:"
        '
        'SpecificheArticolo
        '
        Me.SpecificheArticolo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SpecificheArticolo.BackColor = System.Drawing.Color.White
        Me.SpecificheArticolo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpecificheArticolo.Location = New System.Drawing.Point(85, 139)
        Me.SpecificheArticolo.Multiline = True
        Me.SpecificheArticolo.Name = "SpecificheArticolo"
        Me.SpecificheArticolo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SpecificheArticolo.Size = New System.Drawing.Size(969, 293)
        Me.SpecificheArticolo.TabIndex = 8
        '
        'Indice
        '
        Me.Indice.BackColor = System.Drawing.Color.Red
        Me.Indice.Location = New System.Drawing.Point(5, 34)
        Me.Indice.Name = "Indice"
        Me.Indice.Size = New System.Drawing.Size(30, 21)
        Me.Indice.TabIndex = 4
        Me.Indice.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Descrizione:"
        '
        'DescrizioneArticolo255
        '
        Me.DescrizioneArticolo255.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescrizioneArticolo255.BackColor = System.Drawing.Color.White
        Me.DescrizioneArticolo255.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescrizioneArticolo255.Location = New System.Drawing.Point(85, 115)
        Me.DescrizioneArticolo255.MaxLength = 100
        Me.DescrizioneArticolo255.Name = "DescrizioneArticolo255"
        Me.DescrizioneArticolo255.Size = New System.Drawing.Size(969, 22)
        Me.DescrizioneArticolo255.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Codice:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.CodiceArticolo)
        Me.GroupBox6.Location = New System.Drawing.Point(85, 25)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(688, 39)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        '
        'CodiceArticolo
        '
        Me.CodiceArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceArticolo.BackColor = System.Drawing.SystemColors.Info
        Me.CodiceArticolo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceArticolo.Location = New System.Drawing.Point(5, 12)
        Me.CodiceArticolo.MaxLength = 20
        Me.CodiceArticolo.Name = "CodiceArticolo"
        Me.CodiceArticolo.Size = New System.Drawing.Size(677, 22)
        Me.CodiceArticolo.TabIndex = 0
        '
        'Offerta
        '
        Me.Offerta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Offerta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Offerta.ForeColor = System.Drawing.Color.Maroon
        Me.Offerta.Location = New System.Drawing.Point(168, 32)
        Me.Offerta.Name = "Offerta"
        Me.Offerta.Size = New System.Drawing.Size(29, 19)
        Me.Offerta.TabIndex = 280
        Me.Offerta.TabStop = False
        Me.Offerta.Text = "P"
        Me.Offerta.UseVisualStyleBackColor = True
        '
        'Ivato
        '
        Me.Ivato.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Ivato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ivato.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ivato.ForeColor = System.Drawing.Color.DimGray
        Me.Ivato.Location = New System.Drawing.Point(145, 9)
        Me.Ivato.Name = "Ivato"
        Me.Ivato.Size = New System.Drawing.Size(52, 17)
        Me.Ivato.TabIndex = 277
        Me.Ivato.Text = "Ivato"
        Me.Ivato.UseVisualStyleBackColor = False
        '
        'Imponibile
        '
        Me.Imponibile.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Imponibile.Checked = True
        Me.Imponibile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Imponibile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Imponibile.ForeColor = System.Drawing.Color.DimGray
        Me.Imponibile.Location = New System.Drawing.Point(7, 9)
        Me.Imponibile.Name = "Imponibile"
        Me.Imponibile.Size = New System.Drawing.Size(72, 17)
        Me.Imponibile.TabIndex = 276
        Me.Imponibile.TabStop = True
        Me.Imponibile.Text = "Imponibile"
        Me.Imponibile.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Imponibile.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 15)
        Me.Label10.TabIndex = 275
        Me.Label10.Text = "Codice Iva:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(151, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 15)
        Me.Label9.TabIndex = 274
        Me.Label9.Text = "€"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(151, 57)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(16, 15)
        Me.Label26.TabIndex = 272
        Me.Label26.Text = "%"
        '
        'ValoreIva
        '
        Me.ValoreIva.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ValoreIva.Enabled = False
        Me.ValoreIva.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValoreIva.Location = New System.Drawing.Point(124, 53)
        Me.ValoreIva.Multiline = True
        Me.ValoreIva.Name = "ValoreIva"
        Me.ValoreIva.ReadOnly = True
        Me.ValoreIva.Size = New System.Drawing.Size(26, 22)
        Me.ValoreIva.TabIndex = 271
        Me.ValoreIva.TabStop = False
        Me.ValoreIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CodiceIva
        '
        Me.CodiceIva.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CodiceIva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CodiceIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceIva.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceIva.FormattingEnabled = True
        Me.CodiceIva.Location = New System.Drawing.Point(70, 53)
        Me.CodiceIva.Name = "CodiceIva"
        Me.CodiceIva.Size = New System.Drawing.Size(53, 22)
        Me.CodiceIva.TabIndex = 270
        Me.CodiceIva.TabStop = False
        '
        'PrezzoIvato
        '
        Me.PrezzoIvato.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrezzoIvato.Enabled = False
        Me.PrezzoIvato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrezzoIvato.Location = New System.Drawing.Point(1331, 132)
        Me.PrezzoIvato.Name = "PrezzoIvato"
        Me.PrezzoIvato.Size = New System.Drawing.Size(82, 21)
        Me.PrezzoIvato.TabIndex = 268
        Me.PrezzoIvato.TabStop = False
        Me.PrezzoIvato.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DimGray
        Me.Label42.Location = New System.Drawing.Point(2, 9)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(197, 17)
        Me.Label42.TabIndex = 266
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrezzoImponibile
        '
        Me.PrezzoImponibile.BackColor = System.Drawing.SystemColors.Info
        Me.PrezzoImponibile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrezzoImponibile.Location = New System.Drawing.Point(1331, 86)
        Me.PrezzoImponibile.Name = "PrezzoImponibile"
        Me.PrezzoImponibile.Size = New System.Drawing.Size(80, 21)
        Me.PrezzoImponibile.TabIndex = 4
        Me.PrezzoImponibile.TabStop = False
        Me.PrezzoImponibile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ImmagineArticolo)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.CancellaImmagineArticolo)
        Me.GroupBox1.Controls.Add(Me.SelezionaImmagineArticolo)
        Me.GroupBox1.Location = New System.Drawing.Point(1068, 179)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(201, 255)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        '
        'ImmagineArticolo
        '
        Me.ImmagineArticolo.BackColor = System.Drawing.Color.White
        Me.ImmagineArticolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImmagineArticolo.ErrorImage = CType(resources.GetObject("ImmagineArticolo.ErrorImage"), System.Drawing.Image)
        Me.ImmagineArticolo.Image = CType(resources.GetObject("ImmagineArticolo.Image"), System.Drawing.Image)
        Me.ImmagineArticolo.InitialImage = CType(resources.GetObject("ImmagineArticolo.InitialImage"), System.Drawing.Image)
        Me.ImmagineArticolo.Location = New System.Drawing.Point(5, 28)
        Me.ImmagineArticolo.MaximumSize = New System.Drawing.Size(190, 190)
        Me.ImmagineArticolo.Name = "ImmagineArticolo"
        Me.ImmagineArticolo.Size = New System.Drawing.Size(190, 190)
        Me.ImmagineArticolo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImmagineArticolo.TabIndex = 25
        Me.ImmagineArticolo.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(2, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(197, 17)
        Me.Label6.TabIndex = 267
        Me.Label6.Text = "Immagine principale"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CancellaImmagineArticolo
        '
        Me.CancellaImmagineArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaImmagineArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancellaImmagineArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaImmagineArticolo.Image = CType(resources.GetObject("CancellaImmagineArticolo.Image"), System.Drawing.Image)
        Me.CancellaImmagineArticolo.Location = New System.Drawing.Point(166, 220)
        Me.CancellaImmagineArticolo.Name = "CancellaImmagineArticolo"
        Me.CancellaImmagineArticolo.Size = New System.Drawing.Size(30, 31)
        Me.CancellaImmagineArticolo.TabIndex = 24
        Me.CancellaImmagineArticolo.TabStop = False
        Me.CancellaImmagineArticolo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancellaImmagineArticolo.UseVisualStyleBackColor = True
        '
        'SelezionaImmagineArticolo
        '
        Me.SelezionaImmagineArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelezionaImmagineArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelezionaImmagineArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SelezionaImmagineArticolo.Image = CType(resources.GetObject("SelezionaImmagineArticolo.Image"), System.Drawing.Image)
        Me.SelezionaImmagineArticolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SelezionaImmagineArticolo.Location = New System.Drawing.Point(4, 220)
        Me.SelezionaImmagineArticolo.Name = "SelezionaImmagineArticolo"
        Me.SelezionaImmagineArticolo.Size = New System.Drawing.Size(163, 31)
        Me.SelezionaImmagineArticolo.TabIndex = 23
        Me.SelezionaImmagineArticolo.TabStop = False
        Me.SelezionaImmagineArticolo.Text = "      Seleziona"
        Me.SelezionaImmagineArticolo.UseVisualStyleBackColor = True
        '
        'WebBrowserCancellazioneImmagineArticolo
        '
        Me.WebBrowserCancellazioneImmagineArticolo.Location = New System.Drawing.Point(1331, 455)
        Me.WebBrowserCancellazioneImmagineArticolo.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserCancellazioneImmagineArticolo.Name = "WebBrowserCancellazioneImmagineArticolo"
        Me.WebBrowserCancellazioneImmagineArticolo.Size = New System.Drawing.Size(319, 23)
        Me.WebBrowserCancellazioneImmagineArticolo.TabIndex = 269
        Me.WebBrowserCancellazioneImmagineArticolo.Visible = False
        '
        'PercorsoImmagine
        '
        Me.PercorsoImmagine.Location = New System.Drawing.Point(1331, 205)
        Me.PercorsoImmagine.Name = "PercorsoImmagine"
        Me.PercorsoImmagine.Size = New System.Drawing.Size(161, 20)
        Me.PercorsoImmagine.TabIndex = 284
        Me.PercorsoImmagine.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.TipoVendita)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.TipoAttivita)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Indirizzo)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Comune)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Cap)
        Me.GroupBox4.Controls.Add(Me.Provincia)
        Me.GroupBox4.Controls.Add(Me.PartitaIva)
        Me.GroupBox4.Controls.Add(Me.RagioneSociale)
        Me.GroupBox4.Location = New System.Drawing.Point(1432, 10)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(441, 191)
        Me.GroupBox4.TabIndex = 258
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Campi invisibili"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(48, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 15)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Tipo vendita:"
        '
        'TipoVendita
        '
        Me.TipoVendita.BackColor = System.Drawing.SystemColors.Info
        Me.TipoVendita.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoVendita.Location = New System.Drawing.Point(129, 148)
        Me.TipoVendita.MaxLength = 255
        Me.TipoVendita.Name = "TipoVendita"
        Me.TipoVendita.ReadOnly = True
        Me.TipoVendita.Size = New System.Drawing.Size(297, 21)
        Me.TipoVendita.TabIndex = 23
        Me.TipoVendita.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(52, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 15)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Tipo attività:"
        '
        'TipoAttivita
        '
        Me.TipoAttivita.BackColor = System.Drawing.SystemColors.Info
        Me.TipoAttivita.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoAttivita.Location = New System.Drawing.Point(129, 124)
        Me.TipoAttivita.MaxLength = 255
        Me.TipoAttivita.Name = "TipoAttivita"
        Me.TipoAttivita.ReadOnly = True
        Me.TipoAttivita.Size = New System.Drawing.Size(297, 21)
        Me.TipoAttivita.TabIndex = 21
        Me.TipoAttivita.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(23, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(101, 15)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Ragione Sociale:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(89, 103)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 15)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "P.Iva:"
        '
        'Indirizzo
        '
        Me.Indirizzo.BackColor = System.Drawing.SystemColors.Info
        Me.Indirizzo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Indirizzo.Location = New System.Drawing.Point(129, 53)
        Me.Indirizzo.MaxLength = 255
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.ReadOnly = True
        Me.Indirizzo.Size = New System.Drawing.Size(297, 21)
        Me.Indirizzo.TabIndex = 10
        Me.Indirizzo.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(70, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 15)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Indirizzo:"
        '
        'Comune
        '
        Me.Comune.BackColor = System.Drawing.SystemColors.Info
        Me.Comune.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Comune.Location = New System.Drawing.Point(181, 77)
        Me.Comune.MaxLength = 255
        Me.Comune.Name = "Comune"
        Me.Comune.ReadOnly = True
        Me.Comune.Size = New System.Drawing.Size(210, 21)
        Me.Comune.TabIndex = 13
        Me.Comune.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(10, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(113, 15)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Cap / Comune / Pr.:"
        '
        'Cap
        '
        Me.Cap.BackColor = System.Drawing.SystemColors.Info
        Me.Cap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cap.Location = New System.Drawing.Point(129, 77)
        Me.Cap.MaxLength = 255
        Me.Cap.Name = "Cap"
        Me.Cap.ReadOnly = True
        Me.Cap.Size = New System.Drawing.Size(51, 21)
        Me.Cap.TabIndex = 11
        Me.Cap.TabStop = False
        Me.Cap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Provincia
        '
        Me.Provincia.BackColor = System.Drawing.SystemColors.Info
        Me.Provincia.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Provincia.Location = New System.Drawing.Point(393, 77)
        Me.Provincia.MaxLength = 2
        Me.Provincia.Name = "Provincia"
        Me.Provincia.ReadOnly = True
        Me.Provincia.Size = New System.Drawing.Size(33, 21)
        Me.Provincia.TabIndex = 14
        Me.Provincia.TabStop = False
        Me.Provincia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PartitaIva
        '
        Me.PartitaIva.BackColor = System.Drawing.SystemColors.Info
        Me.PartitaIva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartitaIva.Location = New System.Drawing.Point(129, 100)
        Me.PartitaIva.MaxLength = 255
        Me.PartitaIva.Name = "PartitaIva"
        Me.PartitaIva.ReadOnly = True
        Me.PartitaIva.Size = New System.Drawing.Size(297, 21)
        Me.PartitaIva.TabIndex = 15
        Me.PartitaIva.TabStop = False
        '
        'RagioneSociale
        '
        Me.RagioneSociale.BackColor = System.Drawing.SystemColors.Info
        Me.RagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RagioneSociale.Location = New System.Drawing.Point(129, 28)
        Me.RagioneSociale.MaxLength = 255
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.ReadOnly = True
        Me.RagioneSociale.Size = New System.Drawing.Size(297, 21)
        Me.RagioneSociale.TabIndex = 2
        Me.RagioneSociale.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ClickRicevuti)
        Me.GroupBox5.Controls.Add(Me.PictureBox1)
        Me.GroupBox5.Controls.Add(Me.Panel1)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 48)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1060, 135)
        Me.GroupBox5.TabIndex = 259
        Me.GroupBox5.TabStop = False
        '
        'ClickRicevuti
        '
        Me.ClickRicevuti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClickRicevuti.BackColor = System.Drawing.Color.Gray
        Me.ClickRicevuti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClickRicevuti.ForeColor = System.Drawing.Color.White
        Me.ClickRicevuti.Location = New System.Drawing.Point(880, 9)
        Me.ClickRicevuti.Name = "ClickRicevuti"
        Me.ClickRicevuti.Size = New System.Drawing.Size(178, 14)
        Me.ClickRicevuti.TabIndex = 286
        Me.ClickRicevuti.Text = "Click ricevuti ..."
        Me.ClickRicevuti.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ClickRicevuti.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Gray
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(5, 9)
        Me.PictureBox1.MaximumSize = New System.Drawing.Size(60, 60)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 269
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Riga4)
        Me.Panel1.Controls.Add(Me.AnteprimaOfferta)
        Me.Panel1.Controls.Add(Me.Riga3)
        Me.Panel1.Controls.Add(Me.AnteprimaIva)
        Me.Panel1.Controls.Add(Me.AnteprimaDescrizione)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.PrezzoAnteprima)
        Me.Panel1.Controls.Add(Me.ImmagineAnteprima)
        Me.Panel1.Controls.Add(Me.AnteprimaCodice)
        Me.Panel1.Controls.Add(Me.ShapeContainer1)
        Me.Panel1.Location = New System.Drawing.Point(5, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1049, 100)
        Me.Panel1.TabIndex = 267
        '
        'Riga4
        '
        Me.Riga4.AutoSize = True
        Me.Riga4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Riga4.ForeColor = System.Drawing.Color.DarkGray
        Me.Riga4.Location = New System.Drawing.Point(88, 66)
        Me.Riga4.Name = "Riga4"
        Me.Riga4.Size = New System.Drawing.Size(33, 13)
        Me.Riga4.TabIndex = 15
        Me.Riga4.Text = "Data"
        '
        'AnteprimaOfferta
        '
        Me.AnteprimaOfferta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AnteprimaOfferta.Image = CType(resources.GetObject("AnteprimaOfferta.Image"), System.Drawing.Image)
        Me.AnteprimaOfferta.Location = New System.Drawing.Point(1012, 58)
        Me.AnteprimaOfferta.MaximumSize = New System.Drawing.Size(60, 60)
        Me.AnteprimaOfferta.Name = "AnteprimaOfferta"
        Me.AnteprimaOfferta.Size = New System.Drawing.Size(27, 25)
        Me.AnteprimaOfferta.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.AnteprimaOfferta.TabIndex = 14
        Me.AnteprimaOfferta.TabStop = False
        '
        'Riga3
        '
        Me.Riga3.AutoSize = True
        Me.Riga3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Riga3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Riga3.Location = New System.Drawing.Point(88, 49)
        Me.Riga3.Name = "Riga3"
        Me.Riga3.Size = New System.Drawing.Size(19, 13)
        Me.Riga3.TabIndex = 13
        Me.Riga3.Text = "..."
        '
        'AnteprimaIva
        '
        Me.AnteprimaIva.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnteprimaIva.ForeColor = System.Drawing.Color.Gray
        Me.AnteprimaIva.Location = New System.Drawing.Point(666, 32)
        Me.AnteprimaIva.Name = "AnteprimaIva"
        Me.AnteprimaIva.Size = New System.Drawing.Size(110, 17)
        Me.AnteprimaIva.TabIndex = 8
        Me.AnteprimaIva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AnteprimaDescrizione
        '
        Me.AnteprimaDescrizione.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnteprimaDescrizione.ForeColor = System.Drawing.Color.Green
        Me.AnteprimaDescrizione.Location = New System.Drawing.Point(88, 33)
        Me.AnteprimaDescrizione.Name = "AnteprimaDescrizione"
        Me.AnteprimaDescrizione.Size = New System.Drawing.Size(570, 13)
        Me.AnteprimaDescrizione.TabIndex = 5
        Me.AnteprimaDescrizione.Text = "..."
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(88, 17)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Codice:"
        '
        'PrezzoAnteprima
        '
        Me.PrezzoAnteprima.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrezzoAnteprima.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrezzoAnteprima.Location = New System.Drawing.Point(927, 18)
        Me.PrezzoAnteprima.Name = "PrezzoAnteprima"
        Me.PrezzoAnteprima.Size = New System.Drawing.Size(112, 17)
        Me.PrezzoAnteprima.TabIndex = 3
        Me.PrezzoAnteprima.Text = "0,00"
        Me.PrezzoAnteprima.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ImmagineAnteprima
        '
        Me.ImmagineAnteprima.Location = New System.Drawing.Point(12, 19)
        Me.ImmagineAnteprima.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ImmagineAnteprima.Name = "ImmagineAnteprima"
        Me.ImmagineAnteprima.Size = New System.Drawing.Size(60, 60)
        Me.ImmagineAnteprima.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImmagineAnteprima.TabIndex = 1
        Me.ImmagineAnteprima.TabStop = False
        '
        'AnteprimaCodice
        '
        Me.AnteprimaCodice.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnteprimaCodice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AnteprimaCodice.Location = New System.Drawing.Point(136, 17)
        Me.AnteprimaCodice.Name = "AnteprimaCodice"
        Me.AnteprimaCodice.Size = New System.Drawing.Size(289, 13)
        Me.AnteprimaCodice.TabIndex = 0
        Me.AnteprimaCodice.Text = "..."
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1047, 98)
        Me.ShapeContainer1.TabIndex = 2
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape2.BorderColor = System.Drawing.Color.Silver
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 10
        Me.LineShape2.X2 = 1031
        Me.LineShape2.Y1 = 84
        Me.LineShape2.Y2 = 84
        '
        'LineShape1
        '
        Me.LineShape1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape1.BorderColor = System.Drawing.Color.Silver
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 10
        Me.LineShape1.X2 = 1031
        Me.LineShape1.Y1 = 13
        Me.LineShape1.Y2 = 13
        '
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.BackColor = System.Drawing.Color.Gray
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(2, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(1056, 17)
        Me.Label23.TabIndex = 266
        Me.Label23.Text = "       »  Anteprima annuncio ..."
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ImmagineNoImage
        '
        Me.ImmagineNoImage.BackColor = System.Drawing.Color.LightGray
        Me.ImmagineNoImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImmagineNoImage.Image = CType(resources.GetObject("ImmagineNoImage.Image"), System.Drawing.Image)
        Me.ImmagineNoImage.Location = New System.Drawing.Point(1501, 205)
        Me.ImmagineNoImage.Name = "ImmagineNoImage"
        Me.ImmagineNoImage.Size = New System.Drawing.Size(190, 190)
        Me.ImmagineNoImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImmagineNoImage.TabIndex = 260
        Me.ImmagineNoImage.TabStop = False
        '
        'PanelStato
        '
        Me.PanelStato.Location = New System.Drawing.Point(172, 30)
        Me.PanelStato.Name = "PanelStato"
        Me.PanelStato.Size = New System.Drawing.Size(23, 23)
        Me.PanelStato.TabIndex = 32
        '
        'Stato
        '
        Me.Stato.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Stato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Stato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Stato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stato.FormattingEnabled = True
        Me.Stato.Items.AddRange(New Object() {"", "OFFLINE", "ONLINE"})
        Me.Stato.Location = New System.Drawing.Point(5, 30)
        Me.Stato.Name = "Stato"
        Me.Stato.Size = New System.Drawing.Size(166, 23)
        Me.Stato.TabIndex = 30
        Me.Stato.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.Facebook)
        Me.GroupBox7.Controls.Add(Me.Label27)
        Me.GroupBox7.Controls.Add(Me.Web)
        Me.GroupBox7.Controls.Add(Me.Email)
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Controls.Add(Me.Telefono)
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.Location = New System.Drawing.Point(4, 616)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1265, 77)
        Me.GroupBox7.TabIndex = 262
        Me.GroupBox7.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(813, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(10, 15)
        Me.Label8.TabIndex = 287
        Me.Label8.Text = "/"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(813, 54)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(10, 15)
        Me.Label18.TabIndex = 286
        Me.Label18.Text = "/"
        '
        'Facebook
        '
        Me.Facebook.BackColor = System.Drawing.Color.White
        Me.Facebook.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Facebook.Location = New System.Drawing.Point(826, 51)
        Me.Facebook.Name = "Facebook"
        Me.Facebook.Size = New System.Drawing.Size(434, 22)
        Me.Facebook.TabIndex = 285
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(220, 54)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(140, 15)
        Me.Label27.TabIndex = 284
        Me.Label27.Text = "Web / Pagina Facebook:"
        '
        'Web
        '
        Me.Web.BackColor = System.Drawing.Color.White
        Me.Web.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Web.Location = New System.Drawing.Point(360, 51)
        Me.Web.Name = "Web"
        Me.Web.Size = New System.Drawing.Size(447, 22)
        Me.Web.TabIndex = 283
        '
        'Email
        '
        Me.Email.BackColor = System.Drawing.Color.White
        Me.Email.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Email.Location = New System.Drawing.Point(826, 28)
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(434, 22)
        Me.Email.TabIndex = 281
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(261, 31)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(98, 15)
        Me.Label24.TabIndex = 280
        Me.Label24.Text = "Telefono / Email:"
        '
        'Telefono
        '
        Me.Telefono.BackColor = System.Drawing.Color.White
        Me.Telefono.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Telefono.Location = New System.Drawing.Point(360, 28)
        Me.Telefono.Name = "Telefono"
        Me.Telefono.Size = New System.Drawing.Size(447, 22)
        Me.Telefono.TabIndex = 279
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.TramiteEmail)
        Me.GroupBox8.Controls.Add(Me.TramiteTelefono)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(8, 27)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(204, 44)
        Me.GroupBox8.TabIndex = 278
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Desidero essere contattato tramite ..."
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(91, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(10, 15)
        Me.Label21.TabIndex = 288
        Me.Label21.Text = "/"
        '
        'TramiteEmail
        '
        Me.TramiteEmail.AutoSize = True
        Me.TramiteEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TramiteEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TramiteEmail.ForeColor = System.Drawing.Color.Black
        Me.TramiteEmail.Location = New System.Drawing.Point(117, 19)
        Me.TramiteEmail.Name = "TramiteEmail"
        Me.TramiteEmail.Size = New System.Drawing.Size(57, 19)
        Me.TramiteEmail.TabIndex = 282
        Me.TramiteEmail.TabStop = False
        Me.TramiteEmail.Text = "Email"
        Me.TramiteEmail.UseVisualStyleBackColor = True
        '
        'TramiteTelefono
        '
        Me.TramiteTelefono.AutoSize = True
        Me.TramiteTelefono.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TramiteTelefono.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TramiteTelefono.ForeColor = System.Drawing.Color.Black
        Me.TramiteTelefono.Location = New System.Drawing.Point(13, 19)
        Me.TramiteTelefono.Name = "TramiteTelefono"
        Me.TramiteTelefono.Size = New System.Drawing.Size(74, 19)
        Me.TramiteTelefono.TabIndex = 281
        Me.TramiteTelefono.TabStop = False
        Me.TramiteTelefono.Text = "Telefono"
        Me.TramiteTelefono.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Gray
        Me.Label32.Location = New System.Drawing.Point(2, 8)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(1261, 17)
        Me.Label32.TabIndex = 266
        Me.Label32.Text = "Dati Contatto"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.Prezzo)
        Me.GroupBox9.Controls.Add(Me.Offerta)
        Me.GroupBox9.Controls.Add(Me.Label20)
        Me.GroupBox9.Controls.Add(Me.Label19)
        Me.GroupBox9.Controls.Add(Me.Label10)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.Ivato)
        Me.GroupBox9.Controls.Add(Me.Imponibile)
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Controls.Add(Me.CodiceIva)
        Me.GroupBox9.Controls.Add(Me.ValoreIva)
        Me.GroupBox9.Controls.Add(Me.Label42)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(1068, 102)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(201, 81)
        Me.GroupBox9.TabIndex = 263
        Me.GroupBox9.TabStop = False
        '
        'Prezzo
        '
        Me.Prezzo.BackColor = System.Drawing.SystemColors.Info
        Me.Prezzo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prezzo.Location = New System.Drawing.Point(70, 30)
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.Size = New System.Drawing.Size(80, 22)
        Me.Prezzo.TabIndex = 284
        Me.Prezzo.TabStop = False
        Me.Prezzo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(24, 33)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(46, 15)
        Me.Label20.TabIndex = 283
        Me.Label20.Text = "Prezzo:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DimGray
        Me.Label19.Location = New System.Drawing.Point(102, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(10, 15)
        Me.Label19.TabIndex = 282
        Me.Label19.Text = "/"
        '
        'GroupBox11
        '
        Me.GroupBox11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox11.Controls.Add(Me.Label22)
        Me.GroupBox11.Controls.Add(Me.Stato)
        Me.GroupBox11.Controls.Add(Me.PanelStato)
        Me.GroupBox11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(1068, 48)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(201, 59)
        Me.GroupBox11.TabIndex = 269
        Me.GroupBox11.TabStop = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Gray
        Me.Label22.Location = New System.Drawing.Point(2, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(197, 17)
        Me.Label22.TabIndex = 269
        Me.Label22.Text = "Annuncio"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox10.Controls.Add(Me.Label25)
        Me.GroupBox10.Controls.Add(Me.GroupBox12)
        Me.GroupBox10.Controls.Add(Me.GroupBox3)
        Me.GroupBox10.Controls.Add(Me.GroupBox14)
        Me.GroupBox10.Controls.Add(Me.GroupBox13)
        Me.GroupBox10.Location = New System.Drawing.Point(1068, 433)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(201, 184)
        Me.GroupBox10.TabIndex = 285
        Me.GroupBox10.TabStop = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Gray
        Me.Label25.Location = New System.Drawing.Point(2, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(197, 17)
        Me.Label25.TabIndex = 267
        Me.Label25.Text = "Immagini aggiuntive ..."
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.CancellaImmagineArticolo3)
        Me.GroupBox12.Controls.Add(Me.ImmagineArticolo3)
        Me.GroupBox12.Location = New System.Drawing.Point(101, 21)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(95, 80)
        Me.GroupBox12.TabIndex = 287
        Me.GroupBox12.TabStop = False
        '
        'CancellaImmagineArticolo3
        '
        Me.CancellaImmagineArticolo3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaImmagineArticolo3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancellaImmagineArticolo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaImmagineArticolo3.Image = CType(resources.GetObject("CancellaImmagineArticolo3.Image"), System.Drawing.Image)
        Me.CancellaImmagineArticolo3.Location = New System.Drawing.Point(70, 10)
        Me.CancellaImmagineArticolo3.Name = "CancellaImmagineArticolo3"
        Me.CancellaImmagineArticolo3.Size = New System.Drawing.Size(21, 67)
        Me.CancellaImmagineArticolo3.TabIndex = 271
        Me.CancellaImmagineArticolo3.TabStop = False
        Me.CancellaImmagineArticolo3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancellaImmagineArticolo3.UseVisualStyleBackColor = True
        '
        'ImmagineArticolo3
        '
        Me.ImmagineArticolo3.BackColor = System.Drawing.Color.White
        Me.ImmagineArticolo3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImmagineArticolo3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImmagineArticolo3.ErrorImage = CType(resources.GetObject("ImmagineArticolo3.ErrorImage"), System.Drawing.Image)
        Me.ImmagineArticolo3.Image = CType(resources.GetObject("ImmagineArticolo3.Image"), System.Drawing.Image)
        Me.ImmagineArticolo3.Location = New System.Drawing.Point(5, 11)
        Me.ImmagineArticolo3.Name = "ImmagineArticolo3"
        Me.ImmagineArticolo3.Size = New System.Drawing.Size(65, 65)
        Me.ImmagineArticolo3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImmagineArticolo3.TabIndex = 269
        Me.ImmagineArticolo3.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CancellaImmagineArticolo2)
        Me.GroupBox3.Controls.Add(Me.ImmagineArticolo2)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 21)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(95, 80)
        Me.GroupBox3.TabIndex = 286
        Me.GroupBox3.TabStop = False
        '
        'CancellaImmagineArticolo2
        '
        Me.CancellaImmagineArticolo2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaImmagineArticolo2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancellaImmagineArticolo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaImmagineArticolo2.Image = CType(resources.GetObject("CancellaImmagineArticolo2.Image"), System.Drawing.Image)
        Me.CancellaImmagineArticolo2.Location = New System.Drawing.Point(70, 10)
        Me.CancellaImmagineArticolo2.Name = "CancellaImmagineArticolo2"
        Me.CancellaImmagineArticolo2.Size = New System.Drawing.Size(21, 67)
        Me.CancellaImmagineArticolo2.TabIndex = 270
        Me.CancellaImmagineArticolo2.TabStop = False
        Me.CancellaImmagineArticolo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancellaImmagineArticolo2.UseVisualStyleBackColor = True
        '
        'ImmagineArticolo2
        '
        Me.ImmagineArticolo2.BackColor = System.Drawing.Color.White
        Me.ImmagineArticolo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImmagineArticolo2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImmagineArticolo2.ErrorImage = CType(resources.GetObject("ImmagineArticolo2.ErrorImage"), System.Drawing.Image)
        Me.ImmagineArticolo2.Image = CType(resources.GetObject("ImmagineArticolo2.Image"), System.Drawing.Image)
        Me.ImmagineArticolo2.Location = New System.Drawing.Point(5, 11)
        Me.ImmagineArticolo2.Name = "ImmagineArticolo2"
        Me.ImmagineArticolo2.Size = New System.Drawing.Size(65, 65)
        Me.ImmagineArticolo2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImmagineArticolo2.TabIndex = 268
        Me.ImmagineArticolo2.TabStop = False
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.CancellaImmagineArticolo5)
        Me.GroupBox14.Controls.Add(Me.ImmagineArticolo5)
        Me.GroupBox14.Location = New System.Drawing.Point(101, 99)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(95, 80)
        Me.GroupBox14.TabIndex = 289
        Me.GroupBox14.TabStop = False
        '
        'CancellaImmagineArticolo5
        '
        Me.CancellaImmagineArticolo5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaImmagineArticolo5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancellaImmagineArticolo5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaImmagineArticolo5.Image = CType(resources.GetObject("CancellaImmagineArticolo5.Image"), System.Drawing.Image)
        Me.CancellaImmagineArticolo5.Location = New System.Drawing.Point(70, 10)
        Me.CancellaImmagineArticolo5.Name = "CancellaImmagineArticolo5"
        Me.CancellaImmagineArticolo5.Size = New System.Drawing.Size(21, 67)
        Me.CancellaImmagineArticolo5.TabIndex = 272
        Me.CancellaImmagineArticolo5.TabStop = False
        Me.CancellaImmagineArticolo5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancellaImmagineArticolo5.UseVisualStyleBackColor = True
        '
        'ImmagineArticolo5
        '
        Me.ImmagineArticolo5.BackColor = System.Drawing.Color.White
        Me.ImmagineArticolo5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImmagineArticolo5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImmagineArticolo5.ErrorImage = CType(resources.GetObject("ImmagineArticolo5.ErrorImage"), System.Drawing.Image)
        Me.ImmagineArticolo5.Image = CType(resources.GetObject("ImmagineArticolo5.Image"), System.Drawing.Image)
        Me.ImmagineArticolo5.Location = New System.Drawing.Point(5, 11)
        Me.ImmagineArticolo5.Name = "ImmagineArticolo5"
        Me.ImmagineArticolo5.Size = New System.Drawing.Size(65, 65)
        Me.ImmagineArticolo5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImmagineArticolo5.TabIndex = 271
        Me.ImmagineArticolo5.TabStop = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.CancellaImmagineArticolo4)
        Me.GroupBox13.Controls.Add(Me.ImmagineArticolo4)
        Me.GroupBox13.Location = New System.Drawing.Point(5, 99)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(95, 80)
        Me.GroupBox13.TabIndex = 288
        Me.GroupBox13.TabStop = False
        '
        'CancellaImmagineArticolo4
        '
        Me.CancellaImmagineArticolo4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaImmagineArticolo4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancellaImmagineArticolo4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaImmagineArticolo4.Image = CType(resources.GetObject("CancellaImmagineArticolo4.Image"), System.Drawing.Image)
        Me.CancellaImmagineArticolo4.Location = New System.Drawing.Point(70, 10)
        Me.CancellaImmagineArticolo4.Name = "CancellaImmagineArticolo4"
        Me.CancellaImmagineArticolo4.Size = New System.Drawing.Size(21, 67)
        Me.CancellaImmagineArticolo4.TabIndex = 271
        Me.CancellaImmagineArticolo4.TabStop = False
        Me.CancellaImmagineArticolo4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancellaImmagineArticolo4.UseVisualStyleBackColor = True
        '
        'ImmagineArticolo4
        '
        Me.ImmagineArticolo4.BackColor = System.Drawing.Color.White
        Me.ImmagineArticolo4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImmagineArticolo4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImmagineArticolo4.ErrorImage = CType(resources.GetObject("ImmagineArticolo4.ErrorImage"), System.Drawing.Image)
        Me.ImmagineArticolo4.Image = CType(resources.GetObject("ImmagineArticolo4.Image"), System.Drawing.Image)
        Me.ImmagineArticolo4.Location = New System.Drawing.Point(5, 11)
        Me.ImmagineArticolo4.Name = "ImmagineArticolo4"
        Me.ImmagineArticolo4.Size = New System.Drawing.Size(65, 65)
        Me.ImmagineArticolo4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImmagineArticolo4.TabIndex = 270
        Me.ImmagineArticolo4.TabStop = False
        '
        'PercorsoImmagine2
        '
        Me.PercorsoImmagine2.Location = New System.Drawing.Point(1331, 231)
        Me.PercorsoImmagine2.Name = "PercorsoImmagine2"
        Me.PercorsoImmagine2.Size = New System.Drawing.Size(161, 20)
        Me.PercorsoImmagine2.TabIndex = 286
        Me.PercorsoImmagine2.TabStop = False
        '
        'PercorsoImmagine3
        '
        Me.PercorsoImmagine3.Location = New System.Drawing.Point(1331, 257)
        Me.PercorsoImmagine3.Name = "PercorsoImmagine3"
        Me.PercorsoImmagine3.Size = New System.Drawing.Size(161, 20)
        Me.PercorsoImmagine3.TabIndex = 287
        Me.PercorsoImmagine3.TabStop = False
        '
        'PercorsoImmagine4
        '
        Me.PercorsoImmagine4.Location = New System.Drawing.Point(1331, 283)
        Me.PercorsoImmagine4.Name = "PercorsoImmagine4"
        Me.PercorsoImmagine4.Size = New System.Drawing.Size(161, 20)
        Me.PercorsoImmagine4.TabIndex = 288
        Me.PercorsoImmagine4.TabStop = False
        '
        'PercorsoImmagine5
        '
        Me.PercorsoImmagine5.Location = New System.Drawing.Point(1331, 309)
        Me.PercorsoImmagine5.Name = "PercorsoImmagine5"
        Me.PercorsoImmagine5.Size = New System.Drawing.Size(161, 20)
        Me.PercorsoImmagine5.TabIndex = 289
        Me.PercorsoImmagine5.TabStop = False
        '
        'WebBrowserCancellazioneImmagineArticolo2
        '
        Me.WebBrowserCancellazioneImmagineArticolo2.Location = New System.Drawing.Point(1331, 484)
        Me.WebBrowserCancellazioneImmagineArticolo2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserCancellazioneImmagineArticolo2.Name = "WebBrowserCancellazioneImmagineArticolo2"
        Me.WebBrowserCancellazioneImmagineArticolo2.Size = New System.Drawing.Size(319, 23)
        Me.WebBrowserCancellazioneImmagineArticolo2.TabIndex = 290
        Me.WebBrowserCancellazioneImmagineArticolo2.Visible = False
        '
        'WebBrowserCancellazioneImmagineArticolo3
        '
        Me.WebBrowserCancellazioneImmagineArticolo3.Location = New System.Drawing.Point(1331, 513)
        Me.WebBrowserCancellazioneImmagineArticolo3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserCancellazioneImmagineArticolo3.Name = "WebBrowserCancellazioneImmagineArticolo3"
        Me.WebBrowserCancellazioneImmagineArticolo3.Size = New System.Drawing.Size(319, 23)
        Me.WebBrowserCancellazioneImmagineArticolo3.TabIndex = 291
        Me.WebBrowserCancellazioneImmagineArticolo3.Visible = False
        '
        'WebBrowserCancellazioneImmagineArticolo4
        '
        Me.WebBrowserCancellazioneImmagineArticolo4.Location = New System.Drawing.Point(1331, 542)
        Me.WebBrowserCancellazioneImmagineArticolo4.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserCancellazioneImmagineArticolo4.Name = "WebBrowserCancellazioneImmagineArticolo4"
        Me.WebBrowserCancellazioneImmagineArticolo4.Size = New System.Drawing.Size(319, 23)
        Me.WebBrowserCancellazioneImmagineArticolo4.TabIndex = 292
        Me.WebBrowserCancellazioneImmagineArticolo4.Visible = False
        '
        'WebBrowserCancellazioneImmagineArticolo5
        '
        Me.WebBrowserCancellazioneImmagineArticolo5.Location = New System.Drawing.Point(1331, 571)
        Me.WebBrowserCancellazioneImmagineArticolo5.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserCancellazioneImmagineArticolo5.Name = "WebBrowserCancellazioneImmagineArticolo5"
        Me.WebBrowserCancellazioneImmagineArticolo5.Size = New System.Drawing.Size(319, 23)
        Me.WebBrowserCancellazioneImmagineArticolo5.TabIndex = 293
        Me.WebBrowserCancellazioneImmagineArticolo5.Visible = False
        '
        'ImmagineNoImagePiccolo
        '
        Me.ImmagineNoImagePiccolo.BackColor = System.Drawing.Color.LightGray
        Me.ImmagineNoImagePiccolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImmagineNoImagePiccolo.Image = CType(resources.GetObject("ImmagineNoImagePiccolo.Image"), System.Drawing.Image)
        Me.ImmagineNoImagePiccolo.Location = New System.Drawing.Point(1366, 367)
        Me.ImmagineNoImagePiccolo.Name = "ImmagineNoImagePiccolo"
        Me.ImmagineNoImagePiccolo.Size = New System.Drawing.Size(65, 65)
        Me.ImmagineNoImagePiccolo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImmagineNoImagePiccolo.TabIndex = 294
        Me.ImmagineNoImagePiccolo.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.Salva, Me.Cancella, Me.Nuovo})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1274, 50)
        Me.MenuStrip1.TabIndex = 295
        Me.MenuStrip1.Text = "MenuStrip2"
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
        'Salva
        '
        Me.Salva.AutoSize = False
        Me.Salva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salva.ForeColor = System.Drawing.Color.Black
        Me.Salva.Image = CType(resources.GetObject("Salva.Image"), System.Drawing.Image)
        Me.Salva.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Salva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Salva.Name = "Salva"
        Me.Salva.Size = New System.Drawing.Size(80, 50)
        Me.Salva.Text = "Crea"
        Me.Salva.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Salva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cancella
        '
        Me.Cancella.AutoSize = False
        Me.Cancella.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancella.ForeColor = System.Drawing.Color.Black
        Me.Cancella.Image = CType(resources.GetObject("Cancella.Image"), System.Drawing.Image)
        Me.Cancella.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cancella.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Size = New System.Drawing.Size(80, 50)
        Me.Cancella.Text = "Cancella"
        Me.Cancella.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cancella.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Nuovo
        '
        Me.Nuovo.AutoSize = False
        Me.Nuovo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nuovo.ForeColor = System.Drawing.Color.Black
        Me.Nuovo.Image = CType(resources.GetObject("Nuovo.Image"), System.Drawing.Image)
        Me.Nuovo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Nuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Size = New System.Drawing.Size(80, 50)
        Me.Nuovo.Text = "Nuovo"
        Me.Nuovo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Nuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'F_E_SchedaArticolo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1274, 696)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ImmagineNoImagePiccolo)
        Me.Controls.Add(Me.WebBrowserCancellazioneImmagineArticolo5)
        Me.Controls.Add(Me.WebBrowserCancellazioneImmagineArticolo4)
        Me.Controls.Add(Me.WebBrowserCancellazioneImmagineArticolo3)
        Me.Controls.Add(Me.WebBrowserCancellazioneImmagineArticolo2)
        Me.Controls.Add(Me.PercorsoImmagine5)
        Me.Controls.Add(Me.PercorsoImmagine4)
        Me.Controls.Add(Me.PercorsoImmagine3)
        Me.Controls.Add(Me.PercorsoImmagine2)
        Me.Controls.Add(Me.WebBrowserCancellazioneImmagineArticolo)
        Me.Controls.Add(Me.PercorsoImmagine)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.ImmagineNoImage)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PrezzoImponibile)
        Me.Controls.Add(Me.PrezzoIvato)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "F_E_SchedaArticolo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scheda Articolo"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.ImmagineArticolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.AnteprimaOfferta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAnteprima, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineNoImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.ImmagineArticolo3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.ImmagineArticolo2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        CType(Me.ImmagineArticolo5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        CType(Me.ImmagineArticolo4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineNoImagePiccolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
