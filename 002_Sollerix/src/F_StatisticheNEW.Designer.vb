<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_StatisticheNEW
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

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInUscita As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInIngresso As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents VistaTabellare As System.Windows.Forms.RadioButton
    Friend WithEvents VistaGrafica As System.Windows.Forms.RadioButton
    Friend WithEvents ResetRagioneSociale As System.Windows.Forms.Button
    Friend WithEvents GrigliaUscita As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents DocUscita As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents DocIngresso As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents CodiceDocumentoUscita As System.Windows.Forms.ComboBox
    Friend WithEvents TipoDocumentoUscita As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents CodiceDocumentoIngresso As System.Windows.Forms.ComboBox
    Friend WithEvents TipoDocumentoIngresso As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TotaleRitenutaIngresso As System.Windows.Forms.TextBox
    Friend WithEvents TotaleIvaIngresso As System.Windows.Forms.TextBox
    Friend WithEvents TotaleIngresso As System.Windows.Forms.TextBox
    Friend WithEvents TotaleImponibileIngresso As System.Windows.Forms.TextBox
    Friend WithEvents GrigliaIngresso As System.Windows.Forms.DataGridView
    Friend WithEvents TotaleRecordIngresso As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents InformazioneEsportazione As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents DelimitatorePuntoeVirgola As System.Windows.Forms.RadioButton
    Friend WithEvents DelimitatoreTab As System.Windows.Forms.RadioButton
    Friend WithEvents Esporta As System.Windows.Forms.Button
    Friend WithEvents TimerProgressBarEsportazione As System.Windows.Forms.Timer
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TotaleQuantitaArticoliIngresso As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxAgente As System.Windows.Forms.GroupBox
    Friend WithEvents Agente As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceAgente As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxTipoTotali As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents VisualizzaTotaleDocumento As System.Windows.Forms.RadioButton
    Friend WithEvents VisualizzaTotaleDovuto As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxMagazzino As System.Windows.Forms.GroupBox
    Friend WithEvents CodiceMagazzino As System.Windows.Forms.ComboBox
    Friend WithEvents Magazzino As System.Windows.Forms.ComboBox
    Friend WithEvents LabelMagazzino As System.Windows.Forms.Label
    Friend WithEvents GroupBoxOrdinamentoArticoli As System.Windows.Forms.GroupBox
    Friend WithEvents OrdinamentoArticoli As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LabelAl As System.Windows.Forms.Label
    Friend WithEvents LabelDal As System.Windows.Forms.Label
    Friend WithEvents ResetDate As System.Windows.Forms.Button
    Friend WithEvents Mese As System.Windows.Forms.ComboBox
    Friend WithEvents Dal As System.Windows.Forms.TextBox
    Friend WithEvents Anno As System.Windows.Forms.ComboBox
    Friend WithEvents MeseCorrente As System.Windows.Forms.Button
    Friend WithEvents Al As System.Windows.Forms.TextBox
    Friend WithEvents Oggi As System.Windows.Forms.Button
    Friend WithEvents GroupBoxCampiRinominabili As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCampo5 As System.Windows.Forms.Label
    Friend WithEvents Campo5 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCampo4 As System.Windows.Forms.Label
    Friend WithEvents Campo4 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCampo3 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo2 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo1 As System.Windows.Forms.Label
    Friend WithEvents Campo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCodiceFiscale As System.Windows.Forms.Label
    Friend WithEvents LabelPartitaIva As System.Windows.Forms.Label
    Friend WithEvents LabelRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents LabelCodice As System.Windows.Forms.Label
    Friend WithEvents CodiceFiscale As System.Windows.Forms.TextBox
    Friend WithEvents RagioneSociale As System.Windows.Forms.ComboBox
    Friend WithEvents PartitaIva As System.Windows.Forms.TextBox
    Friend WithEvents IndiceAnagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceAnagrafica As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TotaleQuantitaArticoliUscita As System.Windows.Forms.TextBox
    Friend WithEvents TotaleRecordUscita As System.Windows.Forms.Label
    Friend WithEvents TotaleRitenutaUscita As System.Windows.Forms.TextBox
    Friend WithEvents TotaleIvaUscita As System.Windows.Forms.TextBox
    Friend WithEvents TotaleUscita As System.Windows.Forms.TextBox
    Friend WithEvents TotaleImponibileUscita As System.Windows.Forms.TextBox
    Friend WithEvents TimerTotali As System.Windows.Forms.Timer
    Friend WithEvents TimerStampa As System.Windows.Forms.Timer
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents GroupBoxComboRiferimentoDocumento As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboRiferimentoDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TipoVisualizzazione As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxCampiParametriciAnagrafiche As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCampo9Anagrafiche As System.Windows.Forms.Label
    Friend WithEvents LabelCampo8Anagrafiche As System.Windows.Forms.Label
    Friend WithEvents LabelCampo7Anagrafiche As System.Windows.Forms.Label
    Friend WithEvents LabelCampo6Anagrafiche As System.Windows.Forms.Label
    Friend WithEvents LabelCampo5Anagrafiche As System.Windows.Forms.Label
    Friend WithEvents LabelCampo4Anagrafiche As System.Windows.Forms.Label
    Friend WithEvents LabelCampo3Anagrafiche As System.Windows.Forms.Label
    Friend WithEvents LabelCampo2Anagrafiche As System.Windows.Forms.Label
    Friend WithEvents LabelCampo1Anagrafiche As System.Windows.Forms.Label
    Friend WithEvents Campo9Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents Campo8Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents Campo7Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents Campo6Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents Campo5Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents Campo4Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents Campo3Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents Campo2Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents Campo1Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents CercaAnagrafica As System.Windows.Forms.Button
End Class
