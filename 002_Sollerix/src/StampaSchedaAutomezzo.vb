''' <summary>
''' The vehicle card of F_SchedaAutomezzo: the TabellaAutomezziAziendali row of the vehicle on screen
''' (description, plate, deadlines) and, by date, its maintenance, insurance, tax and fuel rows of
''' TabellaRigheAutomezziAziendali.
''' </summary>
Public Class StampaSchedaAutomezzo
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Private Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private Intestazione_Righe As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Vehicle data joined into three lines with vbCrLf in ReportStart; the captions sit at 1.38 in
    ''' the 1.6-inch header, below it.
    ''' </summary>
    Private DatiAutomezzo As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Bound detail boxes kept as fields so Detail1_Format can rewrite their text per row.
    ''' </summary>
    Private DataRiga, Imponibile As DataDynamics.ActiveReports.TextBox
    Dim reader As OleDb.OleDbDataReader

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.PageHeader1.Name = "PageHeader1"
        Me.PageHeader1.Height = 1.6!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Height = 0.25!

        Me.Intestazione_RagioneSociale = CampoStampa("Intestazione_RagioneSociale", "", 0, 0, 5.0!, "font-size: 12pt; font-weight: bold")
        Me.Intestazione_Righe = CampoStampa("Intestazione_Righe", "", 0, 0.25!, 5.0!)
        Me.DatiAutomezzo = CampoStampa("DatiAutomezzo", "", 0, 0.62!, 7.27!, "font-size: 9pt")
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Intestazione_RagioneSociale, Me.Intestazione_Righe, Me.DatiAutomezzo, _
            EtichettaStampa("LabelData", "Data", 0, 1.38!, 0.75!), EtichettaStampa("LabelTipo", "Tipo", 0.75!, 1.38!, 1.1!), EtichettaStampa("LabelDescrizione", "Descrizione", 1.85!, 1.38!, 2.3!), _
            EtichettaStampa("LabelAutofficina", "Autofficina / Compagnia", 4.15!, 1.38!, 1.5!), EtichettaStampa("LabelKm", "Km", 5.65!, 1.38!, 0.7!, "font-size: 8pt; font-weight: bold; text-align: right"), _
            EtichettaStampa("LabelImporto", "Importo", 6.35!, 1.38!, 0.92!, "font-size: 8pt; font-weight: bold; text-align: right"), LineaStampa("LineaColonne", 1.58!, 7.27!)})

        Me.DataRiga = CampoStampa("Data", "Data", 0, 0, 0.75!)
        Me.Imponibile = CampoStampa("Imponibile", "Imponibile", 6.35!, 0, 0.92!, "font-size: 8pt; text-align: right")
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.DataRiga, CampoStampa("TipoManutenzione", "TipoManutenzione", 0.75!, 0, 1.1!), _
            CampoStampa("DescrizioneManutenzione", "DescrizioneManutenzione", 1.85!, 0, 2.3!), CampoStampa("Autofficina", "Autofficina", 4.15!, 0, 1.5!), _
            CampoStampa("Km", "Km", 5.65!, 0, 0.7!, "font-size: 8pt; text-align: right"), Me.Imponibile})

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
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
    End Sub

    Private Sub StampaSchedaAutomezzo_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' One index serves both queries: the vehicle row and its detail rows; Val turns
        ' non-numeric text into 0.
        Dim IndiceAutomezzo As Integer = CInt(Val(F_SchedaAutomezzo.Indice.Text))
        Dim Lettore As OleDb.OleDbDataReader = LettoreStampa("Select * from TabellaAutomezziAziendali where Indice = ?", ConnessioneDB, IndiceAutomezzo)
        DatiAutomezzo.Text = ""
        If Lettore.Read() Then
            ' A deadline prints only when its Abilita field reads as 1, otherwise "-": with
            ' AbilitaScadenzaBollo 0 the text shows "bollo -" whatever ScadenzaBollo holds, and an
            ' enabled deadline that is not a date shows empty through DataPerStampa.
            DatiAutomezzo.Text = TestoCampoStampa(Lettore, "Codice") & " - " & TestoCampoStampa(Lettore, "Descrizione") & "   Targa: " & TestoCampoStampa(Lettore, "Targa") _
                & "   Tipologia: " & TestoCampoStampa(Lettore, "Tipologia") & vbCrLf & "Telaio: " & TestoCampoStampa(Lettore, "NumeroTelaio") _
                & "   Immatricolazione: " & DataPerStampa(TestoCampoStampa(Lettore, "DataImmatricolazione")) & vbCrLf _
                & "Scadenze: assicurazione " & If(Val(TestoCampoStampa(Lettore, "AbilitaScadenzaAssicurazione")) = 1, DataPerStampa(TestoCampoStampa(Lettore, "ScadenzaAssicurazione")), "-") _
                & ", bollo " & If(Val(TestoCampoStampa(Lettore, "AbilitaScadenzaBollo")) = 1, DataPerStampa(TestoCampoStampa(Lettore, "ScadenzaBollo")), "-") _
                & ", revisione " & If(Val(TestoCampoStampa(Lettore, "AbilitaScadenzaRevisione")) = 1, DataPerStampa(TestoCampoStampa(Lettore, "ScadenzaRevisione")), "-")
        End If
        ' The vehicle reader is closed before the second query opens a reader on the same
        ' connection.
        Lettore.Close()
        ' Detail rows by date, then Indice; this reader stays open while rows format and is closed
        ' in ReportEnd.
        reader = LettoreStampa("Select * from TabellaRigheAutomezziAziendali where IndiceAutomezzo = ? ORDER BY Data, Indice", ConnessioneDB, IndiceAutomezzo)
        Me.DataSource = reader
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        IntestazioneAziendaStampa(Intestazione_RagioneSociale, Intestazione_Righe)
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' Stored dates print in short form; values that are not dates print empty.
        DataRiga.Text = DataPerStampa(DataRiga.Text)
        ' The Importo column shows Imponibile: a value ConvertiInNumero reads as 0 prints blank,
        ' any other is formatted with g_DecimaliValuta decimals.
        If ConvertiInNumero(Imponibile.Text) = 0 Then Imponibile.Text = "" Else Imponibile.Text = FormatNumber(ConvertiInNumero(Imponibile.Text), g_DecimaliValuta)
    End Sub

    Private Sub StampaSchedaAutomezzo_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        ' Skipped when ReportStart never assigned the detail reader.
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Class
