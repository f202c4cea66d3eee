''' <summary>
''' Print preview shared by every print job. The caller puts the report's name in g_ReportStampa
''' (after filling TabellaStampa when the report reads it) and calls Show: Show makes a new
''' instance of that report, runs it at once, so the caller may close its print connection as soon
''' as Show returns, and shows its pages with print and PDF export.
''' </summary>
Public Class F_AnteprimaDiStampa

    ''' <summary>The report shown, as run by the last Show.</summary>
    Public Report As DataDynamics.ActiveReports.ActiveReport
    ''' <summary>The report name the last Show ran (the folder for PDFs is remembered per name).</summary>
    Private NomeReport As String = ""

    ''' <summary>
    ''' Runs the report named by g_ReportStampa and shows it. A report that fails shows its error and
    ''' the preview stays closed.
    ''' </summary>
    Public Shadows Sub Show()
        NomeReport = g_ReportStampa
        Try
            Report = CreaReport(NomeReport)
            Report.Run()
            ' The conditions of sale go after the pages of a full A4 document, as F_Documenti does.
            If g_NomeCondizioniDaAllegare <> "" And (NomeReport = "StampaDocumento" Or NomeReport = "StampaSemplificato") Then
                Dim Condizioni As New StampaCondizioniAllegate
                Condizioni.Run()
                Dim f As Integer
                For f = 0 To Condizioni.Document.Pages.Count - 1
                    Report.Document.Pages.Add(Condizioni.Document.Pages(f))
                Next
            End If
        Catch ex As Exception
            Report = Nothing
            MsgBox("Errore durante la preparazione della stampa " & NomeReport & ": " & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        Viewer1.Document = Report.Document
        Me.Text = "Anteprima di stampa - " & Report.Document.Pages.Count & " pagin" & If(Report.Document.Pages.Count = 1, "a", "e")
        MyBase.Show()
        Me.WindowState = FormWindowState.Maximized
        Me.BringToFront()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' A new instance of the report class named Nome. "StampaSemplificato" is the simplified model of
    ''' StampaDocumento, which tells the two apart through g_ReportStampa.
    ''' </summary>
    Public Shared Function CreaReport(ByVal Nome As String) As DataDynamics.ActiveReports.ActiveReport
        If Nome = "StampaSemplificato" Then Return New StampaDocumento
        Dim Tipo As Type = GetType(F_AnteprimaDiStampa).Assembly.GetType(GetType(F_AnteprimaDiStampa).Namespace & "." & Nome, False, True)
        If Tipo Is Nothing OrElse Not GetType(DataDynamics.ActiveReports.ActiveReport).IsAssignableFrom(Tipo) Then
            Throw New ArgumentException("report sconosciuto '" & Nome & "'")
        End If
        Return CType(Activator.CreateInstance(Tipo), DataDynamics.ActiveReports.ActiveReport)
    End Function

    ''' <summary>Writes the pages shown to a PDF file.</summary>
    Public Sub EsportaInPDF(ByVal NomeFile As String)
        Dim Esporta As New DataDynamics.ActiveReports.Export.Pdf.PdfExport
        Esporta.Export(Viewer1.Document, NomeFile)
    End Sub

    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        If Viewer1.Document Is Nothing Then Exit Sub
        If g_StampantePredefinita <> "" Then Viewer1.Document.Printer.PrinterSettings.PrinterName = g_StampantePredefinita
        Viewer1.Document.Print(True, True)
    End Sub

    Private Sub EsportaPDF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EsportaPDF.Click
        If Viewer1.Document Is Nothing Then Exit Sub
        ' The last folder is remembered per report, as the document's own PDF export does.
        Dim Percorso As String = LeggiVarString("PercorsoPredefinitoPDF_" & NomeReport)
        Dim Salva As New SaveFileDialog
        Salva.Filter = "PDF (*.pdf)|*.pdf"
        Salva.FileName = NomeReport
        If Percorso <> "" AndAlso IO.Directory.Exists(Percorso) Then
            Salva.InitialDirectory = Percorso
        Else
            Salva.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
        End If
        If Salva.ShowDialog() = Windows.Forms.DialogResult.OK Then
            EsportaInPDF(Salva.FileName)
            ScriviVarString("PercorsoPredefinitoPDF_" & NomeReport, IO.Path.GetDirectoryName(Salva.FileName))
            MsgBox("Esportazione Effettuata!", vbInformation)
        End If
    End Sub

    Private Sub Chiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
