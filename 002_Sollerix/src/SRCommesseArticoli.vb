''' <summary>
''' Subreport of StampaCommessa: the item lines of the documents linked to the job order shown in
''' F_Commessa.
''' </summary>
Public Class SRCommesseArticoli
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private Totale As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Opened in ReportStart and closed in ReportEnd. The report reads its rows straight from it,
    ''' so it must stay open for the whole run.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Height = 0.2!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!

        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelDocumento", "Documento", 0, 0, 1.6!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelCodice", "Codice", 1.6!, 0, 1.0!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelDescrizione", "Descrizione", 2.6!, 0, 2.6!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelQta", "Q.tà", 5.2!, 0, 0.7!, "font-size: 8pt; font-weight: bold; text-align: right"))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelTotale", "Totale", 5.9!, 0, 1.1!, "font-size: 8pt; font-weight: bold; text-align: right"))

        Me.Detail1.Controls.Add(CampoStampa("TipoDocumento", "TipoDocumento", 0, 0, 1.2!))
        Me.Detail1.Controls.Add(CampoStampa("NumeroDocumento", "NumeroDocumento", 1.2!, 0, 0.4!))
        Me.Detail1.Controls.Add(CampoStampa("Codice", "Codice", 1.6!, 0, 1.0!))
        Me.Detail1.Controls.Add(CampoStampa("Descrizione", "Descrizione", 2.6!, 0, 2.6!))
        Me.Detail1.Controls.Add(CampoStampa("Qta", "Qta", 5.2!, 0, 0.7!, "font-size: 8pt; text-align: right"))
        Me.Totale = CampoStampa("Totale", "Totale", 5.9!, 0, 1.1!, "font-size: 8pt; text-align: right")
        Me.Detail1.Controls.Add(Me.Totale)

        Me.MasterReport = False
        Me.PrintWidth = 7.0!
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
    End Sub

    ''' <summary>
    ''' The join serves only the job-order filter. Sorting by date, document and line index keeps
    ''' each document's lines together and in entry order.
    ''' </summary>
    Private Sub SRCommesseArticoli_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' The lines carry their document's type and number, so no join is needed for them.
        reader = LettoreStampa("Select TabellaRighe.* from TabellaRighe INNER JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaRighe.IndiceDocumento where TabellaDocumenti.IndiceCommessa = ? ORDER BY TabellaRighe.DataDocumento, TabellaRighe.IndiceDocumento, TabellaRighe.Indice", ConnessioneDB, CInt(Val(F_Commessa.IndiceCommessa.Text)))
        Me.DataSource = reader
    End Sub

    ''' <summary>
    ''' Runs for each row after the bound fields are filled, so Totale.Text still holds the raw
    ''' amount: 12.5 with two decimals prints as 12.50 €.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Totale.Text = FormatNumber(ConvertiInNumero(Totale.Text), g_DecimaliValuta) & " €"
    End Sub

    Private Sub SRCommesseArticoli_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Class
