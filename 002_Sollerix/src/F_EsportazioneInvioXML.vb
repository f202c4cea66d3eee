' Declares the fields of a Windows Forms form: its designer-held controls (mostly combo boxes,
' text boxes, check boxes, labels and group boxes, plus one grid, one tab page and one external
' component) and a few Boolean, String and object state fields, each of which starts at its
' language default value.
Imports Sollerix.ClsFunzioniGeneriche
Imports System.Net.Mail
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Xml.XPath
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_EsportazioneInvioXML
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so any method with a Handles clause naming it is
    ''' attached automatically, and assigning a new control to the field moves those handlers to the
    ''' new instance. Friend lets other code in the same assembly reach the controls directly.
    ''' </summary>
    Friend WithEvents RegimeFiscale As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LabelRegimeFiscale As System.Windows.Forms.Label
    Friend WithEvents GrigliaCollegamentiRigheRiferimentiDocumenti As System.Windows.Forms.DataGridView
    Friend WithEvents DatiAccompagnatori As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxDatiAccompagnatori As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents IndiceVettore As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceVettore As System.Windows.Forms.TextBox
    Friend WithEvents NumeroIscrizioneAlboVettore As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents PartitaIvaVettore As System.Windows.Forms.TextBox
    Friend WithEvents ProvinciaVettore As System.Windows.Forms.TextBox
    Friend WithEvents ComuneVettore As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents CapVettore As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents IndirizzoVettore As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents RagioneSocialeVettore As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents DescrizioneAutomezzo As System.Windows.Forms.TextBox
    Friend WithEvents Proprietario As System.Windows.Forms.TextBox
    Friend WithEvents Targa As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Modello As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents CodiceAutomezzo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Porto As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents UMPeso As System.Windows.Forms.TextBox
    Friend WithEvents Peso As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Colli As System.Windows.Forms.TextBox
    Friend WithEvents Aspetto As System.Windows.Forms.ComboBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Causale As System.Windows.Forms.ComboBox
    Friend WithEvents OraInizioTrasporto As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents TrasportoAMezzoDi As System.Windows.Forms.ComboBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents DataInizioTrasporto As System.Windows.Forms.TextBox
    Friend WithEvents ModelloX As System.Windows.Forms.CheckBox
    Friend WithEvents CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive As System.Windows.Forms.TextBox
    Friend WithEvents DicituraIvaAnagrafica As System.Windows.Forms.TextBox
    Friend WithEvents CodiceIvaAnagrafica As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmailCortesia As System.Windows.Forms.Label
    ''' <summary>
    ''' This is a component field rather than a control, but it is also WithEvents, so its events
    ''' can be handled the same way as the controls' events. It stays Nothing until something
    ''' assigns it.
    ''' </summary>
    Friend WithEvents SolutionDOC_Hub1 As com.welretec.SolutionDOC_Hub
    Friend WithEvents FatturaIntegrazione As System.Windows.Forms.CheckBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents RiferimentoAmministrazioneRighe As System.Windows.Forms.TextBox

    ''' <summary>
    ''' These are plain Boolean fields, so each starts as False when the form is created and keeps
    ''' whatever value is later set for the life of that form instance.
    ''' </summary>
    Private NoGrigliaClick As Boolean
    Private CaricaDatiAziendali As Boolean
    ''' <summary>
    ''' Unlike the other flags, this one is Public, so any code holding a reference to the form can
    ''' read or set it directly.
    ''' </summary>
    Public ErroreCreazioneXML As Boolean

    Private InvioFEAvvenutoConSuccesso As Boolean
    ''' <summary>
    ''' As a String field, this starts as Nothing rather than holding text, so code that reads it
    ''' before the first assignment must allow for Nothing.
    ''' </summary>
    Private ProgressivoPrecedente As String

    ''' <summary>
    ''' This also starts as Nothing until something assigns it, so reading it first needs the same
    ''' care.
    ''' </summary>
    Private TipoDiPulsanteCliccato As String

    ''' <summary>
    ''' Holds an instance of the Auth type from the referenced namespace. As a reference field it is
    ''' Nothing until assigned, so its members can't be used before that point.
    ''' </summary>
    Private Autentificazione As Sollerix.com.welretec.Auth
End Class
