<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Banco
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
        Me.IndiceCliente = New System.Windows.Forms.TextBox()
        Me.Sconto1Anagrafica = New System.Windows.Forms.TextBox()
        Me.Sconto2Anagrafica = New System.Windows.Forms.TextBox()
        Me.ListinoAnagrafica = New System.Windows.Forms.TextBox()
        Me.LabelCliente = New System.Windows.Forms.Label()
        Me.CodiceCliente = New System.Windows.Forms.TextBox()
        Me.Cliente = New System.Windows.Forms.TextBox()
        Me.SelezionaCliente = New System.Windows.Forms.Button()
        Me.SelezionaListino = New System.Windows.Forms.Button()
        Me.LabelDocumento = New System.Windows.Forms.Label()
        Me.SelezionaDocumento = New System.Windows.Forms.Button()
        Me.LabelCodice = New System.Windows.Forms.Label()
        Me.Codice = New System.Windows.Forms.TextBox()
        Me.LabelQta = New System.Windows.Forms.Label()
        Me.Qta = New System.Windows.Forms.TextBox()
        Me.Aggiungi = New System.Windows.Forms.Button()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.CancellaRiga = New System.Windows.Forms.Button()
        Me.LabelTotale = New System.Windows.Forms.Label()
        Me.Totale = New System.Windows.Forms.TextBox()
        Me.Registra = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IndiceCliente
        '
        Me.IndiceCliente.Location = New System.Drawing.Point(0, 0)
        Me.IndiceCliente.Name = "IndiceCliente"
        Me.IndiceCliente.Size = New System.Drawing.Size(10, 10)
        Me.IndiceCliente.TabIndex = 0
        Me.IndiceCliente.Text = ""
        Me.IndiceCliente.Visible = False
        Me.Controls.Add(Me.IndiceCliente)
        '
        'Sconto1Anagrafica
        '
        Me.Sconto1Anagrafica.Location = New System.Drawing.Point(0, 0)
        Me.Sconto1Anagrafica.Name = "Sconto1Anagrafica"
        Me.Sconto1Anagrafica.Size = New System.Drawing.Size(10, 10)
        Me.Sconto1Anagrafica.TabIndex = 1
        Me.Sconto1Anagrafica.Text = ""
        Me.Sconto1Anagrafica.Visible = False
        Me.Controls.Add(Me.Sconto1Anagrafica)
        '
        'Sconto2Anagrafica
        '
        Me.Sconto2Anagrafica.Location = New System.Drawing.Point(0, 0)
        Me.Sconto2Anagrafica.Name = "Sconto2Anagrafica"
        Me.Sconto2Anagrafica.Size = New System.Drawing.Size(10, 10)
        Me.Sconto2Anagrafica.TabIndex = 2
        Me.Sconto2Anagrafica.Text = ""
        Me.Sconto2Anagrafica.Visible = False
        Me.Controls.Add(Me.Sconto2Anagrafica)
        '
        'ListinoAnagrafica
        '
        Me.ListinoAnagrafica.Location = New System.Drawing.Point(0, 0)
        Me.ListinoAnagrafica.Name = "ListinoAnagrafica"
        Me.ListinoAnagrafica.Size = New System.Drawing.Size(10, 10)
        Me.ListinoAnagrafica.TabIndex = 3
        Me.ListinoAnagrafica.Text = ""
        Me.ListinoAnagrafica.Visible = False
        Me.Controls.Add(Me.ListinoAnagrafica)
        '
        'LabelCliente
        '
        Me.LabelCliente.Location = New System.Drawing.Point(10, 12)
        Me.LabelCliente.Name = "LabelCliente"
        Me.LabelCliente.Size = New System.Drawing.Size(60, 20)
        Me.LabelCliente.Text = "Cliente:"
        Me.LabelCliente.AutoSize = False
        Me.Controls.Add(Me.LabelCliente)
        '
        'CodiceCliente
        '
        Me.CodiceCliente.Location = New System.Drawing.Point(75, 10)
        Me.CodiceCliente.Name = "CodiceCliente"
        Me.CodiceCliente.Size = New System.Drawing.Size(100, 23)
        Me.CodiceCliente.TabIndex = 4
        Me.CodiceCliente.Text = ""
        Me.CodiceCliente.ReadOnly = True
        Me.Controls.Add(Me.CodiceCliente)
        '
        'Cliente
        '
        Me.Cliente.Location = New System.Drawing.Point(180, 10)
        Me.Cliente.Name = "Cliente"
        Me.Cliente.Size = New System.Drawing.Size(330, 23)
        Me.Cliente.TabIndex = 5
        Me.Cliente.Text = ""
        Me.Cliente.ReadOnly = True
        Me.Controls.Add(Me.Cliente)
        '
        'SelezionaCliente
        '
        Me.SelezionaCliente.Location = New System.Drawing.Point(515, 8)
        Me.SelezionaCliente.Name = "SelezionaCliente"
        Me.SelezionaCliente.Size = New System.Drawing.Size(95, 27)
        Me.SelezionaCliente.TabIndex = 6
        Me.SelezionaCliente.Text = "Cliente ..."
        Me.Controls.Add(Me.SelezionaCliente)
        '
        'SelezionaListino
        '
        Me.SelezionaListino.Location = New System.Drawing.Point(615, 8)
        Me.SelezionaListino.Name = "SelezionaListino"
        Me.SelezionaListino.Size = New System.Drawing.Size(95, 27)
        Me.SelezionaListino.TabIndex = 7
        Me.SelezionaListino.Text = "Listino ..."
        Me.Controls.Add(Me.SelezionaListino)
        '
        'LabelDocumento
        '
        Me.LabelDocumento.Location = New System.Drawing.Point(10, 42)
        Me.LabelDocumento.Name = "LabelDocumento"
        Me.LabelDocumento.Size = New System.Drawing.Size(500, 20)
        Me.LabelDocumento.Text = ""
        Me.LabelDocumento.AutoSize = False
        Me.Controls.Add(Me.LabelDocumento)
        '
        'SelezionaDocumento
        '
        Me.SelezionaDocumento.Location = New System.Drawing.Point(515, 38)
        Me.SelezionaDocumento.Name = "SelezionaDocumento"
        Me.SelezionaDocumento.Size = New System.Drawing.Size(195, 27)
        Me.SelezionaDocumento.TabIndex = 8
        Me.SelezionaDocumento.Text = "Documento da creare ..."
        Me.Controls.Add(Me.SelezionaDocumento)
        '
        'LabelCodice
        '
        Me.LabelCodice.Location = New System.Drawing.Point(10, 74)
        Me.LabelCodice.Name = "LabelCodice"
        Me.LabelCodice.Size = New System.Drawing.Size(60, 20)
        Me.LabelCodice.Text = "Codice:"
        Me.LabelCodice.AutoSize = False
        Me.Controls.Add(Me.LabelCodice)
        '
        'Codice
        '
        Me.Codice.Location = New System.Drawing.Point(75, 72)
        Me.Codice.Name = "Codice"
        Me.Codice.Size = New System.Drawing.Size(200, 23)
        Me.Codice.TabIndex = 9
        Me.Codice.Text = ""
        Me.Controls.Add(Me.Codice)
        '
        'LabelQta
        '
        Me.LabelQta.Location = New System.Drawing.Point(285, 74)
        Me.LabelQta.Name = "LabelQta"
        Me.LabelQta.Size = New System.Drawing.Size(40, 20)
        Me.LabelQta.Text = "Q.tà:"
        Me.LabelQta.AutoSize = False
        Me.Controls.Add(Me.LabelQta)
        '
        'Qta
        '
        Me.Qta.Location = New System.Drawing.Point(330, 72)
        Me.Qta.Name = "Qta"
        Me.Qta.Size = New System.Drawing.Size(70, 23)
        Me.Qta.TabIndex = 10
        Me.Qta.Text = "1"
        Me.Controls.Add(Me.Qta)
        '
        'Aggiungi
        '
        Me.Aggiungi.Location = New System.Drawing.Point(410, 70)
        Me.Aggiungi.Name = "Aggiungi"
        Me.Aggiungi.Size = New System.Drawing.Size(95, 27)
        Me.Aggiungi.TabIndex = 11
        Me.Aggiungi.Text = "Aggiungi"
        Me.Controls.Add(Me.Aggiungi)
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(10, 104)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.Size = New System.Drawing.Size(800, 360)
        Me.Griglia.TabIndex = 12
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.RowHeadersWidth = 24
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.ReadOnly = True
        Me.Controls.Add(Me.Griglia)
        '
        'CancellaRiga
        '
        Me.CancellaRiga.Location = New System.Drawing.Point(10, 474)
        Me.CancellaRiga.Name = "CancellaRiga"
        Me.CancellaRiga.Size = New System.Drawing.Size(110, 28)
        Me.CancellaRiga.TabIndex = 13
        Me.CancellaRiga.Text = "Cancella riga"
        Me.Controls.Add(Me.CancellaRiga)
        '
        'LabelTotale
        '
        Me.LabelTotale.Location = New System.Drawing.Point(520, 478)
        Me.LabelTotale.Name = "LabelTotale"
        Me.LabelTotale.Size = New System.Drawing.Size(80, 20)
        Me.LabelTotale.Text = "Totale:"
        Me.LabelTotale.AutoSize = False
        Me.Controls.Add(Me.LabelTotale)
        '
        'Totale
        '
        Me.Totale.Location = New System.Drawing.Point(605, 474)
        Me.Totale.Name = "Totale"
        Me.Totale.Size = New System.Drawing.Size(205, 29)
        Me.Totale.TabIndex = 14
        Me.Totale.Text = ""
        Me.Totale.ReadOnly = True
        Me.Totale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Totale.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Controls.Add(Me.Totale)
        '
        'Registra
        '
        Me.Registra.Location = New System.Drawing.Point(610, 520)
        Me.Registra.Name = "Registra"
        Me.Registra.Size = New System.Drawing.Size(100, 30)
        Me.Registra.TabIndex = 15
        Me.Registra.Text = "Registra"
        Me.Controls.Add(Me.Registra)
        '
        'Chiudi
        '
        Me.Chiudi.Location = New System.Drawing.Point(715, 520)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(95, 30)
        Me.Chiudi.TabIndex = 16
        Me.Chiudi.Text = "Chiudi"
        Me.Controls.Add(Me.Chiudi)
        '
        'F_Banco
        '
        Me.ClientSize = New System.Drawing.Size(820, 560)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "F_Banco"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vendita al banco"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents IndiceCliente As System.Windows.Forms.TextBox
    Friend WithEvents Sconto1Anagrafica As System.Windows.Forms.TextBox
    Friend WithEvents Sconto2Anagrafica As System.Windows.Forms.TextBox
    Friend WithEvents ListinoAnagrafica As System.Windows.Forms.TextBox
    Friend WithEvents LabelCliente As System.Windows.Forms.Label
    Friend WithEvents CodiceCliente As System.Windows.Forms.TextBox
    Friend WithEvents Cliente As System.Windows.Forms.TextBox
    Friend WithEvents SelezionaCliente As System.Windows.Forms.Button
    Friend WithEvents SelezionaListino As System.Windows.Forms.Button
    Friend WithEvents LabelDocumento As System.Windows.Forms.Label
    Friend WithEvents SelezionaDocumento As System.Windows.Forms.Button
    Friend WithEvents LabelCodice As System.Windows.Forms.Label
    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents LabelQta As System.Windows.Forms.Label
    Friend WithEvents Qta As System.Windows.Forms.TextBox
    Friend WithEvents Aggiungi As System.Windows.Forms.Button
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents CancellaRiga As System.Windows.Forms.Button
    Friend WithEvents LabelTotale As System.Windows.Forms.Label
    Friend WithEvents Totale As System.Windows.Forms.TextBox
    Friend WithEvents Registra As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
