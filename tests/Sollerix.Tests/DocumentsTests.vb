' Tests of the documents jobs (D1-D13). Each builds a new archive with the program's own schema
' code, then drives the document editor F_Documenti (and the forms around it) as the user does.
Public Class DocumentsTests

    ''' <summary>
    ''' A new archive opened as the login opens it (Archivio.Nuovo), with two items with different
    ''' VAT rates (22% and 10%) stocked in the warehouse in use.
    ''' </summary>
    Private Shared Sub NuovoArchivio()
        Archivio.Nuovo()
        g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = True
        ArticoliInMagazzino()
    End Sub

    ''' <summary>Two items with different VAT rates (22% and 10%), stocked 50 each in the warehouse in use.</summary>
    Friend Shared Sub ArticoliInMagazzino()
        For Each Articolo In {New Object() {"ART22", "Trapano a percussione", "22", 100.0},
                              New Object() {"ART10", "Libro tecnico", "10", 20.0}}
            Leggi("INSERT INTO TabellaArticoli (Codice, Descrizione, Descrizione255, UM, CodiceIva, PrezzoVendita1, PrezzoAcquisto, ArticoloAttivo, Tipologia, Qta) VALUES (?, ?, ?, 'pz', ?, ?, ?, 1, 'Articolo', 50)",
                  Articolo(0), Articolo(1), Articolo(1), Articolo(2), Articolo(3), CDbl(Articolo(3)) / 2)
            Leggi("INSERT INTO TabellaMagazziniAssociataArticoli (CodiceArticoloAssociato, CodiceMagazzino, Qta, Attivo) VALUES (?, ?, 50, 1)", Articolo(0), g_CodiceMagazzino)
            ' The stock is the sum of the item's movements: a load of 50.
            Leggi("INSERT INTO TabellaMovimentiArticoli (Codice, CodiceMagazzino, Carica) VALUES (?, ?, 50)", Articolo(0), g_CodiceMagazzino)
        Next
    End Sub

    ''' <summary>The code of an active sales document type that creates a credit and unloads stock (an invoice).</summary>
    Private Shared Function CodiceFattura() As String
        Return CStr(Leggi("Select TabellaTipiDiDocumenti.Codice FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice WHERE Attivo = 1 and DocumentoDaTerzi = 0 and CreaCredito = 1 and ScaricaMagazzino = 1 ORDER BY Ordinamento"))
    End Function

    ''' <summary>
    ''' A new document (an invoice unless another type is given) open in F_Documenti, as from the
    ''' main window's new document: two lines typed by item code (2 x 100 at 22%, 3 x 20 at 10%), the
    ''' totals computed, no customer yet.
    ''' </summary>
    Private Shared Function FatturaCompilata(Optional Codice As String = "") As F_Documenti
        NuovoArchivio()
        If Codice = "" Then Codice = CodiceFattura()
        Dim F = Sollerix.My.MyProject.Forms.F_Documenti
        g_CodiceDocumentoSelezionatoInGrigliaAvvio = Codice
        F.Show()
        Assert.Equal(Codice, F.CodiceDocumento.Text)

        For Each Riga In {New Object() {"ART22", 2.0, 100.0, "22"}, New Object() {"ART10", 3.0, 20.0, "10"}}
            ScriviRiga(F, CStr(Riga(0)), CDbl(Riga(1)))
            Dim R As Integer = F.Righe.RowCount - 2
            ' The typed code's lookup fills price, VAT code and the warehouse in use.
            Assert.Equal(CDbl(Riga(2)), ConvertiInNumero(F.Righe.Rows(R).Cells(F_Documenti.NumColPrezzoUnitario).FormattedValue))
            Assert.Equal(Riga(3), F.Righe.Rows(R).Cells(F_Documenti.NumColCodiceIva).FormattedValue)
            Assert.Equal("01 - Magazzino 01", F.Righe.Rows(R).Cells(F_Documenti.NumColCodiceMagazzino).FormattedValue)
        Next
        Return F
    End Function

    ''' <summary>
    ''' A line typed into the grid's empty last row as the user types it: the item code, Invio (the
    ''' lookup fills description, price and VAT code and moves to the quantity), the quantity, Invio.
    ''' </summary>
    Friend Shared Sub ScriviRiga(F As F_Documenti, Codice As String, Quantita As Double)
        Dim R As Integer = F.Righe.RowCount - 1
        Assert.True(F.Righe.Rows(R).IsNewRow, "the grid has no empty row to type into")
        ScriviCella(F.Righe, F_Documenti.NumColCodice, R, Codice)
        Do While F.TimerColonnaQta.Enabled
            Application.DoEvents()
        Loop
        ScriviCella(F.Righe, F_Documenti.NumColQta, R, FormatNumber(Quantita, 2))
    End Sub

    ''' <summary>
    ''' Text typed into a cell of a lines grid (the keys make the cell dirty), then Invio as the box
    ''' being edited receives it.
    ''' </summary>
    Private Shared Sub ScriviCella(Griglia As DataGridView, Colonna As Integer, Riga As Integer, Testo As String)
        Griglia.CurrentCell = Griglia(Colonna, Riga)
        Griglia.BeginEdit(True)
        Griglia.EditingControl.Text = Testo
        Griglia.NotifyCurrentCellDirty(True)
        Dim Invio = Message.Create(Griglia.EditingControl.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Griglia.EditingControl, {Invio})
        Application.DoEvents()
    End Sub

    ''' <summary>The editor opened again on the invoice type, Indietro to the last saved invoice.</summary>
    Private Shared Function FatturaRiaperta() As F_Documenti
        g_CodiceDocumentoSelezionatoInGrigliaAvvio = CodiceFattura()
        Dim F = Sollerix.My.MyProject.Forms.F_Documenti
        F.Show()
        F.Indietro.PerformClick()
        Return F
    End Function

    ''' <summary>
    ''' A customer typed in the header (a new one, Rossi Mario Srl unless another is given), then
    ''' Salva: the index of the saved document.
    ''' </summary>
    Friend Shared Function SalvaConCliente(F As F_Documenti, Optional Codice As String = "C00001", Optional Nome As String = "Rossi Mario Srl") As Integer
        F.RagioneSociale.Text = Nome
        F.Indirizzo.Text = "Via Roma 1"
        F.Cap.Text = "00100"
        F.Comune.Text = "Roma"
        F.Provincia.Text = "RM"
        F.PartitaIva.Text = "01234567890"
        F.CodiceAnagrafica.Text = Codice
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            F.SalvaDocumento_Click(Nothing, EventArgs.Empty)
            Assert.True(Risposte.Titoli.Count = 0, String.Join("|", Risposte.Testi))
        End Using
        Return CInt(Val(F.Indice.Text))
    End Function

    ''' <summary>
    ''' D1: the invoice is refused while it has no customer; with one it is saved: document, lines,
    ''' VAT summary, due dates in the schedule, stock movements and the new customer are in the tables.
    ''' </summary>
    <Fact>
    Public Sub FatturaConDueAliquoteSalvata()
        Dim F = FatturaCompilata()
        ' The box over the price column shows the price mode in use and offers both.
        Assert.Equal("Imponibile €", F.ComboPrezziIvaInclusa.Text)
        Assert.Equal({"Imponibile €", "Iva Inclusa €"}, F.ComboPrezziIvaInclusa.Items.Cast(Of String)())
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            F.SalvaDocumento_Click(Nothing, EventArgs.Empty)
            ' One warning ("valorizzare l'intestatario") and nothing written.
            Assert.Single(Risposte.Titoli)
        End Using
        Assert.Equal(0, CInt(Val(F.Indice.Text)))
        Assert.Equal(0, CInt(Leggi("Select count(*) FROM TabellaDocumenti")))

        Dim Indice As Integer = SalvaConCliente(F)
        Assert.True(Indice > 0, "the document was not saved")
        ' 2 x 100 at 22% and 3 x 20 at 10%: 260 taxable, 44 + 6 VAT, 310 total.
        Assert.Equal(310.0, CDbl(Leggi("Select TotaleDocumento FROM TabellaDocumenti WHERE Indice = ?", Indice)), 2)
        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaRighe WHERE IndiceDocumento = ?", Indice)))
        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaIvaDelDocumento WHERE IndiceDocumento = ?", Indice)))
        Assert.Equal(310.0, CDbl(Leggi("Select sum(Avere) FROM TabellaScadenze WHERE IndiceDocumentoAssociato = ?", Indice)), 2)
        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaMovimentiArticoli WHERE IndiceDocumento = ?", Indice)))
        Assert.Equal(48.0, CDbl(Leggi("Select Qta FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = 'ART22'")), 2)
        Assert.Equal(47.0, CDbl(Leggi("Select Qta FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = 'ART10'")), 2)
        Assert.Equal(1, CInt(Leggi("Select count(*) FROM TabellaAnagrafiche WHERE RagioneSociale = 'Rossi Mario Srl'")))

        ' The editor opened again, Indietro to the saved invoice, Nuovo and Indietro again: its
        ' customer's name is not under the empty box's hint, and the choice of updating the
        ' customer shows its whole captions.
        F.Close()
        F = FatturaRiaperta()
        F.NuovoDocumento.PerformClick()
        F.Indietro.PerformClick()
        Assert.Equal("Rossi Mario Srl", F.RagioneSociale.Text)
        Assert.False(F.LabelRagioneSociale.Visible)
        For Each Opzione In {F.AggiornaAnagraficaNo, F.AggiornaAnagraficaSi}
            Assert.True(TextRenderer.MeasureText(Opzione.Text, Opzione.Font).Width + 16 <= Opzione.Width, Opzione.Text)
        Next
        ' Another type picked in the editor: a new document, whose totals are not the invoice's.
        F.CodiceDocumento.SelectedIndex = F.CodiceDocumento.Items.IndexOf("DDT")
        Assert.Equal("", F.GrigliaTotaliImporti(1, 2).FormattedValue)

        ' A one-line document: after Nuovo the grid holds only its empty row, and the line typed
        ' there (the item of the previous document's first line) is saved with its movement.
        F.CodiceDocumento.SelectedIndex = F.CodiceDocumento.Items.IndexOf(CodiceFattura())
        F.NuovoDocumento.PerformClick()
        Assert.Equal(1, F.Righe.RowCount)
        ScriviRiga(F, "ART22", 1)
        Indice = SalvaConCliente(F, "C00002", "Bianchi Spa")
        Assert.Equal(122.0, CDbl(Leggi("Select TotaleDocumento FROM TabellaDocumenti WHERE Indice = ?", Indice)), 2)
        Assert.Equal("ART22", Leggi("Select Codice FROM TabellaRighe WHERE IndiceDocumento = ?", Indice))
        Assert.Equal(1, CInt(Leggi("Select count(*) FROM TabellaRighe WHERE IndiceDocumento = ?", Indice)))
        Assert.Equal(47.0, CDbl(Leggi("Select Qta FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = 'ART22'")), 2)

        ' With "Crea anagrafica articolo" ticked, a line typed with an item not yet in the register
        ' (code, description, quantity, price, VAT) adds the item when the document is saved; the
        ' labels of its 1.000 pieces are 1000.
        F.NuovoDocumento.PerformClick()
        F.CreaAutomaticamenteAnagraficaArticolo.Checked = True
        For Each Cella In {New Object() {F_Documenti.NumColCodice, "NUOVO1"}, New Object() {F_Documenti.NumColDescrizione, "Articolo nuovo"},
                           New Object() {F_Documenti.NumColQta, "1000"}, New Object() {F_Documenti.NumColPrezzoUnitario, "15"}, New Object() {F_Documenti.NumColCodiceIva, "22"}}
            ScriviCella(F.Righe, CInt(Cella(0)), 0, CStr(Cella(1)))
        Next
        SalvaConCliente(F, "C00003", "Verdi Srl")
        Assert.Equal("Articolo nuovo", Leggi("Select Descrizione FROM TabellaArticoli WHERE Codice = 'NUOVO1'"))
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            GetType(F_Documenti).GetMethod("StampaEtichetteToolStripMenuItem_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {Nothing, EventArgs.Empty})
        End Using
        Assert.Equal(1000, Sollerix.My.MyProject.Forms.F_StampaEtichette.NumeroEtichetteDaStampareTMP)
        Sollerix.My.MyProject.Forms.F_StampaEtichette.Close()

        ' "Iva Inclusa €" chosen in the invoice, then a new invoice opened: the box shows the mode
        ' that the restored tick holds.
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            F.ComboPrezziIvaInclusa.SelectedIndex = F.ComboPrezziIvaInclusa.Items.IndexOf("Iva Inclusa €")
        End Using
        F.Close()
        g_CodiceDocumentoSelezionatoInGrigliaAvvio = CodiceFattura()
        F = Sollerix.My.MyProject.Forms.F_Documenti
        F.Show()
        Assert.True(F.IvaInclusa.Checked)
        Assert.Equal("Iva Inclusa €", F.ComboPrezziIvaInclusa.Text)

        ' A line typed, the cursor on the empty row below it, an item picked in the item list and
        ' inserted there (Yes to both questions): it takes the empty row and the typed line stays.
        ScriviRiga(F, "ART22", 1)
        F.Righe.CurrentCell = F.Righe(0, F.Righe.RowCount - 1)
        F.ApriMagazzino.PerformClick()
        F.GrigliaArticoli.CurrentCell = F.GrigliaArticoli.Rows.Cast(Of DataGridViewRow)().First(Function(Riga) CStr(Riga.Cells(1).FormattedValue) = "ART10").Cells(1)
        GetType(F_Documenti).GetMethod("GrigliaArticoli_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {Nothing, EventArgs.Empty})
        Using Risposte As New RispostaAutomatica(DialogResult.Yes)
            F.InserisciArticolo.PerformClick()
        End Using
        Assert.Equal({"ART22", "ART10"}, {F.Righe(0, 0).FormattedValue, F.Righe(0, 1).FormattedValue})
        Using Risposte As New RispostaAutomatica(DialogResult.No)
            F.Close()
        End Using

        ' The simplified layout: three sections typed, the middle one deleted; the third moves up.
        Leggi("UPDATE TabellaTipiDiDocumenti SET ModelloDocumento = 'Semplificato' WHERE Codice = ?", CodiceFattura())
        F = Sollerix.My.MyProject.Forms.F_Documenti
        F.Show()
        Assert.True(F.ModelloX.Checked)
        For Each Sezione In {"Prima sezione", "Seconda sezione", "Terza sezione"}
            If Sezione <> "Prima sezione" Then F.PulsanteAggiungiRigaOFT.PerformClick()
            F.RigaOFT.Text = Sezione
        Next
        F.ScrollBarRigheOFT.Value = 2
        Using Risposte As New RispostaAutomatica(DialogResult.Yes)
            F.PulsanteCancellaRigaOFT.PerformClick()
        End Using
        Assert.Equal(2, F.GrigliaOFT.RowCount)
        F.ScrollBarRigheOFT.Value = 2
        Assert.Equal("Terza sezione", F.RigaOFT.Text.Trim())
        F.Close()
    End Sub

    ''' <summary>
    ''' A kit KIT (1 ART22 and 1 ART10, its own code shown) added to the register and typed over the
    ''' first of a grid's two lines ART22 and ART10 (3 pieces): its components go right under its
    ''' row and the line of 3 ART10 stays below them.
    ''' </summary>
    Private Shared Sub KitSullaPrimaRiga(Griglia As DataGridView, Attesa As Timer)
        Leggi("INSERT INTO TabellaArticoli (Codice, Descrizione, Descrizione255, UM, CodiceIva, ArticoloAttivo, Tipologia, TipologiaPrezziDistinta) VALUES ('KIT', 'Kit ufficio', 'Kit ufficio', 'pz', '22', 1, 'ArticoloCompostoKit', 'Manuali')")
        Leggi("INSERT INTO TabellaMagazziniAssociataArticoli (CodiceArticoloAssociato, CodiceMagazzino, Qta, Attivo) VALUES ('KIT', ?, 50, 1)", g_CodiceMagazzino)
        Leggi("INSERT INTO TabellaDistintaBase (CodiceArticoloComposto, CodiceArticolo, DescrizioneArticolo, UMArticolo, QuantitaArticolo, PrezzoArticolo, Listino, Ordinamento, NascondiCodiceEDescrizioneKIT) SELECT 'KIT', Codice, Descrizione, UM, 1, PrezzoVendita1, '', Indice, 0 FROM TabellaArticoli WHERE Codice IN ('ART22', 'ART10')")
        ScriviCella(Griglia, 0, 0, "KIT")
        Do While Attesa.Enabled
            Application.DoEvents()
        Loop
        Assert.Equal({"Kit ufficio", "Trapano a percussione", "Libro tecnico", "Libro tecnico"}, From R As DataGridViewRow In Griglia.Rows Take 4 Select CStr(R.Cells(1).Value))
        Assert.Equal(3.0, ConvertiInNumero(Griglia(3, 3).Value))
    End Sub

    ''' <summary>D1: a kit typed over the first line of the invoice keeps the line below it.</summary>
    <Fact>
    Public Sub KitSullaPrimaRigaTieneLaSeguente()
        Dim F = FatturaCompilata()
        KitSullaPrimaRiga(F.Righe, F.TimerColonnaQta)
        Using Risposte As New RispostaAutomatica(DialogResult.No)
            F.Close()
        End Using
    End Sub

    ''' <summary>
    ''' D1: the first line's price turned negative (-10 for the 2 ART22): that line moves no stock,
    ''' and the ART10 line after it still unloads its 3 pieces.
    ''' </summary>
    <Fact>
    Public Sub RigaConPrezzoNegativoNonFermaLaSeguente()
        Dim F = FatturaCompilata()
        ScriviCella(F.Righe, F_Documenti.NumColPrezzoUnitario, 0, "-10")
        Assert.True(SalvaConCliente(F) > 0, "the document was not saved")
        Assert.Equal(50.0, CDbl(Leggi("Select Qta FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = 'ART22'")), 2)
        Assert.Equal(47.0, CDbl(Leggi("Select Qta FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = 'ART10'")), 2)
        F.Close()
    End Sub

    ''' <summary>
    ''' D1: the payment Bonifico Bancario set to postpone August due dates by 5 days, picked in an
    ''' invoice dated 10/08/2024: its due date is 15/08/2024, and stays so when a quantity changes.
    ''' </summary>
    <Fact>
    Public Sub ScadenzaDiAgostoPosticipataUnaVolta()
        Dim F = FatturaCompilata()
        Leggi("UPDATE TabellaPagamenti SET RateDiAgosto = 'Posticipa di', GiorniPosticipaAgosto = 5 WHERE Descrizione = 'Bonifico Bancario'")
        CaricaVettorePagamenti()
        F.DataDocumento.Text = "10/08/2024"
        F.Pagamento.SelectedIndex = F.Pagamento.Items.IndexOf("Bonifico Bancario")
        Assert.Equal("15/08/2024", F.GrigliaScadenze(0, 0).FormattedValue)
        ScriviCella(F.Righe, F_Documenti.NumColQta, 0, "3")
        Assert.Equal("15/08/2024", F.GrigliaScadenze(0, 0).FormattedValue)
        Using Risposte As New RispostaAutomatica(DialogResult.No)
            F.Close()
        End Using
    End Sub

    ''' <summary>
    ''' D1: in a new invoice for the customer of an unpaid earlier one, "Aggiungi saldo precedente"
    ''' picked in the lines' functions adds a line with that invoice's 310.
    ''' </summary>
    <Fact>
    Public Sub SaldoPrecedenteDalleFunzioniRighe()
        Dim F = FatturaCompilata()
        Dim Cliente = Leggi("Select IndiceAnagrafica FROM TabellaDocumenti WHERE Indice = ?", SalvaConCliente(F))
        F.NuovoDocumento_Click(Nothing, EventArgs.Empty)
        F.IndiceAnagrafica.Text = CStr(Cliente)
        F.CaricaDatiAnagrafica("Indice")
        F.FunzioniRighe.SelectedIndex = F.FunzioniRighe.Items.IndexOf("Aggiungi saldo precedente")
        Assert.Equal("Saldo precedente: -310,00 €", CStr(F.Righe.Rows(F.Righe.RowCount - 2).Cells(1).Value))
        Using Risposte As New RispostaAutomatica(DialogResult.No)
            F.Close()
        End Using
    End Sub

    ''' <summary>
    ''' D1: in an order, the ART22 line moved down (its button clicked) below the ART10 line, of
    ''' which 1,5 are delivered: the ART10 line is saved with 1,5 delivered.
    ''' </summary>
    <Fact>
    Public Sub RigaSpostataTieneEvasoDecimale()
        Dim F = FatturaCompilata("OC")
        F.Righe.Rows(1).Cells(F_Documenti.NumColEvaso).Value = "1,50"
        F.Righe.CurrentCell = F.Righe(F_Documenti.NumColPulsanteGiu, 0)
        GetType(F_Documenti).GetMethod("Righe_MouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {F.Righe, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Assert.Equal("ART10", F.Righe.Rows(0).Cells(F_Documenti.NumColCodice).FormattedValue)
        Dim Ordine As Integer = SalvaConCliente(F)
        Assert.Equal(1.5, CDbl(Leggi("Select TotaleEvasi FROM TabellaRighe WHERE IndiceDocumento = ? and Codice = 'ART10'", Ordine)), 2)
        F.Close()
    End Sub

    ''' <summary>
    ''' D5: the saved invoice is listed in F_ElencoDocumenti, the item filter keeps or drops it, and a
    ''' double click opens it again in F_Documenti.
    ''' </summary>
    <Fact>
    Public Sub ElencoDocumentiFiltraEApre()
        Dim F = FatturaCompilata()
        Dim Indice As Integer = SalvaConCliente(F)
        F.Close()

        Dim Elenco = Sollerix.My.MyProject.Forms.F_ElencoDocumenti
        Elenco.Show()
        Assert.Equal(Indice, CInt(Elenco.Griglia.Rows(0).Cells(0).Value))
        Elenco.CodiceArticolo.Text = "ART10"
        Elenco.AggiornaGriglia()
        Assert.Equal(Indice, CInt(Elenco.Griglia.Rows(0).Cells(0).Value))
        ' The reference column, beside the customer's, is wide enough for its caption.
        Dim Riferimento = Elenco.Griglia.Columns("PrimoDiRiferimento")
        Assert.True(TextRenderer.MeasureText(Riferimento.HeaderText, Riferimento.HeaderCell.Style.Font).Width <= Riferimento.Width, CStr(Riferimento.Width))
        Elenco.CodiceArticolo.Text = "ART99"
        Elenco.AggiornaGriglia()
        Assert.Equal(0, Elenco.Griglia.Rows.Cast(Of DataGridViewRow).Count(Function(R) Val(R.Cells(0).FormattedValue) > 0))

        Elenco.CodiceArticolo.Text = ""
        Elenco.AggiornaGriglia()
        ' The user clicks the row, then double clicks it.
        Elenco.Griglia.CurrentCell = Elenco.Griglia.Rows(0).Cells(1)
        Assert.Equal(CStr(Indice), Elenco.Indice.Text)
        GetType(F_ElencoDocumenti).GetMethod("Griglia_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Elenco, {Nothing, EventArgs.Empty})
        F = Sollerix.My.MyProject.Forms.F_Documenti
        Assert.Equal(Indice, CInt(Val(F.Indice.Text)))
        Assert.Equal("Rossi Mario Srl", F.RagioneSociale.Text)
        Assert.Equal(310.0, ConvertiInNumero(F.TotaleDocumento.Text), 2)
        F.Close()

        ' A customer whose VAT number is stored with "IT" is found by the number typed without it.
        Leggi("UPDATE TabellaAnagrafiche SET PartitaIva = 'IT01234567890' WHERE Codice = 'C00001'")
        Elenco.PartitaIva.Text = "01234567890"
        GetType(F_ElencoDocumenti).GetMethod("PartitaIva_KeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Elenco, {Nothing, New KeyEventArgs(Keys.D0)})
        Assert.Equal("Rossi Mario Srl", Elenco.RagioneSociale.Text)
        Elenco.Close()
    End Sub

    ''' <summary>
    ''' D6: a saved quote (which leaves the stock alone) turned into an invoice with Trasforma: the invoice is
    ''' a new document with the same lines and total, refers to the quote, unloads the stock and has
    ''' its due dates; the quote stays.
    ''' </summary>
    <Fact>
    Public Sub PreventivoTrasformatoInFattura()
        Dim F = FatturaCompilata("PR")
        Dim Preventivo As Integer = SalvaConCliente(F)
        Assert.Equal(50.0, CDbl(Leggi("Select Qta FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = 'ART22'")), 2)

        ' Utility, Trasforma: the panel proposes today's date and the next invoice number.
        F.TrasformaDocumento.PerformClick()
        Assert.True(F.GroupBoxTrasformaIn.Visible)
        F.CodiceDocumentoTrasforma.SelectedIndex = F.CodiceDocumentoTrasforma.Items.IndexOf(CodiceFattura())
        Assert.Equal(FormatDateTime(Now.Date, DateFormat.ShortDate), F.DataDocumentoTrasforma.Text)
        Assert.Equal("1", F.NumeroDocumentoTrasforma.Text)
        Using Risposte As New RispostaAutomatica(DialogResult.Yes)
            F.Trasforma_Click(Nothing, EventArgs.Empty)
        End Using

        Dim Fattura As Integer = CInt(Val(F.Indice.Text))
        Assert.NotEqual(Preventivo, Fattura)
        Assert.Equal(CodiceFattura(), Leggi("Select CodiceDocumento FROM TabellaDocumenti WHERE Indice = ?", Fattura))
        Assert.Equal("PR", Leggi("Select CodiceDocumento FROM TabellaDocumenti WHERE Indice = ?", Preventivo))
        Assert.Equal(310.0, CDbl(Leggi("Select TotaleDocumento FROM TabellaDocumenti WHERE Indice = ?", Fattura)), 2)
        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaRighe WHERE IndiceDocumento = ?", Fattura)))
        Assert.Equal(1, CInt(Leggi("Select count(*) FROM TabellaRiferimentiDocumenti WHERE IndiceDocumentoAssociato = ?", Fattura)))
        Assert.Equal(48.0, CDbl(Leggi("Select Qta FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = 'ART22'")), 2)
        Assert.Equal(310.0, CDbl(Leggi("Select sum(Avere) FROM TabellaScadenze WHERE IndiceDocumentoAssociato = ?", Fattura)), 2)
        F.Close()
    End Sub

    ''' <summary>
    ''' D2: a supplier's invoice registered as an incoming document: its reference (the supplier's
    ''' number and date) is asked for, then it is saved as a debt with the stock loaded and the
    ''' supplier created.
    ''' </summary>
    <Fact>
    Public Sub FatturaFornitoreRegistrata()
        Dim F = FatturaCompilata("FAF")
        Assert.True(F.DaTerzi.Checked)
        F.Riferimento.Text = "Fattura"
        F.NumeroRiferimento.Text = "A/123"
        F.DataRiferimento.Text = FormatDateTime(Now.Date.AddDays(-2), DateFormat.ShortDate)
        Dim Indice As Integer = SalvaConCliente(F)

        Assert.True(Indice > 0, "the document was not saved")
        ' The purchase VAT register holds the supplier's number.
        Assert.Equal("A/123", Leggi("Select Numero FROM TabellaLiquidazioneIva WHERE IndiceDocumento = ? and Tipo = 'Acquisto'", Indice))
        Assert.Equal(310.0, CDbl(Leggi("Select TotaleDocumento FROM TabellaDocumenti WHERE Indice = ?", Indice)), 2)
        Assert.Equal(310.0, CDbl(Leggi("Select sum(Dare) FROM TabellaScadenze WHERE IndiceDocumentoAssociato = ?", Indice)), 2)
        Assert.Equal(52.0, CDbl(Leggi("Select Qta FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = 'ART22'")), 2)
        Assert.Equal(1, CInt(Leggi("Select count(*) FROM TabellaAnagrafiche WHERE RagioneSociale = 'Rossi Mario Srl' and Fornitore = 1")))
        ' A down payment of 50 to the supplier is an expense in the cash book (A1), also once the
        ' book is rebuilt there from the documents.
        F.DataRiferimento.Text = FormatDateTime(Now.Date.AddDays(-2), DateFormat.ShortDate)
        F.ImportoAcconto.Text = "50"
        F.PagamentoAcconto.SelectedIndex = 1
        Using New RispostaAutomatica()
            F.SalvaDocumento_Click(Nothing, EventArgs.Empty)
        End Using
        F.Close()
        Dim PrimaNota = Sollerix.My.MyProject.Forms.F_PrimaNota
        Using Risposte As New RispostaAutomatica()
            PrimaNota.Show()
            Application.DoEvents()
            PrimaNota.CreaMovimenti.PerformClick()
            Assert.Contains(Risposte.Testi, Function(T) T.StartsWith("Sono stati inseriti"))
        End Using
        Assert.Equal(50.0, CDbl(Leggi("Select sum(Uscite) FROM TabellaPrimaNota")), 2)
        PrimaNota.Close()
    End Sub

    ''' <summary>
    ''' D3: the saved invoice's Stampa opens the print preview (the demo allows it for the first
    ''' documents) with StampaDocumento; its PDF export carries the customer, the lines, the total and
    ''' the due date. Set to A5 in the document types, the print's column captions stand apart.
    ''' </summary>
    <Fact>
    Public Sub FatturaInAnteprimaEPdf()
        Dim F = FatturaCompilata()
        Dim Indice As Integer = SalvaConCliente(F)

        ' Stampa > Anteprima, clicked as the mouse clicks it (MouseUp, then Click): the preview
        ' shows inside the editor.
        GetType(ToolStripItem).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.VisualizzaAnteprima, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        F.VisualizzaAnteprima.PerformClick()
        Assert.True(F.Viewer1.Visible)

        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            F.StampaDocumento.PerformClick()
            Assert.Empty(Risposte.Titoli)
        End Using
        Assert.Equal("StampaDocumento", g_ReportStampa)
        Dim Testo As String = TestoAnteprima("Fattura")
        F.Close()

        Assert.StartsWith("%PDF", Testo)
        Assert.Contains("Rossi Mario Srl", Testo)
        Assert.Contains("Trapano a percussione", Testo)
        Assert.Contains("Libro tecnico", Testo)
        Assert.Contains("310,00", Testo)
        ' Its due date (today, the whole total) under the payment data.
        Assert.Contains("Scadenze: " & FormatDateTime(Now.Date, DateFormat.ShortDate) & " 310,00", Testo)

        ' The invoice's type set to "A5 - Semplificato", chosen from the list of the document types,
        ' the invoice printed again: the caption Sconto starts past Prezzo (6 letters of 8 pt bold,
        ' 25.8 pt wide).
        Dim Tipi = Sollerix.My.MyProject.Forms.F_TabellaDocumenti
        Tipi.Show()
        Tipi.Griglia.CurrentCell = Tipi.Griglia.Rows.Cast(Of DataGridViewRow).First(Function(R) CStr(R.Cells("Codice").FormattedValue) = CodiceFattura()).Cells("Codice")
        Tipi.FormatoStampa.SelectedIndex = Tipi.FormatoStampa.Items.IndexOf("A5 - Semplificato")
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            Tipi.Inserisci.PerformClick()
        End Using
        Tipi.Close()
        F = FatturaRiaperta()
        F.StampaDocumento.PerformClick()
        Assert.Equal("StampaDocumentoA5Singolo", g_ReportStampa)
        Testo = TestoAnteprima("FatturaA5")
        F.Close()
        Dim X = Function(Didascalia As String) CDbl(Text.RegularExpressions.Regex.Match(Testo, "([0-9.]+) [0-9.]+ Td \(" & Didascalia & "\) Tj").Groups(1).Value.Replace(".", ","))
        Assert.True(X("Sconto") - X("Prezzo") > 25.8, X("Sconto") & " / " & X("Prezzo"))
    End Sub

    ''' <summary>Customers made with the customer card F_SchedaAnagrafica (name and code), as the user makes them.</summary>
    Private Shared Sub ClientiDallaScheda(ParamArray Nomi() As String)
        Using Risposte As New RispostaAutomatica()
            For Each Nome In Nomi
                Dim Scheda = Sollerix.My.MyProject.Forms.F_SchedaAnagrafica
                Scheda.Show()
                Scheda.Codice.Text = Left(Nome, 5)
                Scheda.RagioneSociale.Text = Nome
                Scheda.Salva.PerformClick()
                Scheda.Close()
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The visible controls of a container that show a control's name as their caption (GroupBox14,
    ''' Label69, CreaDocumenti) or stand over one another, but for a hint label inside its own box
    ''' (LabelCampo1 in Campo1) and the price mode combo the code moves over the lines' header.
    ''' </summary>
    Private Shared ReadOnly NomeDiControllo As New Text.RegularExpressions.Regex("^[A-Z][a-z]+([A-Z][a-z]+|[0-9]+)+$")

    Private Shared Function DifettiDisposizione(Contenitore As Control) As List(Of String)
        Dim Visti = Contenitore.Controls.Cast(Of Control)().Where(Function(c) c.Visible).ToList()
        Dim Difetti = (From C In Visti Where (TypeOf C Is Label OrElse TypeOf C Is ButtonBase OrElse TypeOf C Is GroupBox) AndAlso NomeDiControllo.IsMatch(C.Text) Select C.Name & ": " & C.Text).ToList()
        Difetti.AddRange(From C In Visti, A In Visti Where String.CompareOrdinal(C.Name, A.Name) < 0 AndAlso C.Bounds.IntersectsWith(A.Bounds) AndAlso
                         C.Name <> "Label" & A.Name AndAlso A.Name <> "Label" & C.Name AndAlso C.Name & A.Name <> "ComboPrezziIvaInclusaRigheCreazioneMultiplaDocumenti" Select C.Name & " / " & A.Name)
        For Each C In Visti
            Difetti.AddRange(DifettiDisposizione(C))
        Next
        Return Difetti
    End Function

    ''' <summary>
    ''' D8: F_CreazioneMultiplaDocumenti makes one invoice for each of the two customers listed, with
    ''' the same two lines (22% added from its item list, 10% typed into the grid with Invio), each
    ''' saved with its total and its stock movements. Its captions are readable and its controls
    ''' stand apart, the item list too. A kit then typed over the first line keeps the line below it.
    ''' </summary>
    <Fact>
    Public Sub CreazioneMultiplaFatture()
        NuovoArchivio()
        ClientiDallaScheda("Rossi Mario Srl", "Bianchi Spa")
        Dim F = Sollerix.My.MyProject.Forms.F_CreazioneMultiplaDocumenti
        F.Show()
        Using Risposte As New RispostaAutomatica(DialogResult.Yes)
            ' Nothing listed yet: refused.
            F.CreaDocumenti.PerformClick()
            Assert.Single(Risposte.Titoli)
            For Each Cliente In {"Rossi Mario Srl", "Bianchi Spa"}
                F.RagioneSociale.SelectedIndex = F.RagioneSociale.Items.IndexOf(Cliente)
                F.AggiungiCliente.PerformClick()
            Next
            Assert.Equal(2, F.GrigliaClienti.RowCount)
            Assert.Empty(DifettiDisposizione(F).Concat(From Voce As ToolStripItem In F.MenuStrip2.Items Where NomeDiControllo.IsMatch(Voce.Text) Select Voce.Name))
            Assert.False(F.GroupBoxArticoli.Visible)
            F.ApriMagazzino.PerformClick()
            Assert.Empty(DifettiDisposizione(F.GroupBoxArticoli))
            F.GrigliaArticoli.CurrentCell = F.GrigliaArticoli.Rows.Cast(Of DataGridViewRow).First(Function(R) CStr(R.Cells(1).FormattedValue) = "ART22").Cells(1)
            F.QtaInserimentoArticoloInGriglia.Text = "2"
            F.AggiungiArticolo.PerformClick()
            F.ApriMagazzino.PerformClick()
            ' The second line typed into the grid's empty row: code, Invio, quantity, Invio.
            Dim Righe = F.RigheCreazioneMultiplaDocumenti
            ScriviCella(Righe, F_CreazioneMultiplaDocumenti.NumColCodice, 1, "ART10")
            Do While F.TimerColonnaQta.Enabled
                Application.DoEvents()
            Loop
            ScriviCella(Righe, F_CreazioneMultiplaDocumenti.NumColQta, 1, "3")
            Assert.Equal("Libro tecnico", Righe.Rows(1).Cells(F_CreazioneMultiplaDocumenti.NumColDescrizione).FormattedValue)
            ' Placed from the item list on the empty last row, an item goes into a row added there and
            ' the lines above stay; F9 then takes that row out again.
            Righe.CurrentCell = Righe.Rows(2).Cells(F_CreazioneMultiplaDocumenti.NumColCodice)
            F.ApriMagazzino.PerformClick()
            F.GrigliaArticoli.CurrentCell = F.GrigliaArticoli.Rows.Cast(Of DataGridViewRow).First(Function(R) CStr(R.Cells(1).FormattedValue) = "ART22").Cells(1)
            F.InserisciArticolo.PerformClick()
            F.ApriMagazzino.PerformClick()
            Assert.Equal({"ART22", "ART10", "ART22"}, From R As DataGridViewRow In Righe.Rows Take 3 Select CStr(R.Cells(F_CreazioneMultiplaDocumenti.NumColCodice).Value))
            Righe.CurrentCell = Righe.Rows(2).Cells(F_CreazioneMultiplaDocumenti.NumColCodice)
            GetType(Form).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {New KeyEventArgs(Keys.F9)})
            Assert.Equal(3, Righe.RowCount)
            F.CodicePrimoDocumento.SelectedIndex = F.CodicePrimoDocumento.Items.IndexOf(CodiceFattura())
            F.CreaDocumenti.PerformClick()
        End Using

        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaDocumenti WHERE CodiceDocumento = ?", CodiceFattura())))
        For Each Cliente In {"Rossi Mario Srl", "Bianchi Spa"}
            Dim Indice As Integer = CInt(Leggi("Select Indice FROM TabellaDocumenti WHERE RagioneSociale = ?", Cliente))
            Assert.Equal(310.0, CDbl(Leggi("Select TotaleDocumento FROM TabellaDocumenti WHERE Indice = ?", Indice)), 2)
            Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaRighe WHERE IndiceDocumento = ?", Indice)))
        Next
        Assert.Equal(46.0, CDbl(Leggi("Select Qta FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = 'ART22'")), 2)
        KitSullaPrimaRiga(F.RigheCreazioneMultiplaDocumenti, F.TimerColonnaQta)
        F.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' D9: a customer order (OC) with two lines is listed in F_GestioneEvasi with its open
    ''' quantities; 2 of its 3 ART10 are delivered with Evadi: the order line's TotaleEvasi is 2,
    ''' the list shows 1 still open, and Stampa shows the list in StampaEvasioneArticoli.
    ''' </summary>
    <Fact>
    Public Sub OrdineClienteEvasoInParte()
        Dim F = FatturaCompilata("OC")
        Dim Ordine As Integer = SalvaConCliente(F)
        F.Close()
        Dim G = Sollerix.My.MyProject.Forms.F_GestioneEvasi
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            G.Show()
            Assert.True(Risposte.Testi.Count = 0, String.Join("|", Risposte.Testi))
        End Using
        Dim RigaArt10 = Function() G.GrigliaEvasioneArticoli.Rows.Cast(Of DataGridViewRow).First(Function(R) CStr(R.Cells(4).FormattedValue) = "ART10")
        Assert.Equal("3,00", RigaArt10().Cells(8).FormattedValue)
        ' Its taxable amount (3 x 20) as money, as the document's subtotal is.
        Assert.Equal("60,00", RigaArt10().Cells(11).FormattedValue)
        Using Risposte As New RispostaAutomatica(DialogResult.Yes)
            ' Nothing typed in Evadi: refused.
            G.EvadiArticoli.PerformClick()
            Assert.Single(Risposte.Titoli)
            RigaArt10().Cells(9).Value = "2"
            G.EvadiArticoli.PerformClick()
        End Using
        Assert.Equal(2.0, CDbl(Leggi("Select TotaleEvasi FROM TabellaRighe WHERE IndiceDocumento = ? and Codice = 'ART10'", Ordine)), 2)
        Assert.Equal("1,00", RigaArt10().Cells(8).FormattedValue)

        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            G.Stampa.PerformClick()
            Dim Fine As Date = Now.AddSeconds(10)
            Do While Not Sollerix.My.MyProject.Forms.F_AnteprimaDiStampa.Visible And Now < Fine
                Application.DoEvents()
            Loop
            Assert.True(Risposte.Testi.Count = 0, String.Join("|", Risposte.Testi))
        End Using
        Assert.Equal("StampaEvasioneArticoli", g_ReportStampa)
        Assert.True(Sollerix.My.MyProject.Forms.F_AnteprimaDiStampa.Visible)
        Sollerix.My.MyProject.Forms.F_AnteprimaDiStampa.Close()
        G.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' D7: two delivery notes to one customer (310 and 122) grouped with F_RaggruppamentoDocumenti
    ''' into one invoice: its three item lines and 432 total are saved, and both notes are marked
    ''' invoiced; while the customer's credit limit refuses the invoice, neither is.
    ''' </summary>
    <Fact>
    Public Sub DueDdtRaggruppatiInFattura()
        Dim F = FatturaCompilata("DDT")
        Dim Ddt1 As Integer = SalvaConCliente(F)
        ' A second note to the same customer: 1 x 100 at 22%.
        F.NuovoDocumento_Click(Nothing, EventArgs.Empty)
        F.IndiceAnagrafica.Text = CStr(Leggi("Select IndiceAnagrafica FROM TabellaDocumenti WHERE Indice = ?", Ddt1))
        F.CaricaDatiAnagrafica("Indice")
        F.Righe.Rows.Add(1)
        Dim R As Integer = F.Righe.RowCount - 2
        F.InserisciArticoloInRiga("ART22", R, "Articolo")
        F.Righe.Rows(R).Cells(F_Documenti.NumColPrezzoTotale).Value = FormatNumber(F.TotaleRiga(R), 2)
        F.CalcolaTotali()
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            F.SalvaDocumento_Click(Nothing, EventArgs.Empty)
        End Using
        Dim Ddt2 As Integer = CInt(Val(F.Indice.Text))
        Assert.Equal(122.0, CDbl(Leggi("Select TotaleDocumento FROM TabellaDocumenti WHERE Indice = ?", Ddt2)), 2)
        F.Close()

        Dim G = Sollerix.My.MyProject.Forms.F_RaggruppamentoDocumenti
        ' First with the customer's credit limit (100) blocking: the invoice is refused, no note is marked.
        Leggi("UPDATE TabellaAnagrafiche SET ImportoFido = 100, BloccaSuperamentoFido = 1")
        For Each Fido In {"Impossibile salvare il documento, fido superato!", ""}
            Using Risposte As New RispostaAutomatica(DialogResult.Yes)
                G.Show()
                G.CodiceDocumentoPartenza.Text = "DDT"
                G.Al.Text = ""
                G.AggiornaGriglia()
                ' Inserisci on each note.
                For Each Riga As DataGridViewRow In G.GrigliaDocumenti.Rows
                    G.GrigliaDocumenti.CurrentCell = Riga.Cells(11)
                    GetType(F_RaggruppamentoDocumenti).GetMethod("GrigliaDocumenti_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(G, {Nothing, EventArgs.Empty})
                Next
                Assert.Equal(2, G.GrigliaDocumentiDaRaggruppare.RowCount)
                G.CodiceDocumentoArrivo.SelectedIndex = G.CodiceDocumentoArrivo.Items.IndexOf(CodiceFattura())
                G.ImpostaFatturato.Checked = True
                G.Raggruppa.PerformClick()
                Assert.Equal(Fido, String.Join("|", Risposte.Testi.Skip(1)))
            End Using
            Assert.Equal(If(Fido = "", 2, 0), CInt(Leggi("Select count(*) FROM TabellaDocumenti WHERE CodiceDocumento = 'DDT' and Fatturato = 1")))
            Leggi("UPDATE TabellaAnagrafiche SET ImportoFido = 0")
        Next

        Dim Fattura As Integer = CInt(Leggi("Select Indice FROM TabellaDocumenti WHERE CodiceDocumento = ?", CodiceFattura()))
        Assert.Equal(432.0, CDbl(Leggi("Select TotaleDocumento FROM TabellaDocumenti WHERE Indice = ?", Fattura)), 2)
        Assert.Equal(3, CInt(Leggi("Select count(*) FROM TabellaRighe WHERE IndiceDocumento = ? and Articolo = 1", Fattura)))
        Sollerix.My.MyProject.Forms.F_Documenti.Close()
        G.Close()
        ConnessioneDB.Close()
    End Sub

End Class
