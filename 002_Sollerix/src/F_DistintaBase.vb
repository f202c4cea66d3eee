' Declares a Windows Forms form and the fields it shares across its partial class: menu items,
' labels, a progress bar with a timer, a save dialog, delimiter radio buttons and buttons. It also
' holds private Boolean flags and strings as form-wide state, and four grid columns created with
' the instance. The constructor builds the controls through InitializeComponent, and Dispose
' releases the component container.
Imports System.Drawing.Printing, System.Data.SqlClient, System.IO, System.IO.File


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_DistintaBase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Dispose still runs even if disposing the container
        ' throws.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True) and
            ' only if a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers declared with Handles clauses attach to these controls once
    ''' they are assigned.
    ''' </summary>
    Friend WithEvents LabelCampo1 As System.Windows.Forms.Label
    Friend WithEvents LabelDescrizione As System.Windows.Forms.Label
    Friend WithEvents LabelCodice As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaDistinta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancellaDistinta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TimerProgressBarEsportazione As System.Windows.Forms.Timer
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents InformazioneEsportazione As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents DelimitatorePuntoeVirgola As System.Windows.Forms.RadioButton
    Friend WithEvents DelimitatoreTab As System.Windows.Forms.RadioButton
    Friend WithEvents Esporta As System.Windows.Forms.Button
    Friend WithEvents EsportaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AggiornaPrezziComponentiDaListino As System.Windows.Forms.Button

    ''' <summary>
    ''' These flags start as False and the strings below start as Nothing until some code assigns
    ''' them.
    ''' </summary>
    Private Modificato As Boolean
    Private RegistrazioneCompletata As Boolean
    Private IndiceArticoloTMP, CodiceArticoloTMP, DescrizioneArticoloTMP As String
    Private NonFareAggiornaGrigliaArticoli As Boolean
    Private NonVisualizzareMsgboxQuestion As Boolean
    Private NonEseguireSelectedIndexChangedTipologiaPrezziDistinta As Boolean

    ''' <summary>
    ''' These columns are created by field initializers, which run before the constructor body, so
    ''' they already exist when InitializeComponent executes.
    ''' </summary>
    Private ColumnListino As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private ColumnPrezzoAcquisto As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private ColumnModificaPrezzo As New System.Windows.Forms.DataGridViewButtonColumn
    Private ColumnModificaQuantita As New System.Windows.Forms.DataGridViewButtonColumn

    ''' <summary>
    ''' Controls are available only after InitializeComponent returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
