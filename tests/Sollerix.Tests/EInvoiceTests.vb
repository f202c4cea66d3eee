' Tests of the e-invoice jobs (E1 export, E2 send, E3 several sent at once, E4 counter, E5 view, E6 import). Each makes a new archive
' with the program's own schema code and then runs the program's own forms and routines past the
' demo gate, as the menus and buttons run them.

Public Class EInvoiceTests

    Private ReadOnly Moduli As Sollerix.My.MyProject.MyForms = Sollerix.My.MyProject.Forms

    ''' <summary>
    ''' A new archive opened as the login opens it (Archivio.Nuovo), with the company's data in its
    ''' configuration. Returns the folder.
    ''' </summary>
    Private Function NuovoArchivio() As String
        ' The program's shared folder, where the updater stand-ins read their INI (other tests move it).
        g_CartellaCondivisa = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix"
        Dim Cartella As String = Archivio.Nuovo(Sub() Esegui("UPDATE TabellaConfigurazioni SET RagioneSociale = ?, PIva = ?, CodiceFiscale = ?, Indirizzo = ?, Cap = ?, Comune = ?, Provincia = ?",
                                                             "Officina Verdi Srl", "01234567897", "01234567897", "Via Roma 1", "20100", "Milano", "MI"))
        g_CartellaCondivisaFileTemporanei = Path.Combine(Cartella, "Temp")
        Directory.CreateDirectory(g_CartellaCondivisaFileTemporanei)
        Return Cartella
    End Function

    Private Shared Sub Esegui(Sql As String, ParamArray Valori() As Object)
        Dim Comando As New OleDb.OleDbCommand(Sql, ConnessioneDB)
        For Each Valore In Valori
            Comando.Parameters.AddWithValue("?", Valore)
        Next
        Comando.ExecuteNonQuery()
    End Sub

    Private Shared Function Scalare(Sql As String, ParamArray Valori() As Object) As Object
        Dim Comando As New OleDb.OleDbCommand(Sql, ConnessioneDB)
        For Each Valore In Valori
            Comando.Parameters.AddWithValue("?", Valore)
        Next
        Return Comando.ExecuteScalar()
    End Function

    Private Shared Sub InserisciRiga(Tabella As String, Valori As Dictionary(Of String, Object))
        Esegui("INSERT INTO " & Tabella & " (" & String.Join(", ", Valori.Keys) & ") VALUES (" & String.Join(", ", Valori.Keys.Select(Function(k) "?")) & ")", Valori.Values.ToArray())
    End Sub

    ''' <summary>
    ''' A sales invoice to a company, as F_Documenti saves it: two lines at 22% (3 x 100,00 and
    ''' 1 x 50,00), its VAT summary and one due date. Returns its Indice.
    ''' </summary>
    Private Function NuovaFattura(Optional Numero As Integer = 7) As Long
        Dim Codice As String = CStr(Scalare("SELECT T.Codice FROM TabellaTipiDiDocumenti T INNER JOIN TabellaParametriDocumenti P ON P.CodiceDocumentoAssociato = T.Codice WHERE T.TipoDocumentoFatturaElettronica LIKE 'TD01%' AND P.DocumentoACliente = 1 AND P.Tipologia = 'Fattura'"))
        Dim Tipo As String = CStr(Scalare("SELECT Documento FROM TabellaTipiDiDocumenti WHERE Codice = ?", Codice))
        Dim Testata As New Dictionary(Of String, Object)
        For Each Campo In {"SerieDocumento", "Riferimento", "NumeroRiferimento", "CodiceAnagrafica", "CodiceBanca", "Banca", "Agenzia", "Iban", "Bic", "CodicePagamento", "Pagamento",
                           "RagioneSocialeDestinazione", "IndirizzoDestinazione", "CapDestinazione", "ComuneDestinazione", "ProvinciaDestinazione", "StatoDestinazione",
                           "DescrizioneSpese", "IvaSpese", "DescrizioneAcconto", "DescrizioneBollo", "DescrizioneSottraiAggiungi", "TrasportoAMezzoDi", "OraInizioTrasporto", "Causale", "Aspetto",
                           "CodiceAutomezzo", "DescrizioneAutomezzo", "Modello", "Targa", "Proprietario", "CodiceVettore", "RagioneSocialeVettore", "IndirizzoVettore", "CapVettore",
                           "ComuneVettore", "ProvinciaVettore", "PartitaIvaVettore", "NumeroIscrizioneAlboVettore", "PEC", "Cognome", "Nome"}
            Testata(Campo) = ""
        Next
        For Each Campo In {"IndiceAnagrafica", "ScadenzeAutomatiche", "ImportoSpese", "ImportoBollo", "ImportoSottraiAggiungi", "ImportoAcconto", "PercentualeRitenuta", "TotaleRitenuta",
                           "AbilitaRitenuta", "IndiceVettore", "Colli", "Peso", "IvaInclusa", "SplitPayment", "AbilitaEnasarco", "AbilitaScontoNettoDaPagare"}
            Testata(Campo) = 0
        Next
        Testata("CodiceDocumento") = Codice
        Testata("TipoDocumento") = Tipo
        Testata("NumeroDocumento") = Numero
        Testata("DataDocumento") = New Date(2024, 3, 15)
        Testata("RagioneSociale") = "Bianchi Spa"
        Testata("Indirizzo") = "Corso Italia 10"
        Testata("Cap") = "10121"
        Testata("Comune") = "Torino"
        Testata("Provincia") = "TO"
        Testata("PartitaIva") = "07643520567"
        Testata("CodiceFiscale") = "07643520567"
        Testata("Stato") = "IT"
        Testata("CodiceUfficio") = "ABC1234"
        Testata("TipoAnagrafica") = "AziendaPrivata"
        Testata("ScadenzeManuali") = 1
        Testata("BonificoPagamentoManuale") = 1
        Testata("CodicePagamento") = CStr(Scalare("SELECT Codice FROM TabellaPagamenti WHERE CodicePerFatturaPA LIKE 'MP05%' ORDER BY Indice"))
        Testata("Pagamento") = CStr(Scalare("SELECT Descrizione FROM TabellaPagamenti WHERE Codice = ?", Testata("CodicePagamento")))
        Testata("PercentualeCalcoloRitenuta") = 100
        Testata("EsigibilitaIva") = "Immediata"
        Testata("TotaleImponibile") = 350.0
        Testata("TotaleIva") = 77.0
        Testata("TotaleDocumento") = 427.0
        Testata("TotaleDaVisualizzareInCercaDocumenti") = 427.0
        Testata("NettoDaPagare") = 427.0
        InserisciRiga("TabellaDocumenti", Testata)
        Dim Indice As Long = CLng(Scalare("SELECT max(Indice) FROM TabellaDocumenti"))

        For Each Linea In {New Object() {"ART1", "Revisione impianto", "pz", 3.0, 100.0}, New Object() {"ART2", "Materiale di consumo", "pz", 1.0, 50.0}}
            Dim Totale As Double = CDbl(Linea(3)) * CDbl(Linea(4))
            InserisciRiga("TabellaRighe", New Dictionary(Of String, Object) From {
                {"IndiceDocumento", Indice}, {"CodiceDocumento", Codice}, {"TipoDocumento", Tipo}, {"NumeroDocumento", Numero}, {"DataDocumento", New Date(2024, 3, 15)},
                {"Codice", Linea(0)}, {"Descrizione", Linea(1)}, {"UM", Linea(2)}, {"Qta", Linea(3)}, {"PrezzoUnitario", Linea(4)}, {"ScontoTEXT", ""}, {"Sconto1", 0}, {"Sconto2", 0},
                {"CodiceIva", "22"}, {"ValoreIva", 22}, {"Totale", Totale}, {"Ritenuta", 0}, {"Enasarco", 0}, {"Articolo", 0}, {"Scarica", 0}, {"Seriale", ""},
                {"Imponibile", Totale}, {"Iva", Totale * 0.22}, {"Ivato", Totale * 1.22}, {"NumeroLotto", ""}, {"CodiceMagazzino", ""}})
        Next
        InserisciRiga("TabellaIvaDelDocumento", New Dictionary(Of String, Object) From {
            {"IndiceDocumento", Indice}, {"Codice", "22"}, {"Valore", 22}, {"Imponibile", 350.0}, {"Importo", 77.0}, {"TotaleIvato", 427.0}, {"CodiceDocumento", Codice},
            {"TipoDocumento", Tipo}, {"NumeroDocumento", Numero}, {"DataDocumento", New Date(2024, 3, 15)}, {"EsigibilitaIva", "Immediata"}})
        InserisciRiga("TabellaScadenzeDocumenti", New Dictionary(Of String, Object) From {
            {"IndiceDocumento", Indice}, {"CodiceDocumento", Codice}, {"TipoDocumento", Tipo}, {"NumeroDocumento", Numero}, {"DataScadenza", New Date(2024, 4, 30)}, {"ImportoScadenza", 427.0}})
        Return Indice
    End Function


    ''' <summary>
    ''' Answers every message box the program opens while Azione runs (a modal dialog would stop the
    ''' run under Xvfb) and returns what they showed, so a test can check that none appeared.
    ''' </summary>
    Private Shared Function MessaggiDurante(Azione As Action) As List(Of String)
        Using Risposta As New RispostaAutomatica()
            Azione()
            Return Risposta.Titoli.Concat(Risposta.Testi).ToList()
        End Using
    End Function

    ''' <summary>Numbers of an e-invoice element list (XML decimal points).</summary>
    Private Shared Function Somma(Radice As System.Xml.Linq.XElement, Nome As String) As Decimal
        Return Radice.Descendants().Where(Function(e) e.Name.LocalName = Nome).Sum(Function(e) Decimal.Parse(e.Value, Globalization.CultureInfo.InvariantCulture))
    End Function

    Private Shared Function Testo(Radice As System.Xml.Linq.XElement, Nome As String) As String
        Return Radice.Descendants().First(Function(e) e.Name.LocalName = Nome).Value
    End Function

    ''' <summary>
    ''' Runs F_EsportazioneInvioXML unattended for one invoice, as F_InvioMultiploFatture does for each
    ''' ticked row (Modo "Esporta" or "Invia"): the form loads the document, writes the file and closes.
    ''' </summary>
    Private Function EsportazioneInvioAutomatica(Indice As Long, Modo As String, Cartella As String) As List(Of String)
        g_InviaEsportaFattura = Modo
        g_IndiceFatturaDaEsportareInviare = Indice
        g_DescrizionwFatturaDaEsportareInviare = "Fattura n° 7 del 15/03/2024"
        g_PercorsoDiEsportazioneFattura = Cartella
        Return MessaggiDurante(Sub()
                                   Moduli.F_EsportazioneInvioXML.WindowState = System.Windows.Forms.FormWindowState.Minimized
                                   Try
                                       Moduli.F_EsportazioneInvioXML.Show()
                                   Catch ex As ObjectDisposedException
                                       ' Closed in Load once the work is done, as F_InvioMultiploFatture expects.
                                   End Try
                                   System.Windows.Forms.Application.DoEvents()
                               End Sub)
    End Function

    ''' <summary>The errors the export wrote for the invoice, "" when none.</summary>
    Private Shared Function ErroriFE() As String
        Dim Errori As String = Path.Combine(g_CartellaCondivisaFileTemporanei, "Errori FE.txt")
        Return If(File.Exists(Errori), File.ReadAllText(Errori), "")
    End Function

    ''' <summary>
    ''' E1: the invoice goes through F_EsportazioneInvioXML in its export mode. The file is an ordinary
    ''' e-invoice for a private company whose lines, VAT summary, payment and total agree with the
    ''' document, and the progressive in it is the one recorded on the document. The customer is
    ''' reached by PEC (recipient code 0000000), so its PEC address goes into the transmission data.
    ''' A DDT typed in the window's references (Inserisci) and linked to the second line in
    ''' F_AssociazioneDocumentiFatturaPA is written with that line's number; so is the REA registration
    ''' saved in the window's Dati aziendali FE (each box with its caption), which the window shows
    ''' back at once. The DDT the invoice was made from and the lines' other data are listed under
    ''' their captions.
    ''' </summary>
    <Fact>
    Public Sub FatturaEsportataInXmlConTotaliCoerenti()
        Dim Cartella As String = NuovoArchivio()
        Dim Indice As Long = NuovaFattura()
        Esegui("UPDATE TabellaDocumenti SET CodiceUfficio = '0000000', PEC = ? WHERE Indice = ?", "amministrazione@bianchispa.it", Indice)
        ' The invoice was made from a DDT, as the editor's Trasforma records it.
        Esegui("INSERT INTO TabellaRiferimentiDocumenti (IndiceDocumentoAssociato, IndiceDocumentoRiferimento, DocumentoRiferimento, NumeroDocumentoRiferimento, DataDocumentoRiferimento) VALUES (?, 99, 'DDT', '12', ?)", Indice, New Date(2024, 3, 10))
        Dim Uscita As String = Path.Combine(Cartella, "Esportate")
        Directory.CreateDirectory(Uscita)
        g_InviaEsportaFattura = ""
        g_IndiceFatturaDaEsportareInviare = Indice
        Using Risposta As New RispostaAutomatica()
            Dim Finestra = Moduli.F_EsportazioneInvioXML
            Finestra.Show()
            Finestra.TabControl1.SelectedTab = Finestra.TabPage6
            Assert.Equal("Documento|Numero|Data", String.Join("|", Finestra.GrigliaRiferimenti.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).Select(Function(c) c.HeaderText)))
            Assert.Contains("Tipo Dato", Finestra.GrigliaAltriDati.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText))
            Finestra.NumeroRiferimentiDocumenti.Text = "D-5"
            Finestra.DataRiferimentiDocumenti.Text = "01/03/2024"
            Finestra.InserisciRiferimentiDocumenti.PerformClick()
            Assert.True(Finestra.ApriAssociazioni.Enabled)
            Finestra.ApriAssociazioni.PerformClick()
            Moduli.F_AssociazioneDocumentiFatturaPA.Griglia.Rows(1).Cells(0).Value = True
            Moduli.F_AssociazioneDocumentiFatturaPA.Salva.PerformClick()
            Moduli.F_AssociazioneDocumentiFatturaPA.Chiudi.PerformClick()
            Assert.Equal("", Finestra.Messaggi.Text)
            ' Dati aziendali FE: a REA registration saved there (the window shows it back at once).
            Dim Didascalie As New List(Of String)
            NelDialogo(Of F_DatiAziendaliFE)(Sub() Finestra.ToolStripMenuItem1.PerformClick(),
                Sub(Scheda)
                    Didascalie.AddRange(Scheda.PanelCampi.Controls.OfType(Of Label)().Select(Function(l) l.Text))
                    Scheda.Controls.Find("Ufficio", True)(0).Text = "MI"
                    Scheda.Controls.Find("NumeroREA", True)(0).Text = "123456"
                    Scheda.Salva.PerformClick()
                End Sub)
            Assert.Contains("Numero REA", Didascalie)
            Assert.Equal("123456", Finestra.NumeroREA.Text)
            Finestra.Close()
        End Using

        Dim Messaggi = EsportazioneInvioAutomatica(Indice, "Esporta", Uscita)

        Assert.Empty(Messaggi)
        Assert.Equal("", ErroriFE())
        Dim Files = Directory.GetFiles(Uscita, "*.xml")
        Assert.Single(Files)
        Dim Fattura As System.Xml.Linq.XElement = System.Xml.Linq.XDocument.Load(Files(0)).Root
        Assert.Equal("FatturaElettronica", Fattura.Name.LocalName)
        Assert.Equal("FPR12", CStr(Fattura.Attribute("versione")))
        Assert.Equal("0000000", Testo(Fattura, "CodiceDestinatario"))
        Assert.Equal("amministrazione@bianchispa.it", Testo(Fattura, "PECDestinatario"))
        Assert.Equal("01234567897", Testo(Fattura, "IdCodice"))
        Assert.Equal("TD01", Testo(Fattura, "TipoDocumento"))
        Assert.Equal("2024-03-15", Testo(Fattura, "Data"))
        Assert.Equal(2, Fattura.Descendants().Count(Function(e) e.Name.LocalName = "DettaglioLinee"))
        Assert.Equal(350D, Somma(Fattura, "PrezzoTotale"))
        Assert.All(Fattura.Descendants().Where(Function(e) e.Name.LocalName = "DettaglioLinee"), Sub(l) Assert.Equal("22.00", Testo(l, "AliquotaIVA")))
        Assert.Equal(350D, Somma(Fattura, "ImponibileImporto"))
        Assert.Equal(77D, Somma(Fattura, "Imposta"))
        Assert.Equal(427D, Decimal.Parse(Testo(Fattura, "ImportoTotaleDocumento"), Globalization.CultureInfo.InvariantCulture))
        Assert.Equal(427D, Somma(Fattura, "ImportoPagamento"))
        Assert.Equal("MP05", Testo(Fattura, "ModalitaPagamento"))
        Assert.Equal(CStr(Scalare("SELECT ProgressivoInvioFatturaPA FROM TabellaDocumenti WHERE Indice = ?", Indice)), Testo(Fattura, "ProgressivoInvio"))
        Assert.Equal("D-5", Testo(Fattura, "NumeroDDT"))
        Assert.Equal("2024-03-01", Testo(Fattura, "DataDDT"))
        Assert.Equal("2", Testo(Fattura, "RiferimentoNumeroLinea"))
        Assert.Equal("123456", Testo(Fattura, "NumeroREA"))
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' The local e-invoice situation brought up to date as the program does after a send: DBFE.mdb
    ''' made anew by the program's schema code, then EseguiAggiornamentoFESuDBLocale, which starts
    ''' AggiornaSituazioneLocaleFE.exe from the program's folder with the stored account (the program
    ''' uses the production service). Returns the state the main window's notice timer waits for.
    ''' </summary>
    Private Function AggiornamentoFE() As String
        If File.Exists(g_PercorsoDBFESollerix) Then File.Delete(g_PercorsoDBFESollerix)
        Directory.CreateDirectory(g_CartellaCondivisa)
        Moduli.F_CreazioneAggiornamentoDB.CreaDBFESollerix()
        EseguiAggiornamentoFESuDBLocale()
        Dim Stato As String = ""
        For Prova = 1 To 120
            Stato = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "StatoAggiornamento", "", False)
            If Stato <> "" Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Return Stato
    End Function

    ''' <summary>
    ''' E2: the invoice is sent in F_EsportazioneInvioXML's send mode (as F_InvioMultiploFatture.Invia
    ''' runs it) to the hub stand-in, which keeps the uploaded file; the document records the sent
    ''' progressive; once the program has brought the local situation up to date from the hub, the
    ''' sent-invoices list of F_InviaFatturaXML2CSolution shows it as sent, and its Chiudi closes it.
    ''' </summary>
    <Fact>
    Public Sub FatturaInviataAlHub()
        Dim Cartella As String = NuovoArchivio()
        Dim Indice As Long = NuovaFattura()
        Dim DatiHub As String = Path.Combine(Cartella, "Hub")
        Dim Indirizzo As String = ""
        Dim Hub As Process = AvviaStandIn("Hub", DatiHub, Indirizzo)
        Try
            Environment.SetEnvironmentVariable("FE_HUB_URL", Indirizzo)
            g_CodiceCliente2CSolution = "C000123"
            g_PasswordCifrata2CSolution = "Pw0rdCifrata"
            g_IdentificativoAziendaleFatturaElettronica = "KRRH6B9"
            g_PercorsoCartella2CSolFileDaInviareTemp = Path.Combine(Cartella, "DaInviare") & "\"
            Directory.CreateDirectory(g_PercorsoCartella2CSolFileDaInviareTemp)

            Dim Messaggi = EsportazioneInvioAutomatica(Indice, "Invia", g_PercorsoCartella2CSolFileDaInviareTemp)

            Assert.Empty(Messaggi)
            Assert.Equal("", ErroriFE())
            Dim Inviate As String = Path.Combine(DatiHub, "C000123", "inviate")
            Assert.True(File.Exists(Path.Combine(Inviate, "1.xml")))
            Dim Fattura As System.Xml.Linq.XElement = System.Xml.Linq.XDocument.Load(Path.Combine(Inviate, "1.xml")).Root
            Assert.Equal(427D, Decimal.Parse(Testo(Fattura, "ImportoTotaleDocumento"), Globalization.CultureInfo.InvariantCulture))
            Dim Progressivo As String = Testo(Fattura, "ProgressivoInvio")
            Assert.Contains("NomeFile=IT01234567897_" & Progressivo & ".xml", File.ReadAllText(Path.Combine(Inviate, "1.txt")))
            Assert.Equal(Progressivo, CStr(Scalare("SELECT ProgressivoInvioFEInviato FROM TabellaDocumenti WHERE Indice = ?", Indice)))

            ' Fatture elettroniche, Inviate: the list read back from DBFE.mdb.
            Assert.Equal("Eseguito", AggiornamentoFE())
            g_ChiChiamaFormInvio = "Inviate"
            Dim Elenco As System.Windows.Forms.DataGridView = Nothing
            Messaggi = MessaggiDurante(Sub()
                                           Moduli.F_InviaFatturaXML2CSolution.Show()
                                           System.Windows.Forms.Application.DoEvents()
                                           Elenco = Moduli.F_InviaFatturaXML2CSolution.Griglia
                                       End Sub)
            Assert.Empty(Messaggi)
            Assert.Equal(1, Elenco.RowCount)
            Assert.Equal("IT01234567897_" & Progressivo & ".xml", CStr(Elenco.Rows(0).Cells("Nome file").Value))
            Assert.Equal("Inviata", CStr(Elenco.Rows(0).Cells("Stato").Value))
            Assert.Equal("Bianchi Spa", CStr(Elenco.Rows(0).Cells("Destinatario").Value))
            ' Its Chiudi button lies inside the window and closes it.
            Dim Lista = Moduli.F_InviaFatturaXML2CSolution
            Assert.True(Lista.Chiudi.Right <= Lista.PanelPulsanti.ClientSize.Width, Lista.Chiudi.Bounds.ToString())
            Lista.Chiudi.PerformClick()
            Assert.False(Lista.Visible)
        Finally
            Environment.SetEnvironmentVariable("FE_HUB_URL", Nothing)
            Hub.Kill()
            ConnessioneDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' E5: an exported invoice opened in the compact viewer the way the main window's "view e-invoice"
    ''' command opens it (cleaned with PulisciTestoFatturaXML, then F_AnteprimaDiSTampaVisualizzatoreXML):
    ''' the parties, the lines and the total are shown; the "Originale" view's stylesheet shows them too.
    ''' </summary>
    <Fact>
    Public Sub FatturaVisualizzata()
        Dim Cartella As String = NuovoArchivio()
        Dim Indice As Long = NuovaFattura()
        Dim Uscita As String = Path.Combine(Cartella, "Esportate")
        Directory.CreateDirectory(Uscita)
        Assert.Empty(EsportazioneInvioAutomatica(Indice, "Esporta", Uscita))
        Dim Esportata As String = Directory.GetFiles(Uscita, "*.xml").Single()
        Dim DaVedere As String = Path.Combine(g_CartellaCondivisaFileTemporanei, Path.GetFileName(Esportata))
        File.WriteAllText(DaVedere, PulisciTestoFatturaXML(File.ReadAllText(Esportata)))

        Dim Righe As New List(Of String)
        Dim Messaggi = MessaggiDurante(Sub()
                                           Moduli.F_AnteprimaDiSTampaVisualizzatoreXML.Dispose()
                                           Moduli.F_AnteprimaDiSTampaVisualizzatoreXML.PercorsoFile.Text = DaVedere
                                           Moduli.F_AnteprimaDiSTampaVisualizzatoreXML.AggiornaTreeview()
                                           Moduli.F_AnteprimaDiSTampaVisualizzatoreXML.CaricaDatiInDatabaseTemp()
                                           Assert.False(Moduli.F_AnteprimaDiSTampaVisualizzatoreXML.ErroreVisualizzazione)
                                           Moduli.F_AnteprimaDiSTampaVisualizzatoreXML.Show()
                                           System.Windows.Forms.Application.DoEvents()
                                           For Each Riga As System.Windows.Forms.DataGridViewRow In Moduli.F_AnteprimaDiSTampaVisualizzatoreXML.Riepilogo.Rows
                                               Righe.Add(String.Join(" | ", Riga.Cells.Cast(Of System.Windows.Forms.DataGridViewCell)().Select(Function(c) CStr(c.Value))))
                                           Next
                                           Moduli.F_AnteprimaDiSTampaVisualizzatoreXML.Close()
                                       End Sub)
        Assert.Empty(Messaggi)
        Dim Tutto As String = String.Join(vbLf, Righe)
        Assert.Contains("Cedente / prestatore | Denominazione | Officina Verdi Srl", Tutto)
        Assert.Contains("Cessionario / committente | Denominazione | Bianchi Spa", Tutto)
        Assert.Contains("Revisione impianto | 3.00 x 100.00 = 300.00 (IVA 22.00%)", Tutto)
        Assert.Contains("Documento | Importo totale | 427.00", Tutto)

        ' Originale: the stylesheet the program picks for the file is shipped beside it and shows the data as HTML.
        Dim Foglio As New System.Xml.Xsl.XslCompiledTransform()
        Foglio.Load(Path.Combine(Sollerix.My.MyProject.Application.Info.DirectoryPath, TrovaFileCSSDaUtilizzare(File.ReadAllText(DaVedere))))
        Dim Html As New StringWriter()
        Foglio.Transform(DaVedere, Nothing, Html)
        Assert.Contains("<td>Officina Verdi Srl</td>", Html.ToString())
        Assert.Contains("<td>Revisione impianto</td>", Html.ToString())
        Assert.Contains("<td>427.00</td>", Html.ToString())
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' E6: a supplier's e-invoice imported with F_ImportazioneDocumentiXML (its Importa button) as the
    ''' supplier document type chosen: header, lines, VAT summary and due date are written, and a second
    ''' import of the same file is refused. Its lines imported into a new invoice (F_ImportaDaXML) are
    ''' saved with their net amount and VAT.
    ''' </summary>
    <Fact>
    Public Sub FatturaFornitoreImportata()
        Dim Cartella As String = NuovoArchivio()
        Dim NomeFile As String = Path.Combine(Cartella, "IT09876543217_00A1B.xml")
        File.WriteAllText(NomeFile,
            "<?xml version=""1.0"" encoding=""UTF-8""?>" &
            "<p:FatturaElettronica versione=""FPR12"" xmlns:p=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"">" &
            "<FatturaElettronicaHeader><DatiTrasmissione><IdTrasmittente><IdPaese>IT</IdPaese><IdCodice>09876543217</IdCodice></IdTrasmittente><ProgressivoInvio>00A1B</ProgressivoInvio><FormatoTrasmissione>FPR12</FormatoTrasmissione><CodiceDestinatario>KRRH6B9</CodiceDestinatario></DatiTrasmissione>" &
            "<CedentePrestatore><DatiAnagrafici><IdFiscaleIVA><IdPaese>IT</IdPaese><IdCodice>09876543217</IdCodice></IdFiscaleIVA><CodiceFiscale>09876543217</CodiceFiscale><Anagrafica><Denominazione>Ferramenta Neri Snc</Denominazione></Anagrafica><RegimeFiscale>RF01</RegimeFiscale></DatiAnagrafici>" &
            "<Sede><Indirizzo>Via Po</Indirizzo><NumeroCivico>5</NumeroCivico><CAP>40121</CAP><Comune>Bologna</Comune><Provincia>BO</Provincia><Nazione>IT</Nazione></Sede></CedentePrestatore>" &
            "<CessionarioCommittente><DatiAnagrafici><IdFiscaleIVA><IdPaese>IT</IdPaese><IdCodice>01234567897</IdCodice></IdFiscaleIVA><Anagrafica><Denominazione>Officina Verdi Srl</Denominazione></Anagrafica></DatiAnagrafici>" &
            "<Sede><Indirizzo>Via Roma 1</Indirizzo><CAP>20100</CAP><Comune>Milano</Comune><Provincia>MI</Provincia><Nazione>IT</Nazione></Sede></CessionarioCommittente></FatturaElettronicaHeader>" &
            "<FatturaElettronicaBody><DatiGenerali><DatiGeneraliDocumento><TipoDocumento>TD01</TipoDocumento><Divisa>EUR</Divisa><Data>2024-02-20</Data><Numero>118/B</Numero><ImportoTotaleDocumento>183.00</ImportoTotaleDocumento></DatiGeneraliDocumento></DatiGenerali>" &
            "<DatiBeniServizi><DettaglioLinee><NumeroLinea>1</NumeroLinea><CodiceArticolo><CodiceTipo>CodArt</CodiceTipo><CodiceValore>VT-10</CodiceValore></CodiceArticolo><Descrizione>Viti M6</Descrizione><Quantita>100.00</Quantita><UnitaMisura>pz</UnitaMisura><PrezzoUnitario>1.00</PrezzoUnitario><PrezzoTotale>100.00</PrezzoTotale><AliquotaIVA>22.00</AliquotaIVA></DettaglioLinee>" &
            "<DettaglioLinee><NumeroLinea>2</NumeroLinea><Descrizione>Trapano</Descrizione><Quantita>1.00</Quantita><PrezzoUnitario>50.00</PrezzoUnitario><PrezzoTotale>50.00</PrezzoTotale><AliquotaIVA>22.00</AliquotaIVA></DettaglioLinee>" &
            "<DatiRiepilogo><AliquotaIVA>22.00</AliquotaIVA><ImponibileImporto>150.00</ImponibileImporto><Imposta>33.00</Imposta><EsigibilitaIVA>I</EsigibilitaIVA></DatiRiepilogo></DatiBeniServizi>" &
            "<DatiPagamento><CondizioniPagamento>TP02</CondizioniPagamento><DettaglioPagamento><ModalitaPagamento>MP05</ModalitaPagamento><DataScadenzaPagamento>2024-03-31</DataScadenzaPagamento><ImportoPagamento>183.00</ImportoPagamento></DettaglioPagamento></DatiPagamento>" &
            "</FatturaElettronicaBody></p:FatturaElettronica>")

        ' Fatture elettroniche, Importazione: the window loads the file and offers the supplier document
        ' types; the one chosen (a code with a dash in it) is the type the document gets.
        Dim Codice As String = "FAF-DDT"
        Dim Importa = Function() MessaggiDurante(Sub()
                                                     Moduli.F_ImportazioneDocumentiXML.Dispose()
                                                     Moduli.F_ImportazioneDocumentiXML.FileDaImportare = NomeFile
                                                     Moduli.F_ImportazioneDocumentiXML.Show()
                                                     System.Windows.Forms.Application.DoEvents()
                                                     Assert.Equal(2, Moduli.F_ImportazioneDocumentiXML.Griglia.RowCount)
                                                     Moduli.F_ImportazioneDocumentiXML.TipoDocumento.SelectedItem = Codice & " - Fattura da Fornitore"
                                                     Moduli.F_ImportazioneDocumentiXML.Importa.PerformClick()
                                                     Moduli.F_ImportazioneDocumentiXML.Close()
                                                 End Sub)
        Dim Messaggi = Importa()
        Assert.Equal({"Documento importato!"}, Messaggi.Where(Function(m) m.StartsWith("Documento")))
        Dim Indice As Long = CLng(Scalare("SELECT max(Indice) FROM TabellaDocumenti"))
        Assert.Equal(Codice, CStr(Scalare("SELECT CodiceDocumento FROM TabellaDocumenti WHERE Indice = ?", Indice)))
        Assert.Equal("Ferramenta Neri Snc", CStr(Scalare("SELECT RagioneSociale FROM TabellaDocumenti WHERE Indice = ?", Indice)))
        Assert.Equal("118/B", CStr(Scalare("SELECT NumeroRiferimento FROM TabellaDocumenti WHERE Indice = ?", Indice)))
        Assert.Equal(183.0, CDbl(Scalare("SELECT TotaleDocumento FROM TabellaDocumenti WHERE Indice = ?", Indice)))
        Assert.Equal(2, CInt(Scalare("SELECT count(*) FROM TabellaRighe WHERE IndiceDocumento = ?", Indice)))
        Assert.Equal(150.0, CDbl(Scalare("SELECT sum(Totale) FROM TabellaRighe WHERE IndiceDocumento = ?", Indice)))
        Assert.Equal("22", CStr(Scalare("SELECT CodiceIva FROM TabellaRighe WHERE IndiceDocumento = ? AND Codice = 'VT-10'", Indice)))
        Assert.Equal(33.0, CDbl(Scalare("SELECT Importo FROM TabellaIvaDelDocumento WHERE IndiceDocumento = ?", Indice)))
        Assert.Equal(183.0, CDbl(Scalare("SELECT ImportoScadenza FROM TabellaScadenzeDocumenti WHERE IndiceDocumento = ?", Indice)))
        ' The same supplier document is not registered twice.
        Assert.Contains(Importa(), Function(m) m.Contains("già importato"))
        Assert.Equal(1, CInt(Scalare("SELECT count(*) FROM TabellaDocumenti")))

        ' Documenti, Importa righe da XML: the file's lines go into a new invoice with their net amounts.
        Using Risposta As New RispostaAutomatica()
            Dim Documento = Moduli.F_Documenti
            g_CodiceDocumentoSelezionatoInGrigliaAvvio = "FA"
            Documento.Show()
            Documento.ImportaRigheDaExcelXMLToolStripMenuItem.PerformClick()
            Moduli.F_ImportaDaXML.CaricaFile(NomeFile) ' the file chosen in its dialog
            Moduli.F_ImportaDaXML.Importa.PerformClick()
            Documento.RagioneSociale.Text = "Rossi Mario Srl"
            Documento.CodiceAnagrafica.Text = "C00001"
            Documento.SalvaDocumento_Click(Nothing, EventArgs.Empty)
            Documento.Close()
        End Using
        Assert.Equal(150.0, CDbl(Scalare("SELECT sum(Imponibile) FROM TabellaRighe WHERE CodiceDocumento = 'FA'")))
        Assert.Equal(33.0, CDbl(Scalare("SELECT sum(Iva) FROM TabellaRighe WHERE CodiceDocumento = 'FA'")))
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' The hub stand-in started on a data folder inside Cartella, with the company's e-invoice
    ''' account as the login stores it and FE_HUB_URL pointing the program's clients at it. The
    ''' company's SdI code is typed in Opzioni, Configurazioni and saved by its button, with no
    ''' message; logging in again reads it.
    ''' </summary>
    Private Shared Function HubConAccount(Cartella As String, ByRef DatiHub As String) As Process
        Using Risposte As New RispostaAutomatica()
            Dim Configurazioni = Sollerix.My.MyProject.Forms.F_Configurazioni
            Configurazioni.Show()
            Configurazioni.CodiceUfficio.Text = "KRRH6B9"
            Configurazioni.SalvaConfigurazione.PerformClick()
            Configurazioni.Close()
            Assert.Empty(Risposte.Testi)
        End Using
        Archivio.Accedi() ' the login reads the saved code
        Dim Indirizzo As String = ""
        DatiHub = Path.Combine(Cartella, "Hub")
        Dim Hub As Process = AvviaStandIn("Hub", DatiHub, Indirizzo)
        Environment.SetEnvironmentVariable("FE_HUB_URL", Indirizzo)
        g_CodiceCliente2CSolution = "C000123"
        g_PasswordCifrata2CSolution = "Pw0rdCifrata"
        g_PercorsoCartella2CSolFileDaInviareTemp = Path.Combine(Cartella, "DaInviare") & "\"
        Directory.CreateDirectory(g_PercorsoCartella2CSolFileDaInviareTemp)
        Return Hub
    End Function

    ''' <summary>
    ''' E3: two invoices ticked in F_InvioMultiploFatture (Fatture elettroniche, Invio multiplo) and
    ''' sent at once, as its Invia button does once confirmed: the hub holds both files, each with
    ''' its own progressive, and each document records the progressive it was sent with. The
    ''' invoices are chosen by their customer, whose code is typed and confirmed with Enter; the
    ''' customer has a VAT number but no tax code.
    ''' </summary>
    <Fact>
    Public Sub FattureInviateInBlocco()
        Dim Cartella As String = NuovoArchivio()
        Dim Indici As Long() = {NuovaFattura(7), NuovaFattura(8)}
        Esegui("INSERT INTO TabellaAnagrafiche (Codice, RagioneSociale, Cliente, PartitaIva, PredefinitoEmail1, PredefinitoEmail2) VALUES ('C0007', 'Bianchi Spa', 1, '07643520567', 0, 0)")
        Esegui("UPDATE TabellaDocumenti SET CodiceAnagrafica = 'C0007'")
        Dim DatiHub As String = ""
        Dim Hub As Process = HubConAccount(Cartella, DatiHub)
        Try
            Dim Righe As Integer
            ' The closing question "open the error log?" is answered No, as nothing is to be opened here.
            Using Risposta As New RispostaAutomatica(DialogResult.No)
                Moduli.F_InvioMultiploFatture.Show()
                System.Windows.Forms.Application.DoEvents()
                Moduli.F_InvioMultiploFatture.Dal.Text = "01/01/2024"
                Moduli.F_InvioMultiploFatture.AggiornaGriglia()
                Moduli.F_InvioMultiploFatture.CodiceAnagrafica.Text = "C0007"
                GetType(F_InvioMultiploFatture).GetMethod("CodiceAnagrafica_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Moduli.F_InvioMultiploFatture, {Nothing, New KeyPressEventArgs(Chr(13))})
                Assert.Equal("07643520567", Moduli.F_InvioMultiploFatture.PartitaIva.Text)
                Righe = Moduli.F_InvioMultiploFatture.Griglia.RowCount
                ' "Seleziona tutti" ticks both rows and counts them.
                Moduli.F_InvioMultiploFatture.SelezionaTutti.PerformClick()
                Assert.All(Moduli.F_InvioMultiploFatture.Griglia.Rows.Cast(Of System.Windows.Forms.DataGridViewRow)(), Sub(Riga) Assert.Equal(Of Object)(True, Riga.Cells(11).FormattedValue))
                Assert.EndsWith("Documenti selezionati: 2", Moduli.F_InvioMultiploFatture.DocumentiVisualizzati.Text)
                Moduli.F_InvioMultiploFatture.InviaFattureSelezionate(Righe)
                Moduli.F_InvioMultiploFatture.Close()
            End Using
            Assert.Equal(2, Righe)
            Assert.True(ErroriFE() = "", ErroriFE())
            Dim Inviate As String = Path.Combine(DatiHub, "C000123", "inviate")
            Assert.Equal(2, Directory.GetFiles(Inviate, "*.xml").Length)
            Dim Progressivi As New List(Of String)
            For Each Indice In Indici
                Dim Progressivo As String = CStr(Scalare("SELECT ProgressivoInvioFEInviato FROM TabellaDocumenti WHERE Indice = ?", Indice))
                Assert.False(String.IsNullOrEmpty(Progressivo))
                Progressivi.Add(Progressivo)
            Next
            Assert.NotEqual(Progressivi(0), Progressivi(1))
            Dim Registrati As String = String.Join(vbLf, Directory.GetFiles(Inviate, "*.txt").Select(Function(f) File.ReadAllText(f)))
            Assert.All(Progressivi, Sub(p) Assert.Contains("NomeFile=IT01234567897_" & p & ".xml", Registrati))
        Finally
            Environment.SetEnvironmentVariable("FE_HUB_URL", Nothing)
            Hub.Kill()
            ConnessioneDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' E4: the counter (F_InviaFatturaXML2CSolution in its "Contatore" mode opens F_ContatoreFE) takes
    ''' the documents bought from the vendor's package list and subtracts what the hub holds in the
    ''' interval: one invoice sent by the program and one received; once the program has brought the
    ''' local situation up to date, the "Ricevute" mode lists the received one.
    ''' </summary>
    <Fact>
    Public Sub ContatoreDaQuantoTieneIlHub()
        Dim Cartella As String = NuovoArchivio()
        Dim DatiHub As String = ""
        Dim Hub As Process = HubConAccount(Cartella, DatiHub)
        Try
            ' The vendor's package list (SQL Server DBUtenti.PacchettiFE): 500 documents bought a month ago.
            Environment.SetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR", Path.Combine(Cartella, "SQLServer"))
            Using Server As New OleDb.OleDbConnection("Provider=sqloledb;Data Source=server;Initial Catalog=DBUtenti;User Id=u;Password=p;")
                Server.Open()
                Dim Comando As New OleDb.OleDbCommand("INSERT INTO PacchettiFE (IDOrdineAssociato, PartitaIva, CodiceLicenza, DataAcquisto, TipoAcquisto, DataInizioLicenza, DataFineLicenza, DocumentiAcquistati, Attivo) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)", Server)
                For Each Valore In New Object() {"ORD1", g_PartitaIvaInseritaInConfigurazioni, "LIC1", Today.AddMonths(-1), "Pacchetto", Today.AddMonths(-1), Today.AddMonths(11), 500, 1}
                    Comando.Parameters.AddWithValue("?", Valore)
                Next
                Comando.ExecuteNonQuery()
            End Using
            ' The NSO orders file that the NSO downloader keeps (none received).
            g_PercorsoDBNSOSollerix = Path.Combine(Cartella, "DBNSO.mdb")
            Dim Stringa As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_PercorsoDBNSOSollerix & ";Jet OLEDB:Database Password=<DB_PASSWORD>"
            Dim Catalogo As New ADOX.Catalog()
            Catalogo.Create(Stringa)
            Using Ordini As New OleDb.OleDbConnection(Stringa)
                Ordini.Open()
                Dim Tabella As New OleDb.OleDbCommand("CREATE TABLE TabellaOrdiniRicevuti (Indice COUNTER PRIMARY KEY, CodiceUtente2C TEXT(50), Id TEXT(50), DataOrdine DATETIME)", Ordini)
                Tabella.ExecuteNonQuery()
            End Using

            ' One invoice sent by the program, one received invoice waiting at the hub.
            Assert.Empty(EsportazioneInvioAutomatica(NuovaFattura(), "Invia", g_PercorsoCartella2CSolFileDaInviareTemp))
            Dim Ricevute As String = Path.Combine(DatiHub, "C000123", "ricevute")
            Directory.CreateDirectory(Ricevute)
            File.WriteAllText(Path.Combine(Ricevute, "IT09876543217_00A1B.xml"), "<?xml version=""1.0"" encoding=""UTF-8""?><p:FatturaElettronica versione=""FPR12"" xmlns:p=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2""/>")

            Dim Residui As String = "", Utilizzati As String = "", RigheRicevute As Integer, NomeRicevuta As String = ""
            Dim Messaggi = MessaggiDurante(Sub()
                                               g_ChiChiamaFormInvio = "Contatore"
                                               Moduli.F_InviaFatturaXML2CSolution.Show()
                                               System.Windows.Forms.Application.DoEvents()
                                               Residui = Moduli.F_ContatoreFE.DocumentiResidui.Text
                                               Utilizzati = Moduli.F_ContatoreFE.DocumentiUtilizzati.Text
                                               Moduli.F_ContatoreFE.Close()
                                               Assert.Equal("Eseguito", AggiornamentoFE())
                                               g_ChiChiamaFormInvio = "Ricevute"
                                               Moduli.F_InviaFatturaXML2CSolution.Show()
                                               System.Windows.Forms.Application.DoEvents()
                                               RigheRicevute = Moduli.F_InviaFatturaXML2CSolution.Griglia.RowCount
                                               If RigheRicevute > 0 Then NomeRicevuta = CStr(Moduli.F_InviaFatturaXML2CSolution.Griglia.Rows(0).Cells(1).Value)
                                               Moduli.F_InviaFatturaXML2CSolution.Close()
                                           End Sub)
            Assert.Empty(Messaggi)
            Assert.Equal("498", Trim(Residui))
            Assert.Equal("2", Trim(Utilizzati))
            Assert.Equal(1, RigheRicevute)
            Assert.Equal("IT09876543217_00A1B.xml", NomeRicevuta)
        Finally
            Environment.SetEnvironmentVariable("FE_HUB_URL", Nothing)
            Environment.SetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR", Nothing)
            Hub.Kill()
            ConnessioneDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' E4, NSO orders: an order the hub holds is fetched into DBNSO.mdb by NSO.exe, which the program
    ''' starts from its folder at the start of a licensed account. The main window's Ordini NSO, Ricevuti
    ''' refuses while the vendor has not activated the paid service for the company's VAT number; once
    ''' activated it opens F_AggiornamentoOrdiniNSOInCorso, which waits for the file and opens
    ''' F_OrdiniNSO listing it under readable captions.
    ''' </summary>
    <Fact>
    Public Sub OrdineNSORicevuto()
        Dim Cartella As String = NuovoArchivio()
        Dim DatiHub As String = ""
        Dim Hub As Process = HubConAccount(Cartella, DatiHub)
        Try
            Dim Ordini As String = Path.Combine(DatiHub, "C000123", "ordini")
            Directory.CreateDirectory(Ordini)
            File.WriteAllText(Path.Combine(Ordini, "ORD-15.xml"),
                "<Order xmlns=""urn:oasis:names:specification:ubl:schema:xsd:Order-2"" xmlns:cbc=""urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"" xmlns:cac=""urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"">" &
                "<cbc:ID>ORD-15</cbc:ID><cbc:IssueDate>2024-03-10</cbc:IssueDate><cac:BuyerCustomerParty><cac:Party><cac:PartyLegalEntity><cbc:RegistrationName>ASL Torino 3</cbc:RegistrationName></cac:PartyLegalEntity></cac:Party></cac:BuyerCustomerParty></Order>")
            g_PercorsoDBNSOSollerix = g_CartellaCondivisa & "\DBNSO.mdb"
            If File.Exists(g_PercorsoDBNSOSollerix) Then File.Delete(g_PercorsoDBNSOSollerix)
            Directory.CreateDirectory(g_CartellaCondivisa)
            ' What the start does for a licensed account with an e-invoice account (F_PrimoAvvio.TimerNews).
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "ParametriNSO", "CodiceClientezalvoVo", g_CodiceCliente2CSolution, False)
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "ParametriNSO", "PasswordCifratazalvoVo", g_PasswordCifrata2CSolution, False)
            Assert.True(Process.Start(Sollerix.My.MyProject.Application.Info.DirectoryPath & "\NSO.exe", 1).WaitForExit(60000))

            ' The vendor's activation service and the internet check answered by the hub stand-in.
            Dim Attivazione As String = Environment.GetEnvironmentVariable("FE_HUB_URL") & "/services/attivazionenso"
            Environment.SetEnvironmentVariable("SOLLERIX_NSO_URL", Attivazione)
            Environment.SetEnvironmentVariable("SOLLERIX_INTERNET_URL", Attivazione)
            Dim Rifiuto = MessaggiDurante(Sub() Moduli.F_PrimoAvvio.RicevutiToolStripMenuItem.PerformClick())
            Assert.Contains("Servizio non attivo per la partita iva: 01234567897", Rifiuto)
            Assert.False(Moduli.F_AggiornamentoOrdiniNSOInCorso.Visible)
            ' The vendor activates the service bought for the company's VAT number.
            File.WriteAllText(Path.Combine(DatiHub, "nso_attivi.txt"), g_PartitaIvaInseritaInConfigurazioni)

            Dim Righe As Integer, Acquirente As String = "", Numero As String = "", Intestazioni As String = ""
            Dim Messaggi = MessaggiDurante(Sub()
                                               Moduli.F_PrimoAvvio.RicevutiToolStripMenuItem.PerformClick()
                                               For Prova = 1 To 50
                                                   System.Windows.Forms.Application.DoEvents()
                                                   If Not Moduli.F_AggiornamentoOrdiniNSOInCorso.Visible Then Exit For
                                                   Threading.Thread.Sleep(100)
                                               Next
                                               Righe = Moduli.F_OrdiniNSO.Griglia.RowCount
                                               If Righe > 0 Then
                                                   Acquirente = CStr(Moduli.F_OrdiniNSO.Griglia.Rows(0).Cells("MittenteAcquirente").Value)
                                                   Numero = CStr(Moduli.F_OrdiniNSO.Griglia.Rows(0).Cells("NumeroOrdine").Value)
                                                   Intestazioni = String.Join("|", Moduli.F_OrdiniNSO.Griglia.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).Select(Function(c) c.HeaderText))
                                               End If
                                               Moduli.F_OrdiniNSO.Close()
                                           End Sub)
            Assert.DoesNotContain("Servizio non attivo per la partita iva: 01234567897", Messaggi)
            Assert.Equal(1, Righe)
            Assert.Equal("ASL Torino 3", Acquirente)
            Assert.Equal("ORD-15", Numero)
            Assert.Equal("Id|Numero ordine|Data ordine|Acquirente|File|Data ricezione", Intestazioni)
        Finally
            Environment.SetEnvironmentVariable("FE_HUB_URL", Nothing)
            Environment.SetEnvironmentVariable("SOLLERIX_NSO_URL", Nothing)
            Environment.SetEnvironmentVariable("SOLLERIX_INTERNET_URL", Nothing)
            Hub.Kill()
            ConnessioneDB.Close()
        End Try
    End Sub

End Class
