' Designer half of a Windows Forms form whose title points to warehouse movements. It declares the
' form's controls: two DataGridView grids, filter text boxes, combo boxes and radio buttons, menu
' items and images. It also holds the cleanup of the designer's component container, three private
' state fields, and named integer column positions. Every control field uses WithEvents, so event
' handlers attached with Handles clauses follow whatever instance is assigned to the field.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_MovimentiMagazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calling InitializeComponent first matters because every WithEvents field below holds Nothing
    ''' until it is assigned. Touching a control before that call would raise a
    ''' NullReferenceException.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Form cleanup run even when disposing the component
        ' container throws. Without it, the window handle and child controls could be left
        ' undisposed.
        Try
            ' Managed components are released only when disposing is True, meaning an explicit
            ' Dispose rather than finalization. The Nothing check covers a form that never created
            ' a component container.
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles on these names receive the controls' events.
    ''' Assigning a different instance to a field detaches the handlers from the old object and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents SoloMovimentati As System.Windows.Forms.RadioButton
    Friend WithEvents Tutti As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Al As System.Windows.Forms.TextBox
    Friend WithEvents Dal As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents CodiceRagioneSociale As System.Windows.Forms.TextBox
    Friend WithEvents IndiceAnagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents RagioneSociale As System.Windows.Forms.ComboBox
    Friend WithEvents DescrizioneArticolo As System.Windows.Forms.TextBox
    Friend WithEvents CodiceArticolo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxCampiRinominabili As System.Windows.Forms.GroupBox
    Friend WithEvents Campo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GrigliaTemp As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxMagazzino As System.Windows.Forms.GroupBox
    Friend WithEvents Magazzino As System.Windows.Forms.ComboBox
    Friend WithEvents LabelMagazzino As System.Windows.Forms.Label
    Friend WithEvents CodiceMagazzino As System.Windows.Forms.ComboBox
    Friend WithEvents LabelDescrizione As System.Windows.Forms.Label
    Friend WithEvents LabelCodice As System.Windows.Forms.Label
    Friend WithEvents LabelAl As System.Windows.Forms.Label
    Friend WithEvents LabelDal As System.Windows.Forms.Label
    Friend WithEvents LabelRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents LabelCodiceRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo4 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo3 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo2 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents VerificaERiallineaGiacenze As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Aggiorna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineRiallineaMagazzino0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineRiallineaMagazzino1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents VisualizzaDatiLotto As System.Windows.Forms.CheckBox
    Friend WithEvents VerticaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrizzontaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents CodiceDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents TipoDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Doc As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' These three fields start at the language defaults of False, 0.0 and 0. Nothing in this
    ''' declaration part ever sets or resets them.
    ''' </summary>
    Private AggiornareSaldoArticoli As Boolean
    Private SaldoAttualeArticolo As Double
    Private NumeroArticoliRiallineati As Integer

    ''' <summary>
    ''' These constants carry no As clause, so each takes the Integer type of its literal. They name
    ''' zero-based column positions, so Columns(NumeroColonnaQtaArticolo) reads the fourth column.
    ''' </summary>
    Private Const NumeroColonnaIndiceArticolo = 0
    Private Const NumeroColonnaCodiceArticolo = 1
    Private Const NumeroColonnaDescrizioneArticolo = 2
    Private Const NumeroColonnaQtaArticolo = 3
    Private Const NumeroColonnaDaTerzi = 4
    Private Const NumeroColonnaUMMovimenti = 5
    Private Const NumeroColonnaQtaMovimenti = 6
    Private Const NumeroColonnaPrezzoUnitarioMovimenti = 7
    Private Const NumeroColonnaCodiceDocumentoMovimenti = 8
    Private Const NumeroColonnaNumeroDocumentoMovimenti = 9
    ''' <summary>
    ''' The numbering jumps from 9 to 16, so positions 10 through 15 have no name here. A grid
    ''' indexed with this constant needs at least 17 columns, or the column lookup throws.
    ''' </summary>
    Private Const NumeroColonnaRiferimentoDocumento = 16
End Class
