''' <summary>
''' Information window. The subject is g_ChiChiamaInformazioni, set by the caller before Show;
''' "TipologieFatturaElettronica" lists the e-invoice document types (TipoDocumento) that the
''' export form offers, and the nature codes of the VAT classes.
''' </summary>
Public Class F_InformazioniNEW

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub F_InformazioniNEW_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        Dim Righe As New List(Of String)
        Select Case g_ChiChiamaInformazioni
            Case "TipologieFatturaElettronica"
                Me.Text = "Sollerix    -    Tipologie di documento della fattura elettronica"
                Righe.Add("Tipi di documento (TipoDocumento):")
                For Each Voce In F_EsportazioneInvioXML.TipoDocumentoFE.Items
                    If Trim(Voce & "") <> "" Then Righe.Add("  " & Voce)
                Next
                Righe.Add("")
                Righe.Add("Nature IVA (dalla classe dei codici IVA):")
                For c As Integer = 1 To 50
                    If VCodiciIva(c, 1) & "" <> "" And TrovaNaturaClasseIva(VCodiciIva(c, 5) & "") <> "" Then Righe.Add("  " & VCodiciIva(c, 1) & ": " & VCodiciIva(c, 5))
                Next
            Case Else
                Righe.Add(g_ChiChiamaInformazioni & "")
        End Select
        Testo.Text = String.Join(vbCrLf, Righe)
        Testo.SelectionStart = 0
    End Sub

End Class
