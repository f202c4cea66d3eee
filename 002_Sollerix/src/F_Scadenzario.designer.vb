<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Scadenzario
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

    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TotaleDare As System.Windows.Forms.TextBox
    Friend WithEvents TotaleAvere As System.Windows.Forms.TextBox
    Friend WithEvents Indice As System.Windows.Forms.TextBox
    Friend WithEvents Saldo As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Insolute As System.Windows.Forms.RadioButton
    Friend WithEvents Saldate As System.Windows.Forms.RadioButton
    Friend WithEvents Aperte As System.Windows.Forms.RadioButton
    Friend WithEvents Tutte As System.Windows.Forms.RadioButton
    Friend WithEvents Anagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents SelezionaTutte As System.Windows.Forms.Button
    Friend WithEvents DeselezionaTutte As System.Windows.Forms.Button
    Friend WithEvents ColoreCheck As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ResiduoSaldo As System.Windows.Forms.TextBox
    Friend WithEvents ResiduoAvere As System.Windows.Forms.TextBox
    Friend WithEvents ResiduoDare As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PagatoSaldo As System.Windows.Forms.TextBox
    Friend WithEvents PagatoAvere As System.Windows.Forms.TextBox
    Friend WithEvents PagatoDare As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TutteVisibiliNascoste As System.Windows.Forms.RadioButton
    Friend WithEvents Nascoste As System.Windows.Forms.RadioButton
    Friend WithEvents Visibili As System.Windows.Forms.RadioButton
    Friend WithEvents PulsantePerImmagine As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TutteDareAvere As System.Windows.Forms.RadioButton
    Friend WithEvents SoloAvere As System.Windows.Forms.RadioButton
    Friend WithEvents SoloDare As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents InformazioneEsportazione As PictureBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents DelimitatorePuntoeVirgola As RadioButton
    Friend WithEvents DelimitatoreTab As RadioButton
    Friend WithEvents Esporta As Button
    Friend WithEvents TimerProgressBarEsportazione As System.Windows.Forms.Timer
    Friend WithEvents GroupBoxInfoScadenza As GroupBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents InfoScadenzaSelezionata As Label
    Friend WithEvents InfoScadenzaNessunaSelezione As Label
    Friend WithEvents TutteClientiFornitori As RadioButton
    Friend WithEvents SoloClienti As RadioButton
    Friend WithEvents SoloFornitori As RadioButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents LabelAl As Label
    Friend WithEvents LabelDal As Label
    Friend WithEvents ResetDalAl As Button
    Friend WithEvents Mese As ComboBox
    Friend WithEvents Dal As TextBox
    Friend WithEvents Anno As ComboBox
    Friend WithEvents MeseCorrente As Button
    Friend WithEvents Al As TextBox
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents LabelRagioneSociale As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents CodicePagamento As ComboBox
    Friend WithEvents Pagamento As ComboBox
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Banca As ComboBox
    Friend WithEvents CodiceBanca As ComboBox
    Friend WithEvents GroupBoxAgente As GroupBox
    Friend WithEvents PercentualeProvvigioneAgente As Label
    Friend WithEvents CodiceAgente As ComboBox
    Friend WithEvents Agente As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents MenuStrip2 As MenuStrip
    Friend WithEvents Chiudi As ToolStripMenuItem
    Friend WithEvents EsportaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Stampa As ToolStripMenuItem
    Friend WithEvents PagaScadenzeClienteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProgressBarMenu As ProgressBar
    Friend WithEvents LabelMenuTitolo As Label
    Friend WithEvents InserisciScadenza As ToolStripMenuItem
    Friend WithEvents CancellazioneMultipla As ToolStripMenuItem
    Friend WithEvents SaldaScadenze As ToolStripMenuItem
    Friend WithEvents ApertaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaldataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InsolutaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImmagineCancellazioneMultipla0 As PictureBox
    Friend WithEvents ImmagineCancellazioneMultipla1 As PictureBox
    Friend WithEvents ImmagineNuova0 As PictureBox
    Friend WithEvents ImmagineNuova1 As PictureBox
    Friend WithEvents ImmagineInserisciScadenza As PictureBox
    Friend WithEvents ImmagineModificaScadenza As PictureBox
    Friend WithEvents PagamentoAltro As RadioButton
    Friend WithEvents TuttiTipiPagamento As RadioButton
    Friend WithEvents PagamentoRiba As RadioButton
    Friend WithEvents PagamentoBonifico As RadioButton
    Friend WithEvents IndiceAnagrafica As ComboBox
    Friend WithEvents GroupBoxCampiParametriciAnagrafiche As GroupBox
    Friend WithEvents LabelCampo9Anagrafiche As Label
    Friend WithEvents LabelCampo8Anagrafiche As Label
    Friend WithEvents LabelCampo7Anagrafiche As Label
    Friend WithEvents LabelCampo6Anagrafiche As Label
    Friend WithEvents LabelCampo5Anagrafiche As Label
    Friend WithEvents LabelCampo4Anagrafiche As Label
    Friend WithEvents LabelCampo3Anagrafiche As Label
    Friend WithEvents LabelCampo2Anagrafiche As Label
    Friend WithEvents LabelCampo1Anagrafiche As Label
    Friend WithEvents Campo9Anagrafiche As ComboBox
    Friend WithEvents Campo8Anagrafiche As ComboBox
    Friend WithEvents Campo7Anagrafiche As ComboBox
    Friend WithEvents Campo6Anagrafiche As ComboBox
    Friend WithEvents Campo5Anagrafiche As ComboBox
    Friend WithEvents Campo4Anagrafiche As ComboBox
    Friend WithEvents Campo3Anagrafiche As ComboBox
    Friend WithEvents Campo2Anagrafiche As ComboBox
    Friend WithEvents Campo1Anagrafiche As ComboBox
    Friend WithEvents CercaAnagrafica As Button
    Friend WithEvents CodiceAnagrafica As ComboBox

    Private Query As String
    Private QuerySelezioneGenerale As String
    Private AggiornareGriglia As Boolean
    Private NoGrigliaClick As Boolean
    Private NonRipristinareTopRow As Boolean
    Private NoActivate As Boolean
End Class
