Imports System.Data.OleDb

''' <summary>
''' Edits the company's e-invoice data (TabellaDatiAziendaliFE, row Indice = 1), which
''' F_EsportazioneInvioXML.CaricaDatiAziendaliFE reads for the cedente, the stable organisation,
''' the REA registration, the tax representative and the withholding causes. One box per column
''' (a tick for the 0/1 columns); Salva writes the row, creating it the first time.
''' </summary>
Public Class F_DatiAziendaliFE

    ''' <summary>
    ''' Each name is both a column of TabellaDatiAziendaliFE and the key of its box in Caselle.
    ''' Load, the UPDATE or INSERT text and the parameters all walk this array, so a new text column
    ''' needs only an entry here and a caption at the same position in DidascalieTesto.
    ''' </summary>
    Private Shared ReadOnly CampiTesto() As String = {"DenominazioneCedente", "NomeCedente", "CognomeCedente", "RegimeFiscaleCedente", "RiferimentoAmministrazione", "IndirizzoCedente", "CapCedente", "ComuneCedente", "IndirizzoStabileOrganizzazione", "CapStabileOrganizzazione", "ComuneStabileOrganizzazione", "NazioneStabileOrganizzazione", "Ufficio", "NumeroREA", "CapitaleSociale", "IDPaeseRappresentanteFiscale", "IDCodiceRappresentanteFiscale", "DenominazioneRappresentanteFiscale", "NomeRappresentanteFiscale", "CognomeRappresentanteFiscale", "CodiceCausalePagamentoRitenuta", "CodiceCausalePagamentoEnasarco"}
    ''' <summary>
    ''' These are the 0/1 columns shown as ticks. On load any non-zero value is ticked, and on save
    ''' they are written back as 1 or 0.
    ''' </summary>
    Private Shared ReadOnly CampiSiNo() As String = {"PersonaGiuridica", "PersonaFisica", "SocioUnico", "InLiquidazione", "PersonaGiuridicaRappresentanteFiscale", "PersonaFisicaRappresentanteFiscale", "Art73"}
    ''' <summary>The captions of the boxes and ticks, in the order of CampiTesto and CampiSiNo.</summary>
    Private Shared ReadOnly DidascalieTesto() As String = {"Denominazione cedente", "Nome cedente", "Cognome cedente", "Regime fiscale cedente", "Riferimento amministrazione", "Indirizzo cedente", "Cap cedente", "Comune cedente", "Indirizzo stabile organizzazione", "Cap stabile organizzazione", "Comune stabile organizzazione", "Nazione stabile organizzazione", "Ufficio REA (provincia)", "Numero REA", "Capitale sociale", "Paese rappresentante fiscale", "Codice rappresentante fiscale", "Denominazione rappresentante fiscale", "Nome rappresentante fiscale", "Cognome rappresentante fiscale", "Causale pagamento ritenuta (modello CU)", "Causale pagamento Enasarco (modello CU)"}
    Private Shared ReadOnly DidascalieSiNo() As String = {"Persona giuridica", "Persona fisica", "Socio unico", "In liquidazione", "Rappresentante fiscale persona giuridica", "Rappresentante fiscale persona fisica", "Articolo 73"}

    ''' <summary>
    ''' Both dictionaries are keyed by column name and filled once in New. Load and Salva find their
    ''' controls here, not through the control names.
    ''' </summary>
    Private Caselle As New Dictionary(Of String, TextBox)
    Private Spunte As New Dictionary(Of String, CheckBox)

    Public Sub New()
        InitializeComponent()
        ' Y is the top of the next control. Text rows step 26 pixels and ticks 24, so with 22 text
        ' fields the first tick sits at 10 + 22 × 26 = 582.
        Dim Y As Integer = 10
        For Each Campo In CampiTesto
            ' Array.IndexOf picks the caption at the same position. A name repeated in CampiTesto
            ' would get the first caption, and Caselle.Add would throw on the duplicate key.
            Dim Etichetta As New Label With {.Text = DidascalieTesto(Array.IndexOf(CampiTesto, Campo)), .Location = New Point(10, Y + 3), .Size = New Size(260, 18)}
            Dim Casella As New TextBox With {.Name = Campo, .Location = New Point(280, Y), .Size = New Size(400, 22)}
            PanelCampi.Controls.Add(Etichetta)
            PanelCampi.Controls.Add(Casella)
            Caselle.Add(Campo, Casella)
            Y += 26
        Next
        For Each Campo In CampiSiNo
            Dim Spunta As New CheckBox With {.Name = Campo, .Text = DidascalieSiNo(Array.IndexOf(CampiSiNo, Campo)), .Location = New Point(280, Y), .Size = New Size(400, 20)}
            PanelCampi.Controls.Add(Spunta)
            Spunte.Add(Campo, Spunta)
            Y += 24
        Next
    End Sub

    Private Sub F_DatiAziendaliFE_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        ' Only the row with Indice = 1 is read here and updated by Salva.
        Dim Comando As New OleDbCommand("Select * FROM TabellaDatiAziendaliFE Where Indice = 1 ", ConnessioneDB)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        If Lettore.Read() Then
            For Each Campo In CampiTesto
                ' A NULL column shows as an empty box.
                Caselle(Campo).Text = If(IsDBNull(Lettore(Campo)), "", CStr(Lettore(Campo)))
            Next
            For Each Campo In CampiSiNo
                ' A NULL or 0 leaves the tick clear; a value CInt cannot convert raises an error.
                Spunte(Campo).Checked = Not IsDBNull(Lettore(Campo)) AndAlso CInt(Lettore(Campo)) <> 0
            Next
        Else
            ' With no stored row, the boxes start from the company data in the configuration
            ' globals, regime RF01 and the legal-person tick. Nothing is written until Salva.
            Caselle("DenominazioneCedente").Text = g_RagioneSocialeInseritaInConfigurazioni
            Caselle("IndirizzoCedente").Text = g_IndirizzoInseritoInConfigurazioni
            Caselle("CapCedente").Text = g_CapInseritoInConfigurazioni
            Caselle("ComuneCedente").Text = g_ComuneInseritoInConfigurazioni
            Caselle("RegimeFiscaleCedente").Text = "RF01 - Ordinario"
            Spunte("PersonaGiuridica").Checked = True
        End If
        ' Closing the reader frees ConnessioneDB for the next command run on it.
        Lettore.Close()
        Comando.Dispose()
    End Sub

    Private Sub Salva_Click(sender As Object, e As EventArgs) Handles Salva.Click
        Dim Comando As New OleDbCommand("Select count(*) FROM TabellaDatiAziendaliFE Where Indice = 1 ", ConnessioneDB)
        ' The count decides between UPDATE of the existing row and INSERT of a new one.
        Dim Esiste As Boolean = CInt(Comando.ExecuteScalar()) > 0
        Dim Campi As New List(Of String)(CampiTesto)
        Campi.AddRange(CampiSiNo)
        If Esiste Then
            ' OleDb matches ? placeholders by position, not by name. The parameters must therefore
            ' be added in the order of Campi: all text columns first, then all 0/1 columns.
            Comando.CommandText = "UPDATE TabellaDatiAziendaliFE SET " & String.Join(", ", Campi.Select(Function(c) c & " = ?")) & " WHERE Indice = 1"
        Else
            Comando.CommandText = "INSERT INTO TabellaDatiAziendaliFE (" & String.Join(", ", Campi) & ") VALUES (" & String.Join(", ", Campi.Select(Function(c) "?")) & ")"
        End If
        For Each Campo In CampiTesto
            ' Text is trimmed, and an empty box stores an empty string rather than NULL.
            Comando.Parameters.AddWithValue("@" & Campo, Trim(Caselle(Campo).Text))
        Next
        For Each Campo In CampiSiNo
            Comando.Parameters.AddWithValue("@" & Campo, If(Spunte(Campo).Checked, 1, 0))
        Next
        ' The same command runs here; its text was replaced after ExecuteScalar.
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica dati aziendali fattura elettronica", False)
        Me.Close()
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
