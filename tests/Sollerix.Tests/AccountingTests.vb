' Tests of the accounting jobs (due dates, cash book, VAT register, payments, bank receipts, withholding taxes, reminders, commissions, turnover). Each builds a new archive with the
' program's own schema code and runs the program's own code on it.
<Collection("Archivio")>
Public Class AccountingTests

    ''' <summary>A new archive opened as the login opens it (Archivio.Nuovo).</summary>
    Friend Shared Sub NuovoArchivio(Optional PrimaDellAccesso As Action = Nothing)
        Archivio.Nuovo(PrimaDellAccesso)
    End Sub

    ''' <summary>The width of a grid's visible columns (and row headers): what it shows without scrolling sideways.</summary>
    Friend Shared Function LarghezzaColonne(Griglia As DataGridView) As Integer
        Return Griglia.Columns.Cast(Of DataGridViewColumn)().Where(Function(C) C.Visible).Sum(Function(C) C.Width) + If(Griglia.RowHeadersVisible, Griglia.RowHeadersWidth, 0)
    End Function

    ''' <summary>
    ''' A3: two open customer due dates are settled at once in F_SaldaPiuScadenze, opened from the
    ''' schedule; each becomes Saldata with its payment row, the cash book (A1, which starts the day
    ''' the archive is made) gets the two receipts of today, the open one left untouched stays open
    ''' and is the only one the schedule lists once the window closes.
    ''' </summary>
    <Fact>
    Public Sub ScadenzeSaldateInsiemeVannoInPrimaNota()
        NuovoArchivio()
        Dim Inserisci As New OleDb.OleDbCommand("INSERT INTO TabellaScadenze (Data, Anagrafica, Descrizione255, Riferimento, Avere, ResiduoDaPagare, TotaleImportoPagato, Aperta, Saldata, Insoluta, Visibile, CodiceBanca, CodicePagamento, EsigibilitaIva, IndiceDocumentoAssociato) VALUES (?, ?, ?, ?, ?, ?, 0, 1, 0, 0, 1, '', '', 'I', 0)", ConnessioneDB)
        For Each Scadenza In {New Object() {New Date(2024, 3, 10), "Rossi Mario", "1", "FT 7/2024", 150.0, 150.0},
                              New Object() {New Date(2024, 4, 10), "Rossi Mario", "2", "FT 7/2024", 99.5, 99.5},
                              New Object() {New Date(2024, 5, 10), "Bianchi Srl", "1", "FT 8/2024", 40.0, 40.0}}
            Inserisci.Parameters.Clear()
            For Each V In Scadenza
                Inserisci.Parameters.AddWithValue("?", V)
            Next
            Inserisci.ExecuteNonQuery()
        Next

        ' From the schedule's menu: Rossi Mario's two are ticked and settled; once closed, the
        ' schedule lists only the open one.
        Dim Scadenzario = Sollerix.My.MyProject.Forms.F_Scadenzario
        Scadenzario.Show()
        Assert.Equal(3, Scadenzario.Griglia.RowCount)
        ' The customer's column fills the room the hidden columns leave.
        Assert.InRange(LarghezzaColonne(Scadenzario.Griglia), Scadenzario.Griglia.ClientSize.Width - 25, Scadenzario.Griglia.ClientSize.Width)
        Scadenzario.PagaScadenzeClienteToolStripMenuItem.PerformClick()
        Dim Salda = Sollerix.My.MyProject.Forms.F_SaldaPiuScadenze
        Salda.Anagrafica.SelectedItem = "Rossi Mario"
        Salda.SelezionaTutte.PerformClick()
        Using New RispostaAutomatica(DialogResult.Yes)
            Salda.Salda.PerformClick()
        End Using
        Salda.Close()
        Assert.Equal("Bianchi Srl", CStr(Scadenzario.Griglia.Rows.Cast(Of DataGridViewRow)().Single().Cells("Anagrafica").Value))
        Scadenzario.Close()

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
    ''' VAT due; its sales register print goes to the preview with both invoices' VAT lines, and the
    ''' settlement print names its 27,00 as the VAT to pay.
    ''' </summary>
    <Fact>
    Public Sub RegistroIvaVenditeTotaliEStampa()
        Archivio.Nuovo()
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
        Dim Testo As String = ""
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
            Assert.Equal("StampaRegistroIva", g_ReportStampa)
            Testo = TestoAnteprima("RegistroIvaVendite")
            ' The settlement print says what its balance is: the VAT to pay.
            Registro.LiquidazioneIvaToolStripMenuItem.PerformClick()
            Pagina.Stop()
            Dim Liquidazione As String = TestoAnteprima("LiquidazioneIva")
            Assert.Contains("Tot. iva da versare:", Liquidazione)
            Assert.Contains("27,00", Liquidazione)
            Registro.Close()
        End Using
        ConnessioneDB.Close()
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
    ''' the year's totals; paying the matured one moves it from "to pay" to "paid" and out of the
    ''' list of the unpaid. An invoice of an agent paid "Al saldo" matures in proportion to what is
    ''' settled, whichever of its due dates is settled first.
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
        Assert.InRange(LarghezzaColonne(Provvigioni.Griglia), Provvigioni.Griglia.ClientSize.Width - 25, Provvigioni.Griglia.ClientSize.Width)
        Assert.Equal("16,00 €", Provvigioni.TotaleProvvigioni.Text)
        Assert.Equal("10,00 €", Provvigioni.TotaleProvvigioniMaturate.Text)
        Assert.Equal("6,00 €", Provvigioni.TotaleProvvigioniDaMaturare.Text)
        Assert.Equal("10,00 €", Provvigioni.TotaleProvvigioniDaPagare.Text)
        Provvigioni.ImpostaProvvigioneComePagata(CLng(Leggi("Select Indice FROM TabellaMovimentiAgenti WHERE NumeroDocumento = 1")))
        Provvigioni.CalcolaTotaleProvvigioni()
        Assert.Equal("10,00 €", Provvigioni.TotaleProvvigioniPagate.Text)
        Assert.Equal("0,00 €", Provvigioni.TotaleProvvigioniDaPagare.Text)
        ' Reopened, the paid commission (Rossi) shows ticked, the other not.
        Provvigioni.Close()
        Provvigioni = Sollerix.My.MyProject.Forms.F_ProvvigioniAgenti
        Provvigioni.Show()
        Assert.Equal(New Object() {False, True}, Provvigioni.Griglia.Rows.Cast(Of DataGridViewRow)().OrderBy(Function(R) CStr(R.Cells("DescrizioneLungaCliente").Value)).Select(Function(R) R.Cells("ProvvigionePagata").FormattedValue))
        ' "Nascondi provvigioni pagate" lists only the unpaid one.
        Provvigioni.NascondiProvvigioniPagate.Checked = True
        GetType(F_ProvvigioniAgenti).GetMethod("NascondiProvvigioniPagate_MouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Provvigioni, {Nothing, Nothing})
        Assert.Equal("Bianchi Srl", CStr(Provvigioni.Griglia.Rows.Cast(Of DataGridViewRow)().Single().Cells("DescrizioneLungaCliente").Value))
        Provvigioni.Close()

        ' Agent 02 matures "Al saldo del documento": of invoice 4 (200, commission 10, two due dates
        ' of 100) only the second is settled in F_SaldaPiuScadenze, so half the commission matures.
        Leggi("INSERT INTO TabellaAgenti (Codice, Agente, TipoProvvigione) VALUES ('02', 'Gialli Ugo', 'Al saldo del documento')")
        Leggi("INSERT INTO TabellaDocumenti (Indice, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, RagioneSociale, TotaleDocumento, NettoDaPagare) VALUES (10, 'FA', 'Fattura', 4, '', ?, 'Gialli Spa', 200, 200)", New Date(Today.Year, 2, 1))
        Leggi("INSERT INTO TabellaMovimentiAgenti (CodiceAgente, Agente, IndiceDocumento, CodiceDocumento, NumeroDocumento, DataDocumento, RagioneSociale, BaseDiCalcolo, Provvigione, ProvvigionePagata) VALUES ('02', 'Gialli Ugo', 10, 'FA', 4, ?, 'Gialli Spa', 200, 10, 0)", New Date(Today.Year, 2, 1))
        For Each Mese In {3, 4}
            Leggi("INSERT INTO TabellaScadenze (Data, Anagrafica, Riferimento, Avere, ResiduoDaPagare, TotaleImportoPagato, Aperta, Saldata, Insoluta, Visibile, CodiceBanca, CodicePagamento, EsigibilitaIva, IndiceDocumentoAssociato) VALUES (?, 'Gialli Spa', 'FT 4', 100, 100, 0, 1, 0, 0, 1, '', '', 'I', 10)", New Date(Today.Year, Mese, 1))
        Next
        Dim Scadenzario = Sollerix.My.MyProject.Forms.F_Scadenzario
        Scadenzario.Show()
        Scadenzario.PagaScadenzeClienteToolStripMenuItem.PerformClick()
        Dim Salda = Sollerix.My.MyProject.Forms.F_SaldaPiuScadenze
        Salda.Anagrafica.SelectedItem = "Gialli Spa"
        Salda.Griglia.Rows(1).Cells("Seleziona").Value = True
        Using New RispostaAutomatica(DialogResult.Yes)
            Salda.Salda.PerformClick()
        End Using
        Salda.Close()
        Scadenzario.Close()
        Assert.Equal(5.0, CDbl(Leggi("Select ProvvigioneMaturata FROM TabellaMovimentiAgenti WHERE CodiceAgente = '02'")), 2)
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' A10: the customers' turnover list of this year: Rossi Mario has two invoices (100 + 50 taxable),
    ''' Bianchi Srl one (40), and an invoice of last year is left out; list and print go by code. A
    ''' period that ends before it starts is refused with a message and leaves the list as it was.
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
            Assert.Equal("Rossi Mario", CStr(Elenco.Griglia.Rows(0).Cells("RagioneSociale").Value))
            Assert.Equal(150.0, CDbl(Elenco.Griglia.Rows(0).Cells("Imponibile").Value), 2)
            Assert.Equal(183.0, CDbl(Elenco.Griglia.Rows(0).Cells("Totale").Value), 2)
            Assert.Contains("Imponibile: 190,00", Elenco.Totali.Text)
            ' The print lists them in the same order, by code (no header clicked yet).
            Elenco.StampaElenco.PerformClick()
            Dim Testo As String = TestoAnteprima("ElencoClienti")
            Assert.True(Testo.IndexOf("Rossi Mario") < Testo.IndexOf("Bianchi Srl"))
            Elenco.Dal.Text = "31/12/" & Today.Year
            Elenco.Al.Text = "01/01/" & Today.Year
            Elenco.Aggiorna.PerformClick()
            Assert.Single(Risposte.Titoli)
            Assert.Equal(2, Elenco.Griglia.RowCount)
            Elenco.Close()
        End Using
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' A4: three RiBa due dates on the own bank BP (two in March, one in May). F_RiBa refuses a
    ''' period that ends before it starts; March on BP lists two, both are ticked (RibaSelezionata),
    ''' exported as a CBI file, printed (StampaRiba with both customers and the 250,00 total), then marked EsportataStampata
    ''' and hidden from the list.
    ''' </summary>
    <Fact>
    Public Sub RiBaSelezionateStampateEMarcate()
        NuovoArchivio(Sub() Leggi("INSERT INTO TabellaBanche (Codice, Banca, Agenzia, Iban, Bic, Attiva) VALUES ('BP', 'Banca Prova', 'Roma', 'IT60X0542811101000000123456', '', 1)"))
        For Each Ricevuta In {New Object() {New Date(2024, 3, 10), "Rossi Mario", 150.0}, New Object() {New Date(2024, 3, 20), "Bianchi Srl", 100.0}, New Object() {New Date(2024, 5, 10), "Verdi Snc", 70.0}}
            Leggi("INSERT INTO TabellaRiba (DataScadenza, RagioneSociale, RiferimentoDocumento, NumeroScadenza, ImportoScadenza, TotaleDocumento, CodiceBancaPropria, BancaCliente, IbanBancaCliente, RibaSelezionata, EsportataStampata) VALUES (?, ?, 'Fattura N° 1 del 01/02/2024', 'Unica scadenza', ?, ?, 'BP', 'Banca Cliente', 'IT02L1234512345123456789012', 0, 0)", Ricevuta(0), Ricevuta(1), Ricevuta(2), Ricevuta(2))
        Next

        Dim RiBa = Sollerix.My.MyProject.Forms.F_RiBa
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            RiBa.Show()
            Assert.Equal(3, RiBa.Griglia.RowCount)
            Assert.Equal("Cliente", RiBa.Griglia.Columns("RagioneSociale").HeaderText)
            RiBa.Dal.Text = "31/03/2024"
            RiBa.Al.Text = "01/03/2024"
            RiBa.Aggiorna.PerformClick()
            Assert.Single(Risposte.Titoli)
            Assert.Equal(3, RiBa.Griglia.RowCount)
            RiBa.Dal.Text = "01/03/2024"
            RiBa.Al.Text = "31/03/2024"
            RiBa.Aggiorna.PerformClick()
            RiBa.CodiceBanca.SelectedItem = "BP"
            Assert.Equal("Banca Prova", RiBa.Banca.Text)
            Assert.Equal(2, RiBa.Griglia.RowCount)
            RiBa.SelezionaTutte.PerformClick()
            Assert.Contains("250,00", RiBa.TotaleSelezionate.Text)
            Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaRiba WHERE RibaSelezionata = 1")))
            ' The CBI file (past the demo gate of Esporta): header, 7 records per receipt, footer.
            Dim Cbi As String = Path.Combine(Path.GetDirectoryName(g_DBNome), "RiBa.txt")
            Assert.Equal(2, RiBa.EsportaRiba(Cbi))
            Dim Record As String() = File.ReadAllLines(Cbi)
            Assert.Equal(16, Record.Length)
            Assert.All(Record, Sub(R) Assert.Equal(120, R.Length))
            Assert.StartsWith(" 14000000" & "1" & Space(12) & "10032430000" & "0000000015000-0542811101", Record(1))
            Assert.Contains("Bianchi Srl", Record(10))
            Assert.StartsWith(" EF", Record(15))
            Assert.Contains("0000002" & "000000000025000", Record(15))
            RiBa.Stampa.PerformClick()
            Assert.Single(Risposte.Titoli)
        End Using
        Assert.Equal("StampaRiba", g_ReportStampa)
        Dim Testo As String = TestoAnteprima("RiBa")
        Assert.Contains("Rossi Mario", Testo)
        Assert.Contains("Bianchi Srl", Testo)
        Assert.DoesNotContain("Verdi Snc", Testo)
        Assert.Contains("250,00", Testo)
        ' The instalment, as the documents name a single one, on one line of its box.
        Assert.Contains("(Unica scadenza) Tj", Testo)
        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaRiba WHERE EsportataStampata = 1 and RibaSelezionata = 0")))
        Assert.Equal(0, RiBa.Griglia.RowCount)
        RiBa.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' A5: withholding taxes of two issued invoices (20 and 10) and one received (5), and the
    ''' Enasarco of one issued invoice (8,50). F_Ritenute totals them by side; "Pagata" on the first
    ''' writes RitenutaPagata and moves 20 to paid; the print lists the three documents. F_Enasarco
    ''' prints its own.
    ''' </summary>
    <Fact>
    Public Sub RitenuteEEnasarcoPagateEStampate()
        NuovoArchivio()
        Dim Emessa As String = CStr(Leggi("Select TabellaTipiDiDocumenti.Codice FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice WHERE Attivo = 1 and DocumentoDaTerzi = 0 and CreaCredito = 1 ORDER BY Ordinamento"))
        Dim Ricevuta As String = CStr(Leggi("Select TabellaTipiDiDocumenti.Codice FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice WHERE Attivo = 1 and DocumentoDaTerzi = 1 and CreaDebito = 1 ORDER BY Ordinamento"))
        For Each Documento In {New Object() {Emessa, 1, New Date(2024, 2, 1), "Rossi Mario", 20.0, 8.5}, New Object() {Emessa, 2, New Date(2024, 2, 5), "Bianchi Srl", 10.0, 0.0}, New Object() {Ricevuta, 7, New Date(2024, 2, 9), "Avv. Neri", 5.0, 0.0}}
            Leggi("INSERT INTO TabellaDocumenti (CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, RagioneSociale, TotaleDocumento, TotaleRitenuta, RitenutaPagata, TotaleEnasarco, EnasarcoPagato) VALUES (?, 'Fattura', ?, '', ?, ?, 100, ?, 0, ?, 0)", Documento(0), Documento(1), Documento(2), Documento(3), Documento(4), Documento(5))
        Next

        Dim Ritenute = Sollerix.My.MyProject.Forms.F_Ritenute
        Ritenute.Show()
        Assert.Equal(2, Ritenute.GrigliaUscita.RowCount)
        Assert.Equal("Cliente / Fornitore", Ritenute.GrigliaUscita.Columns("RagioneSociale").HeaderText)
        Assert.Equal("30,00", Ritenute.TotaleUscita.Text)
        Assert.Equal("5,00", Ritenute.TotaleIngressoDaSaldare.Text)
        ' The user ticks "Pagata" on Rossi Mario's invoice.
        Ritenute.GrigliaUscita.Rows(0).Cells("Pagato").Value = True
        GetType(F_ImportiDocumentiDaPagare).GetMethod("Griglia_CellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ritenute, {Ritenute.GrigliaUscita, New DataGridViewCellEventArgs(Ritenute.GrigliaUscita.Columns("Pagato").Index, 0)})
        Assert.Equal(1, CInt(Leggi("Select RitenutaPagata FROM TabellaDocumenti WHERE RagioneSociale = 'Rossi Mario'")))
        Assert.Equal("20,00", Ritenute.TotaleUscitaSaldato.Text)
        Assert.Equal("10,00", Ritenute.TotaleUscitaDaSaldare.Text)
        Ritenute.Stampa.PerformClick()
        Assert.Equal("StampaRitenuteDAcconto", g_ReportStampa)
        Dim Testo As String = TestoAnteprima("Ritenute")
        Assert.Contains("Rossi Mario", Testo)
        Assert.Contains("Bianchi Srl", Testo)
        Assert.Contains("Avv. Neri", Testo)
        Ritenute.Close()

        Dim Enasarco = Sollerix.My.MyProject.Forms.F_Enasarco
        Enasarco.Show()
        Assert.Equal(1, Enasarco.GrigliaUscita.RowCount)
        Assert.Equal("8,50", Enasarco.TotaleUscitaDaSaldare.Text)
        Enasarco.Stampa.PerformClick()
        Assert.Equal("StampaEnasarco", g_ReportStampa)
        Testo = TestoAnteprima("Enasarco")
        Assert.Contains("Rossi Mario", Testo)
        Assert.Contains("8,50", Testo)
        Enasarco.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' A6: Rossi Mario has two overdue open due dates, Bianchi Srl one, and one of Rossi is not yet
    ''' due. A template is saved; ticking due dates of two customers is refused; Rossi's two are
    ''' printed as one reminder (StampaSollecitoPagamento with the letter, both due dates and their
    ''' total) and each is logged once in TabellaSollecitiPagamenti.
    ''' </summary>
    <Fact>
    Public Sub SollecitoStampatoERegistrato()
        NuovoArchivio()
        Leggi("INSERT INTO TabellaAnagrafiche (RagioneSociale, Indirizzo, Cap, Comune, Provincia, Stato, Cliente, Attiva) VALUES ('Rossi Mario', 'Via Roma 1', '00100', 'Roma', 'RM', 'Italia', 1, 1)")
        Dim Rossi As Integer = CInt(Leggi("Select Indice FROM TabellaAnagrafiche WHERE RagioneSociale = 'Rossi Mario'"))
        For Each Scadenza In {New Object() {Today.AddDays(-40), Rossi, "Rossi Mario", "FT 7/2024", 150.0}, New Object() {Today.AddDays(-10), Rossi, "Rossi Mario", "FT 9/2024", 99.5},
                              New Object() {Today.AddDays(-20), 0, "Bianchi Srl", "FT 8/2024", 40.0}, New Object() {Today.AddDays(30), Rossi, "Rossi Mario", "FT 10/2024", 70.0}}
            Leggi("INSERT INTO TabellaScadenze (Data, IndiceAnagrafica, Anagrafica, Riferimento, Avere, ResiduoDaPagare, Aperta, Saldata, Insoluta) VALUES (?, ?, ?, ?, ?, ?, 1, 0, 0)", Scadenza(0), Scadenza(1), Scadenza(2), Scadenza(3), Scadenza(4), Scadenza(4))
        Next

        Dim Solleciti = Sollerix.My.MyProject.Forms.F_SollecitiPagamenti
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            Solleciti.Show()
            Assert.Equal(3, Solleciti.Griglia.RowCount)
            Solleciti.Nome.Text = "Primo sollecito"
            Solleciti.CorpoDaInviare.Text = "Gentile cliente, risultano scadute le seguenti fatture."
            Solleciti.InserisciTotale.Checked = True
            Solleciti.SalvaModello.PerformClick()
            Assert.Equal(1, CInt(Leggi("Select count(*) FROM TabellaModelliSollecitoPagamento WHERE Nome = 'Primo sollecito'")))
            For Each Riga As DataGridViewRow In Solleciti.Griglia.Rows
                Riga.Cells("Seleziona").Value = True
            Next
            Solleciti.Stampa.PerformClick()
            Assert.Single(Risposte.Titoli)
            Solleciti.Anagrafica.SelectedItem = "Rossi Mario"
            Assert.Equal(2, Solleciti.Griglia.RowCount)
            For Each Riga As DataGridViewRow In Solleciti.Griglia.Rows
                Riga.Cells("Seleziona").Value = True
            Next
            Solleciti.Stampa.PerformClick()
            Assert.Single(Risposte.Titoli)
        End Using
        Assert.Equal("StampaSollecitoPagamento", g_ReportStampa)
        Dim Testo As String = TestoAnteprima("Sollecito")
        Assert.Contains("risultano scadute", Testo)
        Assert.Contains("Via Roma 1", Testo)
        Assert.Contains("FT 7/2024", Testo)
        Assert.Contains("FT 9/2024", Testo)
        ' The total after its euro sign (octal 200 in the PDF's WinAnsi text).
        Assert.Contains("\200 249,50", Testo)
        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaSollecitiPagamenti")))
        Assert.Equal(1, CInt(Solleciti.Griglia.Rows(0).Cells("Solleciti").Value))
        Solleciti.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' A1: the cash book refuses a movement without amount, then takes an income of 100 and an
    ''' expense of 30,50 typed in F_PrimaNota; the totals shown give 69,50 and the print lists both.
    ''' </summary>
    <Fact>
    Public Sub PrimaNotaMovimentiTotaliEStampa()
        NuovoArchivio()
        Dim PrimaNota = Sollerix.My.MyProject.Forms.F_PrimaNota
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            PrimaNota.Show()
            ' Mono clicks a button only once its window has been drawn.
            Application.DoEvents()
            For Each Movimento In {New Object() {"Incasso fattura 7", "Rossi Mario", "", ""}, New Object() {"Incasso fattura 7", "Rossi Mario", "100", ""}, New Object() {"Carta per stampante", "Cartoleria Bianchi", "", "30,50"}}
                PrimaNota.Data.Text = FormatDateTime(Today, DateFormat.ShortDate)
                PrimaNota.Descrizione.Text = CStr(Movimento(0))
                PrimaNota.Soggetto.Text = CStr(Movimento(1))
                PrimaNota.Entrate.Text = CStr(Movimento(2))
                PrimaNota.Uscite.Text = CStr(Movimento(3))
                PrimaNota.Inserisci.PerformClick()
            Next
            Assert.Single(Risposte.Titoli)
        End Using
        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaPrimaNota")))
        Assert.Equal(2, PrimaNota.Griglia.RowCount)
        ' Every column, Uscite and the delete one too, is in view, each under its entry box.
        Assert.True(LarghezzaColonne(PrimaNota.Griglia) <= PrimaNota.Griglia.ClientSize.Width)
        Assert.InRange(PrimaNota.Griglia.Left + PrimaNota.Griglia.GetColumnDisplayRectangle(PrimaNota.Griglia.Columns("Descrizione").Index, False).Left - PrimaNota.Descrizione.Left, -5, 5)
        Assert.Equal(69.5, ConvertiInNumero(PrimaNota.TotaleSaldoVisualizzati.Text), 2)
        PrimaNota.Stampa.PerformClick()
        Assert.Equal("StampaPrimaNota", g_ReportStampa)
        Dim Testo As String = TestoAnteprima("PrimaNota")
        Assert.Contains("Incasso fattura 7", Testo)
        Assert.Contains("Carta per stampante", Testo)
        Assert.Contains("69,50", Testo)
        PrimaNota.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' A3: two due dates typed in F_InserimentoScadenza, opened from the schedule (a first try
    ''' without amount is refused; the second gets a payment of 9,50 on account in the same dialog);
    ''' the schedule lists each as the dialog closes, and the first is settled from its "Saldata"
    ''' menu: it has its payment row and its receipt in the cash book, the other stays open.
    ''' </summary>
    <Fact>
    Public Sub ScadenzeInseriteESaldateDalloScadenzario()
        NuovoArchivio()
        Dim Scadenzario = Sollerix.My.MyProject.Forms.F_Scadenzario
        Scadenzario.Show()
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            For Each Scadenza In {New Object() {"10/03/2024", "Rossi Mario", "150"}, New Object() {"10/04/2024", "Bianchi Srl", "99,50"}}
                ' Inserisci scadenza opens the dialog; its save closes it and the schedule lists the new one.
                Dim Orologio As New Timer With {.Interval = 100}
                AddHandler Orologio.Tick, Sub()
                                              Dim Inserimento = Application.OpenForms.OfType(Of F_InserimentoScadenza)().FirstOrDefault()
                                              If Inserimento Is Nothing OrElse Not Inserimento.Visible Then Exit Sub
                                              Orologio.Stop()
                                              Inserimento.Data.Text = CStr(Scadenza(0))
                                              Inserimento.Anagrafica.Text = CStr(Scadenza(1))
                                              Inserimento.Riferimento.Text = "FT 7/2024"
                                              Inserimento.AbilitaAvere.Checked = True
                                              Inserimento.AggiornaResiduoETotalePagato()
                                              Inserimento.Inserisci.PerformClick()
                                              Inserimento.Avere.Text = CStr(Scadenza(2))
                                              Inserimento.AggiornaResiduoETotalePagato()
                                              If CStr(Scadenza(1)) = "Bianchi Srl" Then Inserimento.DataPagamento.Text = FormatDateTime(Today, DateFormat.ShortDate) : Inserimento.ImportoPagamento.Text = "9,50" : Inserimento.InserisciPagamento.PerformClick()
                                              Inserimento.Inserisci.PerformClick()
                                          End Sub
                Orologio.Start()
                Scadenzario.InserisciScadenza.PerformClick()
                Orologio.Dispose()
                Assert.Equal(CStr(Scadenza(1)), CStr(Scadenzario.Griglia.Rows.Cast(Of DataGridViewRow)().Last().Cells("Anagrafica").Value))
            Next
            ' Each first try, without amount, is refused.
            Assert.Equal(2, Risposte.Titoli.Count)
        End Using
        Assert.Equal(240.0, CDbl(Leggi("Select sum(ResiduoDaPagare) FROM TabellaScadenze WHERE Aperta = 1")), 2)
        Assert.Equal(2, Scadenzario.Griglia.RowCount)
        Scadenzario.Griglia.Rows(0).Cells(15).Value = True
        ' The settlement date asked: today, as proposed.
        Dim DataSaldo As New Timer With {.Interval = 200}
        AddHandler DataSaldo.Tick, Sub()
                                       For Each Finestra As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If Finestra.GetType() Is GetType(Form) AndAlso Finestra.Text = "Data saldo" Then Finestra.DialogResult = DialogResult.OK
                                       Next
                                   End Sub
        Using Risposte As New RispostaAutomatica(DialogResult.Yes)
            DataSaldo.Start()
            Scadenzario.SaldataToolStripMenuItem.PerformClick()
            DataSaldo.Stop()
        End Using
        Assert.Equal(1, CInt(Leggi("Select Saldata FROM TabellaScadenze WHERE Anagrafica = 'Rossi Mario'")))
        Assert.Equal(1, CInt(Leggi("Select Aperta FROM TabellaScadenze WHERE Anagrafica = 'Bianchi Srl'")))
        Assert.Equal(159.5, CDbl(Leggi("Select sum(ImportoPagamento) FROM TabellaPagamentiScadenza")), 2)
        Assert.Equal(159.5, CDbl(Leggi("Select sum(Entrate) FROM TabellaPrimaNota")), 2)
        Scadenzario.Close()
        ConnessioneDB.Close()
    End Sub

End Class
