''' <summary>
''' The repair sheet of F_SchedaAssistenza: the TabellaSchedaAssistenza row of the ticket on screen
''' (customer, item, requested and performed work), its lines of TabellaRigheSchedaAssistenza and the
''' totals. StampaAccettazione, StampaSchedaIntervento and StampaModuloUscita print the same ticket
''' with their own title and parts.
''' </summary>
Public Class StampaSchedaRiparazione
    Inherits DataDynamics.ActiveReports.ActiveReport

    Protected WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    ' The ticket's data under the letterhead and title: a report header would print above the page header.
    Protected WithEvents GroupHeaderScheda As DataDynamics.ActiveReports.GroupHeader
    ''' <summary>
    ''' Column captions and their rule line for the ticket's lines, hidden together with Detail1 and
    ''' Totali when StampaRighe is False.
    ''' </summary>
    Protected WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Protected WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Protected WithEvents ReportFooter1 As DataDynamics.ActiveReports.ReportFooter
    Protected WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Private Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private Intestazione_Righe As DataDynamics.ActiveReports.TextBox
    Private TitoloScheda As DataDynamics.ActiveReports.TextBox
    Private DatiCliente As DataDynamics.ActiveReports.TextBox
    Private DatiScheda As DataDynamics.ActiveReports.TextBox
    Private DatiArticolo As DataDynamics.ActiveReports.TextBox
    Private Totali As DataDynamics.ActiveReports.TextBox
    Private Firma As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' These are kept as fields, unlike the other detail boxes, so that Detail1_Format can reformat
    ''' their bound text on each line.
    ''' </summary>
    Private PrezzoUnitario, Totale As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The lines' reader becomes DataSource. It stays Nothing when StampaRighe is False, and
    ''' ReportEnd closes it.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader

    ''' <summary>The sheet's title.</summary>
    Protected Titolo As String = "Scheda riparazione"
    ''' <summary>Whether the ticket's lines and totals print.</summary>
    Protected StampaRighe As Boolean = True
    ''' <summary>Whether the work performed prints (the work requested always does).</summary>
    Protected StampaEffettuato As Boolean = True
    ''' <summary>Caption of the signature line at the end ("" for none).</summary>
    Protected TestoFirma As String = ""

    ''' <summary>
    ''' Titolo, StampaRighe, StampaEffettuato and TestoFirma are read only in ReportStart, so a
    ''' subclass can change them in its own constructor after this one has built the layout.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.GroupHeaderScheda = New DataDynamics.ActiveReports.GroupHeader
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.ReportFooter1 = New DataDynamics.ActiveReports.ReportFooter
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.PageHeader1.Name = "PageHeader1"
        Me.PageHeader1.Height = 1.0!
        Me.GroupHeaderScheda.Name = "GroupHeaderScheda"
        Me.GroupHeaderScheda.Height = 1.5!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Height = 0.3!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!
        Me.ReportFooter1.Name = "ReportFooter1"
        Me.ReportFooter1.Height = 0.9!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Height = 0.25!

        Me.Intestazione_RagioneSociale = CampoStampa("Intestazione_RagioneSociale", "", 0, 0, 4.0!, "font-size: 12pt; font-weight: bold")
        Me.Intestazione_Righe = CampoStampa("Intestazione_Righe", "", 0, 0.25!, 4.0!)
        Me.TitoloScheda = CampoStampa("TitoloScheda", "", 0, 0.7!, 7.27!, "font-size: 11pt; font-weight: bold")
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Intestazione_RagioneSociale, Me.Intestazione_Righe, Me.TitoloScheda})

        Me.DatiScheda = CampoStampa("DatiScheda", "", 0, 0, 3.5!, "font-size: 9pt")
        Me.DatiCliente = CampoStampa("DatiCliente", "", 3.8!, 0, 3.47!, "font-size: 9pt")
        Me.DatiArticolo = CampoStampa("DatiArticolo", "", 0, 0.8!, 7.27!, "font-size: 9pt")
        Me.GroupHeaderScheda.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.DatiScheda, Me.DatiCliente, Me.DatiArticolo})

        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {EtichettaStampa("LabelCodice", "Codice", 0, 0.08!, 1.0!), EtichettaStampa("LabelDescrizione", "Descrizione", 1.0!, 0.08!, 3.5!), _
            EtichettaStampa("LabelQta", "Q.tà", 4.5!, 0.08!, 0.7!, "font-size: 8pt; font-weight: bold; text-align: right"), EtichettaStampa("LabelPrezzo", "Prezzo", 5.2!, 0.08!, 1.0!, "font-size: 8pt; font-weight: bold; text-align: right"), _
            EtichettaStampa("LabelTotale", "Totale", 6.2!, 0.08!, 1.07!, "font-size: 8pt; font-weight: bold; text-align: right"), LineaStampa("LineaColonne", 0.28!, 7.27!)})

        Me.PrezzoUnitario = CampoStampa("PrezzoUnitario", "PrezzoUnitario", 5.2!, 0, 1.0!, "font-size: 8pt; text-align: right")
        Me.Totale = CampoStampa("Totale", "Totale", 6.2!, 0, 1.07!, "font-size: 8pt; text-align: right")
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {CampoStampa("Codice", "Codice", 0, 0, 1.0!), CampoStampa("Descrizione", "Descrizione", 1.0!, 0, 3.5!), _
            CampoStampa("Qta", "Qta", 4.5!, 0, 0.7!, "font-size: 8pt; text-align: right"), Me.PrezzoUnitario, Me.Totale})

        Me.Totali = CampoStampa("Totali", "", 3.8!, 0.1!, 3.47!, "font-size: 9pt; font-weight: bold; text-align: right")
        Me.Firma = EtichettaStampa("Firma", "", 0, 0.6!, 3.5!, "font-size: 9pt")
        Me.ReportFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {LineaStampa("LineaTotali", 0.05!, 7.27!), Me.Totali, Me.Firma})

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
        Me.PageSettings.Margins.Top = 0.4!
        Me.PageSettings.Margins.Bottom = 0.4!
        Me.PrintWidth = 7.27!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeaderScheda)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.Sections.Add(Me.PageFooter1)
    End Sub

    Private Sub StampaSchedaRiparazione_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Val gives 0 for empty or non-numeric text. When no row matches, Read is False and the
        ' header boxes keep the empty text given in InitializeComponent.
        Dim IndiceScheda As Integer = CInt(Val(F_SchedaAssistenza.Indice.Text))
        Dim Lettore As OleDb.OleDbDataReader = LettoreStampa("Select * from TabellaSchedaAssistenza where Indice = ?", ConnessioneDB, IndiceScheda)
        If Lettore.Read() Then
            TitoloScheda.Text = Titolo & " - " & TestoCampoStampa(Lettore, "TipoSchedaAssistenza") & " n° " & TestoCampoStampa(Lettore, "NumeroSchedaAssistenza") _
                & " del " & DataPerStampa(TestoCampoStampa(Lettore, "DataSchedaAssistenza"))
            DatiScheda.Text = "Data intervento: " & DataPerStampa(TestoCampoStampa(Lettore, "DataInterventoRiparazione")) & " " & TestoCampoStampa(Lettore, "OraIntervento") & vbCrLf _
                & "Durata: " & TestoCampoStampa(Lettore, "DurataIntervento") & vbCrLf & "Incaricato: " & TestoCampoStampa(Lettore, "Incaricato") & vbCrLf _
                & "Stato: " & TestoCampoStampa(Lettore, If(TestoCampoStampa(Lettore, "CodiceSchedaAssistenza") = "RIP", "DicituraAvanzamentoRiparazione", "StatoIntervento"))
            DatiCliente.Text = TestoCampoStampa(Lettore, "RagioneSociale") & vbCrLf & TestoCampoStampa(Lettore, "Indirizzo") & vbCrLf _
                & TestoCampoStampa(Lettore, "Cap") & " " & TestoCampoStampa(Lettore, "Comune") & " (" & TestoCampoStampa(Lettore, "Provincia") & ")"
            ' The delivery line is added only when the destination name is not empty.
            If TestoCampoStampa(Lettore, "RagioneSocialeDestinazione") <> "" Then DatiCliente.Text &= vbCrLf & "Presso: " & TestoCampoStampa(Lettore, "RagioneSocialeDestinazione") & " - " & TestoCampoStampa(Lettore, "IndirizzoDestinazione") & " " & TestoCampoStampa(Lettore, "ComuneDestinazione")
            DatiArticolo.Text = "Articolo: " & TestoCampoStampa(Lettore, "DescrizioneArticolo") & " " & TestoCampoStampa(Lettore, "MarcaArticolo") & " " & TestoCampoStampa(Lettore, "ModelloArticolo") _
                & "   Seriale: " & TestoCampoStampa(Lettore, "SerialeArticolo") & vbCrLf & "Accessori: " & TestoCampoStampa(Lettore, "AccessoriArticolo") & vbCrLf _
                & "Note: " & TestoCampoStampa(Lettore, "NoteArticolo") & vbCrLf & vbCrLf & "Intervento richiesto: " & TestoCampoStampa(Lettore, "InterventoRiparazioneRichiesta")
            If StampaEffettuato Then DatiArticolo.Text &= vbCrLf & vbCrLf & "Intervento effettuato: " & TestoCampoStampa(Lettore, "InterventoRiparazioneEffettuata")
            ' Each total is parsed from its text and shown with g_DecimaliValuta decimals. With 2
            ' decimals, a TotaleIva of 22 prints as "Iva 22.00 €", with the decimal sign taken
            ' from the regional settings.
            Totali.Text = "Imponibile " & FormatNumber(ConvertiInNumero(TestoCampoStampa(Lettore, "TotaleImponibile")), g_DecimaliValuta) & " €" & vbCrLf _
                & "Iva " & FormatNumber(ConvertiInNumero(TestoCampoStampa(Lettore, "TotaleIva")), g_DecimaliValuta) & " €" & vbCrLf _
                & "Totale " & FormatNumber(ConvertiInNumero(TestoCampoStampa(Lettore, "TotaleDocumento")), g_DecimaliValuta) & " €"
        End If
        ' This reader is closed before the lines' reader is opened on the same ConnessioneDB. The
        ' lines are still queried when no ticket row was found.
        Lettore.Close()

        ' Without a caption the Firma label stays in the footer with empty text rather than being
        ' hidden.
        Firma.Text = If(TestoFirma <> "", TestoFirma & " ______________________________", "")
        ' With StampaRighe False the lines query never runs, and the caption band, detail rows and
        ' totals are hidden; the ticket data still prints.
        Totali.Visible = StampaRighe
        GroupHeader1.Visible = StampaRighe
        Detail1.Visible = StampaRighe
        If StampaRighe Then
            ' Lines print in Indice order. The reader must stay open while the report binds rows
            ' from it, so it is kept in a field for ReportEnd.
            reader = LettoreStampa("Select * from TabellaRigheSchedaAssistenza where IndiceSchedaAssistenza = ? ORDER BY Indice", ConnessioneDB, IndiceScheda)
            Me.DataSource = reader
        End If
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        ' This runs on every page header, so each page repeats the company letterhead.
        IntestazioneAziendaStampa(Intestazione_RagioneSociale, Intestazione_Righe)
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' Format runs after each line's fields are bound, so these boxes hold the raw column text.
        ' That text is parsed and shown again with g_DecimaliValuta decimals, while Qta prints as
        ' bound.
        PrezzoUnitario.Text = FormatNumber(ConvertiInNumero(PrezzoUnitario.Text), g_DecimaliValuta)
        Totale.Text = FormatNumber(ConvertiInNumero(Totale.Text), g_DecimaliValuta)
    End Sub

    Private Sub StampaSchedaRiparazione_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        ' Only the lines' reader is closed here, because the ticket reader was already closed in
        ' ReportStart.
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Class
