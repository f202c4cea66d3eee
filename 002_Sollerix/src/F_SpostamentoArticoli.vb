' Declares the designer half of a Windows Forms form, whose constructor builds the controls and
' whose Dispose releases the component container before the base form. Fields hold text boxes,
' labels and four combo boxes in a group box, private flags and counters hold editing state, and
' public constants give grid column positions 0 to 6.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_SpostamentoArticoli
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent assigns them, so it
    ''' must run before anything touches them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if releasing the container throws.
        Try
            ' disposing is False on the finalizer path, where other managed objects must not be
            ' touched, and components stays Nothing when no designer component needed it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents DataRiferimentoSpostamentoArticoli As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxCampiRinominabili As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCampo4 As System.Windows.Forms.Label
    Friend WithEvents Campo4 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCampo3 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo2 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo1 As System.Windows.Forms.Label
    Friend WithEvents Campo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

#Region "Proprietà"
    ''' <summary>
    ''' The constructor sets none of these, so each starts at False, 0 or Nothing.
    ''' </summary>
    Private Modificato As Boolean
    Private RegistrazioneCompletata As Boolean
    Private NonFareControlloEsistenzaArticoloRipetuto As Boolean
    Private RimaniInCodice As Boolean
    Private ValoreCellaRighe As String
    Private CellaModificata As Boolean
    Private RigaAttuale As Integer
    Private NumeroRigheNonInseribili As Integer
#End Region

#Region "Costanti"
    ' Costanti per indicare il numero delle colonne della griglia
    Public Const NumColCodice As Integer = 0
    ''' <summary>
    ''' The column indices run contiguously from 0 through 6 with no gaps.
    ''' </summary>
    Public Const NumColDescrizione As Integer = 1
    Public Const NumColUM As Integer = 2
    Public Const NumColQta As Integer = 3
    Public Const NumColMagazzinoPartenza As Integer = 4
    Public Const NumColMagazzinoArrivo As Integer = 5
    Public Const NumColPulsanteCancella As Integer = 6
#End Region

End Class
