' Declares the controls and shared fields of a designer-generated Windows Forms form, and the
' column positions of its main grid. Dispose releases the form's component container before the
' base form. The WithEvents fields let handlers attach through Handles clauses. The constants give
' fixed cell indexes for rows of the grid.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_StampaEtichetteNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first so that the control fields are set before any handler
    ''' reads them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is disposed even when disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True) and only if a
            ' container was created, so a form built without components does not hit a null
            ' reference.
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
    ''' Because these are WithEvents, assigning a control attaches its Handles-clause handlers, and
    ''' replacing it detaches them from the old instance.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PulsantePerImmagine As System.Windows.Forms.Button
    Friend WithEvents GrigliaEtichette As Sollerix.DataGridViewEnterChangeCellAndNotRow
    Friend WithEvents CreaATuttiGliArticoli As System.Windows.Forms.Button
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TipoColonnaRiga1 As System.Windows.Forms.ComboBox
    Friend WithEvents TipoColonnaRiga2 As System.Windows.Forms.ComboBox
    Friend WithEvents TipoColonnaRiga3 As System.Windows.Forms.ComboBox
    Friend WithEvents TipoColonnaBarcode As System.Windows.Forms.ComboBox
    Friend WithEvents TipoColonnaRiga5 As System.Windows.Forms.ComboBox
    Friend WithEvents TipoColonnaRiga4 As System.Windows.Forms.ComboBox
    Friend WithEvents CancellaTutto As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ImportaDati As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents CalcolaNumeroEtichette As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Stampante As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxNomeEtichetta As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents NomeEtichetta As System.Windows.Forms.ComboBox
    Friend WithEvents ConfigurazioneEtichette As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriConfigurazioneEtichette As System.Windows.Forms.Button
    Friend WithEvents Indice As System.Windows.Forms.ComboBox
    Friend WithEvents InserisciTestoLiberoRiga1 As System.Windows.Forms.Button
    Friend WithEvents InserisciTestoLiberoRiga5 As System.Windows.Forms.Button
    Friend WithEvents InserisciTestoLiberoRiga4 As System.Windows.Forms.Button
    Friend WithEvents InserisciTestoLiberoRiga3 As System.Windows.Forms.Button
    Friend WithEvents InserisciTestoLiberoRiga2 As System.Windows.Forms.Button

    ''' <summary>
    ''' These form-level fields keep state between event handlers. They start as False, 0 or Nothing
    ''' until a handler sets them.
    ''' </summary>
    Dim RegistrazioneCompletata As Boolean
    Dim NonFareControlloEsistenzaArticoloRipetuto As Boolean
    Dim ValoreCellaRighe As String
    Dim CellaModificata As Boolean
    Dim RigaAttuale As Integer
    Dim NumeroRigheNonInseribili As Integer

    ' ** Posizione delle colonne nella Griglia **
    Public Const NumColRiga1 = 0
    ''' <summary>
    ''' Each index must match the order in which the grid's columns are created. For example,
    ''' NumColBarCode = 6 makes a row's Cells(6) the barcode cell. Reordering columns without
    ''' updating these constants would read and write the wrong cells.
    ''' </summary>
    Public Const NumColRiga2 = 1
    Public Const NumColRiga3 = 2
    Public Const NumColRiga4 = 3
    Public Const NumColRiga5 = 4
    ' Colonna 5 è invisibile, è qui dove riporto NumEt
    Public Const NumColQtaEtichette = 5
    Public Const NumColBarCode = 6
    Public Const NumColPulsanteCancella = 7
    Public Const NumColCreaBarcode = 8

    'Serve per bloccare il lost focus della griglia se
    'ha generato bilanciamenti
    Dim BarCodeInseritoETrovatoInArticolo As String
    ''' <summary>
    ''' Stays False by default, so the grid's lost-focus handling runs unless this is set.
    ''' </summary>
    Dim NonEffettuareLostFocusGriglia As Boolean
    Dim CampoAltroTMP As String
End Class
