''' <summary>
''' The credit/debit situation of the customer/supplier on F_SchedaAnagrafica: its name, then the
''' subreports SRVenditeCreditiDebitiAnagrafica (all its due dates, signed) and
''' SRAcquistiCreditiDebitiAnagrafica (the debit side). Both read F_SchedaAnagrafica.Indice and
''' g_VisualizzaSoloScadenzeNonSaldateInStampaSituazionePagamentiAnagrafica themselves.
''' </summary>
Public Class StampaSituazioneCreditiDebitiAnagrafica
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Private Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private Intestazione_Righe As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Bound to the RagioneSociale column; Detail1_Format wraps the bound name in the caption.
    ''' </summary>
    Private Titolo As DataDynamics.ActiveReports.TextBox
    Private SubReportVendite As DataDynamics.ActiveReports.SubReport
    Private SubReportAcquisti As DataDynamics.ActiveReports.SubReport
    ''' <summary>
    ''' Created once with the report and attached to the SubReport controls in ReportStart.
    ''' </summary>
    Dim SottoReportVendite As New SRVenditeCreditiDebitiAnagrafica
    Dim SottoReportAcquisti As New SRAcquistiCreditiDebitiAnagrafica

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.PageHeader1.Name = "PageHeader1"
        Me.PageHeader1.Height = 0.7!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 1.0!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Height = 0.25!

        Me.Intestazione_RagioneSociale = CampoStampa("Intestazione_RagioneSociale", "", 0, 0, 5.0!, "font-size: 12pt; font-weight: bold")
        Me.Intestazione_Righe = CampoStampa("Intestazione_Righe", "", 0, 0.25!, 5.0!)
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Intestazione_RagioneSociale, Me.Intestazione_Righe, LineaStampa("LineaIntestazione", 0.66!, 7.27!)})

        Me.Titolo = CampoStampa("Titolo", "RagioneSociale", 0, 0, 7.27!, "font-size: 11pt; font-weight: bold")
        Me.SubReportVendite = New DataDynamics.ActiveReports.SubReport
        Me.SubReportVendite.Name = "SubReportVendite"
        Me.SubReportVendite.Top = 0.3!
        Me.SubReportVendite.Width = 7.27!
        Me.SubReportVendite.Height = 0.3!
        Me.SubReportAcquisti = New DataDynamics.ActiveReports.SubReport
        Me.SubReportAcquisti.Name = "SubReportAcquisti"
        Me.SubReportAcquisti.Top = 0.65!
        Me.SubReportAcquisti.Width = 7.27!
        Me.SubReportAcquisti.Height = 0.3!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Titolo, Me.SubReportVendite, Me.SubReportAcquisti})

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

    Private Sub StampaSituazioneCreditiDebitiAnagrafica_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' One detail row: the customer/supplier itself; the subreports print its due dates under it.
        Me.DataSource = LettoreStampa("Select * from TabellaAnagrafiche where Indice = ?", ConnessioneDB, CInt(Val(F_SchedaAnagrafica.Indice.Text)))
        SubReportVendite.Report = SottoReportVendite
        SubReportAcquisti.Report = SottoReportAcquisti
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        IntestazioneAziendaStampa(Intestazione_RagioneSociale, Intestazione_Righe)
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' This runs after binding, so Titolo.Text holds the name. For example, name X with the
        ' flag set gives "Situazione crediti/debiti: X (solo scadenze non saldate)".
        Titolo.Text = "Situazione crediti/debiti: " & Titolo.Text & _
            If(g_VisualizzaSoloScadenzeNonSaldateInStampaSituazionePagamentiAnagrafica, " (solo scadenze non saldate)", "")
    End Sub

    Private Sub StampaSituazioneCreditiDebitiAnagrafica_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        ' DataSource holds the reader set in ReportStart; the type check skips the close when no
        ' reader was set.
        If TypeOf Me.DataSource Is OleDb.OleDbDataReader Then CType(Me.DataSource, OleDb.OleDbDataReader).Close()
    End Sub

End Class
