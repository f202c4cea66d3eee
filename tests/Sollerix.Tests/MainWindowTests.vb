' Tests of the main window (F_PrimoAvvio) and of the configuration window (F_Configurazioni).
Public Class MainWindowTests

    ''' <summary>
    ''' The main window opening on a new archive (S1, S12): its Load builds the "new document" menu
    ''' from the document types, the sections, the memo grid with the memo written to the archive, the
    ''' last documents and the due dates, where a due date changed in its dialog shows the change.
    ''' </summary>
    <Fact>
    Public Sub FinestraPrincipaleCaricaMenuDocumentiEMemo()
        Dim Moduli = Sollerix.My.MyProject.Forms
        g_CartellaCondivisa = Archivio.Nuovo()

        Dim Memo As New OleDb.OleDbCommand("INSERT INTO TabellaMemo (Data, Descrizione, Eseguita, NumeroAllegati) VALUES (?, ?, 0, 0)", ConnessioneDB)
        Memo.Parameters.AddWithValue("?", Date.Today)
        Memo.Parameters.AddWithValue("?", "Telefonare al fornitore")
        Memo.ExecuteNonQuery()

        Leggi("INSERT INTO TabellaDocumenti (CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, IndiceAnagrafica, RagioneSociale, TotaleDocumento, TotaleDaVisualizzareInCercaDocumenti) VALUES ('FA', 'Fattura', 1, '', ?, 0, 'Rossi Mario', 122, 122)", Date.Today)
        Leggi("INSERT INTO TabellaScadenze (Data, IndiceAnagrafica, Anagrafica, Descrizione255, Riferimento, Dare, ResiduoDaPagare, Aperta, Saldata, Insoluta, Visibile, Nascosta) VALUES (?, 0, 'Bianchi Srl', 'Rata', 'FT 3', 50, 50, 1, 0, 0, 1, 0)", Date.Today)

        ' F_SelezioneUtente's last step.
        Dim Finestra = Moduli.F_PrimoAvvio
        Finestra.Show()
        Try
            Dim Voci As New List(Of String)
            For Each Voce As ToolStripItem In Finestra.NuovoDocumento.DropDownItems
                Voci.Add(Voce.Name)
            Next
            Assert.Contains("Ordinamento", Voci)
            Assert.Contains("AltriDocumenti", Voci)
            ' Document types come before the separator and the two fixed entries.
            Assert.True(Voci.Count > 3, "nessun tipo di documento nel menu: " & String.Join(",", Voci))

            Assert.True(Finestra.PanelInfo.TabPages.Contains(Finestra.TabPageMemo))
            Assert.Equal(1, Finestra.GrigliaMemo.RowCount)
            Assert.Equal("Telefonare al fornitore", Finestra.GrigliaMemo.Rows(0).Cells(2).Value)
            ' The last documents and the due dates of the coming week.
            Assert.Equal(1, Finestra.GrigliaUltimiDocumenti.RowCount)
            Assert.Equal("Rossi Mario", Finestra.GrigliaUltimiDocumenti.Rows(0).Cells(6).Value)
            Assert.Equal(1, Finestra.GrigliaScadenze.RowCount)
            ' A due date opened from its row and changed shows its new amount once the dialog closes.
            Finestra.GrigliaScadenze.CurrentCell = Finestra.GrigliaScadenze.Rows(0).Cells(6)
            NelDialogo(Of F_InserimentoScadenza)(Sub() GetType(F_PrimoAvvio).GetMethod("GrigliaScadenze_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Finestra, {Nothing, EventArgs.Empty}),
                Sub(Scadenza)
                    Scadenza.Dare.Text = "80"
                    Scadenza.Inserisci.PerformClick()
                End Sub)
            Assert.Equal("80,00", Finestra.GrigliaScadenze.Rows(0).Cells(4).FormattedValue)
        Finally
            ' Only the session-ending paths may close the main window.
            g_PuoiChiudereFormPrimoAvvio = True
            Finestra.Close()
            g_PuoiChiudereFormPrimoAvvio = False
            ConnessioneDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' S12: the home page lists the expired insurance of a company vehicle and an item below its
    ''' minimum stock in the under-stock grid; "select all" and "create order" open the supplier order
    ''' (OF) with the quantity to order; saved, it is listed in the last documents once the editor
    ''' closes and written to the operations log that the main menu's "Log operazioni" shows. An item saved in the item card is listed once the card closes.
    ''' </summary>
    <Fact>
    Public Sub SottoscortaCreaOrdineAFornitoreNelLogOperazioni()
        AccountingTests.NuovoArchivio()
        Dim Moduli = Sollerix.My.MyProject.Forms
        g_DisabilitaLogOperazioni = False
        g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = True
        ' Minimum 10, stock 2, reorder 5: 13 to order.
        Dim CodiceMagazzino As String = CStr(Leggi("Select Codice FROM TabellaMagazzini"))
        Leggi("INSERT INTO TabellaArticoli (Codice, Descrizione, Descrizione255, UM, CodiceIva, PrezzoAcquisto, ScortaMinima, QuantitaRiordino, ArticoloAttivo, NonMovimentaMagazzino, Tipologia, Qta) VALUES ('VITE8', 'Viti 8 mm', 'Viti 8 mm', 'pz', '22', 0.5, 10, 5, 1, 0, 'Articolo', 2)")
        Leggi("INSERT INTO TabellaMagazziniAssociataArticoli (CodiceArticoloAssociato, CodiceMagazzino, Qta, Attivo) VALUES ('VITE8', ?, 2, 1)", CodiceMagazzino)
        ' A company van whose insurance expired three days ago.
        Leggi("INSERT INTO TabellaAutomezziAziendali (Attivo, Descrizione, Targa, AbilitaScadenzaAssicurazione, ScadenzaAssicurazione) VALUES (1, 'Furgone', 'AB123CD', 1, ?)", Date.Today.AddDays(-3))

        Dim Finestra = Moduli.F_PrimoAvvio
        Finestra.Show()
        ' The news timer's forced-update check ends the program (a gate that stays) and the welcome
        ' window is modal: neither may tick while the test's message boxes and DoEvents pump messages.
        Finestra.TimerNews.Stop()
        Finestra.TimerFormBenvenuto.Stop()
        Try
            Assert.Equal(1, Finestra.GrigliaSottoScorta.RowCount)
            Assert.Equal("VITE8", Finestra.GrigliaSottoScorta.Rows(0).Cells(1).Value)
            Assert.Equal(13.0, ConvertiInNumero(Finestra.GrigliaSottoScorta.Rows(0).Cells(6).Value))
            Assert.Equal("Assicurazione", Finestra.GrigliaScadenzeAutomezziAziendali.Rows(0).Cells(2).Value)
            Assert.Equal("Furgone", Finestra.GrigliaScadenzeAutomezziAziendali.Rows(0).Cells(3).Value)
            GetType(F_PrimoAvvio).GetMethod("SelTutti_LinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Finestra, {Nothing, Nothing})
            Using Risposte As New RispostaAutomatica(DialogResult.Yes)
                GetType(F_PrimoAvvio).GetMethod("CreaOrdine_LinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Finestra, {Nothing, Nothing})
            End Using
            Dim Ordine = Moduli.F_Documenti
            Assert.Equal("OF", Ordine.CodiceDocumento.Text)
            Assert.Equal("VITE8", Ordine.Righe.Rows(0).Cells(0).Value)
            Assert.Equal(13.0, ConvertiInNumero(Ordine.Righe.Rows(0).Cells(3).Value))

            Ordine.RagioneSociale.Text = "Ferramenta Bianchi Srl"
            Ordine.PartitaIva.Text = "01234567890"
            Ordine.CodiceAnagrafica.Text = "F00001"
            Using Risposte As New RispostaAutomatica(DialogResult.OK)
                Ordine.SalvaDocumento_Click(Nothing, EventArgs.Empty)
                Assert.Empty(Risposte.Testi)
            End Using
            Assert.Equal(13.0, CDbl(Leggi("Select OrdinatiAFornitore FROM TabellaArticoli WHERE Codice = 'VITE8'")))
            Ordine.Close()
            ' The saved order is in the home page's last documents once the editor closes.
            Assert.Equal("Ferramenta Bianchi Srl", Finestra.GrigliaUltimiDocumenti.Rows(0).Cells(6).Value)

            Finestra.LogOperazioni.PerformClick()
            Dim Log = Moduli.F_LogOperazioni
            Dim Descrizioni As New List(Of String)
            For Each Riga As DataGridViewRow In Log.Griglia.Rows
                Descrizioni.Add(CStr(Riga.Cells("Descrizione").Value))
            Next
            Assert.Contains(Descrizioni, Function(d) d.StartsWith("Creazione documento (Ordine a Fornitore"))
            Log.Close()

            ' A new item below its minimum, saved in the item card of the main menu: once the card
            ' closes the grid lists it alone (VITE8 is now ordered), with no Activated under Mono.
            Finestra.NuovoArticolo.PerformClick()
            Dim Scheda = Moduli.F_SchedaArticolo
            Scheda.Codice.Text = "DADO6"
            Scheda.Descrizione.Text = "Dadi 6 mm"
            Scheda.ScortaMinima.Text = "4"
            Using Risposte As New RispostaAutomatica()
                Scheda.SalvaArticolo.PerformClick()
            End Using
            Scheda.Close()
            Assert.Equal({"DADO6"}, Finestra.GrigliaSottoScorta.Rows.Cast(Of DataGridViewRow)().Select(Function(Riga) CStr(Riga.Cells(1).Value)))
        Finally
            g_PuoiChiudereFormPrimoAvvio = True
            Finestra.Close()
            g_PuoiChiudereFormPrimoAvvio = False
            g_DisabilitaLogOperazioni = True
            ConnessioneDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' S12: "Invia suggerimenti" of the main window lists the functions that infopro.ini proposes;
    ''' one chosen and a free text are sent to the vendor's suggestions archive (the SQL Server
    ''' stand-in), replacing what this VAT number sent before. The privacy window that the news
    ''' check opens past the expiry gate records the acceptance in the archive and on the vendor's
    ''' server.
    ''' </summary>
    <Fact>
    Public Sub SuggerimentiEPrivacyInviatiAlServer()
        AccountingTests.NuovoArchivio(Sub() Leggi("UPDATE TabellaConfigurazioni SET PIva = '01234567897'"))
        Dim CartellaPrima As String = g_CartellaCondivisa
        g_CartellaCondivisa = Path.GetDirectoryName(g_DBNome)
        ' infopro.ini as the news program downloads it from the vendor's site.
        File.WriteAllText(Path.Combine(g_CartellaCondivisa, "infopro.ini"), "[SezioneSuggerimenti]" & vbCrLf & "Funzione1=Gestione commesse" & vbCrLf & "Funzione1TipoDatabase=Tutti" & vbCrLf & "Funzione2=Magazzino multiplo" & vbCrLf & "Funzione2TipoDatabase=Tutti" & vbCrLf)
        ' The vendor's servers (the SQL Server stand-in): its suggestions table holds the free text this
        ' VAT number sent before.
        Dim ServerPrima As String = Environment.GetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR")
        Environment.SetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR", Path.Combine(g_CartellaCondivisa, "Server"))
        Environment.SetEnvironmentVariable("SOLLERIX_INTERNET_URL", New Uri(g_DBNome).AbsoluteUri)
        Using Server As New OleDb.OleDbConnection("provider=sqloledb;Data Source=127.0.0.1;Initial Catalog=DBSuggerimenti;")
            Server.Open()
            Call New OleDb.OleDbCommand("INSERT INTO Suggerimenti (PartitaIva, Tipo, Suggerimento) VALUES ('01234567897', 'TestoLibero', 'Vecchio testo')", Server).ExecuteNonQuery()
        End Using

        Dim Moduli = Sollerix.My.MyProject.Forms
        Dim Finestra = Moduli.F_PrimoAvvio
        Finestra.Show()
        ' As above: neither the update check nor the welcome window may tick during the test.
        Finestra.TimerNews.Stop()
        Finestra.TimerFormBenvenuto.Stop()
        Try
            ' The home page's "suggest" picture.
            GetType(F_PrimoAvvio).GetMethod("InviaSuggerimenti_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Finestra, {Nothing, EventArgs.Empty})
            Dim Suggerimenti = Moduli.F_Suggerimenti
            Assert.Equal(2, Suggerimenti.Griglia.RowCount)
            Assert.Equal("Vecchio testo", Suggerimenti.TestoLibero.Text)
            Suggerimenti.Griglia.CurrentCell = Suggerimenti.Griglia.Rows(1).Cells(1)
            GetType(F_Suggerimenti).GetMethod("Griglia_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Suggerimenti, {Nothing, EventArgs.Empty})
            Assert.Equal(1, Suggerimenti.GrigliaSuggerimenti.RowCount)
            Suggerimenti.TestoLibero.Text = "Stampa etichette"
            Using Risposte As New RispostaAutomatica(DialogResult.OK)
                Suggerimenti.InviaSuggerimenti.PerformClick()
                Assert.Contains("Suggerimenti inviati con successo.", Risposte.Testi(0))
            End Using
            Using Server As New OleDb.OleDbConnection("provider=sqloledb;Data Source=127.0.0.1;Initial Catalog=DBSuggerimenti;")
                Server.Open()
                Assert.Equal(2L, CLng(New OleDb.OleDbCommand("Select count(*) FROM Suggerimenti WHERE PartitaIva = '01234567897'", Server).ExecuteScalar()))
                Assert.Equal("Magazzino multiplo", New OleDb.OleDbCommand("Select Suggerimento FROM Suggerimenti WHERE Tipo = 'FunzioneProposta'", Server).ExecuteScalar())
            End Using

            ' Past the gate: TimerNews opens the privacy window when infopro.ini asks for it.
            Dim Privacy = Moduli.F_PrivacyPolicy
            Privacy.Show()
            Privacy.AccettoPrivacyPolicy.Checked = True
            Privacy.AccettoTerminiECondizioni.Checked = True
            Privacy.AccettoNominaResponsabile.Checked = True
            Privacy.Continua.PerformClick()
            Assert.False(Privacy.Visible)
            Assert.Equal(1, CInt(Leggi("Select AccettazionePrivacyPolicy FROM TabellaConfigurazioni")))
            Using Server As New OleDb.OleDbConnection("provider=sqloledb;Data Source=127.0.0.1;Initial Catalog=DBUtenti;")
                Server.Open()
                Assert.Equal("01234567897", New OleDb.OleDbCommand("Select PartitaIva FROM PrivacyPolicy WHERE AccettazioneNominaResponsabile = 1", Server).ExecuteScalar())
            End Using
        Finally
            g_PuoiChiudereFormPrimoAvvio = True
            Finestra.Close()
            g_PuoiChiudereFormPrimoAvvio = False
            ConnessioneDB.Close()
            g_CartellaCondivisa = CartellaPrima
            Environment.SetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR", ServerPrima)
            Environment.SetEnvironmentVariable("SOLLERIX_INTERNET_URL", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' S12: the home page's board (Lavagna) keeps what the user writes when it loses the focus, and
    ''' "create memo" opens F_Memo, whose saved memo appears in the home page's memo grid.
    ''' </summary>
    <Fact>
    Public Sub LavagnaEMemoDallaPaginaIniziale()
        AccountingTests.NuovoArchivio()
        Dim Moduli = Sollerix.My.MyProject.Forms
        Dim Finestra = Moduli.F_PrimoAvvio
        Finestra.Show()
        ' As above: neither the update check nor the welcome window may tick during the test.
        Finestra.TimerNews.Stop()
        Finestra.TimerFormBenvenuto.Stop()
        Dim Compila As New Timer With {.Interval = 200}
        Try
            GetType(F_PrimoAvvio).GetMethod("Lavagna_GotFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Finestra, {Nothing, EventArgs.Empty})
            Finestra.Lavagna.Text = "Ordinare la carta per la stampante"
            GetType(F_PrimoAvvio).GetMethod("Lavagna_LostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Finestra, {Nothing, EventArgs.Empty})
            Assert.Contains("Ordinare la carta per la stampante", CStr(Leggi("Select TestoLavagna FROM TabellaLavagna WHERE Utente = ?", g_Utente)))

            ' The memo window is modal: the user types the memo, saves it and closes the window.
            AddHandler Compila.Tick, Sub()
                                         If Not Moduli.F_Memo.Visible Then Exit Sub
                                         Compila.Stop()
                                         Moduli.F_Memo.Descrizione.Text = "Chiamare il commercialista"
                                         Moduli.F_Memo.SalvaMemo.PerformClick()
                                         Moduli.F_Memo.Chiudi.PerformClick()
                                     End Sub
            Compila.Start()
            GetType(F_PrimoAvvio).GetMethod("CreaMemo_LinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Finestra, {Nothing, Nothing})
            Assert.Equal(1, Finestra.GrigliaMemo.RowCount)
            Assert.Equal("Chiamare il commercialista", Finestra.GrigliaMemo.Rows(0).Cells(2).Value)
        Finally
            Compila.Dispose()
            g_PuoiChiudereFormPrimoAvvio = True
            Finestra.Close()
            g_PuoiChiudereFormPrimoAvvio = False
            ConnessioneDB.Close()
        End Try
    End Sub

End Class
