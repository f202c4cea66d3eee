' Declares the controls and state flags of a Windows Form and ties their lifetime to the form. The
' constructor builds the controls through InitializeComponent, and Dispose releases the designer
' component container before handing off to the base form. The WithEvents fields let Handles
' clauses attach event handlers to these controls. The private Boolean flags are declared here but
' not read or set in this code.
Imports System.data.SqlClient
Imports Sollerix.CDataGridView
Imports Sollerix.ReportFatture


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_GestioneEvasi
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone. The Nothing check covers the case where no container was ever created.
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
    ''' Because these fields are WithEvents, assigning a new control to one moves its Handles-bound
    ''' handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents Esporta As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelDescrizione As System.Windows.Forms.Label
    Friend WithEvents LabelCodiceArticolo As System.Windows.Forms.Label
    Friend WithEvents Descrizione As System.Windows.Forms.TextBox
    Friend WithEvents Codice As System.Windows.Forms.TextBox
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
    Friend WithEvents GroupBoxMagazzino As System.Windows.Forms.GroupBox
    Friend WithEvents LabelMagazzino As System.Windows.Forms.Label
    Friend WithEvents CodiceMagazzino As System.Windows.Forms.ComboBox
    Friend WithEvents Magazzino As System.Windows.Forms.ComboBox
    Friend WithEvents Cerca As System.Windows.Forms.Button
    Friend WithEvents ResetArticolo As System.Windows.Forms.Button
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerStampa As System.Windows.Forms.Timer
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboRiferimentoDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TotaleOF As System.Windows.Forms.TextBox
    Friend WithEvents TotaleOC As System.Windows.Forms.TextBox

    ''' <summary>
    ''' These flags start as False, the default for Boolean fields, until some code assigns them.
    ''' </summary>
    Private AggiornaInActivate As Boolean
    Private CliccatoSuResetDate As Boolean '' Variabile per gestire l'evento IndexChanged che si innesta richiamando la sub di inizializzazione

    Private NonFareSelectedIndexChangedMagazzini As Boolean

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent has run, so it must come first
    ''' in the constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
