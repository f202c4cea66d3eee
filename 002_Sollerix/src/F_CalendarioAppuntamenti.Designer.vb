' Layout of F_CalendarioAppuntamenti: calendar of appointments and service interventions (TabellaAppuntamenti).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_CalendarioAppuntamenti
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
        Me.components = New System.ComponentModel.Container()
        Me.LabelTipoCalendario = New System.Windows.Forms.Label()
        Me.TipoCalendario = New System.Windows.Forms.ComboBox()
        Me.LabelRiferimento = New System.Windows.Forms.Label()
        Me.Riferimento = New System.Windows.Forms.ComboBox()
        Me.LabelZona = New System.Windows.Forms.Label()
        Me.ZonaDestinazione = New System.Windows.Forms.ComboBox()
        Me.VisualizzazioneGiornaliera = New System.Windows.Forms.RadioButton()
        Me.VisualizzazioneSettimanale = New System.Windows.Forms.RadioButton()
        Me.LabelDal = New System.Windows.Forms.Label()
        Me.Dal = New System.Windows.Forms.TextBox()
        Me.LabelAl = New System.Windows.Forms.Label()
        Me.Al = New System.Windows.Forms.TextBox()
        Me.Precedente = New System.Windows.Forms.Button()
        Me.Successivo = New System.Windows.Forms.Button()
        Me.Aggiorna = New System.Windows.Forms.Button()
        Me.LabelIntervalloSelezionato = New System.Windows.Forms.Label()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.GroupBoxAppuntamento = New System.Windows.Forms.GroupBox()
        Me.LabelData = New System.Windows.Forms.Label()
        Me.DataAppuntamento = New System.Windows.Forms.TextBox()
        Me.LabelOra = New System.Windows.Forms.Label()
        Me.OraAppuntamento = New System.Windows.Forms.TextBox()
        Me.LabelDurata = New System.Windows.Forms.Label()
        Me.Durata = New System.Windows.Forms.TextBox()
        Me.LabelRagioneSociale = New System.Windows.Forms.Label()
        Me.RagioneSociale = New System.Windows.Forms.TextBox()
        Me.LabelDescrizione = New System.Windows.Forms.Label()
        Me.Descrizione = New System.Windows.Forms.TextBox()
        Me.IndiceAppuntamento = New System.Windows.Forms.TextBox()
        Me.Salva = New System.Windows.Forms.Button()
        Me.Nuovo = New System.Windows.Forms.Button()
        Me.Cancella = New System.Windows.Forms.Button()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelTipoCalendario
        '
        Me.LabelTipoCalendario.Location = New System.Drawing.Point(8, 10)
        Me.LabelTipoCalendario.Size = New System.Drawing.Size(70, 18)
        Me.LabelTipoCalendario.TabIndex = 0
        Me.LabelTipoCalendario.Name = "LabelTipoCalendario"
        Me.LabelTipoCalendario.Text = "Calendario"
        Me.Controls.Add(Me.LabelTipoCalendario)
        '
        'TipoCalendario
        '
        Me.TipoCalendario.Location = New System.Drawing.Point(80, 7)
        Me.TipoCalendario.Size = New System.Drawing.Size(120, 23)
        Me.TipoCalendario.TabIndex = 1
        Me.TipoCalendario.Name = "TipoCalendario"
        Me.TipoCalendario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TipoCalendario.Items.AddRange(New Object() {"Appuntamenti", "Interventi"})
        Me.Controls.Add(Me.TipoCalendario)
        '
        'LabelRiferimento
        '
        Me.LabelRiferimento.Location = New System.Drawing.Point(210, 10)
        Me.LabelRiferimento.Size = New System.Drawing.Size(80, 18)
        Me.LabelRiferimento.TabIndex = 2
        Me.LabelRiferimento.Name = "LabelRiferimento"
        Me.LabelRiferimento.Text = "Riferimento"
        Me.Controls.Add(Me.LabelRiferimento)
        '
        'Riferimento
        '
        Me.Riferimento.Location = New System.Drawing.Point(292, 7)
        Me.Riferimento.Size = New System.Drawing.Size(170, 23)
        Me.Riferimento.TabIndex = 3
        Me.Riferimento.Name = "Riferimento"
        Me.Controls.Add(Me.Riferimento)
        '
        'LabelZona
        '
        Me.LabelZona.Location = New System.Drawing.Point(470, 10)
        Me.LabelZona.Size = New System.Drawing.Size(40, 18)
        Me.LabelZona.TabIndex = 4
        Me.LabelZona.Name = "LabelZona"
        Me.LabelZona.Text = "Zona"
        Me.Controls.Add(Me.LabelZona)
        '
        'ZonaDestinazione
        '
        Me.ZonaDestinazione.Location = New System.Drawing.Point(512, 7)
        Me.ZonaDestinazione.Size = New System.Drawing.Size(150, 23)
        Me.ZonaDestinazione.TabIndex = 5
        Me.ZonaDestinazione.Name = "ZonaDestinazione"
        Me.Controls.Add(Me.ZonaDestinazione)
        '
        'VisualizzazioneGiornaliera
        '
        Me.VisualizzazioneGiornaliera.Location = New System.Drawing.Point(8, 38)
        Me.VisualizzazioneGiornaliera.Size = New System.Drawing.Size(100, 21)
        Me.VisualizzazioneGiornaliera.TabIndex = 6
        Me.VisualizzazioneGiornaliera.Name = "VisualizzazioneGiornaliera"
        Me.VisualizzazioneGiornaliera.Text = "Giornaliera"
        Me.Controls.Add(Me.VisualizzazioneGiornaliera)
        '
        'VisualizzazioneSettimanale
        '
        Me.VisualizzazioneSettimanale.Location = New System.Drawing.Point(110, 38)
        Me.VisualizzazioneSettimanale.Size = New System.Drawing.Size(110, 21)
        Me.VisualizzazioneSettimanale.TabIndex = 7
        Me.VisualizzazioneSettimanale.Name = "VisualizzazioneSettimanale"
        Me.VisualizzazioneSettimanale.Text = "Settimanale"
        Me.VisualizzazioneSettimanale.Checked = True
        Me.Controls.Add(Me.VisualizzazioneSettimanale)
        '
        'LabelDal
        '
        Me.LabelDal.Location = New System.Drawing.Point(226, 41)
        Me.LabelDal.Size = New System.Drawing.Size(30, 18)
        Me.LabelDal.TabIndex = 8
        Me.LabelDal.Name = "LabelDal"
        Me.LabelDal.Text = "Dal"
        Me.Controls.Add(Me.LabelDal)
        '
        'Dal
        '
        Me.Dal.Location = New System.Drawing.Point(258, 38)
        Me.Dal.Size = New System.Drawing.Size(90, 21)
        Me.Dal.TabIndex = 9
        Me.Dal.Name = "Dal"
        Me.Dal.Text = ""
        Me.Controls.Add(Me.Dal)
        '
        'LabelAl
        '
        Me.LabelAl.Location = New System.Drawing.Point(352, 41)
        Me.LabelAl.Size = New System.Drawing.Size(20, 18)
        Me.LabelAl.TabIndex = 10
        Me.LabelAl.Name = "LabelAl"
        Me.LabelAl.Text = "Al"
        Me.Controls.Add(Me.LabelAl)
        '
        'Al
        '
        Me.Al.Location = New System.Drawing.Point(374, 38)
        Me.Al.Size = New System.Drawing.Size(90, 21)
        Me.Al.TabIndex = 11
        Me.Al.Name = "Al"
        Me.Al.Text = ""
        Me.Controls.Add(Me.Al)
        '
        'Precedente
        '
        Me.Precedente.Location = New System.Drawing.Point(470, 36)
        Me.Precedente.Size = New System.Drawing.Size(40, 26)
        Me.Precedente.TabIndex = 12
        Me.Precedente.Name = "Precedente"
        Me.Precedente.Text = "<"
        Me.Precedente.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Precedente)
        '
        'Successivo
        '
        Me.Successivo.Location = New System.Drawing.Point(512, 36)
        Me.Successivo.Size = New System.Drawing.Size(40, 26)
        Me.Successivo.TabIndex = 13
        Me.Successivo.Name = "Successivo"
        Me.Successivo.Text = ">"
        Me.Successivo.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Successivo)
        '
        'Aggiorna
        '
        Me.Aggiorna.Location = New System.Drawing.Point(558, 36)
        Me.Aggiorna.Size = New System.Drawing.Size(104, 26)
        Me.Aggiorna.TabIndex = 14
        Me.Aggiorna.Name = "Aggiorna"
        Me.Aggiorna.Text = "Aggiorna"
        Me.Aggiorna.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Aggiorna)
        '
        'LabelIntervalloSelezionato
        '
        Me.LabelIntervalloSelezionato.Location = New System.Drawing.Point(668, 41)
        Me.LabelIntervalloSelezionato.Size = New System.Drawing.Size(300, 18)
        Me.LabelIntervalloSelezionato.TabIndex = 15
        Me.LabelIntervalloSelezionato.Name = "LabelIntervalloSelezionato"
        Me.LabelIntervalloSelezionato.Text = ""
        Me.Controls.Add(Me.LabelIntervalloSelezionato)
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(8, 68)
        Me.Griglia.Size = New System.Drawing.Size(960, 330)
        Me.Griglia.TabIndex = 16
        Me.Griglia.Name = "Griglia"
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.BackgroundColor = System.Drawing.Color.White
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.ReadOnly = True
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.MultiSelect = False
        Me.Controls.Add(Me.Griglia)
        '
        'GroupBoxAppuntamento
        '
        Me.GroupBoxAppuntamento.Location = New System.Drawing.Point(8, 402)
        Me.GroupBoxAppuntamento.Size = New System.Drawing.Size(960, 92)
        Me.GroupBoxAppuntamento.TabIndex = 17
        Me.GroupBoxAppuntamento.Name = "GroupBoxAppuntamento"
        Me.GroupBoxAppuntamento.Text = "Appuntamento"
        Me.GroupBoxAppuntamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.GroupBoxAppuntamento)
        '
        'LabelData
        '
        Me.LabelData.Location = New System.Drawing.Point(8, 18)
        Me.LabelData.Size = New System.Drawing.Size(60, 16)
        Me.LabelData.TabIndex = 18
        Me.LabelData.Name = "LabelData"
        Me.LabelData.Text = "Data"
        Me.GroupBoxAppuntamento.Controls.Add(Me.LabelData)
        '
        'DataAppuntamento
        '
        Me.DataAppuntamento.Location = New System.Drawing.Point(8, 36)
        Me.DataAppuntamento.Size = New System.Drawing.Size(86, 21)
        Me.DataAppuntamento.TabIndex = 19
        Me.DataAppuntamento.Name = "DataAppuntamento"
        Me.DataAppuntamento.Text = ""
        Me.GroupBoxAppuntamento.Controls.Add(Me.DataAppuntamento)
        '
        'LabelOra
        '
        Me.LabelOra.Location = New System.Drawing.Point(98, 18)
        Me.LabelOra.Size = New System.Drawing.Size(50, 16)
        Me.LabelOra.TabIndex = 20
        Me.LabelOra.Name = "LabelOra"
        Me.LabelOra.Text = "Ora"
        Me.GroupBoxAppuntamento.Controls.Add(Me.LabelOra)
        '
        'OraAppuntamento
        '
        Me.OraAppuntamento.Location = New System.Drawing.Point(98, 36)
        Me.OraAppuntamento.Size = New System.Drawing.Size(56, 21)
        Me.OraAppuntamento.TabIndex = 21
        Me.OraAppuntamento.Name = "OraAppuntamento"
        Me.OraAppuntamento.Text = ""
        Me.GroupBoxAppuntamento.Controls.Add(Me.OraAppuntamento)
        '
        'LabelDurata
        '
        Me.LabelDurata.Location = New System.Drawing.Point(158, 18)
        Me.LabelDurata.Size = New System.Drawing.Size(60, 16)
        Me.LabelDurata.TabIndex = 22
        Me.LabelDurata.Name = "LabelDurata"
        Me.LabelDurata.Text = "Durata"
        Me.GroupBoxAppuntamento.Controls.Add(Me.LabelDurata)
        '
        'Durata
        '
        Me.Durata.Location = New System.Drawing.Point(158, 36)
        Me.Durata.Size = New System.Drawing.Size(60, 21)
        Me.Durata.TabIndex = 23
        Me.Durata.Name = "Durata"
        Me.Durata.Text = ""
        Me.GroupBoxAppuntamento.Controls.Add(Me.Durata)
        '
        'LabelRagioneSociale
        '
        Me.LabelRagioneSociale.Location = New System.Drawing.Point(222, 18)
        Me.LabelRagioneSociale.Size = New System.Drawing.Size(200, 16)
        Me.LabelRagioneSociale.TabIndex = 24
        Me.LabelRagioneSociale.Name = "LabelRagioneSociale"
        Me.LabelRagioneSociale.Text = "Cliente / Ragione sociale"
        Me.GroupBoxAppuntamento.Controls.Add(Me.LabelRagioneSociale)
        '
        'RagioneSociale
        '
        Me.RagioneSociale.Location = New System.Drawing.Point(222, 36)
        Me.RagioneSociale.Size = New System.Drawing.Size(240, 21)
        Me.RagioneSociale.TabIndex = 25
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Text = ""
        Me.GroupBoxAppuntamento.Controls.Add(Me.RagioneSociale)
        '
        'LabelDescrizione
        '
        Me.LabelDescrizione.Location = New System.Drawing.Point(466, 18)
        Me.LabelDescrizione.Size = New System.Drawing.Size(200, 16)
        Me.LabelDescrizione.TabIndex = 26
        Me.LabelDescrizione.Name = "LabelDescrizione"
        Me.LabelDescrizione.Text = "Descrizione"
        Me.GroupBoxAppuntamento.Controls.Add(Me.LabelDescrizione)
        '
        'Descrizione
        '
        Me.Descrizione.Location = New System.Drawing.Point(466, 36)
        Me.Descrizione.Size = New System.Drawing.Size(486, 21)
        Me.Descrizione.TabIndex = 27
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Text = ""
        Me.GroupBoxAppuntamento.Controls.Add(Me.Descrizione)
        '
        'IndiceAppuntamento
        '
        Me.IndiceAppuntamento.Location = New System.Drawing.Point(900, 12)
        Me.IndiceAppuntamento.Size = New System.Drawing.Size(40, 21)
        Me.IndiceAppuntamento.TabIndex = 28
        Me.IndiceAppuntamento.Name = "IndiceAppuntamento"
        Me.IndiceAppuntamento.Text = ""
        Me.IndiceAppuntamento.Visible = False
        Me.GroupBoxAppuntamento.Controls.Add(Me.IndiceAppuntamento)
        '
        'Salva
        '
        Me.Salva.Location = New System.Drawing.Point(8, 62)
        Me.Salva.Size = New System.Drawing.Size(100, 26)
        Me.Salva.TabIndex = 29
        Me.Salva.Name = "Salva"
        Me.Salva.Text = "Salva"
        Me.Salva.UseVisualStyleBackColor = True
        Me.GroupBoxAppuntamento.Controls.Add(Me.Salva)
        '
        'Nuovo
        '
        Me.Nuovo.Location = New System.Drawing.Point(114, 62)
        Me.Nuovo.Size = New System.Drawing.Size(100, 26)
        Me.Nuovo.TabIndex = 30
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Text = "Nuovo"
        Me.Nuovo.UseVisualStyleBackColor = True
        Me.GroupBoxAppuntamento.Controls.Add(Me.Nuovo)
        '
        'Cancella
        '
        Me.Cancella.Location = New System.Drawing.Point(220, 62)
        Me.Cancella.Size = New System.Drawing.Size(100, 26)
        Me.Cancella.TabIndex = 31
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Text = "Cancella"
        Me.Cancella.UseVisualStyleBackColor = True
        Me.GroupBoxAppuntamento.Controls.Add(Me.Cancella)
        '
        'Stampa
        '
        Me.Stampa.Location = New System.Drawing.Point(852, 62)
        Me.Stampa.Size = New System.Drawing.Size(100, 26)
        Me.Stampa.TabIndex = 32
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Text = "Stampa"
        Me.Stampa.UseVisualStyleBackColor = True
        Me.GroupBoxAppuntamento.Controls.Add(Me.Stampa)
        '
        'F_CalendarioAppuntamenti
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(976, 500)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_CalendarioAppuntamenti"
        Me.Text = "Sollerix    -    Calendario Appuntamenti"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LabelTipoCalendario As System.Windows.Forms.Label
    Friend WithEvents TipoCalendario As System.Windows.Forms.ComboBox
    Friend WithEvents LabelRiferimento As System.Windows.Forms.Label
    Friend WithEvents Riferimento As System.Windows.Forms.ComboBox
    Friend WithEvents LabelZona As System.Windows.Forms.Label
    Friend WithEvents ZonaDestinazione As System.Windows.Forms.ComboBox
    Friend WithEvents VisualizzazioneGiornaliera As System.Windows.Forms.RadioButton
    Friend WithEvents VisualizzazioneSettimanale As System.Windows.Forms.RadioButton
    Friend WithEvents LabelDal As System.Windows.Forms.Label
    Friend WithEvents Dal As System.Windows.Forms.TextBox
    Friend WithEvents LabelAl As System.Windows.Forms.Label
    Friend WithEvents Al As System.Windows.Forms.TextBox
    Friend WithEvents Precedente As System.Windows.Forms.Button
    Friend WithEvents Successivo As System.Windows.Forms.Button
    Friend WithEvents Aggiorna As System.Windows.Forms.Button
    Friend WithEvents LabelIntervalloSelezionato As System.Windows.Forms.Label
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxAppuntamento As System.Windows.Forms.GroupBox
    Friend WithEvents LabelData As System.Windows.Forms.Label
    Friend WithEvents DataAppuntamento As System.Windows.Forms.TextBox
    Friend WithEvents LabelOra As System.Windows.Forms.Label
    Friend WithEvents OraAppuntamento As System.Windows.Forms.TextBox
    Friend WithEvents LabelDurata As System.Windows.Forms.Label
    Friend WithEvents Durata As System.Windows.Forms.TextBox
    Friend WithEvents LabelRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents RagioneSociale As System.Windows.Forms.TextBox
    Friend WithEvents LabelDescrizione As System.Windows.Forms.Label
    Friend WithEvents Descrizione As System.Windows.Forms.TextBox
    Friend WithEvents IndiceAppuntamento As System.Windows.Forms.TextBox
    Friend WithEvents Salva As System.Windows.Forms.Button
    Friend WithEvents Nuovo As System.Windows.Forms.Button
    Friend WithEvents Cancella As System.Windows.Forms.Button
    Friend WithEvents Stampa As System.Windows.Forms.Button
End Class
