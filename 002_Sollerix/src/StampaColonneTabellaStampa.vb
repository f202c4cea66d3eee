''' <summary>
''' A list printed in columns from the rows a form wrote to TabellaStampa (local print archive): column n
''' shows Descrizione n. StampaElencoDocumenti and StampaInterventiProgrammati give the title, the
''' captions and widths of the columns, the first column of amounts (aligned right) and the orientation.
''' </summary>
Public Class StampaColonneTabellaStampa
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Private Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private Intestazione_Righe As DataDynamics.ActiveReports.TextBox
    Dim reader As OleDb.OleDbDataReader

    ''' <summary>
    ''' Larghezze needs an entry for each caption in Colonne. Column i, counted from zero, shows
    ''' Descrizione i+1 and is right-aligned from index PrimaColonnaImporti on. The widths add up to
    ''' the printable width, which also sets the rule length and the page number position: widths 1,
    ''' 3 and 1.5 give 5.5, with the page number from 3.5.
    ''' </summary>
    Public Sub New(ByVal Titolo As String, ByVal Colonne() As String, ByVal Larghezze() As Single, ByVal PrimaColonnaImporti As Integer, ByVal Orizzontale As Boolean)
        MyBase.New()
        InitializeComponent(Titolo, Colonne, Larghezze, PrimaColonnaImporti, Orizzontale)
    End Sub

    Private Sub InitializeComponent(ByVal Titolo As String, ByVal Colonne() As String, ByVal Larghezze() As Single, ByVal PrimaColonnaImporti As Integer, ByVal Orizzontale As Boolean)
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.PageHeader1.Name = "PageHeader1"
        Me.PageHeader1.Height = 1.1!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Height = 0.25!

        Me.Intestazione_RagioneSociale = CampoStampa("Intestazione_RagioneSociale", "", 0, 0, 5.0!, "font-size: 12pt; font-weight: bold")
        Me.Intestazione_Righe = CampoStampa("Intestazione_Righe", "", 0, 0.25!, 5.0!)
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Intestazione_RagioneSociale, Me.Intestazione_Righe, _
            EtichettaStampa("Titolo", Titolo, 0, 0.62!, 4.0!, "font-size: 11pt; font-weight: bold")})

        Dim Sinistra As Single = 0
        For i As Integer = 0 To Colonne.Length - 1
            Dim Campo As String = "Descrizione" & (i + 1)
            If i < PrimaColonnaImporti Then
                Me.PageHeader1.Controls.Add(EtichettaStampa("Label" & Campo, Colonne(i), Sinistra, 0.88!, Larghezze(i)))
                Me.Detail1.Controls.Add(CampoStampa(Campo, Campo, Sinistra, 0, Larghezze(i)))
            Else
                Me.PageHeader1.Controls.Add(EtichettaStampa("Label" & Campo, Colonne(i), Sinistra, 0.88!, Larghezze(i), "font-size: 8pt; font-weight: bold; text-align: right"))
                Me.Detail1.Controls.Add(CampoStampa(Campo, Campo, Sinistra, 0, Larghezze(i), "font-size: 8pt; text-align: right"))
            End If
            Sinistra += Larghezze(i)
        Next
        Me.PageHeader1.Controls.Add(LineaStampa("LineaColonne", 1.08!, Sinistra))

        Dim Pagine As New DataDynamics.ActiveReports.ReportInfo
        Pagine.Name = "Pagine"
        Pagine.FormatString = "Pagina {PageNumber} di {PageCount}"
        Pagine.Left = Sinistra - 2.0!
        Pagine.Width = 2.0!
        Pagine.Style = "font-size: 7pt; text-align: right"
        Me.PageFooter1.Controls.Add(Pagine)

        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.27!
        Me.PageSettings.PaperHeight = 11.69!
        If Orizzontale Then Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.4!
        Me.PageSettings.Margins.Bottom = 0.4!
        Me.PrintWidth = Sinistra
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
    End Sub

    Private Sub StampaColonneTabellaStampa_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Rows print in Indice order.
        reader = LettoreStampa("Select * FROM TabellaStampa ORDER BY Indice", ConnessioneDBLSollerix)
        Me.DataSource = reader
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        ' This runs for every page, so each page repeats the company heading.
        IntestazioneAziendaStampa(Intestazione_RagioneSociale, Intestazione_Righe)
    End Sub

    Private Sub StampaColonneTabellaStampa_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Class
