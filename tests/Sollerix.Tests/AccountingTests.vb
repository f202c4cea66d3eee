' Tests of the accounting jobs (due dates, cash book, VAT register, payments, commissions, turnover). Each builds a new archive with the
' program's own schema code and runs the program's own code on it.
<Collection("Archivio")>
Public Class AccountingTests

    ''' <summary>A new archive (Archivio.Nuovo) with its parameters loaded, as Accedi leaves it.</summary>
    Friend Shared Sub NuovoArchivio()
        Archivio.Nuovo()
        CaricaParametri()
        g_DecimaliValuta = 2
    End Sub

    ''' <summary>
    ''' A3: two open customer due dates are settled at once through F_SaldaPiuScadenze's settlement;
    ''' each becomes Saldata with its payment row, the cash book (A1, which starts the day the
    ''' archive is made) gets the two receipts of today, and
    ''' the open one left untouched stays open.
    ''' </summary>
    <Fact>
    Public Sub ScadenzeSaldateInsiemeVannoInPrimaNota()
        NuovoArchivio()
        Dim Inserisci As New OleDb.OleDbCommand("INSERT INTO TabellaScadenze (Data, Anagrafica, Descrizione255, Riferimento, Avere, ResiduoDaPagare, TotaleImportoPagato, Aperta, Saldata, Insoluta, CodiceBanca, CodicePagamento, EsigibilitaIva, IndiceDocumentoAssociato) VALUES (?, ?, ?, ?, ?, ?, 0, 1, 0, 0, '', '', 'I', 0)", ConnessioneDB)
        For Each Scadenza In {New Object() {New Date(2024, 3, 10), "Rossi Mario", "1", "FT 7/2024", 150.0, 150.0},
                              New Object() {New Date(2024, 4, 10), "Rossi Mario", "2", "FT 7/2024", 99.5, 99.5},
                              New Object() {New Date(2024, 5, 10), "Bianchi Srl", "1", "FT 8/2024", 40.0, 40.0}}
            Inserisci.Parameters.Clear()
            For Each V In Scadenza
                Inserisci.Parameters.AddWithValue("?", V)
            Next
            Inserisci.ExecuteNonQuery()
        Next

        Dim Salda = Sollerix.My.MyProject.Forms.F_SaldaPiuScadenze
        For Each Indice In {1L, 2L}
            Salda.SaldaScadenza(Indice, CDbl(Leggi("Select Avere FROM TabellaScadenze WHERE Indice = ?", Indice)), Today)
        Next

        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaScadenze WHERE Saldata = 1 and Aperta = 0")))
        Assert.Equal(249.5, CDbl(Leggi("Select sum(TotaleImportoPagato) FROM TabellaScadenze WHERE Saldata = 1")))
        Assert.Equal(1, CInt(Leggi("Select Aperta FROM TabellaScadenze WHERE Anagrafica = 'Bianchi Srl'")))
        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaPagamentiScadenza WHERE TipoRecord = 'Manuale'")))
        Assert.Equal(249.5, CDbl(Leggi("Select sum(Entrate) FROM TabellaPrimaNota")))
        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaPrimaNota WHERE Soggetto = 'Rossi Mario'")))
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' A2: two sales invoices of today (100 at 22% and 50 at 10%) written as the document editor
    ''' writes them, with their VAT lines and their movements in the VAT settlement (the program's
    ''' InserisciMovimentoLiquidazioneIva). The yearly VAT register lists both and shows 27,00 of
    ''' VAT due; its sales register print goes to the preview with both invoices' VAT lines.
    ''' </summary>
    <Fact>
    Public Sub RegistroIvaVenditeTotaliEStampa()
        Dim Cartella As String = Archivio.Nuovo()
        CaricaParametri()
        g_DecimaliValuta = 2
        Leggi("UPDATE TabellaConfigurazioni SET LogoFull = 0")
        ' The local print archive, as the login makes and points it.
        Directory.CreateDirectory(Path.GetDirectoryName(g_PercorsoDBLSollerix.Replace("\", "/")))
        Sollerix.My.MyProject.Forms.F_CreazioneAggiornamentoDB.CreaDBLSollerix()
        If ConnessioneDBLSollerix.State = System.Data.ConnectionState.Closed Then ConnessioneDBLSollerix.ConnectionString = StringaConnessioneDBLSollerix
        Dim Codice As String = CStr(Leggi("Select TabellaTipiDiDocumenti.Codice FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice WHERE Attivo = 1 and DocumentoDaTerzi = 0 and RegistroIva = 'Vendite' ORDER BY Ordinamento"))
        For Each Fattura In {New Object() {1, "Rossi Mario", "22", 22.0, 100.0}, New Object() {2, "Bianchi Srl", "10", 10.0, 50.0}}
            Dim Iva As Double = Fattura(4) * Fattura(3) / 100
            Leggi("INSERT INTO TabellaDocumenti (CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, RagioneSociale, TotaleImponibile, TotaleIva, TotaleDocumento, NettoDaPagare, EsigibilitaIva, SplitPayment, DataLiquidazioneIva) VALUES (?, 'Fattura', ?, '', ?, ?, ?, ?, ?, ?, 'Immediata', 0, ?)",
                  Codice, Fattura(0), Today, Fattura(1), Fattura(4), Iva, Fattura(4) + Iva, Fattura(4) + Iva, Today)
            Dim IndiceDocumento As Long = CLng(Leggi("Select max(Indice) FROM TabellaDocumenti"))
            Leggi("INSERT INTO TabellaIvaDelDocumento (IndiceDocumento, Codice, Valore, Imponibile, Importo, EsigibilitaIva) VALUES (?, ?, ?, ?, ?, 'Immediata')", IndiceDocumento, Fattura(2), Fattura(3), Fattura(4), Iva)
            InserisciMovimentoLiquidazioneIva(IndiceDocumento, "Vendita", "", "Fattura", CStr(Fattura(0)), "", Today, Fattura(1), Fattura(4) + Iva, Iva, Iva, "Immediata", "Documento", Today, 0)
        Next

        Dim Registro = Sollerix.My.MyProject.Forms.F_RegistroIva
        Dim Anteprima = Sollerix.My.MyProject.Forms.F_AnteprimaDiStampa
        Dim Pdf As String = Path.Combine(Cartella, "RegistroIvaVendite.pdf")
        ' The start page asked by the print: the proposed 1 is confirmed.
        Dim Pagina As New Timer With {.Interval = 200}
        AddHandler Pagina.Tick, Sub()
                                    For Each Finestra As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If Finestra.GetType() Is GetType(Form) AndAlso Finestra.Text = "Numerazione pagine" Then Finestra.DialogResult = DialogResult.OK
                                    Next
                                End Sub
        Using Risposte As New RispostaAutomatica()
            Registro.Show()
            Registro.Annuale.Checked = True
            Assert.Equal("27,00 €", Registro.IvaADebito.Text)
            Assert.Equal("27,00 €", Registro.IvaDaVersareADebito.Text)
            Pagina.Start()
            Registro.RegistroIvaVenditeToolStripMenuItem.PerformClick()
            Pagina.Stop()
            Assert.Equal("StampaRegistroIva", g_ReportStampa)
            Assert.True(Anteprima.Visible)
            Anteprima.EsportaInPDF(Pdf)
            Anteprima.Close()
            Registro.Close()
        End Using
        ConnessioneDB.Close()
        Dim Testo As String = System.Text.Encoding.GetEncoding(1252).GetString(File.ReadAllBytes(Pdf))
        Assert.Contains("Rossi Mario", Testo)
        Assert.Contains("Bianchi Srl", Testo)
        Assert.Contains("100", Testo)
        Assert.Contains("50", Testo)
    End Sub

    ''' <summary>
    ''' A7: the statement of account of customers: Rossi Mario has two due dates (150 settled, 99,50
    ''' open with 20 paid), Bianchi Srl one of 40 open, and one falls after the chosen date; the
    ''' situation per customer sums amount, paid and still to pay up to that date.
    ''' </summary>
    <Fact>
    Public Sub SituazionePagamentiPerAnagrafica()
        NuovoArchivio()
        For Each Scadenza In {New Object() {New Date(2024, 3, 10), "Rossi Mario", "FT 7/2024", 150.0, 150.0, 1},
                              New Object() {New Date(2024, 4, 10), "Rossi Mario", "FT 7/2024", 99.5, 20.0, 0},
                              New Object() {New Date(2024, 5, 10), "Bianchi Srl", "FT 8/2024", 40.0, 0.0, 0},
                              New Object() {New Date(2024, 9, 10), "Bianchi Srl", "FT 9/2024", 70.0, 0.0, 0}}
            Leggi("INSERT INTO TabellaScadenze (Data, Anagrafica, Riferimento, Avere, Dare, TotaleImportoPagato, ResiduoDaPagare, Saldata, Aperta, Insoluta) VALUES (?, ?, ?, ?, 0, ?, ?, ?, 1, 0)",
                  Scadenza(0), Scadenza(1), Scadenza(2), Scadenza(3), Scadenza(4), CDbl(Scadenza(3)) - CDbl(Scadenza(4)), Scadenza(5))
        Next

        Dim Situazione = Sollerix.My.MyProject.Forms.F_SituazioneCompletaPagamentiAnagrafiche
        Situazione.Show()
        Situazione.Al.Text = "31/05/2024"
        Situazione.Aggiorna.PerformClick()
        Assert.Equal(2, Situazione.Griglia.RowCount)
        Assert.Equal("Bianchi Srl", CStr(Situazione.Griglia.Rows(0).Cells("Anagrafica").Value))
        Assert.Equal(40.0, CDbl(Situazione.Griglia.Rows(0).Cells("DaSaldare").Value), 2)
        Assert.Equal(249.5, CDbl(Situazione.Griglia.Rows(1).Cells("Crediti").Value), 2)
        Assert.Equal(170.0, CDbl(Situazione.Griglia.Rows(1).Cells("Pagato").Value), 2)
        Assert.Equal(79.5, CDbl(Situazione.Griglia.Rows(1).Cells("DaSaldare").Value), 2)
        Assert.Contains("Totale da saldare: 119,50", Situazione.Totali.Text)
        Situazione.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' A8: two invoices of agent 01 this year give 10 and 6 of commission (the second not yet
    ''' matured: 0); one of last year is outside the default period. The commissions window shows
    ''' the year's totals; paying the matured one moves it from "to pay" to "paid".
    ''' </summary>
    <Fact>
    Public Sub ProvvigioniAgentiTotaliEPagamento()
        NuovoArchivio()
        For Each Movimento In {New Object() {1, 1, New Date(Today.Year, 1, 15), "Rossi Mario", 200.0, 10.0, 10.0},
                               New Object() {2, 2, New Date(Today.Year, 1, 20), "Bianchi Srl", 120.0, 6.0, 0.0},
                               New Object() {3, 9, New Date(Today.Year - 1, 12, 20), "Verdi Snc", 100.0, 5.0, 5.0}}
            Leggi("INSERT INTO TabellaMovimentiAgenti (CodiceAgente, Agente, DescrizioneLungaAgente, IndiceDocumento, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, DescrizioneLungaDocumento, IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, DescrizioneLungaCliente, BaseDiCalcolo, Provvigione, ProvvigioneMaturata, ProvvigionePagata) VALUES ('01', 'Neri Luca', '01 - Neri Luca', ?, 'FT', 'Fattura', ?, '', ?, ?, 0, '', ?, ?, ?, ?, ?, 0)",
                  Movimento(0), Movimento(1), Movimento(2), "FT - Fattura N°" & Movimento(1), Movimento(3), Movimento(3), Movimento(4), Movimento(5), Movimento(6))
        Next

        Dim Provvigioni = Sollerix.My.MyProject.Forms.F_ProvvigioniAgenti
        Provvigioni.Show()
        Assert.Equal(2, Provvigioni.Griglia.RowCount)
        Assert.Equal("16,00 €", Provvigioni.TotaleProvvigioni.Text)
        Assert.Equal("10,00 €", Provvigioni.TotaleProvvigioniMaturate.Text)
        Assert.Equal("6,00 €", Provvigioni.TotaleProvvigioniDaMaturare.Text)
        Assert.Equal("10,00 €", Provvigioni.TotaleProvvigioniDaPagare.Text)
        Provvigioni.ImpostaProvvigioneComePagata(CLng(Leggi("Select Indice FROM TabellaMovimentiAgenti WHERE NumeroDocumento = 1")))
        Provvigioni.CalcolaTotaleProvvigioni()
        Assert.Equal("10,00 €", Provvigioni.TotaleProvvigioniPagate.Text)
        Assert.Equal("0,00 €", Provvigioni.TotaleProvvigioniDaPagare.Text)
        Provvigioni.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' A10: the customers' turnover list of this year: Rossi Mario has two invoices (100 + 50 taxable),
    ''' Bianchi Srl one (40), and an invoice of last year is left out. A period that ends before it
    ''' starts is refused with a message and leaves the list as it was.
    ''' </summary>
    <Fact>
    Public Sub ElencoClientiFornitoriFatturato()
        NuovoArchivio()
        Dim Codice As String = CStr(Leggi("Select TabellaTipiDiDocumenti.Codice FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice WHERE Attivo = 1 and DocumentoDaTerzi = 0 and CreaCredito = 1 ORDER BY Ordinamento"))
        For Each Fattura In {New Object() {"C001", "Rossi Mario", "01234567890", New Date(Today.Year, 1, 10), 100.0},
                             New Object() {"C001", "Rossi Mario", "01234567890", New Date(Today.Year, 2, 10), 50.0},
                             New Object() {"C002", "Bianchi Srl", "09876543210", New Date(Today.Year, 3, 10), 40.0},
                             New Object() {"C002", "Bianchi Srl", "09876543210", New Date(Today.Year - 1, 3, 10), 500.0}}
            Leggi("INSERT INTO TabellaDocumenti (CodiceDocumento, TipoDocumento, DataDocumento, CodiceAnagrafica, RagioneSociale, PartitaIva, CodiceFiscale, TotaleImponibileAssoluto, TotaleIvaAssoluto, TotaleDocumentoAssoluto) VALUES (?, 'Fattura', ?, ?, ?, ?, '', ?, ?, ?)",
                  Codice, Fattura(3), Fattura(0), Fattura(1), Fattura(2), Fattura(4), CDbl(Fattura(4)) * 0.22, CDbl(Fattura(4)) * 1.22)
        Next

        Dim Elenco = Sollerix.My.MyProject.Forms.F_ElencoClientiFornitori
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            Elenco.Show()
            Assert.Equal(2, Elenco.Griglia.RowCount)
            Assert.Equal("Bianchi Srl", CStr(Elenco.Griglia.Rows(0).Cells("RagioneSociale").Value))
            Assert.Equal(150.0, CDbl(Elenco.Griglia.Rows(1).Cells("Imponibile").Value), 2)
            Assert.Equal(183.0, CDbl(Elenco.Griglia.Rows(1).Cells("Totale").Value), 2)
            Assert.Contains("Imponibile: 190,00", Elenco.Totali.Text)
            Elenco.Dal.Text = "31/12/" & Today.Year
            Elenco.Al.Text = "01/01/" & Today.Year
            Elenco.Aggiorna.PerformClick()
            Assert.Single(Risposte.Titoli)
            Assert.Equal(2, Elenco.Griglia.RowCount)
            Elenco.Close()
        End Using
        ConnessioneDB.Close()
    End Sub

End Class
