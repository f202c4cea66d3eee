' Tests of the documents jobs around the editor (D10-D13): counter sale, attachments, batch print,
' menu order, attached conditions and the editor's dialogs. Each builds a new archive with the
' program's own schema code and runs the program's own forms on it.
<Collection("Archivio")>
Public Class DocumentsDialogTests

    ''' <summary>A new archive with two items (22% and 10% VAT) stocked 50 each in the warehouse in use.</summary>
    Private Shared Sub NuovoArchivio(Optional PrimaDellAccesso As Action = Nothing)
        Archivio.Nuovo(PrimaDellAccesso)
        DocumentsTests.ArticoliInMagazzino()
    End Sub

    ''' <summary>Calls a handler of a form, as its event would.</summary>
    Private Shared Sub Esegui(Oggetto As Object, Metodo As String, ParamArray Argomenti() As Object)
        Oggetto.GetType().GetMethod(Metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(Oggetto, Argomenti)
    End Sub

    ''' <summary>
    ''' An invoice saved in F_Documenti as from the main window's new document: a customer and two
    ''' lines typed by item code, 2 x ART22 (100, 22%) and 3 x ART10 (20, 10%).
    ''' </summary>
    Private Shared Function FatturaSalvata(Optional PrimaDellAccesso As Action = Nothing) As F_Documenti
        NuovoArchivio(PrimaDellAccesso)
        g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = True
        Dim F = Sollerix.My.MyProject.Forms.F_Documenti
        g_CodiceDocumentoSelezionatoInGrigliaAvvio = "FA"
        F.Show()
        DocumentsTests.ScriviRiga(F, "ART22", 2)
        DocumentsTests.ScriviRiga(F, "ART10", 3)
        F.RagioneSociale.Text = "Rossi Mario Srl"
        F.Comune.Text = "Roma"
        F.CodiceAnagrafica.Text = "C00001"
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            F.SalvaDocumento_Click(Nothing, EventArgs.Empty)
            Assert.True(Risposte.Testi.Count = 0, String.Join("|", Risposte.Testi))
        End Using
        Assert.True(Val(F.Indice.Text) > 0, "the invoice was not saved")
        Assert.Equal(1, CInt(Leggi("Select count(*) FROM TabellaAnagrafiche WHERE Codice = 'C00001'")))
        Return F
    End Function

    ''' <summary>
    ''' D10: the main window's Banco opens the counter beside the editor; the customer picked in
    ''' Seleziona cliente brings its 10% discount, Seleziona documento picks a delivery note; two
    ''' items rung up by code (2 and 3 pieces) and registered make one delivery note for that
    ''' customer, with two discounted lines, its total and two unloading stock movements.
    ''' </summary>
    <Fact>
    Public Sub VenditaAlBancoRegistraDocumento()
        ' The customer, made by an invoice's save, then given a 10% discount on its card.
        FatturaSalvata()
        Leggi("UPDATE TabellaAnagrafiche SET Sconto1 = 10 WHERE Codice = 'C00001'")
        Dim Moduli = Sollerix.My.MyProject.Forms
        Esegui(Moduli.F_PrimoAvvio, "VenditaAlBanco_Click", Nothing, EventArgs.Empty)
        Dim Banco = Moduli.F_Banco
        Assert.True(Banco.Visible)
        Assert.True(Moduli.F_Documenti.Visible)
        Assert.Equal(g_NomeClienteGenerico, Banco.Cliente.Text)
        NelDialogo(Of F_Banco_Configurazioni)(Sub() Banco.SelezionaCliente.PerformClick(),
            Sub(Scelta)
                Scelta.Cliente.SelectedIndex = Scelta.Cliente.Items.IndexOf("Rossi Mario Srl")
                Scelta.Conferma.PerformClick()
            End Sub)
        Assert.Equal("C00001", Banco.CodiceCliente.Text)
        ' The counter's type is Banco; Seleziona documento makes it a delivery note.
        Assert.Equal(TrovaCodiceDocumentoVenditaAlBanco(), g_CodiceDocumentoDaCreareBanco)
        NelDialogo(Of F_BancoSelezioneDocumento)(Sub() Banco.SelezionaDocumento.PerformClick(),
            Sub(Scelta)
                Scelta.CodiceDocumento.SelectedIndex = Scelta.CodiceDocumento.Items.IndexOf("DDT")
                Scelta.Conferma.PerformClick()
            End Sub)
        For Each Riga In {New String() {"ART22", "2"}, New String() {"ART10", "3"}}
            Banco.Codice.Text = Riga(0)
            Banco.Qta.Text = Riga(1)
            Banco.Aggiungi.PerformClick()
        Next
        Assert.Equal(2, Banco.Griglia.RowCount)
        Assert.Equal(234.0, ConvertiInNumero(Banco.Totale.Text), 2)
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            Banco.Registra.PerformClick()
            Assert.Single(Risposte.Titoli)
        End Using

        Dim Indice As Integer = CInt(Leggi("Select max(Indice) FROM TabellaDocumenti"))
        Assert.Equal("DDT", Leggi("Select CodiceDocumento FROM TabellaDocumenti WHERE Indice = ?", Indice))
        Assert.Equal("Rossi Mario Srl", Leggi("Select RagioneSociale FROM TabellaDocumenti WHERE Indice = ?", Indice))
        ' 180 at 22% and 54 at 10%.
        Assert.Equal(279.0, CDbl(Leggi("Select TotaleDocumento FROM TabellaDocumenti WHERE Indice = ?", Indice)), 2)
        Assert.Equal(2, CInt(Leggi("Select count(*) FROM TabellaRighe WHERE IndiceDocumento = ?", Indice)))
        Assert.Equal(5.0, CDbl(Leggi("Select sum(Scarica) FROM TabellaMovimentiArticoli WHERE IndiceDocumento = ?", Indice)), 2)
        Assert.Equal(0, Banco.Griglia.RowCount)
        Banco.Close()
        Moduli.F_Documenti.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' D11: the saved invoice's Allegati opens F_Allegati; a file dropped on it is copied to the
    ''' document's attachments folder, listed and recorded in TabellaAllegati, and the editor counts
    ''' it; selected and deleted with Canc (confirmed), it leaves the folder, the list and the table.
    ''' A job order's attachment then goes to the job order's folder.
    ''' </summary>
    <Fact>
    Public Sub AllegatoDocumentoAggiuntoECancellato()
        Dim F = FatturaSalvata()
        Dim Sorgente As String = Path.Combine(Path.GetDirectoryName(g_DBNome), "Preventivo.pdf")
        File.WriteAllText(Sorgente, "%PDF-1.4")
        Dim Copia As String = Path.Combine(PercorsoAllegati, "Documenti", F.Indice.Text, "Preventivo.pdf")

        NelDialogo(Of F_Allegati)(Sub() F.Allegati.PerformClick(),
            Sub(Dialogo)
                Dim Trascina As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {Sorgente}), 0, 0, 0, DragDropEffects.All, DragDropEffects.All)
                Esegui(Dialogo, "ListView1_DragDrop", Dialogo.ListView1, Trascina)
                Assert.Equal("Preventivo.pdf", Dialogo.ListView1.Items(0).Text)
                Assert.True(File.Exists(Copia))
                Assert.Equal("PDF", Leggi("Select Estensione FROM TabellaAllegati WHERE Tipo = 'Documenti' and IndiceAssociato = ?", CInt(F.Indice.Text)))
            End Sub)
        Assert.Equal("Allegati (1)", F.Allegati.Text)

        NelDialogo(Of F_Allegati)(Sub() F.Allegati.PerformClick(),
            Sub(Dialogo)
                Assert.Equal(1, Dialogo.ListView1.Items.Count)
                Dialogo.ListView1.Items(0).Selected = True
                Using Risposte As New RispostaAutomatica(DialogResult.Yes)
                    Esegui(Dialogo, "ListView1_KeyDown", Dialogo.ListView1, New KeyEventArgs(Keys.Delete))
                    Assert.Single(Risposte.Titoli)
                End Using
                Assert.Equal(0, Dialogo.ListView1.Items.Count)
            End Sub)
        Assert.False(File.Exists(Copia))
        Assert.Equal(0, CInt(Leggi("Select count(*) FROM TabellaAllegati")))
        Assert.Equal("Allegati ...", F.Allegati.Text)
        F.Close()

        ' A job order's attachment goes to its own folder, not to the card's shown before.
        Leggi("INSERT INTO TabellaCommesse (Codice, Descrizione, Attiva) VALUES ('CM01', 'Impianto Rossi', 1)")
        Dim Commessa = Sollerix.My.MyProject.Forms.F_Commessa
        Commessa.Show()
        Commessa.CodiceCommessa.Text = "CM01"
        NelDialogo(Of F_Allegati)(Sub() Commessa.Allegati.PerformClick(),
            Sub(Dialogo) Esegui(Dialogo, "ListView1_DragDrop", Dialogo.ListView1, New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {Sorgente}), 0, 0, 0, DragDropEffects.All, DragDropEffects.All)))
        Assert.True(File.Exists(Path.Combine(PercorsoAllegati, "Commesse", Commessa.IndiceCommessa.Text, "Preventivo.pdf")))
        Commessa.Close()
        ConnessioneDB.Close()
    End Sub


    ''' <summary>
    ''' D4: with the mail program of the configuration, the editor's e-mail stops at the licence gate of
    ''' the demo and hands nothing on; behind the gate it makes the invoice's PDF and hands it, with the
    ''' customer's address and the subject, to Email.exe through Email.ini; the configured text greets
    ''' each document's customer, also a second one.
    ''' </summary>
    <Fact>
    Public Sub EmailDocumentoConPdfAlProgrammaDiPosta()
        Dim F = FatturaSalvata(Sub() Leggi("UPDATE TabellaConfigurazioni SET TestoPredefinitoEmail = 'Gentile %RagioneSociale%'"))
        Leggi("UPDATE TabellaAnagrafiche SET Email1 = 'rossi@example.com', PredefinitoEmail1 = 1, PredefinitoEmail2 = 0 WHERE Codice = 'C00001'")
        g_CartellaCondivisa = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix"
        g_CartellaCondivisaFileTemporanei = Path.GetDirectoryName(g_DBNome)
        g_ClientDiPostaPredefinito = "Outlook 2003 / Windows Live Mail / Outlook Express"
        Dim Registro As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Sollerix", "EmailInviate.txt")
        If File.Exists(Registro) Then File.Delete(Registro)
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            NelDialogo(Of F_Licenza)(Sub() F.InviaEmail.PerformClick(), Sub(Licenza) Assert.True(Licenza.Visible))
            Assert.Contains("funzione non disponibile in versione DEMO!", String.Join(" ", Risposte.Testi))
        End Using
        Threading.Thread.Sleep(1000)
        Assert.False(File.Exists(Registro))

        ' Behind the gate, as a licensed copy runs it.
        Dim Invia As Func(Of String) = Function()
                                           g_Attivato = True
                                           Try
                                               F.InviaEmail.PerformClick()
                                           Finally
                                               g_Attivato = False
                                           End Try
                                           For Prova = 1 To 40
                                               If File.Exists(Registro) Then Exit For
                                               Threading.Thread.Sleep(250)
                                           Next
                                           Return File.ReadAllText(Registro)
                                       End Function
        Dim Testo As String = Invia()
        Assert.Contains("Email=rossi@example.com", Testo)
        Assert.Contains("OggettoEmail=Fattura n° 1 del " & FormatDateTime(Today, DateFormat.ShortDate), Testo)
        Assert.Contains("AllegatoPresente=True", Testo)
        Assert.Contains("CorpoEmail=Gentile Rossi Mario Srl", Testo)
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            F.NuovoDocumento_Click(Nothing, EventArgs.Empty)
            DocumentsTests.ScriviRiga(F, "ART10", 1)
            F.RagioneSociale.Text = "Bianchi Luca Spa"
            F.CodiceAnagrafica.Text = "C00002"
            F.SalvaDocumento_Click(Nothing, EventArgs.Empty)
        End Using
        File.Delete(Registro)
        Assert.Contains("CorpoEmail=Gentile Bianchi Luca Spa", Invia())
        F.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' D12: Stampa/Esportazione multipla lists the invoices of the period and ticks them; its PDF
    ''' export stops at the licence gate of the demo (message, then the licence window) and writes
    ''' nothing.
    ''' </summary>
    <Fact>
    Public Sub StampaMultiplaElencaEFermaAllaLicenza()
        Dim F = FatturaSalvata()
        F.Close()
        Dim Moduli = Sollerix.My.MyProject.Forms
        Esegui(Moduli.F_PrimoAvvio, "StampaMultiplaDocumenti_Click", Nothing, EventArgs.Empty)
        Dim Multipla = Moduli.F_StampaAutomaticaDocumenti
        Multipla.CodiceDocumento.Text = "FA"
        Multipla.Cerca.PerformClick()
        Assert.Equal(1, Multipla.Griglia.RowCount)
        Assert.Equal("Rossi Mario Srl", Multipla.Griglia.Rows(0).Cells(5).Value)
        Assert.True(CBool(Multipla.Griglia.Rows(0).Cells(0).Value))
        Multipla.Dal.Text = FormatDateTime(Today.AddDays(1), DateFormat.ShortDate)
        Multipla.Al.Text = FormatDateTime(Today.AddDays(30), DateFormat.ShortDate)
        Multipla.Cerca.PerformClick()
        Assert.Equal(0, Multipla.Griglia.RowCount)
        Multipla.Dal.Text = FormatDateTime(Today, DateFormat.ShortDate)
        Multipla.Cerca.PerformClick()

        Dim Cartella As String = Path.Combine(Path.GetDirectoryName(g_DBNome), "PDF")
        Directory.CreateDirectory(Cartella)
        Multipla.CartellaPDF.Text = Cartella
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            NelDialogo(Of F_Licenza)(Sub() Multipla.EsportaPDF.PerformClick(), Sub(Licenza) Assert.True(Licenza.Visible))
            Assert.Contains("funzione non disponibile in versione DEMO!", String.Join(" ", Risposte.Testi))
        End Using
        Assert.Empty(Directory.GetFiles(Cartella))
        Multipla.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' D12: the "new document" menu's Modifica ordinamento opens F_OrdinamentoDocumenti with the
    ''' outgoing types in menu order; the first one moved down and saved takes the second place.
    ''' </summary>
    <Fact>
    Public Sub OrdinamentoDocumentiSpostaInBasso()
        NuovoArchivio()
        Dim Moduli = Sollerix.My.MyProject.Forms
        Dim Primo As String = CStr(Leggi("Select Codice FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice WHERE Attivo = 1 and DocumentoDaTerzi = 0 ORDER BY Ordinamento"))
        Dim Voce As New ToolStripMenuItem With {.Name = "Ordinamento"}
        NelDialogo(Of F_OrdinamentoDocumenti)(Sub() Esegui(Moduli.F_PrimoAvvio, "ApriNuovoDocumentoSelezionato_Click", Voce, EventArgs.Empty),
            Sub(Ordina)
                Assert.Equal(Primo, Ordina.Griglia.Rows(0).Cells(0).Value)
                Ordina.Griglia.CurrentCell = Ordina.Griglia.Rows(0).Cells(0)
                Ordina.Giu.PerformClick()
                Assert.Equal(Primo, Ordina.Griglia.Rows(1).Cells(0).Value)
                Ordina.Salva.PerformClick()
            End Sub)
        Assert.Equal(2, CInt(Leggi("Select Ordinamento FROM TabellaTipiDiDocumenti WHERE Codice = ?", Primo)))
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' D12 and D13: conditions of sale written in Condizioni allegate (a name is required) are
    ''' listed; the invoice's print options attach them to the invoice type, with no single prices
    ''' and no totals, and show the same choice when opened again; the invoice's print follows them.
    ''' </summary>
    <Fact>
    Public Sub CondizioniAllegateScelteNelleOpzioniDiStampa()
        Dim F = FatturaSalvata()
        Dim Moduli = Sollerix.My.MyProject.Forms
        Esegui(Moduli.F_PrimoAvvio, "CondizioniAllegate_Click", Nothing, EventArgs.Empty)
        Dim Condizioni = Moduli.F_CondizioniAllegate
        Condizioni.Nuovo.PerformClick()
        Condizioni.Corpo.Text = "Garanzia di 24 mesi."
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            Condizioni.Salva.PerformClick()
            Assert.Single(Risposte.Titoli)
        End Using
        Condizioni.Nome.Text = "Garanzia"
        Condizioni.Salva.PerformClick()
        Assert.Equal(1, Condizioni.Elenco.RowCount)
        Assert.Equal("Garanzia di 24 mesi.", Leggi("Select Corpo FROM TabellaCondizioniAllegate WHERE Nome = 'Garanzia'"))
        Condizioni.Close()

        NelDialogo(Of F_OpzioniStampaDocumento)(Sub() F.OpzioniStampaDocumentoToolStripMenuItem.PerformClick(),
            Sub(Opzioni)
                Assert.Contains("Garanzia", Opzioni.CondizioniDaAllegare.Items.Cast(Of Object).Select(Function(V) CStr(V)))
                Opzioni.CondizioniDaAllegare.Text = "Garanzia"
                Opzioni.NonStamparePrezziSingoli.Checked = True
                Opzioni.NonStampareTotali.Checked = True
                Opzioni.Conferma.PerformClick()
            End Sub)
        Assert.Equal("Garanzia", LeggiVarString("F_OpzioniStampaDocumento_CondizioniDaAllegare_FA"))
        NelDialogo(Of F_OpzioniStampaDocumento)(Sub() F.OpzioniStampaDocumentoToolStripMenuItem.PerformClick(),
            Sub(Opzioni)
                Assert.Equal("Garanzia", Opzioni.CondizioniDaAllegare.Text)
                Assert.True(Opzioni.NonStamparePrezziSingoli.Checked)
                Assert.True(Opzioni.NonStampareTotali.Checked)
            End Sub)
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            F.StampaDocumento.PerformClick()
        End Using
        Dim Testo As String = TestoAnteprima("Fattura")
        Assert.Contains("Trapano a percussione", Testo)
        Assert.Contains("Garanzia di 24 mesi.", Testo)
        ' 100,00 the unit price of ART22, 200,00 its line, 310,00 the invoice's total.
        Assert.DoesNotContain("100,00", Testo)
        Assert.DoesNotContain("200,00", Testo)
        Assert.DoesNotContain("310,00", Testo)
        F.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' D13: Calcola guadagno of the invoice: 260 sold against 2 x 50 + 3 x 10 bought, 130 of profit,
    ''' 100% on the cost.
    ''' </summary>
    <Fact>
    Public Sub GuadagnoDocumento()
        Dim F = FatturaSalvata()
        NelDialogo(Of F_GuadagnoDocumento)(Sub() F.CalcolaGuadagnoToolStripMenuItem.PerformClick(),
            Sub(Guadagno)
                Assert.Equal(2, Guadagno.Griglia.RowCount - If(Guadagno.Griglia.AllowUserToAddRows, 1, 0))
                Assert.Equal(260.0, ConvertiInNumero(Guadagno.TotaleVendita.Text), 2)
                Assert.Equal(130.0, ConvertiInNumero(Guadagno.TotaleCosto.Text), 2)
                Assert.Equal(130.0, ConvertiInNumero(Guadagno.Guadagno.Text), 2)
                Assert.Equal(100.0, ConvertiInNumero(Guadagno.Percentuale.Text), 2)
            End Sub)
        F.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' D13: in a new document for the same customer, F12 on the ART22 line (now listed at 120)
    ''' opens the customer's last prices: the invoice's 100 is listed and, chosen, becomes the
    ''' line's price.
    ''' </summary>
    <Fact>
    Public Sub UltimiPrezziClienteConF12()
        Dim F = FatturaSalvata()
        Leggi("UPDATE TabellaArticoli SET PrezzoVendita1 = 120 WHERE Codice = 'ART22'")
        F.NuovoDocumento_Click(Nothing, EventArgs.Empty)
        F.IndiceAnagrafica.Text = CStr(Leggi("Select Indice FROM TabellaAnagrafiche WHERE Codice = 'C00001'"))
        F.CaricaDatiAnagrafica("Indice")
        DocumentsTests.ScriviRiga(F, "ART22", 1)
        Assert.Equal(120.0, ConvertiInNumero(F.Righe.Rows(0).Cells(F_Documenti.NumColPrezzoUnitario).FormattedValue))
        F.Righe.CurrentCell = F.Righe.Rows(0).Cells(0)
        NelDialogo(Of F_UltimiPrezziCliente)(Sub() Esegui(F, "F_Documenti_KeyDown", F, New KeyEventArgs(Keys.F12)),
            Sub(Prezzi)
                Assert.Equal(100.0, ConvertiInNumero(Prezzi.Griglia.Rows(0).Cells(3).Value))
                Prezzi.Griglia.CurrentCell = Prezzi.Griglia.Rows(0).Cells(0)
                Prezzi.Conferma.PerformClick()
            End Sub)
        Assert.Equal(100.0, ConvertiInNumero(F.Righe.Rows(0).Cells(F_Documenti.NumColPrezzoUnitario).FormattedValue))
        F.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' D13: with lots on for invoices, typing an item that has lots asks its lot: the lot chosen
    ''' in F_InserimentoNumeroLotto goes on the line and is saved with it.
    ''' </summary>
    <Fact>
    Public Sub NumeroLottoSceltoNellaRiga()
        NuovoArchivio()
        g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = True
        Leggi("UPDATE TabellaParametriDocumenti SET Lotti = 1 WHERE CodiceDocumentoAssociato = 'FA'")
        Leggi("INSERT INTO TabellaLotti (CodiceArticoloAssociato, NumeroLotto, ScadenzaLotto, Attivo) VALUES ('ART22', 'L2026A', ?, 1)", Today.AddYears(1))
        Dim F = Sollerix.My.MyProject.Forms.F_Documenti
        g_CodiceDocumentoSelezionatoInGrigliaAvvio = "FA"
        F.Show()
        NelDialogo(Of F_InserimentoNumeroLotto)(Sub() DocumentsTests.ScriviRiga(F, "ART22", 1),
            Sub(Lotto)
                Assert.Equal("L2026A", Lotto.GrigliaLotti.Rows(0).Cells(0).Value)
                Esegui(Lotto, "GrigliaLotti_CellClick", Lotto.GrigliaLotti, New DataGridViewCellEventArgs(0, 0))
                Lotto.Conferma.PerformClick()
            End Sub)
        Assert.Equal("L2026A", F.Righe.Rows(0).Cells(F_Documenti.NumColNumeroLotto).Value)
        F.RagioneSociale.Text = "Rossi Mario Srl"
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            F.SalvaDocumento_Click(Nothing, EventArgs.Empty)
        End Using
        Assert.Equal("L2026A", Leggi("Select NumeroLotto FROM TabellaRighe WHERE IndiceDocumento = ?", CInt(Val(F.Indice.Text))))
        F.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' D13: the Altri dati button of the first line opens F_AltriDatiGestionali; a reference typed
    ''' there is saved with the document in TabellaAltriDatiRigheDocumento and shown again; the
    ''' closed dialog goes with its use.
    ''' </summary>
    <Fact>
    Public Sub AltriDatiGestionaliDellaRiga()
        Dim F = FatturaSalvata()
        Dim Usato As F_AltriDatiGestionali = Nothing
        F.Righe.CurrentCell = F.Righe.Rows(0).Cells(F_Documenti.NumColAltriDati)
        NelDialogo(Of F_AltriDatiGestionali)(Sub() Esegui(F, "Righe_MouseUp", F.Righe, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)),
            Sub(Altri)
                Usato = Altri
                Altri.Griglia.Rows.Add("CIG", "Z1234567890", "", "")
                Altri.Conferma.PerformClick()
            End Sub)
        Assert.True(Usato.IsDisposed, "the closed dialog was left undisposed")
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            F.SalvaDocumento_Click(Nothing, EventArgs.Empty)
        End Using
        Assert.Equal("Z1234567890", Leggi("Select RiferimentoTesto FROM TabellaAltriDatiRigheDocumento WHERE IndiceAssociatoDocumento = ? and TipoDato = 'CIG'", CInt(Val(F.Indice.Text))))
        F.Righe.CurrentCell = F.Righe.Rows(0).Cells(F_Documenti.NumColAltriDati)
        NelDialogo(Of F_AltriDatiGestionali)(Sub() Esegui(F, "Righe_MouseUp", F.Righe, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)),
            Sub(Altri) Assert.Equal("Z1234567890", Altri.Griglia.Rows(0).Cells(1).Value))
        F.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' D13: Utility, QR code: the scan of a customer's QR code (ended by Enter) fills the new
    ''' document's header with its name, address and VAT number; the PEC, which the scan lacks,
    ''' stays empty.
    ''' </summary>
    <Fact>
    Public Sub QrCodeCompilaIntestatario()
        NuovoArchivio()
        Dim F = Sollerix.My.MyProject.Forms.F_Documenti
        g_CodiceDocumentoSelezionatoInGrigliaAvvio = "FA"
        F.Show()
        Dim Q As String = Chr(34)
        Dim Scansione As String = "{" & Q & "denom" & Q & ":" & Q & "Bianchi Srl" & Q & "," & Q & "ind" & Q & ":" & Q & "Via Po 2" & Q & "," & Q & "cap" & Q & ":" & Q & "10100" & Q & "," &
                                  Q & "com" & Q & ":" & Q & "Torino" & Q & "," & Q & "prov" & Q & ":" & Q & "TO" & Q & "," & Q & "piva" & Q & ":" & Q & "01234567897" & Q & "}"
        Dim Scansiona As Action(Of F_QrCode) = Sub(Qr)
                                                  Qr.QrCodeLetto.Text = Scansione
                                                  Esegui(Qr, "QrCodeLetto_KeyPress", Qr.QrCodeLetto, New KeyPressEventArgs(Chr(13)))
                                              End Sub
        NelDialogo(Of F_QrCode)(Sub() F.QRCode.PerformClick(), Scansiona)
        Assert.Equal("Bianchi Srl", F.RagioneSociale.Text)
        Assert.Equal("Torino", F.Comune.Text)
        Assert.Equal("01234567897", F.PartitaIva.Text)
        Assert.Equal("", F.PEC.Text)
        F.Close()
        ' The customer card's QR code fills the new card the same way.
        Dim Scheda = Sollerix.My.MyProject.Forms.F_SchedaAnagrafica
        Scheda.Show()
        NelDialogo(Of F_QrCode)(Sub() Scheda.QRCode.PerformClick(), Scansiona)
        Assert.Equal("Bianchi Srl", Scheda.RagioneSociale.Text)
        Assert.Equal("01234567897", Scheda.PartitaIva.Text)
        Scheda.Close()
        ConnessioneDB.Close()
    End Sub

End Class
