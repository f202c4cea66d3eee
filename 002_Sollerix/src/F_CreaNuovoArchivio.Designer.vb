<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_CreaNuovoArchivio
    Inherits System.Windows.Forms.Form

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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_CreaNuovoArchivio))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ImportaDatiDaArchivioEsistente = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NomeArchivio = New System.Windows.Forms.TextBox()
        Me.GroupBoxOpzioniCreazioneNuovoArchivio = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ImportaImmagini = New System.Windows.Forms.CheckBox()
        Me.ImportaConfigurazioni = New System.Windows.Forms.CheckBox()
        Me.ListaArchiviOpzioniCreazioneNuovoArchivio = New System.Windows.Forms.ComboBox()
        Me.ImportaAnagrafiche = New System.Windows.Forms.CheckBox()
        Me.ImportaArticoli = New System.Windows.Forms.CheckBox()
        Me.Annulla = New System.Windows.Forms.Button()
        Me.CreaArchivio = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ImportaDatiDaArchivioEsistente)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.NomeArchivio)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(340, 162)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ImportaDatiDaArchivioEsistente
        '
        Me.ImportaDatiDaArchivioEsistente.AutoSize = True
        Me.ImportaDatiDaArchivioEsistente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImportaDatiDaArchivioEsistente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportaDatiDaArchivioEsistente.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ImportaDatiDaArchivioEsistente.Location = New System.Drawing.Point(5, 55)
        Me.ImportaDatiDaArchivioEsistente.Name = "ImportaDatiDaArchivioEsistente"
        Me.ImportaDatiDaArchivioEsistente.Size = New System.Drawing.Size(235, 19)
        Me.ImportaDatiDaArchivioEsistente.TabIndex = 173
        Me.ImportaDatiDaArchivioEsistente.TabStop = False
        Me.ImportaDatiDaArchivioEsistente.Text = "Importa dati da database esistente ..."
        Me.ImportaDatiDaArchivioEsistente.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(4, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(330, 14)
        Me.Label2.TabIndex = 170
        Me.Label2.Text = "Nome Nuovo Database (Azienda)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NomeArchivio
        '
        Me.NomeArchivio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeArchivio.Location = New System.Drawing.Point(5, 28)
        Me.NomeArchivio.MaxLength = 20
        Me.NomeArchivio.Name = "NomeArchivio"
        Me.NomeArchivio.Size = New System.Drawing.Size(329, 21)
        Me.NomeArchivio.TabIndex = 3
        '
        'GroupBoxOpzioniCreazioneNuovoArchivio
        '
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.Controls.Add(Me.Label3)
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.Controls.Add(Me.ImportaImmagini)
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.Controls.Add(Me.ImportaConfigurazioni)
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.Controls.Add(Me.ListaArchiviOpzioniCreazioneNuovoArchivio)
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.Controls.Add(Me.ImportaAnagrafiche)
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.Controls.Add(Me.ImportaArticoli)
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.Enabled = False
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.Location = New System.Drawing.Point(350, 0)
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.Name = "GroupBoxOpzioniCreazioneNuovoArchivio"
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.Size = New System.Drawing.Size(333, 162)
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.TabIndex = 172
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(4, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(324, 14)
        Me.Label3.TabIndex = 171
        Me.Label3.Text = "Importa dati da:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImportaImmagini
        '
        Me.ImportaImmagini.AutoSize = True
        Me.ImportaImmagini.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImportaImmagini.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportaImmagini.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ImportaImmagini.Location = New System.Drawing.Point(6, 118)
        Me.ImportaImmagini.Name = "ImportaImmagini"
        Me.ImportaImmagini.Size = New System.Drawing.Size(192, 18)
        Me.ImportaImmagini.TabIndex = 144
        Me.ImportaImmagini.TabStop = False
        Me.ImportaImmagini.Text = "Importa Immagini (Utenti, Articoli ...)"
        Me.ImportaImmagini.UseVisualStyleBackColor = True
        '
        'ImportaConfigurazioni
        '
        Me.ImportaConfigurazioni.AutoSize = True
        Me.ImportaConfigurazioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImportaConfigurazioni.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportaConfigurazioni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ImportaConfigurazioni.Location = New System.Drawing.Point(6, 58)
        Me.ImportaConfigurazioni.Name = "ImportaConfigurazioni"
        Me.ImportaConfigurazioni.Size = New System.Drawing.Size(133, 18)
        Me.ImportaConfigurazioni.TabIndex = 143
        Me.ImportaConfigurazioni.TabStop = False
        Me.ImportaConfigurazioni.Text = "Importa Configurazioni"
        Me.ImportaConfigurazioni.UseVisualStyleBackColor = True
        '
        'ListaArchiviOpzioniCreazioneNuovoArchivio
        '
        Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListaArchiviOpzioniCreazioneNuovoArchivio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListaArchiviOpzioniCreazioneNuovoArchivio.FormattingEnabled = True
        Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Location = New System.Drawing.Point(4, 28)
        Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Name = "ListaArchiviOpzioniCreazioneNuovoArchivio"
        Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Size = New System.Drawing.Size(324, 23)
        Me.ListaArchiviOpzioniCreazioneNuovoArchivio.TabIndex = 141
        Me.ListaArchiviOpzioniCreazioneNuovoArchivio.TabStop = False
        '
        'ImportaAnagrafiche
        '
        Me.ImportaAnagrafiche.AutoSize = True
        Me.ImportaAnagrafiche.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImportaAnagrafiche.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportaAnagrafiche.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ImportaAnagrafiche.Location = New System.Drawing.Point(6, 78)
        Me.ImportaAnagrafiche.Name = "ImportaAnagrafiche"
        Me.ImportaAnagrafiche.Size = New System.Drawing.Size(240, 18)
        Me.ImportaAnagrafiche.TabIndex = 139
        Me.ImportaAnagrafiche.TabStop = False
        Me.ImportaAnagrafiche.Text = "Importa Anagrafiche (clienti, fornitori, vettori)"
        Me.ImportaAnagrafiche.UseVisualStyleBackColor = True
        '
        'ImportaArticoli
        '
        Me.ImportaArticoli.AutoSize = True
        Me.ImportaArticoli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImportaArticoli.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportaArticoli.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ImportaArticoli.Location = New System.Drawing.Point(6, 98)
        Me.ImportaArticoli.Name = "ImportaArticoli"
        Me.ImportaArticoli.Size = New System.Drawing.Size(96, 18)
        Me.ImportaArticoli.TabIndex = 140
        Me.ImportaArticoli.TabStop = False
        Me.ImportaArticoli.Text = "Importa Articoli"
        Me.ImportaArticoli.UseVisualStyleBackColor = True
        '
        'Annulla
        '
        Me.Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Annulla.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Annulla.Image = CType(resources.GetObject("Annulla.Image"), System.Drawing.Image)
        Me.Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Annulla.Location = New System.Drawing.Point(3, 166)
        Me.Annulla.Name = "Annulla"
        Me.Annulla.Size = New System.Drawing.Size(240, 53)
        Me.Annulla.TabIndex = 2
        Me.Annulla.TabStop = False
        Me.Annulla.Text = "   Annulla"
        Me.Annulla.UseVisualStyleBackColor = True
        '
        'CreaArchivio
        '
        Me.CreaArchivio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CreaArchivio.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreaArchivio.Image = CType(resources.GetObject("CreaArchivio.Image"), System.Drawing.Image)
        Me.CreaArchivio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CreaArchivio.Location = New System.Drawing.Point(243, 166)
        Me.CreaArchivio.Name = "CreaArchivio"
        Me.CreaArchivio.Size = New System.Drawing.Size(440, 53)
        Me.CreaArchivio.TabIndex = 1
        Me.CreaArchivio.TabStop = False
        Me.CreaArchivio.Text = "  Crea Database"
        Me.CreaArchivio.UseVisualStyleBackColor = True
        '
        'F_CreaNuovoArchivio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(688, 223)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxOpzioniCreazioneNuovoArchivio)
        Me.Controls.Add(Me.CreaArchivio)
        Me.Controls.Add(Me.Annulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "F_CreaNuovoArchivio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Crea Nuovo Database"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.ResumeLayout(False)
        Me.GroupBoxOpzioniCreazioneNuovoArchivio.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NomeArchivio As System.Windows.Forms.TextBox
    Friend WithEvents Annulla As System.Windows.Forms.Button
    Friend WithEvents CreaArchivio As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxOpzioniCreazioneNuovoArchivio As System.Windows.Forms.GroupBox
    Friend WithEvents ImportaConfigurazioni As System.Windows.Forms.CheckBox
    Friend WithEvents ListaArchiviOpzioniCreazioneNuovoArchivio As System.Windows.Forms.ComboBox
    Friend WithEvents ImportaAnagrafiche As System.Windows.Forms.CheckBox
    Friend WithEvents ImportaArticoli As System.Windows.Forms.CheckBox
    Friend WithEvents ImportaDatiDaArchivioEsistente As System.Windows.Forms.CheckBox
    Friend WithEvents ImportaImmagini As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
