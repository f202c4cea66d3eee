''' <summary>
''' A sales document (invoice, delivery note, order, quote) printed from F_Documenti: the document
''' whose Indice is on F_Documenti, its header from TabellaDocumenti, one detail row per line of
''' TabellaRighe and the totals. g_ReportStampa = "StampaSemplificato" prints the simplified model
''' (description and amount only). StampaDocumentoInEntrata and the A5 reports reuse this layout.
''' </summary>
Public Class StampaDocumento
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' The sections are Protected, unlike the controls, so derived reports such as the A5 ones can
    ''' work on the layout through ImpostaFormatoA5.
    ''' </summary>
    Protected WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Protected WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Protected WithEvents ReportFooter1 As DataDynamics.ActiveReports.ReportFooter
    Protected WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Private Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private Intestazione_Righe As DataDynamics.ActiveReports.TextBox
    Private TitoloDocumento As DataDynamics.ActiveReports.TextBox
    Private EtichettaAnagrafica As DataDynamics.ActiveReports.Label
    Private DatiAnagrafica As DataDynamics.ActiveReports.TextBox
    Private DatiDocumento As DataDynamics.ActiveReports.TextBox
    Private LabelCodice, LabelUM, LabelQta, LabelPrezzo, LabelSconto, LabelIva, LabelTotale As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' These fields bind by column name to TabellaRighe, except Sconto, which reads ScontoTEXT.
    ''' </summary>
    Private Codice, Descrizione, UM, Qta, PrezzoUnitario, Sconto, CodiceIva, Totale As DataDynamics.ActiveReports.TextBox
    Private Totali As DataDynamics.ActiveReports.TextBox
    Private Note As DataDynamics.ActiveReports.TextBox
    Private Pagine As DataDynamics.ActiveReports.ReportInfo
    ''' <summary>
    ''' This reader is set as DataSource in ReportStart and stays open until ReportEnd.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader
    ''' <summary>True in StampaDocumentoInEntrata: the other party is the supplier.</summary>
    Protected DocumentoInEntrata As Boolean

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
        Me.PageHeader1.Height = 2.35!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!
        Me.ReportFooter1.Name = "ReportFooter1"
        Me.ReportFooter1.Height = 0.9!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Height = 0.25!

        Me.Intestazione_RagioneSociale = CampoStampa("Intestazione_RagioneSociale", "", 0, 0, 4.0!, "font-size: 12pt; font-weight: bold")
        Me.Intestazione_RagioneSociale.Height = 0.25!
        Me.Intestazione_Righe = CampoStampa("Intestazione_Righe", "", 0, 0.27!, 4.0!)
        Me.TitoloDocumento = CampoStampa("TitoloDocumento", "", 0, 0.8!, 4.0!, "font-size: 11pt; font-weight: bold")
        Me.TitoloDocumento.Height = 0.25!
        Me.DatiDocumento = CampoStampa("DatiDocumento", "", 0, 1.1!, 4.0!)
        Me.EtichettaAnagrafica = EtichettaStampa("EtichettaAnagrafica", "Spett.le", 4.2!, 0.8!, 3.2!)
        Me.DatiAnagrafica = CampoStampa("DatiAnagrafica", "", 4.2!, 1.0!, 3.27!, "font-size: 9pt")
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Intestazione_RagioneSociale, Me.Intestazione_Righe, Me.TitoloDocumento, Me.DatiDocumento, Me.EtichettaAnagrafica, Me.DatiAnagrafica})

        ' Column captions at the foot of the page header, over the detail columns.
        Me.LabelCodice = EtichettaStampa("LabelCodice", "Codice", 0, 2.1!, 1.0!)
        Me.LabelUM = EtichettaStampa("LabelUM", "UM", 4.0!, 2.1!, 0.35!)
        Me.LabelQta = EtichettaStampa("LabelQta", "Q.tà", 4.35!, 2.1!, 0.6!, "font-size: 8pt; font-weight: bold; text-align: right")
        Me.LabelPrezzo = EtichettaStampa("LabelPrezzo", "Prezzo", 4.95!, 2.1!, 0.75!, "font-size: 8pt; font-weight: bold; text-align: right")
        Me.LabelSconto = EtichettaStampa("LabelSconto", "Sconto", 5.7!, 2.1!, 0.6!, "font-size: 8pt; font-weight: bold; text-align: right")
        Me.LabelIva = EtichettaStampa("LabelIva", "Iva", 6.3!, 2.1!, 0.4!, "font-size: 8pt; font-weight: bold; text-align: right")
        Me.LabelTotale = EtichettaStampa("LabelTotale", "Totale", 6.7!, 2.1!, 0.77!, "font-size: 8pt; font-weight: bold; text-align: right")
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.LabelCodice, EtichettaStampa("LabelDescrizione", "Descrizione", 1.0!, 2.1!, 3.0!), Me.LabelUM, Me.LabelQta, Me.LabelPrezzo, Me.LabelSconto, Me.LabelIva, _
            Me.LabelTotale, LineaStampa("LineaColonne", 2.32!, 7.47!)})

        Me.Codice = CampoStampa("Codice", "Codice", 0, 0, 1.0!)
        Me.Descrizione = CampoStampa("Descrizione", "Descrizione", 1.0!, 0, 3.0!)
        Me.UM = CampoStampa("UM", "UM", 4.0!, 0, 0.35!)
        Me.Qta = CampoStampa("Qta", "Qta", 4.35!, 0, 0.6!, "font-size: 8pt; text-align: right")
        Me.PrezzoUnitario = CampoStampa("PrezzoUnitario", "PrezzoUnitario", 4.95!, 0, 0.75!, "font-size: 8pt; text-align: right")
        Me.Sconto = CampoStampa("Sconto", "ScontoTEXT", 5.7!, 0, 0.6!, "font-size: 8pt; text-align: right")
        Me.CodiceIva = CampoStampa("CodiceIva", "CodiceIva", 6.3!, 0, 0.4!, "font-size: 8pt; text-align: right")
        Me.Totale = CampoStampa("Totale", "Totale", 6.7!, 0, 0.77!, "font-size: 8pt; text-align: right")
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Codice, Me.Descrizione, Me.UM, Me.Qta, Me.PrezzoUnitario, Me.Sconto, Me.CodiceIva, Me.Totale})

        Me.Totali = CampoStampa("Totali", "", 4.2!, 0.1!, 3.27!, "font-size: 9pt; font-weight: bold; text-align: right")
        Me.Note = CampoStampa("Note", "", 0, 0.1!, 4.0!)
        Me.ReportFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {LineaStampa("LineaTotali", 0.05!, 7.47!), Me.Note, Me.Totali})

        Me.Pagine = New DataDynamics.ActiveReports.ReportInfo
        Me.Pagine.Name = "Pagine"
        Me.Pagine.FormatString = "Pagina {PageNumber} di {PageCount}"
        Me.Pagine.Left = 5.47!
        Me.Pagine.Top = 0.02!
        Me.Pagine.Width = 2.0!
        Me.Pagine.Style = "font-size: 7pt; text-align: right"
        Me.PageFooter1.Controls.Add(Me.Pagine)

        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.27!
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.Margins.Left = 0.4!
        Me.PageSettings.Margins.Right = 0.4!
        Me.PageSettings.Margins.Top = 0.4!
        Me.PageSettings.Margins.Bottom = 0.4!
        Me.PrintWidth = 7.47!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.Sections.Add(Me.PageFooter1)
    End Sub

    ''' <summary>
    ''' Makes the layout fit an A5 sheet: every control keeps its place in proportion to the printable
    ''' width.
    ''' </summary>
    Protected Sub ImpostaFormatoA5()
        ' The A5 printable width is 5.83 minus two 0.3 margins, which is 5.23. From the A4 width
        ' of 7.47 the factor is about 0.70, so Totale at 6.7 moves to about 4.69. A second call
        ' finds a factor of 1 and changes nothing.
        Dim Fattore As Single = (5.83! - 0.6!) / Me.PrintWidth
        For Each Sezione As DataDynamics.ActiveReports.Section In Me.Sections
            For Each Controllo As DataDynamics.ActiveReports.ARControl In Sezione.Controls
                ' Only horizontal positions scale. Tops, heights and font sizes stay as on A4.
                Controllo.Left *= Fattore
                Controllo.Width *= Fattore
                ' Lines are drawn between X1 and X2, so their ends are scaled as well as Left and
                ' Width.
                If TypeOf Controllo Is DataDynamics.ActiveReports.Line Then
                    CType(Controllo, DataDynamics.ActiveReports.Line).X1 *= Fattore
                    CType(Controllo, DataDynamics.ActiveReports.Line).X2 *= Fattore
                End If
            Next
        Next
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A5
        Me.PageSettings.PaperWidth = 5.83!
        Me.PageSettings.PaperHeight = 8.27!
        Me.PageSettings.Margins.Left = 0.3!
        Me.PageSettings.Margins.Right = 0.3!
        Me.PageSettings.Margins.Top = 0.3!
        Me.PageSettings.Margins.Bottom = 0.3!
        ' PrintWidth must be set after the loop, because Fattore was computed from the old value.
        Me.PrintWidth = 5.83! - 0.6!
    End Sub

    Private Sub StampaDocumento_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Val gives 0 for a non-numeric Indice. No document then matches, so the header texts stay
        ' as they were built and no lines print.
        Dim IndiceDocumento As Integer = CInt(Val(F_Documenti.Indice.Text))

        Dim Testata As OleDb.OleDbDataReader = LettoreStampa("Select * from TabellaDocumenti where Indice = ?", ConnessioneDB, IndiceDocumento)
        If Testata.Read() Then
            ' The series is appended straight after the number: number 12 and series "/A" give "n°
            ' 12/A".
            TitoloDocumento.Text = TestoCampoStampa(Testata, "TipoDocumento") & " n° " & TestoCampoStampa(Testata, "NumeroDocumento") & TestoCampoStampa(Testata, "SerieDocumento") _
                & " del " & DataPerStampa(TestoCampoStampa(Testata, "DataDocumento"))
            If DocumentoInEntrata Then EtichettaAnagrafica.Text = "Fornitore"
            DatiAnagrafica.Text = TestoCampoStampa(Testata, "RagioneSociale") & vbCrLf & TestoCampoStampa(Testata, "Indirizzo") & vbCrLf _
                & TestoCampoStampa(Testata, "Cap") & " " & TestoCampoStampa(Testata, "Comune") & " (" & TestoCampoStampa(Testata, "Provincia") & ")"
            ' The tax ID and fiscal code lines are added only when present.
            If TestoCampoStampa(Testata, "PartitaIva") <> "" Then DatiAnagrafica.Text &= vbCrLf & "P.Iva " & TestoCampoStampa(Testata, "PartitaIva")
            If TestoCampoStampa(Testata, "CodiceFiscale") <> "" Then DatiAnagrafica.Text &= vbCrLf & "C.F. " & TestoCampoStampa(Testata, "CodiceFiscale")
            If TestoCampoStampa(Testata, "RagioneSocialeDestinazione") <> "" Then
                DatiAnagrafica.Text &= vbCrLf & "Destinazione: " & TestoCampoStampa(Testata, "RagioneSocialeDestinazione") & " - " & TestoCampoStampa(Testata, "IndirizzoDestinazione") _
                    & " " & TestoCampoStampa(Testata, "CapDestinazione") & " " & TestoCampoStampa(Testata, "ComuneDestinazione")
            End If
            DatiDocumento.Text = ""
            If TestoCampoStampa(Testata, "Pagamento") <> "" Then DatiDocumento.Text = "Pagamento: " & TestoCampoStampa(Testata, "Pagamento")
            If TestoCampoStampa(Testata, "Banca") <> "" Then DatiDocumento.Text &= vbCrLf & "Banca: " & TestoCampoStampa(Testata, "Banca") & " " & TestoCampoStampa(Testata, "Iban")
            If TestoCampoStampa(Testata, "Riferimento") <> "" Then DatiDocumento.Text &= vbCrLf & "Rif.: " & TestoCampoStampa(Testata, "Riferimento") & " " & TestoCampoStampa(Testata, "NumeroRiferimento") & " " & DataPerStampa(TestoCampoStampa(Testata, "DataRiferimento"))
            ' The due dates of the document, unless its "Non stamparle" is ticked or the totals are not printed.
            If Val(TestoCampoStampa(Testata, "NascondiScadenzeInStampa")) <> 1 And LeggiVarInteger("F_OpzioniStampaDocumento_NonStampareTotali_" & F_Documenti.CodiceDocumento.Text) <> 1 Then
                ' Each due date prints as its date, its amount and the euro sign, in Indice order,
                ' joined by " - ".
                Dim Scadenze As OleDb.OleDbDataReader = LettoreStampa("Select * from TabellaScadenzeDocumenti where IndiceDocumento = ? ORDER BY Indice", ConnessioneDB, IndiceDocumento)
                Dim Elenco As New List(Of String)
                While Scadenze.Read()
                    Elenco.Add(DataPerStampa(TestoCampoStampa(Scadenze, "DataScadenza")) & " " & FormatNumber(ConvertiInNumero(TestoCampoStampa(Scadenze, "ImportoScadenza")), g_DecimaliValuta) & " €")
                End While
                Scadenze.Close()
                ' The Scadenze line appears only if at least one due date was read.
                If Elenco.Count > 0 Then DatiDocumento.Text &= vbCrLf & "Scadenze: " & String.Join(" - ", Elenco)
            End If
            Note.Text = TestoCampoStampa(Testata, "NoteDocumento")
            Totali.Text = "Imponibile " & FormatNumber(ConvertiInNumero(TestoCampoStampa(Testata, "TotaleImponibile")), g_DecimaliValuta) & " €" & vbCrLf _
                & "Iva " & FormatNumber(ConvertiInNumero(TestoCampoStampa(Testata, "TotaleIva")), g_DecimaliValuta) & " €" & vbCrLf _
                & "Totale documento " & FormatNumber(ConvertiInNumero(TestoCampoStampa(Testata, "TotaleDocumento")), g_DecimaliValuta) & " €"
            ' Withholding and net payable appear only when they are non-zero.
            If ConvertiInNumero(TestoCampoStampa(Testata, "TotaleRitenuta")) <> 0 Then Totali.Text &= vbCrLf & "Ritenuta " & FormatNumber(ConvertiInNumero(TestoCampoStampa(Testata, "TotaleRitenuta")), g_DecimaliValuta) & " €"
            If ConvertiInNumero(TestoCampoStampa(Testata, "NettoDaPagare")) <> 0 Then Totali.Text &= vbCrLf & "Netto da pagare " & FormatNumber(ConvertiInNumero(TestoCampoStampa(Testata, "NettoDaPagare")), g_DecimaliValuta) & " €"
        End If
        ' The header reader is closed before the line reader is opened on the same connection.
        Testata.Close()

        ' The simplified model prints only description and amount of each line.
        If g_ReportStampa = "StampaSemplificato" Then
            ' Hidden controls keep their places, so Descrizione stays at its 3-inch width and
            ' Totale stays at the right edge.
            For Each Colonna As DataDynamics.ActiveReports.ARControl In New DataDynamics.ActiveReports.ARControl() {Codice, UM, Qta, PrezzoUnitario, Sconto, CodiceIva, LabelCodice, LabelUM, LabelQta, LabelPrezzo, LabelSconto, LabelIva}
                Colonna.Visible = False
            Next
        End If

        ' The print options of the document's type, saved by F_OpzioniStampaDocumento.
        If LeggiVarInteger("F_OpzioniStampaDocumento_NonStamparePrezziSingoli_" & F_Documenti.CodiceDocumento.Text) = 1 Then
            ' This applies on top of the simplified model. With both settings on, Descrizione is
            ' the only column left.
            For Each Colonna As DataDynamics.ActiveReports.ARControl In New DataDynamics.ActiveReports.ARControl() {PrezzoUnitario, Sconto, Totale, LabelPrezzo, LabelSconto, LabelTotale}
                Colonna.Visible = False
            Next
        End If
        ' Totali is hidden by the same option that suppresses the due dates above.
        Totali.Visible = LeggiVarInteger("F_OpzioniStampaDocumento_NonStampareTotali_" & F_Documenti.CodiceDocumento.Text) <> 1

        ' Lines print in Indice order. The reader stays open as the data source until ReportEnd.
        reader = LettoreStampa("Select * from TabellaRighe where IndiceDocumento = ? ORDER BY Indice", ConnessioneDB, IndiceDocumento)
        Me.DataSource = reader
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        ' The company heading is filled again for every page.
        IntestazioneAziendaStampa(Intestazione_RagioneSociale, Intestazione_Righe)
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' A description-only line (no quantity, no amount) prints no figures.
        If ConvertiInNumero(Qta.Text) = 0 And ConvertiInNumero(Totale.Text) = 0 Then
            Qta.Text = ""
            PrezzoUnitario.Text = ""
            Totale.Text = ""
        Else
            PrezzoUnitario.Text = FormatNumber(ConvertiInNumero(PrezzoUnitario.Text), g_DecimaliValuta)
            Totale.Text = FormatNumber(ConvertiInNumero(Totale.Text), g_DecimaliValuta)
        End If
    End Sub

    Private Sub StampaDocumento_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        ' The reader was kept open while the rows printed, so it is closed only here.
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Class
