''' <summary>
''' The cash book of F_PrimaNota: the TabellaPrimaNota entries selected by the form's filters
''' (CompilaQuerySelezioneGenerale, the same selection as its grid), by date, with the period's
''' income, expenses and balance at the end.
''' </summary>
Public Class StampaPrimaNota
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents ReportFooter1 As DataDynamics.ActiveReports.ReportFooter
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Private Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private Intestazione_Righe As DataDynamics.ActiveReports.TextBox
    Private Periodo As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Bound detail boxes kept as fields so Detail1_Format can read their raw values and rewrite
    ''' their text.
    ''' </summary>
    Private DataMovimento, Entrate, Uscite As DataDynamics.ActiveReports.TextBox
    Private TotaleEntrate, TotaleUscite, Saldo As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Running sums of the rows formatted so far, read by ReportFooter1_Format; ReportStart resets
    ''' them so a second run of the same instance starts from zero.
    ''' </summary>
    Dim SommaEntrate As Double
    Dim SommaUscite As Double
    Dim reader As OleDb.OleDbDataReader

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.ReportFooter1 = New DataDynamics.ActiveReports.ReportFooter
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.PageHeader1.Name = "PageHeader1"
        Me.PageHeader1.Height = 1.1!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!
        Me.ReportFooter1.Name = "ReportFooter1"
        Me.ReportFooter1.Height = 0.5!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Height = 0.25!

        Me.Intestazione_RagioneSociale = CampoStampa("Intestazione_RagioneSociale", "", 0, 0, 5.0!, "font-size: 12pt; font-weight: bold")
        Me.Intestazione_Righe = CampoStampa("Intestazione_Righe", "", 0, 0.25!, 5.0!)
        Me.Periodo = CampoStampa("Periodo", "", 0, 0.62!, 7.27!, "font-size: 11pt; font-weight: bold")
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Intestazione_RagioneSociale, Me.Intestazione_Righe, Me.Periodo, _
            EtichettaStampa("LabelData", "Data", 0, 0.88!, 0.75!), EtichettaStampa("LabelConto", "Conto", 0.75!, 0.88!, 1.2!), EtichettaStampa("LabelDescrizione", "Descrizione", 1.95!, 0.88!, 2.1!), _
            EtichettaStampa("LabelSoggetto", "Soggetto", 4.05!, 0.88!, 1.5!), EtichettaStampa("LabelEntrate", "Entrate", 5.55!, 0.88!, 0.86!, "font-size: 8pt; font-weight: bold; text-align: right"), _
            EtichettaStampa("LabelUscite", "Uscite", 6.41!, 0.88!, 0.86!, "font-size: 8pt; font-weight: bold; text-align: right"), LineaStampa("LineaColonne", 1.08!, 7.27!)})

        Me.DataMovimento = CampoStampa("DataMovimento", "Data", 0, 0, 0.75!)
        Me.Entrate = CampoStampa("Entrate", "Entrate", 5.55!, 0, 0.86!, "font-size: 8pt; text-align: right")
        Me.Uscite = CampoStampa("Uscite", "Uscite", 6.41!, 0, 0.86!, "font-size: 8pt; text-align: right")
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.DataMovimento, CampoStampa("Conto", "Conto", 0.75!, 0, 1.2!), CampoStampa("Descrizione", "Descrizione", 1.95!, 0, 2.1!), _
            CampoStampa("Soggetto", "Soggetto", 4.05!, 0, 1.5!), Me.Entrate, Me.Uscite})

        Me.TotaleEntrate = CampoStampa("TotaleEntrate", "", 5.55!, 0.08!, 0.86!, "font-size: 8pt; font-weight: bold; text-align: right")
        Me.TotaleUscite = CampoStampa("TotaleUscite", "", 6.41!, 0.08!, 0.86!, "font-size: 8pt; font-weight: bold; text-align: right")
        Me.Saldo = CampoStampa("Saldo", "", 4.05!, 0.28!, 3.22!, "font-size: 9pt; font-weight: bold; text-align: right")
        Me.ReportFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {LineaStampa("LineaTotali", 0.04!, 7.27!), EtichettaStampa("LabelTotali", "Totali", 4.05!, 0.08!, 1.5!), Me.TotaleEntrate, Me.TotaleUscite, Me.Saldo})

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
        Me.Sections.Add(Me.ReportFooter1)
        Me.Sections.Add(Me.PageFooter1)
    End Sub

    Private Sub StampaPrimaNota_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        SommaEntrate = 0
        SommaUscite = 0
        ' The title lists only the filters that are filled in: with only Al and ContoRic set to
        ' Cassa it reads "Prima nota al " plus the Al text, then " - Conto Cassa".
        Periodo.Text = "Prima nota" & If(F_PrimaNota.Dal.Text <> "", " dal " & F_PrimaNota.Dal.Text, "") & If(F_PrimaNota.Al.Text <> "", " al " & F_PrimaNota.Al.Text, "") _
            & If(F_PrimaNota.ContoRic.Text <> "", " - Conto " & F_PrimaNota.ContoRic.Text, "")
        ' Same selection as the form's grid, sorted by date and then by Indice so entries with the
        ' same date keep a fixed order.
        Dim Query As String = "Select * from TabellaPrimaNota where indice > 0 " + F_PrimaNota.CompilaQuerySelezioneGenerale() + " ORDER BY TabellaPrimaNota.Data, TabellaPrimaNota.Indice"
        ' For the cloud archive the query text goes through TraduciQueryPerSQL before it runs on
        ' ConnessioneDB.
        If g_ArchivioinCloud Then Query = TraduciQueryPerSQL(Query)
        reader = LettoreStampa(Query, ConnessioneDB)
        Me.DataSource = reader
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        IntestazioneAziendaStampa(Intestazione_RagioneSociale, Intestazione_Righe)
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' Only text that parses as a date is shortened to the short date form; anything else
        ' prints as read.
        If IsDate(DataMovimento.Text) Then DataMovimento.Text = FormatDateTime(CDate(DataMovimento.Text), DateFormat.ShortDate)
        ' Sums are taken from the raw bound values before the two lines below blank or reformat
        ' the boxes; summing afterwards would parse the formatted text instead.
        SommaEntrate += ConvertiInNumero(Entrate.Text)
        SommaUscite += ConvertiInNumero(Uscite.Text)
        ' Zero amounts are blanked so each row shows only its side: Entrate 0 and Uscite 50 print
        ' an empty Entrate column and 50 with g_DecimaliValuta decimals.
        If ConvertiInNumero(Entrate.Text) = 0 Then Entrate.Text = "" Else Entrate.Text = FormatNumber(ConvertiInNumero(Entrate.Text), g_DecimaliValuta)
        If ConvertiInNumero(Uscite.Text) = 0 Then Uscite.Text = "" Else Uscite.Text = FormatNumber(ConvertiInNumero(Uscite.Text), g_DecimaliValuta)
    End Sub

    Private Sub ReportFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFooter1.Format
        TotaleEntrate.Text = FormatNumber(SommaEntrate, g_DecimaliValuta)
        TotaleUscite.Text = FormatNumber(SommaUscite, g_DecimaliValuta)
        ' Balance is income minus expenses: 300 in and 120 out print "Saldo 180" with
        ' g_DecimaliValuta decimals and the euro sign.
        Saldo.Text = "Saldo " & FormatNumber(SommaEntrate - SommaUscite, g_DecimaliValuta) & " €"
    End Sub

    Private Sub StampaPrimaNota_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Class
