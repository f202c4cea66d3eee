' Windows Forms form whose constructor builds its controls through InitializeComponent and whose
' Dispose override releases the components container before the base form cleans up. It declares
' menu items, a progress bar, group boxes and labels as WithEvents fields, plus private Double
' totals and Boolean flags kept per form instance.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_RegistroIva
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses attach to these controls' events; each field is
    ''' Nothing until something assigns it.
    ''' </summary>
    Friend WithEvents EsportaInTXTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LiquidazioneIvaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistroIvaVenditeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistroIvaAcquistiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistroIvaCorrispettiviToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RiallineaSituazioneIvaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxMese As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelACredito As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LabelCalcoli As System.Windows.Forms.Label

#Region "Dichiarazioni Variabili"
    ''' <summary>
    ''' These fields start at 0.0 and False when the form is constructed.
    ''' </summary>
    Private TotaleADebitoTMP As Double
    Private TotaleACreditoTMP As Double
    Private NonEffettuareCarica As Boolean

    Private TotaleAcquistiTMP As Double
    Private TotaleVenditeTMP As Double
    Private TotaleCorrispettiviTMP As Double
    Private EsistenzaCorrispettivi As Boolean
#End Region

    ''' <summary>
    ''' InitializeComponent has to run before any control field is used, so the constructor calls it
    ''' first.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if components.Dispose throws. components is
        ' disposed only when disposing is True, and the Nothing check covers a form without a
        ' container.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
