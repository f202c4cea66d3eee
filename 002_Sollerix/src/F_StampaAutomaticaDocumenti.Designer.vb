<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_StampaAutomaticaDocumenti
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelDocumento = New System.Windows.Forms.Label()
        Me.CodiceDocumento = New System.Windows.Forms.ComboBox()
        Me.LabelDal = New System.Windows.Forms.Label()
        Me.Dal = New System.Windows.Forms.TextBox()
        Me.LabelAl = New System.Windows.Forms.Label()
        Me.Al = New System.Windows.Forms.TextBox()
        Me.Cerca = New System.Windows.Forms.Button()
        Me.SelezionaTutti = New System.Windows.Forms.Button()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.LabelCopie = New System.Windows.Forms.Label()
        Me.NumeroCopie = New System.Windows.Forms.TextBox()
        Me.LabelStampante = New System.Windows.Forms.Label()
        Me.Stampante = New System.Windows.Forms.ComboBox()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.LabelCartella = New System.Windows.Forms.Label()
        Me.CartellaPDF = New System.Windows.Forms.TextBox()
        Me.SfogliaCartella = New System.Windows.Forms.Button()
        Me.EsportaPDF = New System.Windows.Forms.Button()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.Chiudi = New System.Windows.Forms.Button()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelDocumento
        '
        Me.LabelDocumento.Location = New System.Drawing.Point(10, 12)
        Me.LabelDocumento.Name = "LabelDocumento"
        Me.LabelDocumento.Size = New System.Drawing.Size(80, 20)
        Me.LabelDocumento.Text = "Documento:"
        Me.LabelDocumento.AutoSize = False
        Me.Controls.Add(Me.LabelDocumento)
        '
        'CodiceDocumento
        '
        Me.CodiceDocumento.Location = New System.Drawing.Point(95, 10)
        Me.CodiceDocumento.Name = "CodiceDocumento"
        Me.CodiceDocumento.Size = New System.Drawing.Size(200, 23)
        Me.CodiceDocumento.TabIndex = 0
        Me.CodiceDocumento.Text = ""
        Me.CodiceDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.CodiceDocumento)
        '
        'LabelDal
        '
        Me.LabelDal.Location = New System.Drawing.Point(310, 12)
        Me.LabelDal.Name = "LabelDal"
        Me.LabelDal.Size = New System.Drawing.Size(30, 20)
        Me.LabelDal.Text = "Dal:"
        Me.LabelDal.AutoSize = False
        Me.Controls.Add(Me.LabelDal)
        '
        'Dal
        '
        Me.Dal.Location = New System.Drawing.Point(345, 10)
        Me.Dal.Name = "Dal"
        Me.Dal.Size = New System.Drawing.Size(90, 23)
        Me.Dal.TabIndex = 1
        Me.Dal.Text = ""
        Me.Controls.Add(Me.Dal)
        '
        'LabelAl
        '
        Me.LabelAl.Location = New System.Drawing.Point(445, 12)
        Me.LabelAl.Name = "LabelAl"
        Me.LabelAl.Size = New System.Drawing.Size(25, 20)
        Me.LabelAl.Text = "Al:"
        Me.LabelAl.AutoSize = False
        Me.Controls.Add(Me.LabelAl)
        '
        'Al
        '
        Me.Al.Location = New System.Drawing.Point(475, 10)
        Me.Al.Name = "Al"
        Me.Al.Size = New System.Drawing.Size(90, 23)
        Me.Al.TabIndex = 2
        Me.Al.Text = ""
        Me.Controls.Add(Me.Al)
        '
        'Cerca
        '
        Me.Cerca.Location = New System.Drawing.Point(580, 8)
        Me.Cerca.Name = "Cerca"
        Me.Cerca.Size = New System.Drawing.Size(90, 27)
        Me.Cerca.TabIndex = 3
        Me.Cerca.Text = "Cerca"
        Me.Controls.Add(Me.Cerca)
        '
        'SelezionaTutti
        '
        Me.SelezionaTutti.Location = New System.Drawing.Point(680, 8)
        Me.SelezionaTutti.Name = "SelezionaTutti"
        Me.SelezionaTutti.Size = New System.Drawing.Size(170, 27)
        Me.SelezionaTutti.TabIndex = 4
        Me.SelezionaTutti.Text = "Seleziona / deseleziona"
        Me.Controls.Add(Me.SelezionaTutti)
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(10, 42)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.Size = New System.Drawing.Size(840, 380)
        Me.Griglia.TabIndex = 5
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.RowHeadersWidth = 24
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Controls.Add(Me.Griglia)
        '
        'LabelCopie
        '
        Me.LabelCopie.Location = New System.Drawing.Point(10, 436)
        Me.LabelCopie.Name = "LabelCopie"
        Me.LabelCopie.Size = New System.Drawing.Size(100, 20)
        Me.LabelCopie.Text = "Numero copie:"
        Me.LabelCopie.AutoSize = False
        Me.Controls.Add(Me.LabelCopie)
        '
        'NumeroCopie
        '
        Me.NumeroCopie.Location = New System.Drawing.Point(115, 434)
        Me.NumeroCopie.Name = "NumeroCopie"
        Me.NumeroCopie.Size = New System.Drawing.Size(50, 23)
        Me.NumeroCopie.TabIndex = 6
        Me.NumeroCopie.Text = "1"
        Me.Controls.Add(Me.NumeroCopie)
        '
        'LabelStampante
        '
        Me.LabelStampante.Location = New System.Drawing.Point(180, 436)
        Me.LabelStampante.Name = "LabelStampante"
        Me.LabelStampante.Size = New System.Drawing.Size(70, 20)
        Me.LabelStampante.Text = "Stampante:"
        Me.LabelStampante.AutoSize = False
        Me.Controls.Add(Me.LabelStampante)
        '
        'Stampante
        '
        Me.Stampante.Location = New System.Drawing.Point(255, 434)
        Me.Stampante.Name = "Stampante"
        Me.Stampante.Size = New System.Drawing.Size(300, 23)
        Me.Stampante.TabIndex = 7
        Me.Stampante.Text = ""
        Me.Controls.Add(Me.Stampante)
        '
        'Stampa
        '
        Me.Stampa.Location = New System.Drawing.Point(760, 432)
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Size = New System.Drawing.Size(90, 28)
        Me.Stampa.TabIndex = 8
        Me.Stampa.Text = "Stampa"
        Me.Controls.Add(Me.Stampa)
        '
        'LabelCartella
        '
        Me.LabelCartella.Location = New System.Drawing.Point(10, 470)
        Me.LabelCartella.Name = "LabelCartella"
        Me.LabelCartella.Size = New System.Drawing.Size(100, 20)
        Me.LabelCartella.Text = "Cartella PDF:"
        Me.LabelCartella.AutoSize = False
        Me.Controls.Add(Me.LabelCartella)
        '
        'CartellaPDF
        '
        Me.CartellaPDF.Location = New System.Drawing.Point(115, 468)
        Me.CartellaPDF.Name = "CartellaPDF"
        Me.CartellaPDF.Size = New System.Drawing.Size(440, 23)
        Me.CartellaPDF.TabIndex = 9
        Me.CartellaPDF.Text = ""
        Me.Controls.Add(Me.CartellaPDF)
        '
        'SfogliaCartella
        '
        Me.SfogliaCartella.Location = New System.Drawing.Point(560, 466)
        Me.SfogliaCartella.Name = "SfogliaCartella"
        Me.SfogliaCartella.Size = New System.Drawing.Size(40, 27)
        Me.SfogliaCartella.TabIndex = 10
        Me.SfogliaCartella.Text = "..."
        Me.Controls.Add(Me.SfogliaCartella)
        '
        'EsportaPDF
        '
        Me.EsportaPDF.Location = New System.Drawing.Point(760, 466)
        Me.EsportaPDF.Name = "EsportaPDF"
        Me.EsportaPDF.Size = New System.Drawing.Size(90, 28)
        Me.EsportaPDF.TabIndex = 11
        Me.EsportaPDF.Text = "Esporta PDF"
        Me.Controls.Add(Me.EsportaPDF)
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Location = New System.Drawing.Point(10, 505)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(840, 16)
        Me.ProgressBarMenu.TabIndex = 12
        Me.Controls.Add(Me.ProgressBarMenu)
        '
        'Chiudi
        '
        Me.Chiudi.Location = New System.Drawing.Point(760, 524)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(90, 28)
        Me.Chiudi.TabIndex = 13
        Me.Chiudi.Text = "Chiudi"
        Me.Controls.Add(Me.Chiudi)
        '
        'F_StampaAutomaticaDocumenti
        '
        Me.ClientSize = New System.Drawing.Size(860, 560)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "F_StampaAutomaticaDocumenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa / esportazione multipla documenti"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents LabelDocumento As System.Windows.Forms.Label
    Friend WithEvents CodiceDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents LabelDal As System.Windows.Forms.Label
    Friend WithEvents Dal As System.Windows.Forms.TextBox
    Friend WithEvents LabelAl As System.Windows.Forms.Label
    Friend WithEvents Al As System.Windows.Forms.TextBox
    Friend WithEvents Cerca As System.Windows.Forms.Button
    Friend WithEvents SelezionaTutti As System.Windows.Forms.Button
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents LabelCopie As System.Windows.Forms.Label
    Friend WithEvents NumeroCopie As System.Windows.Forms.TextBox
    Friend WithEvents LabelStampante As System.Windows.Forms.Label
    Friend WithEvents Stampante As System.Windows.Forms.ComboBox
    Friend WithEvents Stampa As System.Windows.Forms.Button
    Friend WithEvents LabelCartella As System.Windows.Forms.Label
    Friend WithEvents CartellaPDF As System.Windows.Forms.TextBox
    Friend WithEvents SfogliaCartella As System.Windows.Forms.Button
    Friend WithEvents EsportaPDF As System.Windows.Forms.Button
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
