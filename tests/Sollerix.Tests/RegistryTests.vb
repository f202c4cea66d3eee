' Tests of the registry jobs (customers, items, warehouse): each one makes a new archive with the
' program's own schema code, then drives the program's forms as a user would, and reads the
' result back from the archive and from the forms.
Public Class RegistryTests

    ''' <summary>
    ''' A new archive opened as the login opens it (Archivio.Nuovo), which loads its parameters
    ''' (warehouses, VAT codes, decimals) and puts the first warehouse in use.
    ''' </summary>
    Private Shared Sub NuovoArchivioConParametri(Optional PrimaDellAccesso As Action = Nothing)
        g_CartellaCondivisa = Archivio.Nuovo(PrimaDellAccesso)
    End Sub

    ''' <summary>
    ''' R1: a customer card with no name is refused; two customers are created through the card's
    ''' Salva, stored in TabellaAnagrafiche and reloaded in the card; the fiscal code is computed
    ''' and the IBAN checked with the card's own helpers.
    ''' </summary>
    <Fact>
    Public Sub R1_SchedaAnagrafica_CreaSalvaRilegge()
        NuovoArchivioConParametri()
        Dim Moduli = Sollerix.My.MyProject.Forms
        Using Risposte As New RispostaAutomatica()
            Dim F = Moduli.F_SchedaAnagrafica
            F.Show()
            System.Windows.Forms.Application.DoEvents()

            ' The harmless mistake: a code without a name is not saved.
            F.Codice.Text = "CLI001"
            F.RagioneSociale.Text = ""
            F.Salva.PerformClick()
            Assert.Equal(0, CInt(Leggi("select count(*) from TabellaAnagrafiche where Codice = ?", "CLI001")))

            F.RagioneSociale.Text = "Rossi Mario Srl"
            F.Indirizzo.Text = "Via Roma 1"
            F.Comune.Text = "Milano"
            F.PartitaIva.Text = "01234567890"
            F.Salva.PerformClick()
            System.Windows.Forms.Application.DoEvents()
            Assert.Equal("Rossi Mario Srl", CStr(Leggi("select RagioneSociale from TabellaAnagrafiche where Codice = ?", "CLI001")))
            Assert.Equal("Via Roma 1", CStr(Leggi("select Indirizzo from TabellaAnagrafiche where Codice = ?", "CLI001")))
            Assert.NotEqual("", F.Indice.Text)
            F.Close()

            Dim G = Moduli.F_SchedaAnagrafica
            G.Show()
            System.Windows.Forms.Application.DoEvents()
            G.Codice.Text = "CLI002"
            G.RagioneSociale.Text = "Mario Rossi"
            ' The fiscal code from the card: the birthplace's cadastral code comes from the towns
            ' archive (Comuni.mdb beside the program).
            G.Cognome.Text = "Rossi"
            G.Nome.Text = "Mario"
            G.Maschio.Checked = True
            G.DataNascita.Text = "01/01/1980"
            G.LuogoNascita.Text = "Roma"
            G.CalcolaCF.PerformClick()
            Assert.Equal("RSSMRA80A01H501U", G.CodiceFiscale.Text)
            G.Salva.PerformClick()
            G.Close()
            Assert.Equal(1, CInt(Leggi("select count(*) from TabellaAnagrafiche where Codice = ? and Cliente = 1", "CLI002")))
            Assert.Equal("RSSMRA80A01H501U", CStr(Leggi("select CodiceFiscale from TabellaAnagrafiche where Codice = ?", "CLI002")))
        End Using

        Assert.True(ControllaCF(New CodiceFiscale("Bianchi", "Anna", New Date(1975, 12, 24), "F205", "F").calcolaCF("Bianchi", "Anna", New Date(1975, 12, 24), "F", "F205")))
        Assert.True(CheckIban.ValidateIBAN("IT60 X054 2811 1010 0000 0123 456"))
        Assert.False(CheckIban.ValidateIBAN("IT60 X054 2811 1010 0000 0123 457"))
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' R3: an item without description is refused; an item with opening stock is created through
    ''' the card's Crea with a picture, gets its warehouse row and its first movement, and
    ''' CaricaArticolo shows it again by code, picture included. The card warns of disagreeing
    ''' prices only for an item whose prices disagree.
    ''' </summary>
    <Fact>
    Public Sub R3_SchedaArticolo_CreaERicarica()
        ' An item whose VAT-inclusive price disagrees with its net price (10 + 22% is not 15).
        NuovoArchivioConParametri(Sub() Leggi("INSERT INTO TabellaArticoli (Codice, Descrizione, Descrizione255, CodiceIva, ValoreIva, PrezzoVendita1, PrezzoVendita1IvaInclusa, ArticoloAttivo, Tipologia) VALUES ('ART9', 'Storto', 'Storto', '22', 22, 10, 15, 1, 'Articolo')"))
        Dim Moduli = Sollerix.My.MyProject.Forms
        Using Risposte As New RispostaAutomatica()
            Dim F = Moduli.F_SchedaArticolo
            F.Show()
            System.Windows.Forms.Application.DoEvents()

            F.Codice.Text = "ART001"
            F.Descrizione.Text = ""
            F.SalvaArticolo.PerformClick()
            Assert.Equal(0, CInt(Leggi("select count(*) from TabellaArticoli where Codice = ?", "ART001")))

            F.Descrizione.Text = "Vite 4x20"
            F.UM.Text = "PZ"
            F.PrezzoAcquisto.Text = "0,50"
            F.PrezzoVendita1.Text = "1,20"
            F.Giacenza.Text = "100"
            ' Its picture, a red 40x30 JPEG, typed into the card's file dialog (Mono's own) and opened.
            Dim Foto As String = Path.Combine(g_CartellaCondivisa, "vite.jpg")
            Using Immagine As New Bitmap(40, 30)
                Graphics.FromImage(Immagine).Clear(Color.Red)
                Immagine.Save(Foto, Imaging.ImageFormat.Jpeg)
            End Using
            Dim Campo = Function(Nome As String) GetType(FileDialog).GetField(Nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F.OpenFileDialog1)
            Dim Orologio As New Timer With {.Interval = 100}
            AddHandler Orologio.Tick, Sub()
                                          If Not CType(Campo("openSaveButton"), Button).Visible Then Exit Sub
                                          Orologio.Stop()
                                          CType(Campo("fileNameComboBox"), ComboBox).Text = Foto
                                          CType(Campo("openSaveButton"), Button).PerformClick()
                                      End Sub
            Orologio.Start()
            F.SelezionaImmagineArticolo.PerformClick()
            Orologio.Dispose()
            Assert.Equal(Foto, F.PercorsoImmagine.Text)
            ' The picture box loads the file in the background, as the user sees it appear.
            For Prova = 1 To 50
                System.Windows.Forms.Application.DoEvents()
                If F.ImmagineArticolo.Image.Width = 40 Then Exit For
                Threading.Thread.Sleep(50)
            Next
            F.SalvaArticolo.PerformClick()
            System.Windows.Forms.Application.DoEvents()

            Assert.Equal("Vite 4x20", CStr(Leggi("select Descrizione from TabellaArticoli where Codice = ?", "ART001")))
            Assert.Equal(1.2, CDbl(Leggi("select PrezzoVendita1 from TabellaArticoli where Codice = ?", "ART001")), 3)
            Assert.Equal(100.0, CDbl(Leggi("select sum(Carica) from TabellaMovimentiArticoli where Codice = ? and CodiceMagazzino = ?", "ART001", g_CodiceMagazzino)), 3)

            ' Loaded again by code into an empty card.
            F.PulisciCampi()
            F.Codice.Text = "ART001"
            F.CaricaArticolo("Codice")
            Assert.Equal("Vite 4x20", F.Descrizione.Text)
            Assert.Equal("1,20", F.PrezzoVendita1.Text)
            Assert.Equal(100.0, ConvertiInNumero(F.Giacenza.Text), 3)
            Assert.Equal(40, F.ImmagineArticolo.Image.Width)
            ' The price realignment warning shows only for an item whose prices disagree.
            Assert.False(F.ReimpostaATuttiGliArticoli.Visible)
            F.Codice.Text = "ART9"
            F.CaricaArticolo("Codice")
            Assert.True(F.ReimpostaATuttiGliArticoli.Visible)
            F.Close()
        End Using
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' R3: on a saved item the user types a VAT-inclusive price (its hint label goes) and a
    ''' discount, picks a VAT rate with decimals, adds a lot and removes it from the lots grid's button column, stores a generated
    ''' EAN13 barcode and loads 5 pieces by the manual stock change. With two rows in each grid
    ''' with a red cross (barcodes, e-invoice codes, suppliers), pressing the cross of the row not
    ''' selected deletes that row.
    ''' </summary>
    <Fact>
    Public Sub R3_SchedaArticolo_PrezziLottiCodiceABarre()
        ' The card's lots are open once a document type keeps lots, as set in its configuration.
        NuovoArchivioConParametri(Sub()
                                      Leggi("UPDATE TabellaParametriDocumenti SET Lotti = 1")
                                      Leggi("INSERT INTO TabellaAnagrafiche (Codice, RagioneSociale, Fornitore, Attiva) VALUES ('FOR1', 'Alfa Srl', 1, 1)")
                                      Leggi("INSERT INTO TabellaAnagrafiche (Codice, RagioneSociale, Fornitore, Attiva) VALUES ('FOR2', 'Beta Srl', 1, 1)")
                                      Leggi("INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('C64', 6.4, 'Compensazione 6,4%', '', 1, 0, 100, 'Imponibile')")
                                  End Sub)
        Dim Clic = Sub(Controllo As Control) GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Controllo, {EventArgs.Empty})
        Using Risposte As New RispostaAutomatica()
            Dim F = Sollerix.My.MyProject.Forms.F_SchedaArticolo
            F.Show()
            System.Windows.Forms.Application.DoEvents()
            F.Codice.Text = "ART010"
            F.Descrizione.Text = "Olio 1L"
            F.SalvaArticolo.PerformClick()

            F.CodiceIva.Text = VCodiciIva(1, 1)
            Assert.True(F.LabelListinoVendita1Ivato.Visible)
            F.PrezzoVendita1IvaInclusa.Text = "12,20"
            Assert.False(F.LabelListinoVendita1Ivato.Visible)
            F.PredefinitoVendita1Ivato.Checked = True
            F.CalcolaPrezzoVendita1()
            Assert.Equal(Math.Round(12.2 / (1 + TrovaValoreCodiceIva(F.CodiceIva.Text) / 100), 2), ConvertiInNumero(F.PrezzoVendita1.Text), 3)
            F.ScontoVendita1TEXT.Text = "10+5"
            F.SalvaArticolo.PerformClick()
            Assert.Equal(14.5, CDbl(Leggi("select Sconto1Vendita1 from TabellaArticoli where Codice = ?", "ART010")), 3)
            ' A VAT rate with decimals (6,4) is saved as such.
            F.CodiceIva.Text = "C64"
            F.SalvaArticolo.PerformClick()
            Assert.Equal(6.4, CDbl(Leggi("select ValoreIva from TabellaArticoli where Codice = ?", "ART010")), 3)

            F.NumeroLotto.Text = "L001"
            F.ScadenzaLotto.Text = "31/12/2027"
            F.InserisciLotto.PerformClick()
            Assert.Equal(1, CInt(Leggi("select count(*) from TabellaLotti where CodiceArticoloAssociato = ?", "ART010")))
            F.GrigliaLotti.CurrentCell = F.GrigliaLotti.Rows(0).Cells(6)
            Clic(F.GrigliaLotti)
            Assert.Equal(0, CInt(Leggi("select count(*) from TabellaLotti where CodiceArticoloAssociato = ?", "ART010")))

            F.TabControl3.SelectedTab = F.TabPage1
            Clic(F.GeneraBarCode)
            Assert.Matches("^\d{13}$", F.CodiceABarre.Text)
            Dim Codice As String = F.CodiceABarre.Text
            F.InserisciCodiceABarre.PerformClick()
            Assert.Equal("ART010", CStr(Leggi("select CodiceArticoloAssociato from TabellaCodiciABarre where CodiceABarre = ?", Codice)))
            F.CodiceABarre.Text = "8001234567895"
            F.InserisciCodiceABarre.PerformClick()
            For Each Fornitore In {1, 2}
                F.Fornitore.SelectedIndex = Fornitore
                F.CodiceArticoloFornitore.Text = "F" & Fornitore
                F.InserisciFornitore.PerformClick()
            Next
            For Each Griglia In {F.GrigliaCodiciABarre, F.GrigliaCodiciFatturaPA, F.GrigliaFornitori}
                If Griglia Is F.GrigliaCodiciFatturaPA Then
                    F.TabControl3.SelectedTab = F.TabPage2
                    For Each Tipo In {"EAN", "SKU"}
                        F.CodiceFatturaPA.Text = Tipo
                        F.ValoreCodiceFatturaPA.Text = Tipo & "1"
                        F.InserisciCodiceFatturaPA.PerformClick()
                    Next
                End If
                Assert.Equal(2, Griglia.RowCount)
                Premi(Griglia, 1 - Griglia.CurrentCell.RowIndex, If(Griglia Is F.GrigliaFornitori, 10, 4))
                Assert.Equal(1, Griglia.RowCount)
            Next
            Assert.Equal(1, CInt(Leggi("select count(*) from TabellaCodiciABarre")))
            Assert.Equal(1, CInt(Leggi("select count(*) from TabellaCodiciFatturaPA")))
            Assert.Equal(1, CInt(Leggi("select count(*) from TabellaFornitoriArticoli")))

            ' Manual stock change: the user answers 5 in the quantity box (a plain form under Mono).
            Dim Orologio As New Timer With {.Interval = 150}
            AddHandler Orologio.Tick, Sub()
                                          For Each Finestra As Form In Application.OpenForms.Cast(Of Form)().Where(Function(X) X.GetType() Is GetType(Form)).ToList()
                                              Finestra.Controls.OfType(Of TextBox)().First().Text = "5"
                                              Finestra.Controls.OfType(Of Button)().First().PerformClick()
                                          Next
                                      End Sub
            Orologio.Start()
            F.ModificaQuantitaManualmente.PerformClick()
            Orologio.Dispose()
            Assert.Equal(5.0, CDbl(Leggi("select sum(Carica) from TabellaMovimentiArticoli where Codice = ? and TipoMovimento = 'Manuale'", "ART010")), 3)
            Assert.Equal(5.0, ConvertiInNumero(F.Giacenza.Text), 3)
            F.Close()
        End Using
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' R5: two items with stock; the warehouse movements window lists, per item, a header with the
    ''' balance and the load lines.
    ''' </summary>
    <Fact>
    Public Sub R5_MovimentiMagazzino_Partitario()
        NuovoArchivioConParametri()
        Dim Moduli = Sollerix.My.MyProject.Forms
        Using Risposte As New RispostaAutomatica()
            For Each Articolo In {New String() {"ART001", "Vite 4x20", "100"}, New String() {"ART002", "Dado M4", "40"}}
                Dim S = Moduli.F_SchedaArticolo
                S.Show()
                System.Windows.Forms.Application.DoEvents()
                S.Codice.Text = Articolo(0)
                S.Descrizione.Text = Articolo(1)
                S.Giacenza.Text = Articolo(2)
                S.SalvaArticolo.PerformClick()
                S.Close()
            Next

            Dim F = Moduli.F_MovimentiMagazzino
            F.Show()
            System.Windows.Forms.Application.DoEvents()
            F.Aggiorna.PerformClick()
            Dim Righe As New List(Of String)
            For Each Riga As System.Windows.Forms.DataGridViewRow In F.Griglia.Rows
                Righe.Add(CStr(Riga.Cells(0).FormattedValue))
            Next
            F.Close()
            Dim Testo As String = String.Join(vbLf, Righe)
            Assert.Contains("ART001 - Vite 4x20", Testo)
            Assert.Contains("ART002 - Dado M4", Testo)
            ' Without a date or customer filter each header shows the item's balance.
            Assert.Contains("SALDO:      100,00", Testo)
            Assert.Contains("SALDO:       40,00", Testo)
            ' After the balance, each header also shows the item's load and unload totals.
            Assert.Contains("SALDO:      100,00 (C: 100,00    S: 0,00)", Testo)
            Assert.Contains("   CARICO   »              100,00   Prz. Un.", Testo)
            Assert.Contains("   CARICO   »               40,00   Prz. Un.", Testo)
        End Using
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' R7: an inventory of the warehouse lists both items with their stock; an actual quantity is
    ''' typed for one, and the realignment writes an 'Inventario' movement that brings its stock
    ''' to the counted quantity. The inventory list shows it; reached again with << after Nuovo, it
    ''' can be deleted.
    ''' </summary>
    <Fact>
    Public Sub R7_Inventario_CreaContaRiallinea()
        NuovoArchivioConParametri()
        Dim Moduli = Sollerix.My.MyProject.Forms
        Using Risposte As New RispostaAutomatica()
            For Each Articolo In {New String() {"ART001", "Vite 4x20", "100"}, New String() {"ART002", "Dado M4", "40"}}
                Dim S = Moduli.F_SchedaArticolo
                S.Show()
                System.Windows.Forms.Application.DoEvents()
                S.Codice.Text = Articolo(0)
                S.Descrizione.Text = Articolo(1)
                S.Giacenza.Text = Articolo(2)
                S.PrezzoAcquisto.Text = "2,00"
                S.SalvaArticolo.PerformClick()
                S.Close()
            Next

            Dim F = Moduli.F_Inventario
            F.Show()
            System.Windows.Forms.Application.DoEvents()
            Assert.Equal("1", F.NumeroInventario.Text)
            F.SalvaInventario_Click("", EventArgs.Empty)
            Assert.NotEqual("", F.Indice.Text)
            Assert.Equal(2, F.Griglia.RowCount)

            ' Counted 95 screws instead of 100.
            Dim RigaViti As Integer = If(CStr(F.Griglia.Rows(0).Cells(1).Value) = "ART001", 0, 1)
            Assert.Equal(100.0, ConvertiInNumero(F.Griglia.Rows(RigaViti).Cells(10).FormattedValue), 3)
            F.InserisciQtaEffettiva(CLng(F.Griglia.Rows(RigaViti).Cells(0).Value), "95")
            F.AggiornaGriglia()
            ' The inventory's value follows the counted quantity.
            Assert.Equal("270,00 €", F.Valore.Text)
            g_NonVisualizzareMessaggioConfermaRiallineamentoInventario = True
            F.RiallineaMagazzino_Click("", EventArgs.Empty)
            F.Close()

            Assert.Equal(5.0, CDbl(Leggi("select sum(Scarica) from TabellaMovimentiArticoli where Codice = ? and TipoMovimento = 'Inventario'", "ART001")), 3)
            Assert.Equal(95.0, CDbl(Leggi("select Qta from TabellaMagazziniAssociataArticoli where CodiceArticoloAssociato = ? and CodiceMagazzino = ?", "ART001", g_CodiceMagazzino)), 3)

            Dim Elenco = Moduli.F_ElencoInventari
            Elenco.Show()
            System.Windows.Forms.Application.DoEvents()
            Assert.Equal(1, Elenco.Griglia.RowCount)

            ' Shown, then Nuovo, then reached again with <<, it can still be deleted: its movement goes
            ' and the stock is back.
            Dim Fine As Date = Now.AddSeconds(3)
            Do While Moduli.F_MsgBox.Visible And Now < Fine ' the realignment's notice goes by itself
                Application.DoEvents()
            Loop
            Moduli.F_PrimoAvvio.NuovoInventario.PerformClick()
            Moduli.F_Inventario.Indietro.PerformClick()
            Moduli.F_Inventario.NuovoInventario.PerformClick()
            Moduli.F_Inventario.Indietro.PerformClick()
            Moduli.F_Inventario.CancellaInventario.PerformClick()
            Moduli.F_Inventario.Close()
            Elenco.Close()
            Assert.Equal(0, CInt(Leggi("select count(*) from TabellaInventario")))
            Assert.Equal(100.0, CDbl(Leggi("select Qta from TabellaMagazziniAssociataArticoli where CodiceArticoloAssociato = ? and CodiceMagazzino = ?", "ART001", g_CodiceMagazzino)), 3)
        End Using
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' R2: two customers made through the card; the customer list shows both, its name filter
    ''' (as typed: AggiornaGriglia on KeyUp) keeps one, a name nobody has empties it, and Stampa
    ''' sends the filtered list through TabellaStampa to the preview. Pressing the red cross of a
    ''' row other than the selected one deletes that customer.
    ''' </summary>
    <Fact>
    Public Sub R2_ElencoAnagrafiche_FiltraEStampa()
        NuovoArchivioConParametri()
        Dim Moduli = Sollerix.My.MyProject.Forms
        Using Risposte As New RispostaAutomatica()
            For Each Cliente In {New String() {"CLI001", "Rossi Mario Srl", "Milano"}, New String() {"CLI002", "Bianchi Srl", "Torino"}}
                Dim S = Moduli.F_SchedaAnagrafica
                S.Show()
                Application.DoEvents()
                S.Codice.Text = Cliente(0)
                S.RagioneSociale.Text = Cliente(1)
                S.Comune.Text = Cliente(2)
                S.Attiva.Checked = (Cliente(0) = "CLI001")
                S.Salva.PerformClick()
                S.Close()
            Next

            Dim F = Moduli.F_ElencoAnagrafiche
            F.Show()
            Application.DoEvents()
            Dim Codici = Function() F.Griglia.Rows.Cast(Of DataGridViewRow)().Select(Function(R) CStr(R.Cells("Codice").FormattedValue)).ToList()
            Assert.Contains("CLI001", Codici())
            Assert.Contains("CLI002", Codici())
            ' The active customer is ticked, the other not; the TXT export (past the demo gate) writes them as 1 and 0.
            Dim Txt As String = Path.Combine(g_CartellaCondivisa, "Anagrafiche.txt")
            g_Attivato = True
            SalvaConNome(Txt, Sub() F.InTXTToolStripMenuItem.PerformClick())
            g_Attivato = False
            Assert.Equal("Esportazione completata!", Risposte.Testi.Last())
            Assert.Contains("CLI001" & vbTab & "Rossi Mario Srl" & vbTab & "1", File.ReadAllLines(Txt))
            Assert.Contains("CLI002" & vbTab & "Bianchi Srl" & vbTab & "0", File.ReadAllLines(Txt))
            Dim Attiva = Function(Codice As String) F.Griglia.Rows.Cast(Of DataGridViewRow)().Single(Function(R) CStr(R.Cells("Codice").Value) = Codice).Cells("Attiva").FormattedValue
            Assert.Equal(Of Object)(True, Attiva("CLI001"))
            Assert.Equal(Of Object)(False, Attiva("CLI002"))
            ' The mailing list holds the valid addresses only; an empty (Null) one writes no line.
            Leggi("UPDATE TabellaAnagrafiche SET Email1 = 'rossi@example.com', Email2 = Null WHERE Codice = 'CLI001'")
            Dim Lista As String = Path.Combine(g_CartellaCondivisa, "Mailing.txt")
            g_Attivato = True
            SalvaConNome(Lista, Sub() F.MailingListToolStripMenuItem.PerformClick())
            g_Attivato = False
            Assert.Equal("Esportazione mailing list completata!", Risposte.Testi.Last())
            Assert.Equal({"rossi@example.com;"}, File.ReadAllLines(Lista))

            F.RagioneSociale.Text = "Nessuno"
            F.AggiornaGriglia()
            Assert.Equal(0, F.Griglia.RowCount)

            F.RagioneSociale.Text = "ros"
            F.AggiornaGriglia()
            Assert.Equal({"CLI001"}, Codici())

            F.Stampa.PerformClick()
            Dim Testo As String = TestoAnteprima("ElencoAnagrafiche")
            Assert.Equal("StampaElencoAnagrafiche", g_ReportStampa)
            F.RagioneSociale.Text = ""
            F.AggiornaGriglia()
            Premi(F.Griglia, Codici().IndexOf("CLI002"), 35)
            Assert.Equal(0, CInt(Leggi("select count(*) from TabellaAnagrafiche where Codice = ?", "CLI002")))
            Assert.DoesNotContain("CLI002", Codici())
            F.Close()
            Assert.Contains("(CLI001 - Rossi Mario Srl) Tj", Testo)
            Assert.DoesNotContain("Bianchi Srl", Testo)
        End Using
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' R4: two items with stock and sale price made through the card; the item list shows both,
    ''' its description filter keeps one, and "Calcola valore magazzino" of both reports their
    ''' value at the list price (100 x 1,20 + 40 x 2,00 = 200,00). The price list prints the items
    ''' but the one whose card excludes it (the generic item's flag is empty). Pressing the red
    ''' cross of the generic item, never used, from another row deletes it.
    ''' </summary>
    <Fact>
    Public Sub R4_Magazzino_FiltroEValore()
        NuovoArchivioConParametri()
        Dim Moduli = Sollerix.My.MyProject.Forms
        Using Risposte As New RispostaAutomatica()
            For Each Articolo In {New String() {"ART001", "Vite 4x20", "100", "1,20"}, New String() {"ART002", "Dado M4", "40", "2,00"}}
                Dim S = Moduli.F_SchedaArticolo
                S.Show()
                Application.DoEvents()
                S.Codice.Text = Articolo(0)
                S.Descrizione.Text = Articolo(1)
                S.Giacenza.Text = Articolo(2)
                S.PrezzoVendita1.Text = Articolo(3)
                S.EscludiDaStampaListino.Checked = (Articolo(0) = "ART002")
                S.SalvaArticolo.PerformClick()
                S.Close()
            Next

            Dim F = Moduli.F_Magazzino
            F.Show()
            Application.DoEvents()
            ' With the counter's generic item that the login adds.
            Assert.Equal(3, F.Griglia.RowCount)
            ' The TXT export (past the demo gate) ends without errors and writes the ticked "active" flag as 1.
            Dim Txt As String = Path.Combine(g_CartellaCondivisa, "ElencoArticoli.txt")
            g_Attivato = True
            SalvaConNome(Txt, Sub() F.InTXTToolStripMenuItem.PerformClick())
            g_Attivato = False
            Assert.Equal("Esportazione completata!", Risposte.Testi.Last())
            Assert.All(File.ReadAllLines(Txt), Sub(Linea) Assert.EndsWith(vbTab & "1", Linea))
            ' The XML export (into a folder named after the file) is well-formed, one element per item.
            SalvaConNome(Path.Combine(g_CartellaCondivisa, "ElencoArticoli.xml"), Sub() F.InXMLToolStripMenuItem.PerformClick())
            Assert.NotNull(Xml.Linq.XDocument.Load(Path.Combine(g_CartellaCondivisa, "ElencoArticoli", "ElencoArticoli.xml")).Root.Element("ART002"))

            F.Descrizione.Text = "Vite"
            F.AggiornaGrigliaArticoli()
            Assert.Equal(1, F.Griglia.RowCount)

            ' The value is the sum over the rows shown of price (column 4) times stock (column 10),
            ' reported in a message box after the "calculate?" question.
            F.Descrizione.Text = ""
            F.AggiornaGrigliaArticoli()
            Dim Valore As Double = F.Griglia.Rows.Cast(Of DataGridViewRow)().Sum(Function(R) ConvertiInNumero(R.Cells(4).FormattedValue) * ConvertiInNumero(R.Cells(10).FormattedValue))
            Assert.Equal(200.0, Valore, 3)
            Dim Messaggi As Integer = Risposte.Titoli.Count
            F.CalcolaValoreMagazzinoToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Assert.Equal(Messaggi + 2, Risposte.Titoli.Count)
            F.StampaListinoPrezzi.PerformClick()
            Dim Testo As String = TestoAnteprima("Listino")
            Assert.Contains("(Articolo Generico) Tj", Testo)
            Assert.Contains("(Vite 4x20) Tj", Testo)
            Assert.DoesNotContain("Dado M4", Testo)
            Dim Riga = Function(Codice As String) F.Griglia.Rows.Cast(Of DataGridViewRow)().First(Function(R) CStr(R.Cells(1).Value) = Codice).Index
            Premi(F.Griglia, Riga("ART001"), 2)
            Premi(F.Griglia, Riga("ARTGEN"), 14)
            Assert.Equal(0, CInt(Leggi("select count(*) from TabellaArticoli where Codice = 'ARTGEN'")))
            Assert.Equal(2, F.Griglia.RowCount)

            ' "Modifica listini / iva" +10% on list 1: the list and both prints show 1,20 x 1,1.
            NelDialogo(Of F_MagazzinoUtility)(Sub() F.ModificaListiniIvaToolStripMenuItem.PerformClick(),
                Sub(Utility)
                    Utility.Listino.Text = "Vendita1"
                    Utility.Variazione.Text = "10"
                    Utility.Applica.PerformClick()
                End Sub)
            Assert.Equal(1.32, ConvertiInNumero(F.Griglia.Rows(Riga("ART001")).Cells(4).FormattedValue), 3)
            F.Stampa.PerformClick()
            Assert.Contains("(1,32", TestoAnteprima("Magazzino"))
            F.StampaListinoPrezzi.PerformClick()
            Assert.Contains("(1,32", TestoAnteprima("Listino2"))
            F.Close()
        End Using
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' R8: with a second warehouse, two items stocked in the first; a move to the same warehouse
    ''' is refused; the move of all their stock to the second is saved, the balances follow, and
    ''' the move sheet prints to the preview.
    ''' </summary>
    <Fact>
    Public Sub R8_SpostamentoArticoli_TraMagazzini()
        NuovoArchivioConParametri(Sub() Leggi("INSERT INTO TabellaMagazzini (Codice, Descrizione, Denominazione, Indirizzo, Cap, Comune, Provincia, Referente, Telefono, [Note], Attivo, Nazione, Riga1, Riga2, Riga3) VALUES ('02', 'Magazzino 02', 'Magazzino 02', '', '', '', '', '', '', '', 1, '', '', '', '')"))
        Dim Moduli = Sollerix.My.MyProject.Forms
        Using Risposte As New RispostaAutomatica()
            For Each Articolo In {New String() {"ART001", "Vite 4x20", "100"}, New String() {"ART002", "Dado M4", "40"}}
                Dim S = Moduli.F_SchedaArticolo
                S.Show()
                Application.DoEvents()
                S.Codice.Text = Articolo(0)
                S.Descrizione.Text = Articolo(1)
                S.Giacenza.Text = Articolo(2)
                S.SalvaArticolo.PerformClick()
                S.Close()
            Next

            Dim F = Moduli.F_SpostamentoArticoli
            F.Show()
            Application.DoEvents()
            F.InserisciArticoliInGriglia.PerformClick()
            Assert.Equal(1, F.GrigliaSpostamento.RowCount)

            F.MagazzinoArrivo.SelectedIndex = 1
            Assert.Equal("02", F.CodiceMagazzinoArrivo.Text)
            F.InserisciArticoliInGriglia.PerformClick()
            ' The two items and the counter's generic item that the login adds, then the new row.
            Assert.Equal(4, F.GrigliaSpostamento.RowCount)
            F.DataRiferimentoSpostamentoArticoli.Text = F.DataSpostamentoArticoli.Text
            F.SalvaSpostamentoArticoli.PerformClick()
            Application.DoEvents()
            Assert.NotEqual("", F.Indice.Text)

            ' The program stores a zero balance as Null.
            Dim Qta = Function(Codice As String, Magazzino As String)
                          Dim Valore = Leggi("select Qta from TabellaMagazziniAssociataArticoli where CodiceArticoloAssociato = ? and CodiceMagazzino = ?", Codice, Magazzino)
                          Return If(TypeOf Valore Is DBNull, 0.0, CDbl(Valore))
                      End Function
            Assert.Equal(0.0, Qta("ART001", "01"), 3)
            Assert.Equal(100.0, Qta("ART001", "02"), 3)
            Assert.Equal(0.0, Qta("ART002", "01"), 3)
            Assert.Equal(40.0, Qta("ART002", "02"), 3)

            F.StampaSpostamentoArticoli.PerformClick()
            Dim Testo As String = TestoAnteprima("Spostamento")
            F.Close()
            Assert.Contains("ART001", Testo)
            Assert.Contains("ART002", Testo)
        End Using
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' R9: an item gets two lots in its card (a lot without number is refused; the second is
    ''' entered as not active); a delivery note unloads 10 pieces of the first. The lots table
    ''' lists both, finds one by number, refuses to delete the used lot, deletes the unused one by
    ''' its red cross, shows the used lot's movement and prints it to the preview.
    ''' </summary>
    <Fact>
    Public Sub R9_TabellaLotti_CercaCancellaStampa()
        ' The item card offers lots once a document type manages them (Tabelle, Documenti).
        NuovoArchivioConParametri(Sub() Leggi("UPDATE TabellaParametriDocumenti SET Lotti = 1"))
        Dim Moduli = Sollerix.My.MyProject.Forms
        Using Risposte As New RispostaAutomatica()
            Dim S = Moduli.F_SchedaArticolo
            S.Show()
            Application.DoEvents()
            S.Codice.Text = "ART001"
            S.Descrizione.Text = "Vite 4x20"
            S.Giacenza.Text = "100"
            S.SalvaArticolo.PerformClick()
            S.NumeroLotto.Text = ""
            S.InserisciLotto.PerformClick()
            Assert.Equal(0, CInt(Leggi("select count(*) from TabellaLotti")))
            S.NumeroLotto.Text = "L001"
            S.ScadenzaLotto.Text = "31/12/2030"
            S.InserisciLotto.PerformClick()
            S.NumeroLotto.Text = "L002"
            S.LottoAttivo.Checked = False
            S.InserisciLotto.PerformClick()
            S.Close()
            Assert.Equal(2, CInt(Leggi("select count(*) from TabellaLotti")))
            Assert.Equal(0, CInt(Leggi("select Attivo from TabellaLotti where NumeroLotto = 'L002'")))

            ' A delivery note's line unloading 10 pieces of lot L001, as a document writes it.
            Leggi("INSERT INTO TabellaMovimentiArticoli (IndiceDocumento, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, RagioneSociale, Codice, Descrizione, Qta, Scarica, DataRiferimentoMovimentoArticoli, CodiceMagazzino, NumeroLotto, TipoMovimento) VALUES (1, 'DDT', 'Documento di trasporto', 7, '', ?, 'Rossi Mario Srl', 'ART001', 'Vite 4x20', 10, 10, ?, ?, 'L001', 'Documento')", Today, Today, g_CodiceMagazzino)

            Dim F = Moduli.F_TabellaLotti
            F.Show()
            Application.DoEvents()
            Assert.Equal(2, F.Griglia.RowCount)

            F.NumeroLottoRic.Text = "L001"
            F.CercaLotto.PerformClick()
            Assert.Equal(1, F.Griglia.RowCount)
            Assert.Equal("L001", F.NumeroLotto.Text)
            F.Cancella()
            Assert.Equal(1, CInt(Leggi("select count(*) from TabellaLotti where NumeroLotto = 'L001'")))
            Assert.Equal(1, F.GrigliaMovimentiLotto.Rows.Cast(Of DataGridViewRow)().Count(Function(R) R.Cells.Cast(Of DataGridViewCell)().Any(Function(C) ("" & CStr(C.FormattedValue)).Contains("Rossi Mario Srl"))))

            ' The red cross of the unused lot, pressed while the other row is selected.
            F.NumeroLottoRic.Text = ""
            F.CercaLotto.PerformClick()
            Dim Riga = Function(Lotto As String) F.Griglia.Rows.Cast(Of DataGridViewRow)().First(Function(R) CStr(R.Cells(3).Value) = Lotto).Index
            Premi(F.Griglia, Riga("L001"), 3)
            Premi(F.Griglia, Riga("L002"), 6)
            Assert.Equal(0, CInt(Leggi("select count(*) from TabellaLotti where NumeroLotto = 'L002'")))

            F.NumeroLottoRic.Text = ""
            F.AggiornaGriglia()
            Assert.Equal(1, F.Griglia.RowCount)
            ' Two more unloads of L001 (printed without the lot), then a lot L003 unloaded by Verdi Srl.
            Leggi("INSERT INTO TabellaLotti (CodiceArticoloAssociato, NumeroLotto, Attivo) VALUES ('ART001', 'L003', 1)")
            For Each Movimento In {New Object() {"L001", "Rossi Mario Srl"}, New Object() {"L001", "Rossi Mario Srl"}, New Object() {"L003", "Verdi Srl"}}
                Leggi("INSERT INTO TabellaMovimentiArticoli (CodiceDocumento, TipoDocumento, NumeroDocumento, DataDocumento, RagioneSociale, Codice, Scarica, DataRiferimentoMovimentoArticoli, NumeroLotto) VALUES ('DDT', 'Documento di trasporto', 8, ?, ?, 'ART001', 1, ?, ?)", Today, Movimento(1), Today, Movimento(0))
            Next
            F.AggiornaGriglia()
            F.Stampa.PerformClick()
            Assert.Equal("StampaDettaglioLotti", g_ReportStampa)
            Dim Testo As String = TestoAnteprima("Lotti")
            Application.DoEvents()
            F.Close()
            Assert.Contains("Lotto: L001", Testo)
            ' L003's row prints below its lot heading, not over it.
            Dim Quota = Function(T As String) Val(System.Text.RegularExpressions.Regex.Match(Testo, "([\d.]+) Td \(" & T).Groups(1).Value)
            Assert.True(Quota("Verdi Srl") < Quota("Lotto: L003"))
        End Using
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' R6: an item with opening stock of 100 is counted 95 in an inventory; its card's Movimenti
    ''' lists the load and the inventory's unload with their totals, a double-click on the
    ''' inventory's row opens that inventory, and Stampa prints the list to the preview.
    ''' </summary>
    <Fact>
    Public Sub R6_MovimentiArticolo_ElencoDocumentoStampa()
        NuovoArchivioConParametri()
        Dim Moduli = Sollerix.My.MyProject.Forms
        Using Risposte As New RispostaAutomatica()
            Dim S = Moduli.F_SchedaArticolo
            S.Show()
            Application.DoEvents()
            S.Codice.Text = "ART001"
            S.Descrizione.Text = "Vite 4x20"
            S.Giacenza.Text = "100"
            S.SalvaArticolo.PerformClick()

            Dim Inventario = Moduli.F_Inventario
            Inventario.Show()
            Application.DoEvents()
            Inventario.SalvaInventario_Click("", EventArgs.Empty)
            Dim IndiceInventario As String = Inventario.Indice.Text
            Inventario.InserisciQtaEffettiva(CLng(Inventario.Griglia.Rows(0).Cells(0).Value), "95")
            Inventario.AggiornaGriglia()
            g_NonVisualizzareMessaggioConfermaRiallineamentoInventario = True
            Inventario.RiallineaMagazzino_Click("", EventArgs.Empty)
            Inventario.Close()

            Dim F = Moduli.F_MovimentiArticolo
            S.Movimenti.PerformClick()
            Application.DoEvents()
            Assert.Equal(2, F.GrigliaMovimentiArticolo.RowCount)
            Assert.Equal(100.0, ConvertiInNumero(F.TotaleCarica.Text), 3)
            Assert.Equal(5.0, ConvertiInNumero(F.TotaleScarica.Text), 3)

            ' The newest row is the inventory's: a double-click opens its source document.
            Assert.Equal("INV", CStr(F.GrigliaMovimentiArticolo.Rows(0).Cells(2).Value))
            F.GrigliaMovimentiArticolo.CurrentCell = F.GrigliaMovimentiArticolo.Rows(0).Cells(3)
            GetType(F_MovimentiArticolo).GetMethod("GrigliaMovimentiArticolo_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {Nothing, EventArgs.Empty})
            Application.DoEvents()
            Assert.True(Moduli.F_Inventario.Visible)
            Assert.Equal(IndiceInventario, Moduli.F_Inventario.Indice.Text)
            Moduli.F_Inventario.Close()

            F.Stampa.PerformClick()
            Assert.Equal("StampaGenericaO", g_ReportStampa)
            Dim Testo As String = TestoAnteprima("MovimentiArticolo")
            F.Close()
            S.Close()
            Assert.Contains("Movimenti articolo: ART001 - Vite 4x20", Testo)
            ' Each value stands under its caption, and the 196-character lines print whole: the load's
            ' line has its separators where the captions' line has them, two lines below it.
            Dim Righe = Testo.Split(vbLf(0)).Where(Function(R) R.EndsWith(") Tj ET")).Select(Function(R) Text.RegularExpressions.Regex.Replace(R.Substring(R.IndexOf(" Td (") + 5), "\\[0-7]{3}", "?")).ToList()
            Dim Separatori = Function(R As String) String.Join(",", Enumerable.Range(0, R.Length).Where(Function(C) R(C) = "|"c))
            Dim Titoli = Righe.FindIndex(Function(R) R.StartsWith("Documento"))
            Dim Carico = Righe.FindIndex(Function(R) R.Contains("100,00"))
            Assert.Equal(Separatori(Righe(Titoli)), Separatori(Righe(Carico)))
            Assert.Equal(Titoli + 2, Carico)
        End Using
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' R11: a production item's card opens its bill of materials; two components are added from the
    ''' item grid (the second twice, so quantity 2), the total follows their list prices (its box
    ''' holds it whole); with
    ''' "Da Listino" prices a changed list price is read again; the bill prints to the preview;
    ''' closing with unsaved changes asks to save, and Yes stores the components and writes the
    ''' total into the chosen price list, which the card then shows and keeps when saved again.
    ''' Deleting the whole bill empties its total.
    ''' </summary>
    <Fact>
    Public Sub R11_DistintaBase_ComponentiPrezziSalvaStampa()
        NuovoArchivioConParametri()
        For Each Articolo In {New Object() {"PROD", "Quadro elettrico", "ArticoloCompostoProduzione", 0},
                              New Object() {"C1", "Interruttore", "Articolo", 1.2},
                              New Object() {"C2", "Cassetta", "Articolo", 2}}
            Leggi("INSERT INTO TabellaArticoli (Codice, Descrizione, Descrizione255, UM, CodiceIva, PrezzoVendita1, ArticoloAttivo, Tipologia) VALUES (?, ?, ?, 'pz', '22', ?, 1, ?)",
                  Articolo(0), Articolo(1), Articolo(1), Articolo(3), Articolo(2))
        Next
        Dim Moduli = Sollerix.My.MyProject.Forms
        Dim Totali As New List(Of String)
        Dim Scheda As New List(Of String)
        Dim Testo As String = ""
        Dim TotaleNelRiquadro As Boolean
        Dim Distinta As New Timer With {.Interval = 300}
        AddHandler Distinta.Tick, Sub()
                                      Dim D = Moduli.F_DistintaBase
                                      If Not D.Visible Then Exit Sub
                                      Distinta.Stop()
                                      Dim Aggiungi = GetType(F_DistintaBase).GetMethod("GrigliaArticoli_MouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                      For Each Codice In {"C1", "C2", "C2"}
                                          Dim Riga = D.GrigliaArticoli.Rows.Cast(Of DataGridViewRow)().First(Function(R) CStr(R.Cells("Codice").Value) = Codice)
                                          D.GrigliaArticoli.CurrentCell = Riga.Cells(9)
                                          Aggiungi.Invoke(D, {Nothing, Nothing})
                                      Next
                                      Totali.Add(D.TotaleDistinta.Text)
                                      TotaleNelRiquadro = D.TotaleDistinta.Right <= D.GroupBoxTotale.ClientSize.Width
                                      D.TipologiaPrezziDistinta.Text = "Da Listino"
                                      Leggi("UPDATE TabellaArticoli SET PrezzoVendita1 = 1.5 WHERE Codice = 'C1'")
                                      D.AggiornaPrezziComponentiDaListino.PerformClick()
                                      Totali.Add(D.TotaleDistinta.Text)
                                      D.ListinoDaAggiornare.Text = "Imposta come: Vendita 1"
                                      D.Stampa.PerformClick()
                                      Testo = TestoAnteprima("Distinta")
                                      D.Chiudi.PerformClick()
                                  End Sub
        Using Risposte As New RispostaAutomatica()
            Dim S = Moduli.F_SchedaArticolo
            S.Show()
            Application.DoEvents()
            S.Codice.Text = "PROD"
            S.CaricaArticolo("Codice")
            Distinta.Start()
            S.DistintaBase.PerformClick()
            Distinta.Stop()
            ' The card shows the price the bill saved; saved again with a new description, it keeps that price (PrezzoVendita1 below).
            Scheda.Add(S.PrezzoVendita1.Text)
            S.Descrizione.Text = "Quadro elettrico 12 moduli"
            S.SalvaArticolo.PerformClick()
            Scheda.Add(CStr(Leggi("select Descrizione from TabellaArticoli where Codice = 'PROD'")))
            S.Close()
        End Using
        Assert.Equal({"5,50", "Quadro elettrico 12 moduli"}, Scheda)
        Assert.Equal({"5,20 €", "5,50 €"}, Totali)
        Assert.True(TotaleNelRiquadro)
        Assert.Equal(2, CInt(Leggi("select count(*) from TabellaDistintaBase where CodiceArticoloComposto = 'PROD'")))
        Assert.Equal(2.0, CDbl(Leggi("select QuantitaArticolo from TabellaDistintaBase where CodiceArticolo = 'C2'")), 3)
        Assert.Equal(1.5, CDbl(Leggi("select PrezzoArticolo from TabellaDistintaBase where CodiceArticolo = 'C1'")), 3)
        Assert.Equal("Da Listino", CStr(Leggi("select TipologiaPrezziDistinta from TabellaArticoli where Codice = 'PROD'")))
        Assert.Equal(5.5, CDbl(Leggi("select PrezzoVendita1 from TabellaArticoli where Codice = 'PROD'")), 3)
        Assert.Contains("|Interruttore", Testo)
        Assert.Contains("|Cassetta", Testo)
        Assert.Contains("(Totale distinta: 5,50 \200) Tj", Testo)

        ' Opened again and deleted whole, the bill shows no total left over.
        Using Risposte As New RispostaAutomatica()
            Moduli.F_SchedaArticolo.Show()
            Moduli.F_SchedaArticolo.Codice.Text = "PROD"
            Moduli.F_SchedaArticolo.CaricaArticolo("Codice")
            NelDialogo(Of F_DistintaBase)(Sub() Moduli.F_SchedaArticolo.DistintaBase.PerformClick(),
                Sub(D)
                    D.CancellaDistinta.PerformClick()
                    Totali.Add(D.TotaleDistinta.Text)
                    D.Chiudi.PerformClick()
                End Sub)
            Moduli.F_SchedaArticolo.Close()
        End Using
        Assert.Equal(0, CInt(Leggi("select count(*) from TabellaDistintaBase")))
        Assert.Equal("0,00 €", Totali(2))

        ' A component added and the window closed from its title bar (or Alt+F4): the same question, and Yes stores it.
        Using Risposte As New RispostaAutomatica()
            Moduli.F_SchedaArticolo.Show()
            Moduli.F_SchedaArticolo.Codice.Text = "PROD"
            Moduli.F_SchedaArticolo.CaricaArticolo("Codice")
            NelDialogo(Of F_DistintaBase)(Sub() Moduli.F_SchedaArticolo.DistintaBase.PerformClick(),
                Sub(D)
                    D.GrigliaArticoli.CurrentCell = D.GrigliaArticoli.Rows.Cast(Of DataGridViewRow)().First(Function(R) CStr(R.Cells("Codice").Value) = "C1").Cells(9)
                    GetType(F_DistintaBase).GetMethod("GrigliaArticoli_MouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(D, {Nothing, Nothing})
                    D.Close()
                End Sub)
            Moduli.F_SchedaArticolo.Close()
        End Using
        Assert.Equal(1, CInt(Leggi("select count(*) from TabellaDistintaBase")))
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' R10: from the item list hiding zero prices, Etichette opens the label window with the two
    ''' items priced; their code,
    ''' description and price become label rows; a label size is saved in the configuration form;
    ''' printing without a printer is refused, and with one the demo gate refuses it (the licence
    ''' window opens). The customer card's parcel label shows the destination's lines. The older
    ''' label sheet of the main window fills a row from the code typed into its last row.
    ''' </summary>
    <Fact>
    Public Sub R10_StampaEtichetteNEW_ImportaConfiguraStampa()
        NuovoArchivioConParametri()
        Dim Moduli = Sollerix.My.MyProject.Forms
        Dim Righe As New List(Of String)
        Dim Etichette As New Timer With {.Interval = 300}
        AddHandler Etichette.Tick, Sub()
                                       Dim E = Moduli.F_StampaEtichetteNEW
                                       If Not E.Visible Then Exit Sub
                                       Etichette.Stop()
                                       E.TipoColonnaRiga1.Text = "Codice"
                                       E.TipoColonnaRiga2.Text = "Descrizione"
                                       E.TipoColonnaRiga3.Text = "PrezzoVendita1"
                                       E.ImportaDati.PerformClick()
                                       For r = 0 To E.GrigliaEtichette.RowCount - 2
                                           Righe.Add(String.Join("|", Enumerable.Range(0, 3).Select(Function(c) CStr(E.GrigliaEtichette.Rows(r).Cells(c).FormattedValue))))
                                       Next
                                       Righe.Add(String.Join("|", E.NomeEtichetta.Items.Cast(Of Object)()))
                                       E.NomeEtichetta.Text = "Scaffale 50x30"
                                       E.Stampa.PerformClick()
                                       E.Stampante.Items.Add("Etichettatrice")
                                       E.Stampante.Text = "Etichettatrice"
                                       E.Stampa.PerformClick()
                                       E.Chiudi.PerformClick()
                                   End Sub
        Using Risposte As New RispostaAutomatica()
            For Each Articolo In {New String() {"ART001", "Vite 4x20", "1,20"}, New String() {"ART002", "Dado M4", "2,00"}, New String() {"ART003", "Rondella", "0"}}
                Dim S = Moduli.F_SchedaArticolo
                S.Show()
                Application.DoEvents()
                S.Codice.Text = Articolo(0)
                S.Descrizione.Text = Articolo(1)
                S.PrezzoVendita1.Text = Articolo(2)
                S.SalvaArticolo.PerformClick()
                S.Close()
            Next
            ' A label size saved in the configuration form (menu Configurazione of the label window).
            Dim C = Moduli.F_StampaEtichetteNEWConfigurazione
            C.Show()
            C.NomeEtichetta.Text = "Scaffale 50x30"
            C.Larghezza.Text = "50"
            C.Altezza.Text = "30"
            C.Salva.PerformClick()
            C.Close()
            Dim F = Moduli.F_Magazzino
            F.Show()
            Application.DoEvents()
            ' The list hides the items whose price is zero (ART003), and so does the label window.
            F.NascondiPrezziZero.Checked = True
            Dim Messaggi As Integer = Risposte.Testi.Count
            Etichette.Start()
            F.Etichette.PerformClick()
            Etichette.Stop()
            F.Close()
            Dim Testi = Risposte.Testi.Skip(Messaggi).ToList()
            Assert.Contains("Selezionare la stampante da utilizzare per la stampa!", Testi)
            Assert.Contains("Impossibile comunicare con il server, riprovare più tardi!", Testi)
            Assert.DoesNotContain("Procedere con la stampa?", Testi)

            ' The parcel label of a destination typed in the customer card (F_Etichette): a label
            ' without recipient name is refused.
            Dim Pacco As New List(Of String)
            Dim Etichetta As New Timer With {.Interval = 300}
            AddHandler Etichetta.Tick, Sub()
                                           Dim P = Moduli.F_Etichette
                                           If Not P.Visible Then Exit Sub
                                           Etichetta.Stop()
                                           Pacco.AddRange(P.RigheEtichetta())
                                           P.RagioneSociale.Text = ""
                                           P.Stampa.PerformClick()
                                           P.Chiudi.PerformClick()
                                       End Sub
            Dim A = Moduli.F_SchedaAnagrafica
            A.Show()
            Application.DoEvents()
            A.RagioneSocialeDestinazione.Text = "Rossi Mario Srl"
            A.IndirizzoDestinazione.Text = "Via Roma 1"
            A.CapDestinazione.Text = "20100"
            A.ComuneDestinazione.Text = "Milano"
            A.ProvinciaDestinazione.Text = "MI"
            Etichetta.Start()
            A.StampaFoglioAdesivoPerPacchi.PerformClick()
            Etichetta.Stop()
            A.Close()
            Assert.Equal({"Rossi Mario Srl", "Via Roma 1", "20100 Milano (MI)"}, Pacco)
            Assert.Contains("Attenzione la ragione sociale del destinatario dev'essere valorizzata!", Risposte.Testi)

            Moduli.F_PrimoAvvio.StampaEtichette.PerformClick()
            Dim V = Moduli.F_StampaEtichette
            Dim G = V.GrigliaStampaEtichette
            G.CurrentCell = G.Rows(0).Cells(2)
            G.BeginEdit(True)
            G.EditingControl.Text = "ART002"
            G.EndEdit()
            Application.DoEvents()
            Assert.Equal("Dado M4|2,00|1", String.Join("|", {3, 5, 6}.Select(Function(n) CStr(G.Rows(0).Cells(n).FormattedValue))))
            Assert.Equal("1 Etichette da stampare", V.LabelEtichetteDaStampare.Text)
            V.Close()
        End Using
        Assert.Equal({"ART001|Vite 4x20|1,20", "ART002|Dado M4|2,00"}, Righe.Take(2))
        Assert.EndsWith("|Scaffale 50x30", Righe(2))
        Assert.Equal(50.0, CDbl(Leggi("select ValoreDouble from TabellaVariabiliNEW where NomeVariabile = 'F_StampaEtichetteNEW_Larghezza' and IndiceTEXT = (select IndiceTEXT from TabellaVariabiliNEW where ValoreString = 'Scaffale 50x30')")), 3)
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' R12: an online ad is created from the main window's Nuovo annuncio (the card F_E_SchedaArticolo)
    ''' for an item code, refused without a description, saved into the ads catalogue (the SQL Server
    ''' stand-in's eSollerix) with a photo, which the program's uploader (UploadImmagini.exe) sends to
    ''' the shop (the stand-in stubs/Shop, SOLLERIX_SHOP_URL), listed in I miei annunci
    ''' (F_E_ElencoArticoli) and deleted from the card that the list's double-click opens, which
    ''' downloads the photo from the shop. In demo mode the save stops at the licence window. The
    ''' internet check asks a file of this machine.
    ''' </summary>
    <Fact>
    Public Sub R12_Annunci_CreaElencaCancella()
        NuovoArchivioConParametri(Sub() Leggi("UPDATE TabellaConfigurazioni SET PIva = '01234567897', PIvaUltimaAttivazione = '01234567897', TipoAttivita = 'Commercio', TipoVendita = 'Dettaglio'"))
        Dim Server As String = Path.Combine(Path.GetTempPath(), "SollerixServer_" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR", Server)
        Environment.SetEnvironmentVariable("SOLLERIX_INTERNET_URL", New Uri(g_DBNome).AbsoluteUri)
        IPServerPrincipaleSQL = "127.0.0.1,1433"
        g_UrleSollerix = "http://127.0.0.1/"
        Directory.CreateDirectory(g_CartellaImmaginieSollerix)
        Dim Moduli = Sollerix.My.MyProject.Forms
        Dim ImmaginiShop As String = Path.Combine(Server, "Shop")
        Dim IndirizzoShop As String = ""
        Dim Shop As Process = AvviaStandIn("Shop", ImmaginiShop, IndirizzoShop)
        Environment.SetEnvironmentVariable("SOLLERIX_SHOP_URL", IndirizzoShop)
        Try
            Using Risposte As New RispostaAutomatica()
                ' In demo mode the card opens limited, and its save stops at the licence window.
                Moduli.F_PrimoAvvio.NuovoAnnuncioESollerix.PerformClick()
                Dim F = Moduli.F_E_SchedaArticolo
                F.CodiceArticolo.Text = "ART001"
                F.ContinuaConLaCreazioneAnnuncio.PerformClick()
                F.Condizioni.Text = "Nuovo"
                F.Categoria.Text = "0602 - Ferramenta"
                F.Telefono.Text = "011 123456"
                F.Prezzo.Text = "10,00"
                F.CodiceIva.Text = VCodiciIva(1, 1)
                Dim Licenza As Boolean = False
                Dim Orologio As New Timer With {.Interval = 300}
                AddHandler Orologio.Tick, Sub()
                                              If Not Moduli.F_Licenza.Visible Then Exit Sub
                                              Orologio.Stop()
                                              Licenza = True
                                              Moduli.F_Licenza.DialogResult = DialogResult.Cancel
                                          End Sub
                Orologio.Start()
                F.Salva.PerformClick()
                Orologio.Stop()
                Assert.True(Licenza)
                Assert.DoesNotContain("Valorizzare la descrizione dell'oggetto.", Risposte.Testi)

                ' Behind the gate, as a licensed copy runs it.
                g_Attivato = True
                F.Salva.PerformClick()
                Assert.Contains("Valorizzare la descrizione dell'oggetto.", Risposte.Testi)
                F.DescrizioneArticolo255.Text = "Trapano a percussione"
                ' The photo as the card's picker writes it into its first slot.
                Using Foto As New Bitmap(40, 30)
                    Graphics.FromImage(Foto).Clear(Color.Red)
                    Foto.Save(F.PercorsoImmagine.Text, Imaging.ImageFormat.Jpeg)
                End Using
                Dim NomeFoto As String = Path.GetFileName(F.PercorsoImmagine.Text)
                Dim DatiFoto As Byte() = File.ReadAllBytes(F.PercorsoImmagine.Text)
                F.Salva.PerformClick()
                Application.DoEvents()
                ' The save starts the uploader; the card refuses to delete while it runs.
                For Prova = 1 To 100
                    If Not ControllaSeProcessoAttivo("UploadImmagini") AndAlso Directory.GetFiles(ImmaginiShop).Length = 5 Then Exit For
                    Threading.Thread.Sleep(200)
                Next
                Assert.Equal(5, Directory.GetFiles(ImmaginiShop, "*.jpg").Length)
                Assert.Equal(DatiFoto, File.ReadAllBytes(Path.Combine(ImmaginiShop, NomeFoto)))
                Using Catalogo As New OleDb.OleDbConnection("provider=sqloledb;Data Source=127.0.0.1,1433;Initial Catalog=eSollerix;")
                    Catalogo.Open()
                    Assert.Equal("ONLINE", CStr(New OleDb.OleDbCommand("SELECT Stato FROM Inserzioni WHERE CodiceArticolo = 'ART001' AND PartitaIva = '01234567897'", Catalogo).ExecuteScalar()))
                    Assert.Equal(10.0, CDbl(New OleDb.OleDbCommand("SELECT PrezzoImponibile FROM Inserzioni", Catalogo).ExecuteScalar()), 3)
                    Assert.Equal(1, CInt(New OleDb.OleDbCommand("SELECT NumeroAnnunciInseriti FROM ConfigurazionieSollerix", Catalogo).ExecuteScalar()))
                End Using
                F.Close()
                ' Closing the card empties the images folder once the upload has ended.
                Assert.False(File.Exists(Path.Combine(g_CartellaImmaginieSollerix, NomeFoto)))
                ' The "saved" notice closes itself on its timer.
                Dim Avviso = Moduli.F_MsgBox
                For Prova = 1 To 30
                    If Avviso.IsDisposed Then Exit For
                    Threading.Thread.Sleep(100)
                    Application.DoEvents()
                Next

                Moduli.F_PrimoAvvio.IMieiAnnunciESollerix.PerformClick()
                Dim L = Moduli.F_E_ElencoArticoli
                Application.DoEvents()
                Assert.Equal(1, L.Griglia.RowCount)
                Assert.Equal("Trapano a percussione", CStr(L.Griglia.Rows(0).Cells("DescrizioneArticolo255").Value))
                Assert.Equal("ONLINE", CStr(L.Griglia.Rows(0).Cells("Stato").Value))
                L.Griglia.CurrentCell = L.Griglia.Rows(0).Cells(2)
                GetType(F_E_ElencoArticoli).GetMethod("Griglia_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(L, {Nothing, EventArgs.Empty})
                Dim G = Moduli.F_E_SchedaArticolo
                Assert.Equal("ART001", G.CodiceArticolo.Text)
                ' The photo came back from the shop.
                Assert.Equal(DatiFoto, File.ReadAllBytes(G.PercorsoImmagine.Text))
                ' The delete asks the shop to drop the photos through hidden WebBrowsers, which have no
                ' browser engine under Mono and send nothing: the shop's files are not checked here.
                G.Cancella.PerformClick()
                ' Closing the card refreshes the list.
                G.Close()
                Assert.Equal(0, L.Griglia.RowCount)
                L.Close()
            End Using
        Finally
            g_Attivato = False
            IPServerPrincipaleSQL = ""
            g_UrleSollerix = ""
            Environment.SetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR", Nothing)
            Environment.SetEnvironmentVariable("SOLLERIX_INTERNET_URL", Nothing)
            Environment.SetEnvironmentVariable("SOLLERIX_SHOP_URL", Nothing)
            Shop.Kill()
        End Try
        ConnessioneDB.Close()
    End Sub

End Class
