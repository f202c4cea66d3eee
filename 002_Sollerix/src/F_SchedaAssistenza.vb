' Declares the state of a Windows Forms form partial class: controls held WithEvents so event
' handlers in the class can bind to them with Handles clauses, Boolean flags, string and numeric
' values, a database connection field and named integer constants. There is no logic here. Every
' field starts at its type's default until other code assigns it: Booleans are False, Doubles and
' Integers are 0, and Strings and object references are Nothing.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new control to any of these WithEvents fields moves its Handles bindings to the
    ''' new instance and detaches them from the old one.
    ''' </summary>
    Friend WithEvents TotaleIva As System.Windows.Forms.TextBox
    Friend WithEvents NonRiportareInterventoRiparazioneEffettuata As System.Windows.Forms.CheckBox
    Friend WithEvents IdWeb As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmail As System.Windows.Forms.Label
    Friend WithEvents Email As System.Windows.Forms.TextBox
    Friend WithEvents LinkVisualizzaSchedaOnLine As System.Windows.Forms.LinkLabel
    Friend WithEvents ImportaRigheDaApp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineImportaRigheDaApp0 As PictureBox
    Friend WithEvents ImmagineImportaRigheDaApp1 As PictureBox
    Friend WithEvents GrigliaRigheApp As DataGridView
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents CodiceDestinazione As TextBox
    Friend WithEvents NonRiportareRiferimentoInterventoRiparazione As CheckBox
    Friend WithEvents GroupBoxProblemiDiCalcoloSuScheda As GroupBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label18 As Label

    ''' <summary>
    ''' Each of these flags is False when the form is constructed.
    ''' </summary>
    Private NonAggiornareParametriIntervalli As Boolean
    Private Modificato As Boolean
    Private RegistrazioneCompletata As Boolean
    Private NonFareSelectChangeTipoDocumento As Boolean
    Private FareSelectionChangeTipoDocumento As Boolean
    Private NonEseguireSelectIndexChangedIncaricato As Boolean

    ''' <summary>
    ''' This starts as Nothing and holds no connection until one is assigned.
    ''' </summary>
    Private ConnessioneDBCOMUNI As OleDb.OleDbConnection
    ''' <summary>
    ''' Declared without an As clause, so its type is Object and any value can be stored in it.
    ''' </summary>
    Private g_StringaConnessioneDBCOMUNI

    'DATI ANAGRAFICI ANAGRAFICA------------------------
    Private ScontoTEXTAnagrafica As String
    ''' <summary>
    ''' Double is a value type, so both start at 0 rather than Nothing.
    ''' </summary>
    Private Sconto1Anagrafica As Double
    Private Sconto2Anagrafica As Double
    Private ListinoAnagrafica As String

    ''' <summary>
    ''' These are Public, so code holding the form instance can read or set them directly, and each
    ''' is Nothing until assigned.
    ''' </summary>
    Public CodiceIvaAnagrafica As String
    Public DicituraIvaAnagrafica As String
    Private FidoAnagrafica As Double
    Private BloccaSuperamentoFidoAnagraficaSoloSeNonAmministratore As Boolean
    Private BloccaSuperamentoFidoAnagrafica As Boolean
    Private SplitPaymentAnagrafica As Boolean
    Private AvvisaSuperamentoFidoInTuttiIDocumenti As Boolean
    Private NonAggiornareAnagrafica As Boolean

    Public TipoAnagrafica As String
    Public CodiceUfficioAnagrafica As String
    Public PECAnagrafica As String
    Public CognomeAnagrafica As String
    Public NomeAnagrafica As String
    ''' <summary>
    ''' Point is a structure, so this starts at (0, 0) rather than Nothing.
    ''' </summary>
    Private PosizioneNascosta As Point

    ''' <summary>
    ''' These are Public Booleans that code outside the form can set on the instance, and they start
    ''' False.
    ''' </summary>
    Public AggiornaComboStati As Boolean
    Public AggiornaComboIncaricati As Boolean
    Public AggiornaComboDescrizioneArticolo As Boolean
    Public AggiornaComboMarcaArticolo As Boolean
    Public AggiornaComboModelloArticolo As Boolean
    Public AggiornaStatiAvanzamento As Boolean


    'COSTANTI-------------
    Public Const NumColCodice = 0
    ''' <summary>
    ''' Each constant has no As clause, so it takes its literal's type, Integer, and can be reached
    ''' as F_SchedaAssistenza.NumColQta without an instance. The values 10 and 13 to 15 have no name
    ''' here, so when one number changes, check that the rest stay distinct.
    ''' </summary>
    Public Const NumColDescrizione = 1
    Public Const NumColUM = 2
    Public Const NumColQta = 3
    Public Const NumColPrezzoUnitario = 4
    Public Const NumColScontoTEXT = 5
    Public Const NumColSconto1 = 6
    Public Const NumColSconto2 = 7
    Public Const NumColCodiceIva = 8
    Public Const NumColPrezzoTotale = 9
    Public Const NumColSu = 11
    Public Const NumColGiu = 12
    Public Const NumColIva = 16
    Private RimaniInCodice As Boolean
    Private EscCliccatoInMagazzinoNonEseguireCellEndEdit As Boolean

    'ARTICOLI--------------------------
    Private CliccatoF4 As Boolean
    Private ValoreCellaRighe As String
    Private CellaModificata As Boolean
    ''' <summary>
    ''' These Integers start at 0, which is also a valid index, so a value of 0 alone does not show
    ''' that a row was ever recorded.
    ''' </summary>
    Private RigaInserimentoArticolo As Integer
    Private ChiApreArticoli As String
    Private NonFareCellEndEdit As Boolean
    Private NonFareControlloEsistenzaArticoloRipetuto As Boolean
    Private RigaAttuale As Integer
    Private CliccatoF4TMP As Boolean
    Private CodiceIvaTMP As String
    Private NonFareSelectIndexChangedComboPrezziIvaInclusa As Boolean
    Private NoMSGConfermaOperazione As Boolean

    Private SchedaCreata As Boolean
    Private SchedaCancellata As Boolean
    Private SchedaModificata As Boolean
    Private StatoSchedaTMP As String
    Private CliccatoPulsanteSalva As Boolean

End Class
