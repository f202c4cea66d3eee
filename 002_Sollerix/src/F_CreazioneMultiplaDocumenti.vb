' Holds the designer-managed half of a Windows Forms form, along with constants and state fields
' for the form's other members. The constructor builds the controls through InitializeComponent,
' and Dispose releases the components container before handing off to the base form. The Friend
' WithEvents fields hold the controls, so handlers elsewhere in the class can attach to them with
' Handles clauses. Nineteen integer constants numbered 0 to 18 follow, then private flags and
' scratch values that every member of the partial class shares.
#Region " Option "
Option Explicit On
Option Strict On
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The constructor only calls InitializeComponent and assigns none of the private fields, so
    ''' they start at their language defaults.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws, so the
        ' form's own resources are still released.
        Try
            ' The container is disposed only on an explicit Dispose call, when disposing is True,
            ' and not during finalization. The Nothing check covers a container that was never
            ' assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields. Assigning a different control to one
    ''' of them moves those handlers onto the new control.
    ''' </summary>
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents IndiceAnagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceAnagrafica As System.Windows.Forms.TextBox
    Friend WithEvents ResetCampiAnagrafica As System.Windows.Forms.Button
    Friend WithEvents RagioneSociale As System.Windows.Forms.ComboBox
    Friend WithEvents AggiungiCliente As System.Windows.Forms.Button
    Friend WithEvents PulsantePerImmagine As System.Windows.Forms.Button
    Friend WithEvents GrigliaClienti As System.Windows.Forms.DataGridView
    Friend WithEvents InserisciClientiConFatturazioneAutomaticaAttiva As System.Windows.Forms.Button
    Friend WithEvents GroupBoxInterventoRiparazioneEffettuata As System.Windows.Forms.GroupBox
    Friend WithEvents RigheCreazioneMultiplaDocumenti As Sollerix.DataGridViewEnterChangeCellAndNotRow
    Friend WithEvents LabelInterventoRiparazioneEffettuata As System.Windows.Forms.Label
    Friend WithEvents ComboPrezziIvaInclusa As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxArticoli As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents NascondiPrezzoDiAcquisto As System.Windows.Forms.CheckBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents CercaInQualunqueParte As System.Windows.Forms.RadioButton
    Friend WithEvents CercaIniziali As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxColori As System.Windows.Forms.GroupBox
    Friend WithEvents ColoreSoldi As System.Windows.Forms.Panel
    Friend WithEvents ColoreSelezioneSezione As System.Windows.Forms.Panel
    Friend WithEvents ColorePIvaErrata As System.Windows.Forms.Panel
    Friend WithEvents ColoreRossoRitenuta As System.Windows.Forms.Panel
    Friend WithEvents ColorePagatoParzialmente As System.Windows.Forms.Panel
    Friend WithEvents ColoreInfo As System.Windows.Forms.Panel
    Friend WithEvents ColoreIva As System.Windows.Forms.Panel
    Friend WithEvents CodiceArticolo As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents DescrizioneRic As System.Windows.Forms.TextBox
    Friend WithEvents CodiceRic As System.Windows.Forms.TextBox
    Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents GrigliaArticoli As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxCampiRinominabili As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCampo4 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo3 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo2 As System.Windows.Forms.Label
    Friend WithEvents NonUtilizzarePagamentoCliente As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handlers can touch the
    ''' form's controls without marshalling.
    ''' </summary>
    Friend WithEvents TimerProgressBarEsportazione As System.Windows.Forms.Timer
    Friend WithEvents NonUtilizzareScontoCliente As CheckBox
    Friend WithEvents GroupBox8 As GroupBox

#Region " Dichiarazioni "

    ''' <summary>
    ''' The values run from 0 to 18 with no gaps or repeats, so each name maps to a distinct
    ''' integer. Because they are Public Const, the values are copied into any code that uses them
    ''' at compile time. Changing or renumbering one therefore means rebuilding every caller, and
    ''' inserting a value shifts all later constants.
    ''' </summary>
    Public Const NumColCodice As Integer = 0
    Public Const NumColDescrizione As Integer = 1
    Public Const NumColUM As Integer = 2
    Public Const NumColQta As Integer = 3
    Public Const NumColPrezzoUnitario As Integer = 4
    Public Const NumColScontoTEXT As Integer = 5
    Public Const NumColSconto1 As Integer = 6
    Public Const NumColSconto2 As Integer = 7
    Public Const NumColCodiceIva As Integer = 8
    Public Const NumColPrezzoTotale As Integer = 9

    Public Const NumColSeriale As Integer = 10

    Public Const NumColSu As Integer = 11
    Public Const NumColGiu As Integer = 12
    Public Const NumColArticolo As Integer = 13
    Public Const NumColScarica As Integer = 14
    Public Const NumColImponibile As Integer = 15
    Public Const NumColIva As Integer = 16
    Public Const NumColIvato As Integer = 17
    Public Const NumColCodiceMagazzino As Integer = 18

    'Posto a true se premendo Escape in Codice non voglio rimanere in Codice.
    Private RimaniInCodice As Boolean
    ''' <summary>
    ''' With no constructor assignments, these flags start as False, the Integer fields as 0 and the
    ''' String fields as Nothing. Any member reading them before they are set sees those defaults.
    ''' </summary>
    Private EscCliccatoInMagazzinoNonEseguireCellEndEdit As Boolean
    Private CliccatoF4 As Boolean

    Private ValoreCellaRighe As String
    Private CellaModificata As Boolean

    Private RigaInserimentoArticolo As Integer

    Private ChiApreArticoli As String
    Private NonFareCellEndEdit As Boolean
    Private NonFareControlloEsistenzaArticoloRipetuto As Boolean
    ''' <summary>
    ''' RigaAttuale and RigaInserimentoArticolo start at 0 rather than a sentinel. Code relying on
    ''' them cannot tell "not yet set" apart from a stored 0.
    ''' </summary>
    Private RigaAttuale As Integer
    Private CliccatoF4TMP As Boolean
    Private CodiceIvaTMP As String
    Private NonFareSelectIndexChangedComboPrezziIvaInclusa As Boolean
    Private Modificato As Boolean

#End Region

End Class
