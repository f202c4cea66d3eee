' Tests of the print jobs: a report runs through the print preview F_AnteprimaDiStampa as the
' program runs it, and what it printed is read back from the PDF the preview exports.
Public Class ReportsTests

    ''' <summary>
    ''' The due-date schedule (F_Scadenzario, Stampa): the program's own schema code makes a new archive,
    ''' two open due dates are written to it, and F_Scadenzario's Stampa sends StampaScadenzario to the
    ''' preview. Both rows must come back out of the PDF the preview exports.
    ''' </summary>
    <Fact>
    Public Sub ScadenzarioStampatoInPdf()
        ' A new archive, made and opened as the first start and the login make and open it.
        Dim Cartella As String = Archivio.Nuovo()
        Dim Moduli = Sollerix.My.MyProject.Forms

        Dim Inserisci As New OleDb.OleDbCommand("INSERT INTO TabellaScadenze (Data, Anagrafica, Descrizione255, Riferimento, Dare, Avere, ResiduoDaPagare, Aperta, Saldata, Insoluta, Visibile, Nascosta) VALUES (?, ?, ?, ?, ?, ?, ?, 1, 0, 0, 1, 0)", ConnessioneDB)
        For Each Scadenza In {New Object() {New Date(2024, 3, 10), "Rossi Mario", "Fattura n. 7", "Fattura N° 7 del 10/03/2024", 0.0, 150.0, 150.0},
                              New Object() {New Date(2024, 4, 30), "Bianchi Srl", "Fattura fornitore n. 12", "FF 12/2024", 88.5, 0.0, 88.5}}
            Inserisci.Parameters.Clear()
            For Each Valore In Scadenza
                Inserisci.Parameters.AddWithValue("?", Valore)
            Next
            Inserisci.ExecuteNonQuery()
        Next

        ' F_Scadenzario's filter as its grid builds it (open, visible due dates), then its Stampa:
        ' the report name and the filter go to the preview, which runs the report inside Show.
        Moduli.F_Scadenzario.CompilaQuerySelezioneGenerale()
        Moduli.F_Scadenzario.Stampa.PerformClick()
        Assert.Equal("StampaScadenzario", g_ReportStampa)
        Assert.True(Moduli.F_AnteprimaDiStampa.Visible)
        Dim Pdf As String = Path.Combine(Cartella, "Scadenzario.pdf")
        Moduli.F_AnteprimaDiStampa.EsportaInPDF(Pdf)
        Moduli.F_AnteprimaDiStampa.Close()
        Moduli.F_Scadenzario.Close()
        ConnessioneDB.Close()

        Dim Testo As String = TestoDelPdf(Pdf)
        Assert.StartsWith("%PDF", File.ReadAllText(Pdf))
        Assert.Contains("Rossi Mario", Testo)
        Assert.Contains("Fattura n. 7", Testo)
        Assert.Contains("10/03/2024", Testo)
        Assert.Contains("150,00", Testo)
        Assert.Contains("Bianchi Srl", Testo)
        Assert.Contains("Fattura fornitore n. 12", Testo)
        Assert.Contains("88,50", Testo)
        ' The reference, as the documents write it, fits its column on one line.
        Assert.Contains("(Fattura N\260 7 del 10/03/2024) Tj", File.ReadAllText(Pdf, System.Text.Encoding.GetEncoding(1252)))
    End Sub

    ''' <summary>
    ''' The place of each text of a report, which most designers read from the report's .resx
    ''' (ApplyResources): in every report as the preview makes it, no two texts shown in one section
    ''' cover each other (edges may touch).
    ''' </summary>
    <Fact>
    Public Sub TestiDeiReportSenzaSovrapposizioni()
        Dim Sovrapposti As New List(Of String)
        For Each Tipo In GetType(F_AnteprimaDiStampa).Assembly.GetTypes().Where(Function(T) GetType(DataDynamics.ActiveReports.ActiveReport).IsAssignableFrom(T) AndAlso T.GetConstructor(Type.EmptyTypes) IsNot Nothing)
            For Each Sezione In F_AnteprimaDiStampa.CreaReport(Tipo.Name).Sections
                Dim Testi = Sezione.Controls.Where(Function(C) C.Visible AndAlso (TypeOf C Is DataDynamics.ActiveReports.TextBox OrElse TypeOf C Is DataDynamics.ActiveReports.Label OrElse TypeOf C Is DataDynamics.ActiveReports.ReportInfo OrElse TypeOf C Is DataDynamics.ActiveReports.CheckBox)).ToList()
                For i = 0 To Testi.Count - 1
                    For j = i + 1 To Testi.Count - 1
                        Dim A = Testi(i), B = Testi(j)
                        If A.Left + 0.005 < B.Left + B.Width AndAlso B.Left + 0.005 < A.Left + A.Width AndAlso A.Top + 0.005 < B.Top + B.Height AndAlso B.Top + 0.005 < A.Top + A.Height Then
                            Sovrapposti.Add(Tipo.Name & "." & Sezione.Name & ": " & A.Name & " / " & B.Name)
                        End If
                    Next
                Next
            Next
        Next
        Assert.Empty(Sovrapposti)
    End Sub

    ''' <summary>
    ''' The text drawn on the PDF's pages: the text runs ("(...) Tj") in drawing order, escapes decoded,
    ''' joined by spaces, so a value wrapped over two lines of its box reads as one.
    ''' </summary>
    Private Shared Function TestoDelPdf(NomeFile As String) As String
        Dim Ansi = System.Text.Encoding.GetEncoding(1252)
        Dim Contenuto As String = Ansi.GetString(File.ReadAllBytes(NomeFile))
        Dim Testo As New System.Text.StringBuilder
        For Each Corsa As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(Contenuto, "\(((?:\\.|[^\\)])*)\) Tj")
            Testo.Append(" ").Append(System.Text.RegularExpressions.Regex.Replace(Corsa.Groups(1).Value, "\\([0-7]{3}|.)",
                Function(m) If(m.Groups(1).Value.Length = 3, Ansi.GetString(New Byte() {CByte(Convert.ToInt32(m.Groups(1).Value, 8))}), m.Groups(1).Value)))
        Next
        Return Testo.ToString()
    End Function

End Class
