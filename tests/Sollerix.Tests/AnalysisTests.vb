' Tests of the analysis job (A9): F_Analisi on an archive with documents.
Public Class AnalysisTests

    ''' <summary>
    ''' A sales invoice in March and a supplier invoice in May of this year, written as F_Documenti
    ''' writes them (the signed totals are what the analysis sums; a debit is negative): F_Analisi
    ''' shows each total due in its month, in the grid and in the chart's columns.
    ''' </summary>
    <Fact>
    Public Sub AnalisiVenditeEAcquistiPerMese()
        g_CartellaCondivisa = Archivio.Nuovo()
        CaricaParametri()
        Dim Anno As Integer = Now.Year
        For Each Documento In {New Object() {"FA", New Date(Anno, 3, 5), 1000.0, 1220.0, 1},
                               New Object() {"FAF", New Date(Anno, 5, 20), 400.0, 488.0, -1}}
            Leggi("INSERT INTO TabellaDocumenti (CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, DataRiferimento, IndiceAnagrafica, " &
                  "TotaleImponibile, TotaleDocumento, TotaleDaVisualizzareInCercaDocumenti, TotaleImponibileConSegno, TotaleDaVisualizzareInCercaDocumentiConSegno) VALUES (?, ?, 1, '', ?, ?, 0, ?, ?, ?, ?, ?)",
                  Documento(0), Documento(0), Documento(1), Documento(1), Documento(2), Documento(3), Documento(3), Documento(2) * Documento(4), Documento(3) * Documento(4))
        Next

        Dim F As New F_Analisi()
        F.Show()
        Try
            ' First view: this year's sales, with their total.
            Assert.Equal("Vendite", F.Tipo.Text)
            Assert.Equal("1.220,00 €", F.TotaleGriglia.Text)

            F.Tipo.Text = "Vendite e Acquisti"
            Assert.Equal("1.220,00 €", F.Griglia.Rows(2).Cells(3).FormattedValue)
            Assert.Equal("488,00 €", F.Griglia.Rows(4).Cells(4).FormattedValue)

            Dim Vendite = F.Grafico.Series("Vendite").Points
            Dim Acquisti = F.Grafico.Series("Acquisti").Points
            Assert.Equal(12, Vendite.Count)
            Assert.Equal("Mar.", Vendite(2).AxisLabel)
            Assert.Equal(1220.0, Vendite(2).YValues(0), 2)
            Assert.Equal(0.0, Vendite(4).YValues(0), 2)
            Assert.Equal(488.0, Acquisti(4).YValues(0), 2)
            Assert.Equal(0.0, Acquisti(2).YValues(0), 2)
        Finally
            F.Close()
            ConnessioneDB.Close()
        End Try
    End Sub

End Class
