' Tests of the service jobs (tickets, ticket history, programmed maintenance, production, diary, vehicles, calendar, job
' orders). Each builds a new archive with the program's own schema code (Archivio.Nuovo) and runs the program's own forms on it.
<Collection("Archivio")>
Public Class ServiceTests

    ''' <summary>
    ''' V5: two company vehicles, one with its insurance already expired and its road tax deadline
    ''' not ticked, one no longer active. The vehicle list shows the active one only, its
    ''' description readable, the expired deadline in red, the unticked one empty; its print has
    ''' each value under its heading; with "Solo attivi" off both are listed. The card of the first,
    ''' opened from the list, prints no unticked deadline, lists a new maintenance and, on its Bollo
    ''' tab, a road tax paid.
    ''' </summary>
    <Fact>
    Public Sub ElencoAutomezziConScadenze()
        AccountingTests.NuovoArchivio()
        Dim Inserisci As New OleDb.OleDbCommand("INSERT INTO TabellaAutomezziAziendali (Attivo, Codice, Tipologia, Descrizione, Targa, ScadenzaAssicurazione, ScadenzaBollo, ScadenzaRevisione, AbilitaScadenzaAssicurazione, AbilitaScadenzaBollo, AbilitaScadenzaRevisione, NumeroTelaio, [Note]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, '', '')", ConnessioneDB)
        For Each Mezzo In {New Object() {1, "01", "Furgone", "Fiat Ducato", "AB123CD", Today.AddDays(-3), Today.AddMonths(-2), Today.AddYears(1), 1, 0, 1},
                           New Object() {0, "02", "Auto", "Fiat Panda", "EF456GH", Today.AddMonths(2), Today.AddMonths(3), Today.AddYears(2), 1, 1, 1}}
            Inserisci.Parameters.Clear()
            For Each V In Mezzo
                Inserisci.Parameters.AddWithValue("?", V)
            Next
            Inserisci.ExecuteNonQuery()
        Next

        Dim Elenco = Sollerix.My.MyProject.Forms.F_ElencoAutomezziAziendali
        Elenco.Show()
        Assert.Equal(1, Elenco.Griglia.RowCount)
        Assert.Equal("AB123CD", CStr(Elenco.Griglia.Rows(0).Cells("Targa").Value))
        Assert.Equal(System.Drawing.Color.Red, Elenco.Griglia.Rows(0).Cells("ScadenzaAssicurazione").Style.ForeColor)
        Assert.Equal("", CStr(Elenco.Griglia.Rows(0).Cells("ScadenzaBollo").FormattedValue))
        Assert.InRange(Elenco.Griglia.Columns("Descrizione").Width, 100, 1000)
        Assert.NotEqual(System.Drawing.Color.Red, Elenco.Griglia.Rows(0).Cells("ScadenzaBollo").Style.ForeColor)
        Elenco.Stampa.PerformClick()
        Dim Righe = System.Text.RegularExpressions.Regex.Matches(TestoAnteprima("Automezzi"), "\(([^)]*\|[^)]*)\) Tj").Cast(Of System.Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value).ToList()
        Assert.Equal(Righe(0).IndexOf("Targa"), Righe(1).IndexOf("AB123CD"))
        Assert.Equal(Righe(0).IndexOf("Revisione"), Righe(1).IndexOf(Today.AddYears(1).ToString("dd/MM/yyyy")))
        Elenco.SoloAttivi.Checked = False
        Assert.Equal(2, Elenco.Griglia.RowCount)

        ' A double click opens the card on that vehicle; an ordinary maintenance typed there is listed, then
        ' Nuovo empties the card and its grids.
        GetType(F_ElencoAutomezziAziendali).GetMethod("Griglia_CellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Elenco, {Nothing, New DataGridViewCellEventArgs(0, 0)})
        Dim Scheda = Sollerix.My.MyProject.Forms.F_SchedaAutomezzo
        Assert.Equal("AB123CD", Scheda.Targa.Text)
        Scheda.Stampa.PerformClick()
        Assert.Contains(", bollo -, revisione " & Today.AddYears(1).ToString("dd/MM/yyyy"), TestoAnteprima("SchedaAutomezzo"))
        g_Attivato = True
        Try
            Scheda.TipoManutenzione.Text = "Ordinaria"
            Scheda.Data.Text = "10/03/2024"
            Scheda.Inserisci.PerformClick()
            Scheda.TabControl1.SelectedIndex = 1
            Scheda.ImportoBollo.Text = "300"
            Scheda.DataBollo.Text = "01/03/2024"
            Scheda.InserisciBollo.PerformClick()
        Finally
            g_Attivato = False
        End Try
        Assert.Equal("Ordinaria", CStr(Scheda.Griglia.Rows(0).Cells("TipoManutenzione").Value))
        Assert.Equal(1, Scheda.GrigliaBollo.RowCount)
        ' Moving with the keyboard onto the maintenance's delete column asks nothing and deletes nothing.
        Using Risposte As New RispostaAutomatica()
            Scheda.Griglia.ClearSelection()
            Scheda.Griglia.CurrentCell = Scheda.Griglia(12, 0)
            Application.DoEvents()
            Assert.Empty(Risposte.Testi)
        End Using
        Assert.Equal(1, Scheda.Griglia.RowCount)
        Scheda.Nuovo.PerformClick()
        Assert.Equal("", Scheda.Targa.Text)
        Assert.Equal(0, Scheda.Griglia.RowCount)
        Scheda.Close()
        Elenco.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' V1: a new repair ticket (so titled), opened as the main window's menu opens it, with a
    ''' customer, a technician first added to the list through the « button (F_DatiCombo) and two
    ''' item lines typed by code (2 and 3 pieces); saving it writes the ticket, its two lines and
    ''' two unloading stock movements, and the items' stock drops by the quantities. Its repair
    ''' sheet prints the title above the ticket's data and the repair's state.
    ''' </summary>
    <Fact>
    Public Sub SchedaAssistenzaConDueArticoliScaricaIlMagazzino()
        AccountingTests.NuovoArchivio()
        g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = True
        For Each Articolo In {New Object() {"ART22", "Alimentatore", "22", 40.0}, New Object() {"ART10", "Cavo", "10", 5.0}}
            Leggi("INSERT INTO TabellaArticoli (Codice, Descrizione, Descrizione255, UM, CodiceIva, PrezzoVendita1, PrezzoAcquisto, ArticoloAttivo, Tipologia, Qta, NonMovimentaMagazzino) VALUES (?, ?, ?, 'pz', ?, ?, 1, 1, 'Articolo', 10, 0)",
                  Articolo(0), Articolo(1), Articolo(1), Articolo(2), Articolo(3))
            Leggi("INSERT INTO TabellaMagazziniAssociataArticoli (CodiceArticoloAssociato, CodiceMagazzino, Qta, Attivo) VALUES (?, ?, 10, 1)", Articolo(0), g_CodiceMagazzino)
            Leggi("INSERT INTO TabellaMovimentiArticoli (Codice, CodiceMagazzino, Carica) VALUES (?, ?, 10)", Articolo(0), g_CodiceMagazzino)
        Next

        Dim Scheda = Sollerix.My.MyProject.Forms.F_SchedaAssistenza
        Using Risposte As New RispostaAutomatica()
            Scheda.Show()
            Scheda.TipoSchedaAssistenza.Text = "Riparazione"
            Application.DoEvents()
            Assert.Equal("» scheda riparazione ...", Scheda.LabelMenuTitolo.Text)
            ' Each box's caption names it above the typed text, not over it.
            Assert.Equal("Malfunzionamento Riscontrato", Scheda.LabelInterventoRiparazioneRichiesta.Text)
            For Each Casella In {Scheda.InterventoRiparazioneRichiesta, Scheda.InterventoRiparazioneEffettuata}
                Casella.Text = "Non si accende"
                Dim Titolo = Casella.Parent.Controls.OfType(Of Label)().Single()
                Assert.True(Titolo.Visible AndAlso Titolo.Bottom <= Casella.Top, Titolo.Text)
                Assert.True(Casella.Parent.Bottom <= Scheda.GroupBox5.Top, "la cornice copre le righe")
            Next
            Scheda.AziendaPrivata.Checked = True
            Scheda.RagioneSociale.Text = "Rossi Mario"
            Scheda.DescrizioneArticolo.Text = "Notebook"
            Dim Elenco As New Timer With {.Interval = 200}
            AddHandler Elenco.Tick, Sub()
                                        Dim Dialogo = Application.OpenForms.OfType(Of F_DatiCombo)().FirstOrDefault(Function(F) F.Visible)
                                        If Dialogo Is Nothing Then Exit Sub
                                        Dialogo.Griglia.Rows.Add("Luca")
                                        Dialogo.Salva.PerformClick()
                                    End Sub
            Elenco.Start()
            Scheda.ConfiguraIncaricati.PerformClick()
            Elenco.Dispose()
            Scheda.Incaricato.SelectedIndex = Scheda.Incaricato.FindStringExact("Luca")
            ' Each code and quantity typed in its cell, as a user does: leaving the code cell fills
            ' the line from the item (on the grid's blank new row Mono ends the edit before the typed
            ' code reaches the row, so the line is added first).
            Dim Righe = Scheda.RigheAssistenza
            For Each Riga In {New Object() {0, "ART22", "2"}, New Object() {1, "ART10", "3"}}
                If Righe.RowCount <= Riga(0) + 1 Then Righe.Rows.Add()
                Righe.CurrentCell = Righe(0, Riga(0))
                Righe.BeginEdit(True)
                Righe.EditingControl.Text = Riga(1)
                Righe.CurrentCell = Righe(F_SchedaAssistenza.NumColQta, Riga(0))
                Righe.BeginEdit(True)
                Righe.EditingControl.Text = Riga(2)
                Righe.CurrentCell = Righe(0, Riga(0) + 1)
            Next
            Scheda.SalvaSchedaAssistenza.PerformClick()
            ' Not publishing its status (the archive's default), the save withdraws it from the
            ' vendor's repairs catalogue without a word.
            Assert.Empty(Risposte.Testi)
            Scheda.StampaSchedaRiparazione.PerformClick()
        End Using
        Dim Testo As String = TestoAnteprima("Riparazione")
        Assert.InRange(Testo.IndexOf("Scheda riparazione - Riparazione"), 0, Testo.IndexOf("Articolo: Notebook"))
        ' A repair's state is its progress (Accettato for a new one), as the ticket shows it.
        Assert.Contains("(Stato: Accettato) Tj", Testo)

        ' The archive is new: the ticket, its lines and its movements are the only ones.
        Dim IndiceScheda As Long = CLng(Leggi("Select Indice FROM TabellaSchedaAssistenza WHERE RagioneSociale = 'Rossi Mario' and CodiceSchedaAssistenza = 'RIP' and Incaricato = 'Luca'"))
        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaRigheSchedaAssistenza")))
        For Each Articolo In {New Object() {"ART22", 2.0}, New Object() {"ART10", 3.0}}
            Assert.Equal(IndiceScheda, CLng(Leggi("Select IndiceSchedaAssistenza FROM TabellaRigheSchedaAssistenza WHERE Codice = ?", Articolo(0))))
            Assert.Equal(IndiceScheda, CLng(Leggi("Select IndiceDocumento FROM TabellaMovimentiArticoli WHERE CodiceDocumento = 'RIP' and Codice = ?", Articolo(0))))
            Assert.Equal(CDbl(Articolo(1)), CDbl(Leggi("Select Scarica FROM TabellaMovimentiArticoli WHERE CodiceDocumento = 'RIP' and Codice = ?", Articolo(0))))
        Next
        Assert.Equal(8.0, CDbl(Leggi("Select Qta FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = 'ART22'")), 2)
        Assert.Equal(7.0, CDbl(Leggi("Select Qta FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = 'ART10'")), 2)
        ' An edit that the user refuses to lose, when asked at the click on the code, stays there.
        Using New RispostaAutomatica(DialogResult.No)
            Scheda.Annotazioni.Text = "Da richiamare"
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Scheda.CodiceSchedaAssistenza, {EventArgs.Empty})
            Scheda.CodiceSchedaAssistenza.SelectedIndex = Scheda.CodiceSchedaAssistenza.FindStringExact("INT")
        End Using
        Assert.Equal("RIP", Scheda.CodiceSchedaAssistenza.Text)
        Assert.Equal("Da richiamare", Scheda.Annotazioni.Text)
        Scheda.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' V4: a product made of two components (2 of C1 and 1 of C2 each) is produced 3 at a time
    ''' under lot L001 from a new production sheet, as from the main window: the sheet is saved, its
    ''' Produci refused while the production date is wrong, then confirmed; the lot is created for the product, the product loads 3 in the lot and
    ''' the components unload 6 and 3. The sheets' list filters it by item code.
    ''' </summary>
    <Fact>
    Public Sub SchedaProduzioneProduceUnLotto()
        AccountingTests.NuovoArchivio()
        For Each Articolo In {New Object() {"PROD", "Quadro elettrico", "ArticoloCompostoProduzione", 0},
                              New Object() {"C1", "Interruttore", "Articolo", 20},
                              New Object() {"C2", "Cassetta", "Articolo", 20}}
            Leggi("INSERT INTO TabellaArticoli (Codice, Descrizione, Descrizione255, UM, CodiceIva, PrezzoVendita1, PrezzoAcquisto, ArticoloAttivo, Tipologia, Qta, NonMovimentaMagazzino) VALUES (?, ?, ?, 'pz', '22', 10, 4, 1, ?, ?, 0)",
                  Articolo(0), Articolo(1), Articolo(1), Articolo(2), Articolo(3))
            Leggi("INSERT INTO TabellaMagazziniAssociataArticoli (CodiceArticoloAssociato, CodiceMagazzino, Qta, Attivo) VALUES (?, ?, ?, 1)", Articolo(0), g_CodiceMagazzino, Articolo(3))
            Leggi("INSERT INTO TabellaMovimentiArticoli (Codice, CodiceMagazzino, Carica) VALUES (?, ?, ?)", Articolo(0), g_CodiceMagazzino, Articolo(3))
        Next
        For Each Componente In {New Object() {"C1", "Interruttore", 2.0, 1}, New Object() {"C2", "Cassetta", 1.0, 2}}
            Leggi("INSERT INTO TabellaDistintaBase (IndiceArticoloComposto, CodiceArticoloComposto, DescrizioneArticoloComposto, IndiceArticolo, CodiceArticolo, DescrizioneArticolo, UMArticolo, QuantitaArticolo, PrezzoArticolo, Listino, Ordinamento) VALUES (?, 'PROD', 'Quadro elettrico', ?, ?, ?, 'pz', ?, 4, 'Vendita 1', ?)",
                  CLng(Leggi("Select Indice FROM TabellaArticoli WHERE Codice = 'PROD'")), CLng(Leggi("Select Indice FROM TabellaArticoli WHERE Codice = ?", Componente(0))), Componente(0), Componente(1), Componente(2), Componente(3))
        Next

        Dim Scheda = Sollerix.My.MyProject.Forms.F_SchedaProduzione
        Dim Rifiutata As Integer
        Using Risposte As New RispostaAutomatica()
            Scheda.Show()
            Scheda.DataRiferimento.Text = Today.ToString("dd/MM/yyyy")
            Scheda.CodiceArticoloDaProdurre.Text = "PROD"
            Scheda.QuantitaArticoloDaProdurre.Text = "3"
            Scheda.NumeroLotto.Text = "L001"
            Scheda.SalvaSchedaProduzione.PerformClick()
            ' A wrong production date is refused by the save that Produci asks for: nothing is produced.
            Scheda.DataRiferimento.Text = "31/02/2023"
            Scheda.Produci.PerformClick()
            Rifiutata = CInt(Leggi("Select count(*) FROM TabellaMovimentiArticoli WHERE TipoMovimento = 'Produzione'"))
            Scheda.DataRiferimento.Text = Today.ToString("dd/MM/yyyy")
            Scheda.Produci.PerformClick()
            Scheda.Close()
        End Using

        Assert.Equal(0, Rifiutata)
        Assert.Equal(1, CInt(Leggi("Select count(*) FROM TabellaLotti WHERE CodiceArticoloAssociato = 'PROD' and NumeroLotto = 'L001'")))
        Assert.Equal(3.0, CDbl(Leggi("Select Carica FROM TabellaMovimentiArticoli WHERE Codice = 'PROD' and TipoMovimento = 'Produzione' and NumeroLotto = 'L001'")))
        Assert.Equal(6.0, CDbl(Leggi("Select Scarica FROM TabellaMovimentiArticoli WHERE Codice = 'C1' and TipoMovimento = 'Produzione'")))
        Assert.Equal(3.0, CDbl(Leggi("Select Scarica FROM TabellaMovimentiArticoli WHERE Codice = 'C2' and TipoMovimento = 'Produzione'")))
        Assert.Equal(14.0, CDbl(Leggi("Select Qta FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = 'C1'")), 2)

        ' The sheets' list finds it by item code, not by another; Reset lists it again.
        Dim Elenco = Sollerix.My.MyProject.Forms.F_ElencoSchedeProduzione
        Elenco.Show()
        Assert.Equal(1, Elenco.Griglia.RowCount)
        ' The produced sheet is ticked; the TXT export (past the demo gate) writes it as 1, without errors.
        Assert.Equal(Of Object)(True, Elenco.Griglia.Rows(0).Cells("StatoSchedaProduzione").FormattedValue)
        Dim Txt As String = Path.Combine(Path.GetDirectoryName(g_DBNome), "Schede.txt")
        Using Risposte As New RispostaAutomatica()
            g_Attivato = True
            SalvaConNome(Txt, Sub() Elenco.EsportaToolStripMenuItem.PerformClick())
            g_Attivato = False
            Assert.Equal({"Esportazione completata!"}, Risposte.Testi)
        End Using
        Assert.EndsWith(vbTab & "1", File.ReadAllText(Txt).TrimEnd())
        Dim Filtra = GetType(F_ElencoSchedeProduzione).GetMethod("CodiceArticolo_KeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each Prova In {New Object() {"PRO", 1}, New Object() {"C1", 0}}
            Elenco.CodiceArticolo.Text = CStr(Prova(0))
            Filtra.Invoke(Elenco, {Nothing, New KeyEventArgs(Keys.O)})
            Assert.Equal(CInt(Prova(1)), Elenco.Griglia.RowCount)
        Next
        Elenco.ResetArticolo.PerformClick()
        Assert.Equal(1, Elenco.Griglia.RowCount)
        Elenco.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' V6: a month of the attendance diary for two employees: creating the month lists each
    ''' employee with the "Ordinario" row first; 8 and 4 hours typed on days 1 and 2 of the first,
    ''' 7 of sickness on day 3 of its second row and 6 on day 1 of the second are saved with their
    ''' monthly totals. The print lists the second row too, its total column on the page.
    ''' </summary>
    <Fact>
    Public Sub DiarioPresenzeMeseSalvato()
        AccountingTests.NuovoArchivio()
        For Each Dipendente In {New Object() {"D01", "Bianchi Anna"}, New Object() {"D02", "Verdi Paolo"}}
            Leggi("INSERT INTO TabellaAnagrafiche (Codice, RagioneSociale, Dipendente, Attiva) VALUES (?, ?, 1, 1)", Dipendente(0), Dipendente(1))
        Next
        CaricaVettoriTipologieDiarioPresenze()

        Dim Diario = Sollerix.My.MyProject.Forms.F_DiarioPresenze
        Using Risposte As New RispostaAutomatica()
            Diario.Show()
            Assert.Equal(0, Diario.Griglia.RowCount)
            Diario.CreaSalvaMese.PerformClick()
            Assert.Equal("Bianchi Anna", CStr(Diario.Griglia.Rows(0).Cells(2).Value))
            Assert.Equal("Ordinario", CStr(Diario.Griglia.Rows(0).Cells(3).Value))
            Dim SecondoDipendente As Integer = Diario.Griglia.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = "D02").Index
            Diario.Griglia.Rows(0).Cells(4).Value = "8"
            Diario.Griglia.Rows(0).Cells(5).Value = "4"
            Diario.Griglia.Rows(1).Cells(6).Value = "7"
            Diario.Griglia.Rows(SecondoDipendente).Cells(4).Value = "6"
            Diario.CreaSalvaMese.PerformClick()
            Diario.Stampa.PerformClick()
        End Using
        Dim Testo As String = TestoAnteprima("Diario")
        Diario.Close()
        Assert.Contains("(Malattia) Tj", Testo)
        Assert.InRange(Val(System.Text.RegularExpressions.Regex.Match(Testo, "([\d.]+) [\d.]+ Td \(Tot\.\) Tj").Groups(1).Value), 1, (8.27 - 0.39) * 72)

        Assert.Equal(12.0, CDbl(Leggi("Select Totale FROM TabellaDiarioPresenze WHERE CodiceDipendente = 'D01' and Tipologia = 'Ordinario' and Anno = ? and Mese = ?", Today.Year, ConvertiMeseInStringa(Today.Month))))
        Assert.Equal(6.0, CDbl(Leggi("Select Totale FROM TabellaDiarioPresenze WHERE CodiceDipendente = 'D02' and Tipologia = 'Ordinario'")))
        Assert.Equal(8.0, CDbl(Leggi("Select G01 FROM TabellaDiarioPresenze WHERE CodiceDipendente = 'D01' and Tipologia = 'Ordinario'")))
        ' The types' window: the caption "Ordine" leaves "Tipologia" readable.
        Assert.True(Sollerix.My.MyProject.Forms.F_TipologieDiarioPresenze.LabelOrdinamento.Right <= Sollerix.My.MyProject.Forms.F_TipologieDiarioPresenze.LabelTipologia.Left)

        ' A new type placed second is added to the saved month once per employee, second in each block.
        Leggi("UPDATE TabellaTipologieDiarioPresenze SET Ordinamento = Ordinamento + 1 WHERE Ordinamento > 1")
        Leggi("INSERT INTO TabellaTipologieDiarioPresenze (Ordinamento, Tipologia, Attiva) VALUES (2, 'Permesso', 1)")
        CaricaVettoriTipologieDiarioPresenze()
        Diario = Sollerix.My.MyProject.Forms.F_DiarioPresenze
        Using Risposte As New RispostaAutomatica()
            Diario.Show()
            Diario.AggiornaTipologieMeseToolStripMenuItem.PerformClick()
        End Using
        Dim Tipologie = Diario.Griglia.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(3).Value)).ToArray()
        Diario.Close()
        Assert.Equal({"Ordinario", "Permesso", "Malattia", "Ferie", "Ordinario", "Permesso", "Malattia", "Ferie"}, Tipologie)
        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaDiarioPresenze WHERE Tipologia = 'Permesso'")))
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' V2: two repair tickets, one invoiced; the ticket history, switched to repairs (so titled, without
    ''' the destination filters), lists both, with "Solo non fatturati" only the other, and its Stampa prints the
    ''' listed one through the preview.
    ''' </summary>
    <Fact>
    Public Sub StoricoRiparazioniFiltratoEStampato()
        AccountingTests.NuovoArchivio()
        For Each Scheda In {New Object() {1, "Rossi Mario", 0}, New Object() {2, "Bianchi Srl", 1}}
            Leggi("INSERT INTO TabellaSchedaAssistenza (CodiceSchedaAssistenza, TipoSchedaAssistenza, NumeroSchedaAssistenza, DataSchedaAssistenza, RagioneSociale, Fatturato) VALUES ('RIP', 'Riparazione', ?, ?, ?, ?)",
                  Scheda(0), Today, Scheda(1), Scheda(2))
        Next

        Dim Elenco = Sollerix.My.MyProject.Forms.F_ElencoInterventiRiparazioni
        Using Risposte As New RispostaAutomatica()
            Elenco.Show()
            Elenco.TipoSchedaAssistenza.Text = "Riparazione"
            Assert.Equal(2, Elenco.Griglia.RowCount)
            Assert.Equal("» elenco riparazioni ...", Elenco.LabelMenuTitolo.Text)
            Assert.False(Elenco.GroupBoxDestinazione.Visible)
            ' The option's click refreshes the list.
            Elenco.SoloNonFatturati.Checked = True
            Elenco.AggiornaGriglia()
            Assert.Equal(1, Elenco.Griglia.RowCount)
            Assert.Equal("Rossi Mario", CStr(Elenco.Griglia.Rows(0).Cells("RagioneSociale").Value))
            Elenco.Stampa.PerformClick()
        End Using
        Assert.Equal("StampaGenericaO", g_ReportStampa)
        Dim Testo As String = TestoAnteprima("Storico")
        Elenco.Close()
        ConnessioneDB.Close()
        Assert.Contains("Rossi Mario", Testo)
        Assert.DoesNotContain("Bianchi Srl", Testo)
    End Sub

    ''' <summary>
    ''' V3: a yearly maintenance programme for a customer, made for next month in the dialog that
    ''' the Programmazioni button opens, its visit's description first added to the list through
    ''' the « button there (F_DatiCombo); once the dialog closes the list of F_InterventiProgrammati
    ''' shows the visit to be booked, and its Stampa prints it.
    ''' </summary>
    <Fact>
    Public Sub InterventoProgrammatoCreatoEStampato()
        AccountingTests.NuovoArchivio()
        Leggi("INSERT INTO TabellaAnagrafiche (Codice, RagioneSociale, Indirizzo, Cap, Comune, Provincia, Attiva) VALUES ('C01', 'Rossi Mario', 'Via Roma 1', '00100', 'Roma', 'RM', 1)")
        Dim Mese As Date = Today.AddMonths(1)

        ' The two dialogs filled as they open, the steps in the programme's dialog posted so that
        ' the timer goes on watching for the list's dialog they open.
        Dim Dialoghi As New Timer With {.Interval = 200}
        AddHandler Dialoghi.Tick, Sub()
                                      Dim Elenco = Application.OpenForms.OfType(Of F_DatiCombo)().FirstOrDefault(Function(F) F.Visible)
                                      If Elenco IsNot Nothing Then
                                          Elenco.Griglia.Rows.Add("Manutenzione caldaia")
                                          Elenco.Salva.PerformClick()
                                      End If
                                      Dim Programmazione = Application.OpenForms.OfType(Of F_ProgrammazioneInterventi)().FirstOrDefault(Function(F) F.Visible AndAlso F.Tag Is Nothing)
                                      If Programmazione Is Nothing Then Exit Sub
                                      Programmazione.Tag = "compilata"
                                      Programmazione.BeginInvoke(Sub()
                                                                     Programmazione.CodiceAnagrafica.Text = "C01"
                                                                     Programmazione.CaricaDatiAnagrafica("Codice")
                                                                     Programmazione.ConfiguraDescrizioneInterventoProgrammato.PerformClick()
                                                                     Programmazione.Mese.Text = StrConv(MonthName(Mese.Month), VbStrConv.ProperCase)
                                                                     Programmazione.DescrizioneInterventoProgrammato.Text = "Manutenzione caldaia"
                                                                     Programmazione.Cadenza.Text = "Annuale"
                                                                     Programmazione.SalvaProgrammazione.PerformClick()
                                                                     Programmazione.Close()
                                                                 End Sub)
                                  End Sub
        Dim Interventi = Sollerix.My.MyProject.Forms.F_InterventiProgrammati
        Using Risposte As New RispostaAutomatica()
            Interventi.Show()
            Dialoghi.Start()
            Interventi.Programmazioni.PerformClick()
            Dialoghi.Dispose()
            Assert.Equal(1, Interventi.GrigliaInterventi.RowCount)
            Interventi.Stampa.PerformClick()
            Dim Fine As Date = Now.AddSeconds(10)
            Do While Not Sollerix.My.MyProject.Forms.F_AnteprimaDiStampa.Visible And Now < Fine
                Application.DoEvents()
            Loop
        End Using
        Assert.Equal(Mese.Year, CInt(Leggi("Select Anno FROM TabellaInterventiProgrammati WHERE CodiceAnagrafica = 'C01' and Stato = 'Da Fissare' and DescrizioneInterventoProgrammato = 'Manutenzione caldaia'")))
        Assert.Equal("StampaInterventiProgrammati", g_ReportStampa)
        Dim Testo As String = TestoAnteprima("Interventi")
        Interventi.Close()
        ConnessioneDB.Close()
        Assert.Contains("Rossi Mario", Testo)
        Assert.Contains("Manutenzione caldaia", Testo)
    End Sub

    ''' <summary>
    ''' V7: two appointments of today for one person, entered and saved in the calendar as the main
    ''' window opens it, are listed in time order; the day view, updated on another day and back,
    ''' is headed with the day shown; without a licence (limited mode) its Stampa is refused, and
    ''' the print past that gate lists both. With no reference chosen, window and print agree.
    ''' </summary>
    <Fact>
    Public Sub CalendarioDueAppuntamentiStampati()
        AccountingTests.NuovoArchivio()
        Dim Calendario = Sollerix.My.MyProject.Forms.F_CalendarioAppuntamenti
        Using Risposte As New RispostaAutomatica()
            NonEseguireCaricaAppuntamenti = True
            Calendario.Show()
            Calendario.TipoCalendario.Text = "Appuntamenti"
            For Each Appuntamento In {New Object() {"15:00", "Bianchi Srl", "Consegna stampante"}, New Object() {"09:30", "Rossi Mario", "Sopralluogo"}}
                Calendario.Nuovo.PerformClick()
                Calendario.Riferimento.Text = "Luca"
                Calendario.DataAppuntamento.Text = Today.ToString("dd/MM/yyyy")
                Calendario.OraAppuntamento.Text = Appuntamento(0)
                Calendario.Durata.Text = "60"
                Calendario.RagioneSociale.Text = Appuntamento(1)
                Calendario.Descrizione.Text = Appuntamento(2)
                Calendario.Salva.PerformClick()
            Next
            Assert.Equal(2, Calendario.Griglia.RowCount)
            Assert.Equal("Rossi Mario", CStr(Calendario.Griglia.Rows(0).Cells("RagioneSociale").Value))
            ' The day view on a day typed in Dal: Aggiorna heads the grid with that day.
            Calendario.VisualizzazioneGiornaliera.Checked = True
            For Each Giorno In {Today.AddDays(1), Today}
                Calendario.Dal.Text = Giorno.ToString("dd/MM/yyyy")
                Calendario.Aggiorna.PerformClick()
                Assert.Equal(Format(Giorno, "dddd dd MMMM yyyy"), Calendario.LabelIntervalloSelezionato.Text)
            Next
            Assert.Equal(2, Calendario.Griglia.RowCount)
            Calendario.Stampa.PerformClick()
            Assert.Contains("modalità limitata", String.Join(" ", Risposte.Testi))
        End Using
        Dim Anteprima = Sollerix.My.MyProject.Forms.F_AnteprimaDiStampa
        Assert.False(Anteprima.Visible)
        ' The print past the gate, as a licensed user's Stampa runs it.
        g_ReportStampa = "StampaCalendarioAppuntamenti"
        Anteprima.Show()
        Dim Testo As String = TestoAnteprima("Calendario")
        ' With no reference chosen, the window lists what the print lists.
        Calendario.Riferimento.Text = ""
        Calendario.Aggiorna.PerformClick()
        Sollerix.My.MyProject.Forms.F_AnteprimaDiStampa.Show()
        Dim TestoSenzaRiferimento As String = TestoAnteprima("CalendarioSenzaRiferimento")
        Assert.Equal({"Rossi Mario", "Bianchi Srl"}.Where(Function(Nome) TestoSenzaRiferimento.Contains(Nome)),
                     Calendario.Griglia.Rows.Cast(Of DataGridViewRow)().Select(Function(Riga) CStr(Riga.Cells("RagioneSociale").Value)))
        Calendario.Close()
        ConnessioneDB.Close()
        Assert.Contains("Sopralluogo", Testo)
        Assert.Contains("Bianchi Srl", Testo)
    End Sub

    ''' <summary>
    ''' V8: a job order with two documents (one with an item line) and an open due date, consulted
    ''' in F_Commessa as the main window opens it: its grids list them, and its Stampa prints the
    ''' job order with its documents and items.
    ''' </summary>
    <Fact>
    Public Sub CommessaConDocumentiConsultataEStampata()
        AccountingTests.NuovoArchivio()
        Leggi("INSERT INTO TabellaCommesse (Codice, Descrizione, Attiva) VALUES ('CM01', 'Impianto Rossi', 1)")
        Dim IndiceCommessa As Long = CLng(Leggi("Select Indice FROM TabellaCommesse WHERE Codice = 'CM01'"))
        For Each Documento In {New Object() {"Preventivo", 4, 500.0}, New Object() {"Fattura", 9, 610.0}}
            Leggi("INSERT INTO TabellaDocumenti (TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, RagioneSociale, TotaleDocumento, IndiceCommessa, CodiceCommessa) VALUES (?, ?, '', ?, 'Rossi Mario', ?, ?, 'CM01')",
                  Documento(0), Documento(1), Today, Documento(2), IndiceCommessa)
        Next
        Dim IndiceFattura As Long = CLng(Leggi("Select Indice FROM TabellaDocumenti WHERE TipoDocumento = 'Fattura'"))
        Leggi("INSERT INTO TabellaRighe (IndiceDocumento, TipoDocumento, NumeroDocumento, DataDocumento, Codice, Descrizione, Descrizione255, UM, Qta, Totale) VALUES (?, 'Fattura', 9, ?, 'CALD', 'Caldaia', 'Caldaia', 'pz', 1, 500)", IndiceFattura, Today)
        Leggi("INSERT INTO TabellaScadenze (Data, Anagrafica, Dare, Avere, ResiduoDaPagare, Saldata, IndiceCommessa, CodiceCommessa) VALUES (?, 'Rossi Mario', 610, 0, 610, 0, ?, 'CM01')", Today.AddDays(30), IndiceCommessa)

        Dim Commessa = Sollerix.My.MyProject.Forms.F_Commessa
        Using Risposte As New RispostaAutomatica()
            Commessa.Show()
            Commessa.CodiceCommessa.Text = "CM01"
            Assert.Equal("Impianto Rossi", Commessa.DescrizioneCommessa.Text)
            Assert.Equal(2, Commessa.GrigliaDocumenti.RowCount)
            Assert.Equal(1, Commessa.GrigliaScadenzeDaSaldare.RowCount)
            Assert.Equal(0, Commessa.GrigliaScadenzeSaldate.RowCount)
            Assert.Equal(1, Commessa.GrigliaArticoli.RowCount)
            Commessa.Stampa.PerformClick()
        End Using
        Assert.Equal("StampaCommessa", g_ReportStampa)
        Dim Testo As String = TestoAnteprima("Commessa")
        Commessa.Close()
        ConnessioneDB.Close()
        Assert.Contains("Impianto Rossi", Testo)
        Assert.Contains("Preventivo", Testo)
        Assert.Contains("Caldaia", Testo)
    End Sub

End Class
