''' <summary>
''' The conditions of sale attached to a document: the text (Corpo) of the TabellaCondizioniAllegate
''' row named g_NomeCondizioniDaAllegare, one paragraph per detail row so that long texts run over
''' several pages. Its pages are appended to the document's.
''' </summary>
Public Class StampaCondizioniAllegate
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents ReportHeader1 As DataDynamics.ActiveReports.ReportHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private Titolo As DataDynamics.ActiveReports.TextBox

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.ReportHeader1 = New DataDynamics.ActiveReports.ReportHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.ReportHeader1.Name = "ReportHeader1"
        Me.ReportHeader1.Height = 0.4!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!

        Me.Titolo = CampoStampa("Titolo", "", 0, 0, 7.47!, "font-size: 11pt; font-weight: bold")
        Me.Titolo.Height = 0.3!
        Me.ReportHeader1.Controls.Add(Me.Titolo)
        Me.Detail1.Controls.Add(CampoStampa("Paragrafo", "Paragrafo", 0, 0, 7.47!, "font-size: 9pt"))

        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.27!
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.Margins.Left = 0.4!
        Me.PageSettings.Margins.Right = 0.4!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PrintWidth = 7.47!
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.Detail1)
    End Sub

    Private Sub StampaCondizioniAllegate_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim Paragrafi As New DataTable
        Paragrafi.Columns.Add("Paragrafo", GetType(String))
        Dim Corpo As String = ""
        Dim Lettore As OleDb.OleDbDataReader = LettoreStampa("Select * from TabellaCondizioniAllegate where Nome = ?", ConnessioneDB, g_NomeCondizioniDaAllegare)
        If Lettore.Read() Then Corpo = TestoCampoStampa(Lettore, "Corpo")
        Lettore.Close()
        Titolo.Text = g_NomeCondizioniDaAllegare

        ' The body is written by a rich text editor: its plain text is what prints.
        If Corpo.TrimStart().StartsWith("{\rtf") Then
            Try
                Using Editor As New System.Windows.Forms.RichTextBox
                    Editor.Rtf = Corpo
                    Corpo = Editor.Text
                End Using
            Catch
            End Try
        End If
        For Each Paragrafo As String In Corpo.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
            Paragrafi.Rows.Add(Paragrafo)
        Next
        Me.DataSource = Paragrafi
    End Sub

End Class
