<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ElencoInterventiRiparazioni
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Indice As System.Windows.Forms.TextBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelAlDocumento As System.Windows.Forms.Label
    Friend WithEvents LabelDalDocumento As System.Windows.Forms.Label
    Friend WithEvents LabelNumeroDocumento As System.Windows.Forms.Label
    Friend WithEvents NumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Al As System.Windows.Forms.TextBox
    Friend WithEvents Dal As System.Windows.Forms.TextBox
    Friend WithEvents ResetDocumenti As System.Windows.Forms.Button
    Friend WithEvents CodiceDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents TipoDocumento As System.Windows.Forms.TextBox
    Friend WithEvents ResetDate As System.Windows.Forms.Button
    Friend WithEvents GroupBoxFatturato As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents SoloNonFatturati As System.Windows.Forms.RadioButton
    Friend WithEvents SoloFatturati As System.Windows.Forms.RadioButton
    Friend WithEvents Tutti As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCodiceFiscale As System.Windows.Forms.Label
    Friend WithEvents LabelPartitaIva As System.Windows.Forms.Label
    Friend WithEvents LabelRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents LabelCodice As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CodiceFiscale As System.Windows.Forms.TextBox
    Friend WithEvents RagioneSociale As System.Windows.Forms.ComboBox
    Friend WithEvents PartitaIva As System.Windows.Forms.TextBox
    Friend WithEvents IndiceAnagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceAnagrafica As System.Windows.Forms.TextBox
    Friend WithEvents ResetRagioneSociale As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ResetCorpoDocumento As System.Windows.Forms.Button
    Friend WithEvents LabelDescrizioneArticolo As System.Windows.Forms.Label
    Friend WithEvents LabelCodiceArticolo As System.Windows.Forms.Label
    Friend WithEvents DescrizioneArticolo As System.Windows.Forms.TextBox
    Friend WithEvents CodiceArticolo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxDestinazione As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabelTelefonoDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelStatoDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelProvinciaDestinazione As System.Windows.Forms.Label
    Friend WithEvents RagioneSocialeDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents LabelComuneDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelCapDestinazione As System.Windows.Forms.Label
    Friend WithEvents ResetDestinazione As System.Windows.Forms.Button
    Friend WithEvents ProvinciaDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents LabelIndirizzoDestinazione As System.Windows.Forms.Label
    Friend WithEvents IndirizzoDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents ComuneDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents CapDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents StatoDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents TelefonoDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TipoSchedaAssistenza As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceSchedaAssistenza As System.Windows.Forms.ComboBox
    Friend WithEvents TimerProgressBarEsportazione As System.Windows.Forms.Timer
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents InformazioneEsportazione As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents DelimitatorePuntoeVirgola As System.Windows.Forms.RadioButton
    Friend WithEvents DelimitatoreTab As System.Windows.Forms.RadioButton
    Friend WithEvents Esporta As System.Windows.Forms.Button
    Friend WithEvents GroupBoxStatoIntervento As System.Windows.Forms.GroupBox
    Friend WithEvents Stato As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Incaricato As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxDataIntervento As System.Windows.Forms.GroupBox
    Friend WithEvents LabelAlIntervento As System.Windows.Forms.Label
    Friend WithEvents LabelDalIntervento As System.Windows.Forms.Label
    Friend WithEvents AlIntervento As System.Windows.Forms.TextBox
    Friend WithEvents DalIntervento As System.Windows.Forms.TextBox
    Friend WithEvents ResetDateIntervento As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelCodiceDestinazione As System.Windows.Forms.Label
    Friend WithEvents CodiceDestinazione As System.Windows.Forms.TextBox
End Class
