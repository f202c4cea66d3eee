' Windows Forms form whose constructor builds its controls through InitializeComponent and whose
' Dispose override releases the designer's component container before the base form is disposed.
' The controls are held in Friend WithEvents fields, and a set of Boolean flags holds the form's
' state.
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_SchedaProduzione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent assigns them, and any
    ''' Handles clauses on them take effect only on that assignment.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form's Dispose run even when disposing the container throws.
        Try
            ' With disposing False the call comes from the finalizer, where managed objects must
            ' not be touched, and components may still be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CodiceSchedaProduzione As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Produci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineProduci0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineProduci1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents UnaRigaPerUnita As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxOpzioni As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents RiallineaPrezzi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrigliaDistintaBaseArticoloDaProdurre As System.Windows.Forms.DataGridView

#Region "Campi privati"

    ''' <summary>
    ''' Every flag starts False as the Boolean default, and only Modificato can be read or set from
    ''' outside the form.
    ''' </summary>
    Public Modificato As Boolean
    Private RegistrazioneCompletata As Boolean
    Private SchedaModificata As Boolean
    Private SchedaCancellata As Boolean
    Private SchedaCreata As Boolean
    Private ProduzioneEffettuata As Boolean
    Private EsistenzaArticoliNonDisponibili As Boolean

#End Region

End Class
