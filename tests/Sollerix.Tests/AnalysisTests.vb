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
        Dim Anno As Integer = Now.Year
        For Each Documento In {New Object() {"FA", New Date(Anno, 3, 5), 1000.0, 1220.0, 1},
                               New Object() {"FAF", New Date(Anno, 5, 20), 400.0, 488.0, -1},
                               New Object() {"FA", New Date(Anno - 1, 4, 7), 500.0, 610.0, 1}}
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

            ' The purchases alone, with the month column in view.
            F.Tipo.Text = "Acquisti"
            Assert.Equal("488,00 €", F.TotaleGriglia.Text)
            Assert.InRange(AccountingTests.LarghezzaColonne(F.Griglia), F.Griglia.ClientSize.Width - 25, F.Griglia.ClientSize.Width)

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

            ' The yearly comparison with the year box empty (as .NET leaves it when the year saved
            ' last time is no longer listed): each year's row shows that year's own totals.
            F.Anno.SelectedIndex = -1
            F.Tipo.Text = "Confronto anni"
            Assert.Equal("< " & (Anno - 1) & " >", F.Griglia.Rows(0).Cells(1).FormattedValue)
            Assert.Equal("610,00 €", F.Griglia.Rows(0).Cells(3).FormattedValue)
            Assert.Equal("", F.Griglia.Rows(0).Cells(4).FormattedValue)
            Assert.Equal("1.220,00 €", F.Griglia.Rows(1).Cells(3).FormattedValue)
        Finally
            F.Close()
            ConnessioneDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A9 statistics: a sales invoice in March and a supplier invoice in May of this year, written as
    ''' F_Documenti writes them (an incoming document counts by its DataRiferimento). The main window's
    ''' Statistiche opens F_StatisticheNEW: over this year the outgoing grid lists the invoice and the
    ''' incoming one the supplier invoice, each with its totals; Stampa puts the outgoing ones in the
    ''' preview; a period whose end comes before its start lists nothing.
    ''' </summary>
    <Fact>
    Public Sub StatisticheDocumentiInUscitaEInIngressoEStampa()
        AccountingTests.NuovoArchivio()
        Dim Anno As Integer = Now.Year
        For Each Documento In {New Object() {"FA", New Date(Anno, 3, 5), "Rossi Mario", 1000.0, 220.0}, New Object() {"FAF", New Date(Anno, 5, 20), "Bianchi Srl", 400.0, 88.0}}
            Leggi("INSERT INTO TabellaDocumenti (CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, DataRiferimento, IndiceAnagrafica, RagioneSociale, TotaleImponibile, TotaleIva, TotaleDocumento, TotaleDaVisualizzareInCercaDocumenti, TotaleRitenuta) VALUES (?, ?, 1, '', ?, ?, 0, ?, ?, ?, ?, ?, 0)",
                  Documento(0), Documento(0), Documento(1), Documento(1), Documento(2), Documento(3), Documento(4), Documento(3) + Documento(4), Documento(3) + Documento(4))
        Next

        Dim Moduli = Sollerix.My.MyProject.Forms
        Moduli.F_PrimoAvvio.GetType().GetMethod("Statistiche_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Moduli.F_PrimoAvvio, {Nothing, EventArgs.Empty})
        Dim F = Moduli.F_StatisticheNEW
        Try
            Assert.True(F.Visible)
            Assert.Equal("Documenti (tutti)", F.TipoVisualizzazione.Text)
            F.Dal.Text = "01/01/" & Anno
            F.Al.Text = "31/12/" & Anno
            F.Aggiorna()
            Assert.Equal(1, F.GrigliaUscita.RowCount)
            Assert.Equal("Rossi Mario", F.GrigliaUscita.Rows(0).Cells(7).Value)
            Assert.Equal("1.000,00", F.TotaleImponibileUscita.Text)
            Assert.Equal("1.220,00", F.TotaleUscita.Text)
            ' The totals stand in their box.
            Assert.True(F.TotaleUscita.Right <= F.TotaleUscita.Parent.ClientSize.Width)
            ' The grid's columns fill its width.
            Assert.InRange(AccountingTests.LarghezzaColonne(F.GrigliaUscita), F.GrigliaUscita.ClientSize.Width - 25, F.GrigliaUscita.ClientSize.Width)
            Assert.Equal(1, F.GrigliaIngresso.RowCount)
            Assert.Equal("Bianchi Srl", F.GrigliaIngresso.Rows(0).Cells(5).Value)
            Assert.Equal("488,00", F.TotaleIngresso.Text)

            F.Stampa.PerformClick()
            Dim Testo As String = TestoAnteprima("Statistiche")
            Assert.Equal("StampaStatistiche", g_ReportStampa)
            Assert.Contains("Rossi Mario", Testo)
            Assert.Contains("1.220,00", Testo)
            Assert.DoesNotContain("Bianchi Srl", Testo)

            F.Dal.Text = "31/12/" & Anno
            F.Al.Text = "01/01/" & Anno
            F.Aggiorna()
            Assert.Equal(0, F.GrigliaUscita.RowCount)
            Assert.Equal(0, F.GrigliaIngresso.RowCount)
            Assert.Equal("", F.TotaleUscita.Text)

            ' Two items bought on the supplier invoice: the incoming articles' print totals their
            ' taxable amounts in its footer.
            Dim Fattura As Integer = CInt(Leggi("Select Indice FROM TabellaDocumenti WHERE CodiceDocumento = 'FAF'"))
            For Each Riga In {New Object() {"A1", 150.0}, New Object() {"A2", 250.0}}
                Leggi("INSERT INTO TabellaArticoli (Codice, Descrizione) VALUES (?, ?)", Riga(0), Riga(0))
                Leggi("INSERT INTO TabellaRighe (IndiceDocumento, CodiceDocumento, Codice, CodiceMagazzino, Articolo, Qta, PrezzoUnitario, Imponibile) VALUES (?, 'FAF', ?, ?, 1, 1, ?, ?)", Fattura, Riga(0), g_CodiceMagazzino, Riga(1), Riga(1))
            Next
            F.Dal.Text = "01/01/" & Anno
            F.Al.Text = "31/12/" & Anno
            F.TipoVisualizzazione.Text = "Articoli (tutti)"
            F.TabControl1.SelectedIndex = 1
            Assert.Equal(2, F.GrigliaIngresso.RowCount)
            F.Stampa.PerformClick()
            Assert.Contains("400,00", TestoAnteprima("Statistiche"))
        Finally
            F.Close()
            ConnessioneDB.Close()
        End Try
    End Sub

End Class
