''' <summary>
''' The customer/supplier card of F_SchedaAnagrafica: the TabellaAnagrafiche row of the card on
''' screen, one detail row per filled-in item (caption and value).
''' </summary>
Public Class StampaSchedaAnagrafica
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Private Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private Intestazione_Righe As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Filled in ReportStart with the company name of the card; it prints on every page.
    ''' </summary>
    Private Titolo As DataDynamics.ActiveReports.TextBox

    ''' <summary>Columns printed, with their captions, in order.</summary>
    Private Shared ReadOnly Voci(,) As String = { _
        {"Codice", "Codice"}, {"RagioneSociale", "Ragione sociale"}, {"Cognome", "Cognome"}, {"Nome", "Nome"}, {"Indirizzo", "Indirizzo"}, {"Cap", "Cap"}, _
        {"Comune", "Comune"}, {"Provincia", "Provincia"}, {"Stato", "Stato"}, {"PartitaIva", "Partita Iva"}, {"CodiceFiscale", "Codice fiscale"}, _
        {"CodiceUfficio", "Codice ufficio"}, {"PEC", "PEC"}, {"RiferimentoPersona", "Riferimento"}, {"TelefonoUfficio", "Telefono ufficio"}, {"TelefonoCasa", "Telefono casa"}, _
        {"CellulareUfficio", "Cellulare ufficio"}, {"CellularePrivato", "Cellulare privato"}, {"Fax", "Fax"}, {"Email1", "Email"}, {"Email2", "Email 2"}, _
        {"SitoWeb1", "Sito web"}, {"Banca", "Banca"}, {"Agenzia", "Agenzia"}, {"Iban", "Iban"}, {"Bic", "Bic"}, {"Pagamento", "Pagamento"}, {"Listino", "Listino"}, _
        {"Agente", "Agente"}, {"Note", "Note"}}

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.PageHeader1.Name = "PageHeader1"
        Me.PageHeader1.Height = 1.0!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.22!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Height = 0.25!

        Me.Intestazione_RagioneSociale = CampoStampa("Intestazione_RagioneSociale", "", 0, 0, 5.0!, "font-size: 12pt; font-weight: bold")
        Me.Intestazione_Righe = CampoStampa("Intestazione_Righe", "", 0, 0.25!, 5.0!)
        Me.Titolo = CampoStampa("Titolo", "", 0, 0.65!, 7.0!, "font-size: 11pt; font-weight: bold")
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Intestazione_RagioneSociale, Me.Intestazione_Righe, Me.Titolo, LineaStampa("LineaIntestazione", 0.95!, 7.27!)})

        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {CampoStampa("Voce", "Voce", 0, 0, 1.6!, "font-size: 9pt; font-weight: bold"), CampoStampa("Valore", "Valore", 1.6!, 0, 5.67!, "font-size: 9pt")})

        Dim Pagine As New DataDynamics.ActiveReports.ReportInfo
        Pagine.Name = "Pagine"
        Pagine.FormatString = "Pagina {PageNumber} di {PageCount}"
        Pagine.Left = 5.27!
        Pagine.Width = 2.0!
        Pagine.Style = "font-size: 7pt; text-align: right"
        Me.PageFooter1.Controls.Add(Pagine)

        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.27!
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PrintWidth = 7.27!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
    End Sub

    ''' <summary>
    ''' Rows are built in memory instead of binding the reader, so each item of Voci becomes one
    ''' Voce/Valore row and the card prints vertically.
    ''' </summary>
    Private Sub StampaSchedaAnagrafica_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim Righe As New DataTable
        Righe.Columns.Add("Voce", GetType(String))
        Righe.Columns.Add("Valore", GetType(String))
        ' The card comes from the form's Indice text; Val turns empty or non-numeric text into 0
        ' before the query.
        Dim Lettore As OleDb.OleDbDataReader = LettoreStampa("Select * from TabellaAnagrafiche where Indice = ?", ConnessioneDB, CInt(Val(F_SchedaAnagrafica.Indice.Text)))
        ' When no card matches, the table stays empty and only the page header prints.
        If Lettore.Read() Then
            Titolo.Text = "Scheda anagrafica: " & TestoCampoStampa(Lettore, "RagioneSociale")
            Dim i As Integer
            ' Walks the first dimension of Voci, so printed order is the order of Voci; column 0
            ' is the field read, column 1 the caption printed.
            For i = 0 To Voci.GetLength(0) - 1
                ' TestoCampoStampa returns "" for a null or a column the table lacks, so such an
                ' item is dropped by the test below.
                Dim Valore As String = TestoCampoStampa(Lettore, Voci(i, 0))
                ' Blank or space-only values add no row: a card with only Codice and
                ' RagioneSociale filled prints two detail rows.
                If Trim(Valore) <> "" Then Righe.Rows.Add(Voci(i, 1), Valore)
            Next
        End If
        ' Closed before binding, since the DataTable already holds every value the detail needs.
        Lettore.Close()
        Me.DataSource = Righe
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        ' Runs on every page, reading the letterhead again each time.
        IntestazioneAziendaStampa(Intestazione_RagioneSociale, Intestazione_Righe)
    End Sub

End Class
