' Declares part of a Windows Forms form: designer controls held in WithEvents fields so that
' Handles clauses elsewhere in the partial class can react to them, plus private flags, a query
' string and an OLE DB connection shared by the form's members.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any method declared with Handles on them is attached
    ''' each time a control instance is assigned to the field.
    ''' </summary>
    Friend WithEvents RitenutaAcconto As System.Windows.Forms.TextBox
    Friend WithEvents ApplicaRitenutaATutteLeRighe As System.Windows.Forms.CheckBox
    Friend WithEvents Etichette As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodiceDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents ProponiCodiceDestinazione As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GrigliaCodiciDestinazioni As System.Windows.Forms.DataGridView
    Friend WithEvents ScontoTEXT As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents CreazioneMultiplaDocumenti As System.Windows.Forms.CheckBox

  ''' <summary>
  ''' Class-level Dim fields are private, and each of these Boolean flags starts False for every new
  ''' form instance until some code sets it.
  ''' </summary>
  Dim Modificato As Boolean

  Dim RegistrazioneCompletata As Boolean

  Dim Query As String

  Dim PrimoLoad As Boolean

  Dim ConnessioneDBCOMUNI As OleDb.OleDbConnection
  ''' <summary>
  ''' Declared without an As clause, so its type is Object.
  ''' </summary>
  Dim g_StringaConnessioneDBCOMUNI

  Dim NoMSGConfermaOperazione As Boolean

  Dim AnagraficaModificata As Boolean

  Dim AnagraficaCancellata As Boolean

  Dim AnagraficaCreata As Boolean

  Dim NonFareSelectChangeRagioneSociale As Boolean

  Dim FareSelectionChangeRagioneSociale As Boolean

  Dim ApertoFormQRCode As Boolean

  Dim AggiornaComboZone As Boolean

End Class
