' Declares the design-time side of a Windows Forms form that has no methods of its own, only
' storage. Its controls are held in WithEvents fields. It exposes public column-index constants
' and many private and public fields for per-instance state. Because the class is Partial, the
' compiler merges these members into one type with any other declarations of F_Documenti, so every
' field here is shared by all of that type's code. The Imports bring the OleDb and PDF export
' types into scope for this file only.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.OleDb
Imports DataDynamics.ActiveReports.Export.Pdf

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as the IContainer interface and never initialised here, so it stays Nothing until some
    ''' code assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach with Handles clauses, and assigning a new control to one of
    ''' these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents IndirizzoDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents NumeroIscrizioneAlboVettore As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents PartitaIvaVettore As System.Windows.Forms.TextBox
    Friend WithEvents ProvinciaVettore As System.Windows.Forms.TextBox
    Friend WithEvents ComuneVettore As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents CapVettore As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents IndirizzoVettore As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents RagioneSocialeVettore As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceVettore As System.Windows.Forms.TextBox
    Friend WithEvents IndiceVettore As System.Windows.Forms.ComboBox
    Friend WithEvents DescrizioneAutomezzo As System.Windows.Forms.TextBox
    Friend WithEvents ResetCampiVettore As System.Windows.Forms.Button
    Friend WithEvents ResetCampiAutomezzo As System.Windows.Forms.Button
    Friend WithEvents ApriSchedaAnagrafica As System.Windows.Forms.Button
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents TotaleRitenuta As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents PercentualeRitenuta As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This grid is the only DataGridView in the list. The NumCol constants below are plain
    ''' integers and are not tied to it by the code.
    ''' </summary>
    Friend WithEvents GrigliaIvaDocumento As System.Windows.Forms.DataGridView
    Friend WithEvents AbilitaRitenuta As System.Windows.Forms.CheckBox
    Friend WithEvents ImportoSpese As System.Windows.Forms.TextBox
    Friend WithEvents DescrizioneSpese As System.Windows.Forms.ComboBox
    Friend WithEvents ImportoAcconto As System.Windows.Forms.TextBox
    Friend WithEvents DescrizioneAcconto As System.Windows.Forms.ComboBox
    Friend WithEvents ImportoBollo As System.Windows.Forms.TextBox
    Friend WithEvents RiferimentoTesto As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox47 As System.Windows.Forms.GroupBox
    Friend WithEvents CausaleFE As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents EsportaArticoliInVenditaAlBancoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InserisciTotaleScontoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CaricaDatiFEUltimoDocumento As System.Windows.Forms.Button
    Friend WithEvents LucidatriceLPL80108ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' VB zero-initialises class fields, so each Boolean flag in this class starts False for a
    ''' newly created form instance.
    ''' </summary>
    Dim Modificato As Boolean

    Dim RegistrazioneCompletata As Boolean

    Dim NoMSGConfermaOperazione As Boolean

    Dim ConnessioneDBCOMUNI As OleDbConnection
    ''' <summary>
    ''' Declared with Dim and no As clause, so it is typed Object. That form of declaration compiles
    ''' only with Option Strict Off.
    ''' </summary>
    Dim g_StringaConnessioneDBCOMUNI

    Dim NoGrigliaScadenzeClick As Boolean

    Dim NonAggiornarePagamento As Boolean

    Dim NonFareSelectChangeTipoDocumento As Boolean
    Dim FareSelectionChangeTipoDocumento As Boolean

    Dim RigaAttuale As Integer

    Dim DocumentoModificato As Boolean
    ''' <summary>
    ''' Public constants, so other code can read them as F_Documenti.NumColCodice and so on. Values
    ''' 0 through 9 run without gaps, then NumColImpegna jumps to 16, so no constant names 10 to 15.
    ''' </summary>
    Public Const NumColCodice = 0
    Public Const NumColDescrizione = 1
    Public Const NumColUM = 2
    Public Const NumColQta = 3
    Public Const NumColPrezzoUnitario = 4
    Public Const NumColProvvigione = 5
    Public Const NumColScontoTEXT = 6
    Public Const NumColSconto1 = 7
    Public Const NumColSconto2 = 8
    Public Const NumColCodiceIva = 9
    ''' <summary>
    ''' If these values serve as column indices, adding or reordering columns means updating every
    ''' constant whose position shifts.
    ''' </summary>
    Public Const NumColImpegna = 16

    Dim ValoreCellaRighe As String
    Dim CellaModificata As Boolean


    Dim RigaInserimentoArticolo As Integer

    Dim ChiApreArticoli As String

    ''' <summary>
    ''' Public fields can be read or set by any code holding a reference to the form. String fields
    ''' start as Nothing, which is distinct from an empty string, until assigned.
    ''' </summary>
    Public ScontoTEXTAnagrafica As String
    ''' <summary>
    ''' Double fields start at 0, so a calculation that reads one before it is assigned gets 0, not
    ''' an error.
    ''' </summary>
    Public Sconto1Anagrafica As Double
    Public Sconto2Anagrafica As Double
    Dim ListinoAnagrafica As String
    Public CodiceIvaAnagrafica As String
    Public DicituraIvaAnagrafica As String

    ''' <summary>
    ''' Unlike the public block above, these fields are private, though still shared by all code of
    ''' the class.
    ''' </summary>
    Dim FidoAnagrafica As Double
    Dim BloccaSuperamentoFidoAnagraficaSoloSeNonAmministratore As Boolean
    Dim BloccaSuperamentoFidoAnagrafica As Boolean

    Dim SplitPaymentAnagrafica As Boolean

    Dim ApplicaRitenutaATutteLeRigheAnagrafica As Boolean
    Dim RitenutaDAccontoAnagrafica As Double
    Dim PercentualeCalcoloRitenutaDAccontoAnagrafica As Double

    Dim AvvisaSuperamentoFidoInTuttiIDocumenti As Boolean

    Dim NonAggiornareAnagrafica As Boolean
    Public TipoAnagrafica As String


    Public CodiceUfficioAnagrafica As String
    Public PECAnagrafica As String
    Public CognomeAnagrafica As String
    Public NomeAnagrafica As String
    Public TotaleEnasarcoAnnoAnagrafica As Double
    Public TotaleRitenutaAnnoAnagrafica As Double

    Dim DescrizioneSpeseAnagrafica As String
    Dim IvaSpeseAnagrafica As String
    Dim ImportoSpeseAnagrafica As Double

    Dim NonAggiornareCommessa As Boolean

    Dim CodiceIvaTMP As String

    Dim RimaniInCodice As Boolean

    Dim NonFareControlloEsistenzaArticoloRipetuto As Boolean

    Dim NonPulireNumeroDocumentoEDataDocumento As Boolean

    Dim NonEffettuareEventiMentreCaricaDocumento As Boolean

    Dim TotaleIvaACreditoDebito As Double
    Dim PercentualeDetrazione As Double

    Dim VisualizzaColonneMovimentazioneArticoli As Boolean

    Dim CliccatoF4 As Boolean
    Dim CliccatoF4TMP As Boolean

    Dim NonFareCellEndEdit As Boolean

    Dim CaricamentoDocumentoInCorso As Boolean

    Dim CliccatoTrasformaDocumentoIn As Boolean

    ''' <summary>
    ''' Declared without WithEvents and without New, so it holds Nothing until a column instance is
    ''' created and assigned.
    ''' </summary>
    Dim ColumnPrezzoTotale As DataGridViewTextBoxColumn

    Dim CliccatoPulsanteSalva As Boolean

    Dim NonCambiareTabPagamento As Boolean

    Dim DocumentoCreatoTMP As Boolean

    Dim NonEseguireControlliLotto As Boolean

    Dim EscCliccatoInMagazzinoNonEseguireCellEndEdit As Boolean

    Dim TipoAnagraficheCaricate As String
    Dim TipoDocumentoCaricato As String

    Dim NonAggiornareMenu As Boolean

    Dim NonFareSelectIndexChangedComboPrezziIvaInclusa As Boolean

    ''' <summary>
    ''' Also a bare column reference, so it is Nothing until created. Using it before that raises a
    ''' NullReferenceException.
    ''' </summary>
    Dim ColumnRiferimentoDocumento As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Integer fields start at 0, so any rounding that uses them before assignment rounds to whole
    ''' units.
    ''' </summary>
    Dim DecimaliPrezzoDocumento As Integer
    Dim DecimaliQtaDocumento As Integer

    Dim ApertoFormQRCode As Boolean

    Public EsportaInXMLRigheDescrittive As Boolean
    Public CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive As String

    Public NonSalvareDimensioniFormInChiusura As Boolean

    Public AggiornaRiferimenti As Boolean

    Dim RataAgostoSaltata As Boolean
    Dim RataDicembreSaltata As Boolean

    ''' <summary>
    ''' Point is a structure, so this field starts as (0, 0) rather than Nothing and can never be
    ''' Nothing.
    ''' </summary>
    Dim PosizioneNascosta As Point

    ''' <summary>
    ''' Both fields are Strings, so any row or column number stored here must be converted before
    ''' use as a numeric index.
    ''' </summary>
    Dim ApertaSchedaArticoloDaRigheConF11Riga As String
    Dim ApertaSchedaArticoloDaRigheConF11Colonna As String

    Dim NonEseguireAggiornaGrigliaArticoliInLoad As Boolean

    Dim TitoloFormDefault As String

    Dim NonInserireRigaInvettoreOFT As Boolean

    Dim NomeRigaOFT As String

    Dim NonFareSelectChangeCodiceIva As Boolean


    ''' <summary>
    ''' Like every Boolean in the class, this one starts False until code sets it.
    ''' </summary>
    Dim PulisciCampiPerOFT As Boolean

End Class
