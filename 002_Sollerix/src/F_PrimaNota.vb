' Declares a Windows Forms window whose controls are held in Friend WithEvents fields, so event
' handlers can bind to them through Handles clauses. The constructor calls InitializeComponent,
' and only after that call have the controls been created. Three private Boolean flags and a text
' column object add per-window state. The Dispose override releases the components container, then
' always lets the base Form finish its own cleanup. Building the window therefore runs in a fixed
' order: the base Form constructor first, then the field initializers such as the column, then
' InitializeComponent.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_PrimaNota
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees that MyBase.Dispose runs even when disposing the components
        ' container throws, so the form's own handle and resources are still released.
        Try
            ' Managed components are disposed only when disposing is True, meaning Dispose was
            ' called explicitly rather than from the finalizer. The Nothing check covers a form
            ' whose components container was never created, which would otherwise raise
            ' NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes every component that was added to it, so they
                ' need not be disposed one by one.
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, assigning a new control to one detaches its
    ''' Handles-bound handlers from the old control and attaches them to the new one. Each field is
    ''' Nothing until it is assigned, so reading one before InitializeComponent has run raises
    ''' NullReferenceException.
    ''' </summary>
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GrigliaConti As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Descrizione As System.Windows.Forms.TextBox
    Friend WithEvents Data As System.Windows.Forms.TextBox
    Friend WithEvents Conto As System.Windows.Forms.ComboBox
    Friend WithEvents PulsantePerImmagine As System.Windows.Forms.Button
    Friend WithEvents Uscite As System.Windows.Forms.TextBox
    Friend WithEvents Entrate As System.Windows.Forms.TextBox
    Friend WithEvents Inserisci As System.Windows.Forms.Button
    Friend WithEvents Indice As System.Windows.Forms.TextBox
    Friend WithEvents InserisciConto As System.Windows.Forms.Button
    Friend WithEvents NomeConto As System.Windows.Forms.TextBox
    Friend WithEvents IndiceConto As System.Windows.Forms.TextBox
    Friend WithEvents ResetCampi As System.Windows.Forms.Button
    Friend WithEvents ResetCampiConto As System.Windows.Forms.Button
    Friend WithEvents Mese As System.Windows.Forms.ComboBox
    Friend WithEvents Dal As System.Windows.Forms.TextBox
    Friend WithEvents Anno As System.Windows.Forms.ComboBox
    Friend WithEvents MeseCorrente As System.Windows.Forms.Button
    Friend WithEvents Al As System.Windows.Forms.TextBox
    Friend WithEvents ResetDalAl As System.Windows.Forms.Button
    Friend WithEvents ContoRic As System.Windows.Forms.ComboBox
    Friend WithEvents DescrizioneRic As System.Windows.Forms.TextBox
    Friend WithEvents SoggettoRic As System.Windows.Forms.TextBox
    Friend WithEvents LabelNumeroConti As System.Windows.Forms.Label
    Friend WithEvents TotaleUscite As System.Windows.Forms.TextBox
    Friend WithEvents TotaleEntrate As System.Windows.Forms.TextBox
    Friend WithEvents SaldoInizialeConto As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Saldo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents TotaleUsciteVisualizzate As System.Windows.Forms.TextBox
    Friend WithEvents TotaleSaldoVisualizzati As System.Windows.Forms.TextBox
    Friend WithEvents TotaleEntrateVisualizzate As System.Windows.Forms.TextBox
    Friend WithEvents DisabilitaCreazioneAutomaticaMovimenti As System.Windows.Forms.CheckBox
    Friend WithEvents DataSaldoConto As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DataInizioPrimaNota As System.Windows.Forms.TextBox
    Friend WithEvents ImmagineAutomatico As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineManuale As System.Windows.Forms.PictureBox
    Friend WithEvents Immagine As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineDisabilitato As System.Windows.Forms.PictureBox
    Friend WithEvents Tipo As System.Windows.Forms.ComboBox
    Friend WithEvents Soggetto As System.Windows.Forms.ComboBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can update controls
    ''' without Invoke. It does not tick while that thread is blocked.
    ''' </summary>
    Friend WithEvents TimerProgressBarEsportazione As System.Windows.Forms.Timer
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents InformazioneEsportazione As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents DelimitatorePuntoeVirgola As System.Windows.Forms.RadioButton
    Friend WithEvents DelimitatoreTab As System.Windows.Forms.RadioButton
    Friend WithEvents Esporta As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelAl As System.Windows.Forms.Label
    Friend WithEvents LabelDal As System.Windows.Forms.Label
    Friend WithEvents LabelSoggetto As System.Windows.Forms.Label
    Friend WithEvents LabelDescrizione As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CreaMovimenti As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LabelTotaliGenerali As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelDataAl As System.Windows.Forms.Label
    Friend WithEvents ApriTabellaConti As System.Windows.Forms.Button
    Friend WithEvents LabelSaldoInizialeConto As System.Windows.Forms.Label
    Friend WithEvents InfoSaldoIniziale As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents NonCancellareMovimentiManuali As System.Windows.Forms.CheckBox
    Friend WithEvents Ordinamento As System.Windows.Forms.ComboBox
    Friend WithEvents DataCreazioneAutomaticaMovimenti As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes the field Private. Like the next two flags, it starts as False for
    ''' each new form instance.
    ''' </summary>
    Dim NoGrigliaClick As Boolean
    Dim NoGrigliaContoClick As Boolean
    Dim ModificatoStatoCheckDisabilitaCreazioneAutomaticaMovimenti As Boolean
    ''' <summary>
    ''' The New in the declaration creates the column while fields are initialized. That step runs
    ''' after the base Form constructor and before the body of New, so the column object already
    ''' exists when InitializeComponent runs. Each form instance gets its own column, and this line
    ''' alone does not add it to any grid.
    ''' </summary>
    Dim ColumnDescrizione As New System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' InitializeComponent must be the first call, because it is what creates the controls. Any
    ''' code added after it may use them, but code placed before it would find the WithEvents fields
    ''' still set to Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
