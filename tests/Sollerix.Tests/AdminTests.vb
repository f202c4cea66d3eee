' Tests of the administration jobs of Opzioni: reference tables (S13), import from a spreadsheet
' (S14) and price realignment (S15). Each makes a new archive with the program's own schema code,
' then drives the form as the menu opens it.
Public Class AdminTests

    ''' <summary>A new Access archive with every table and the default rows, as the first start makes it.</summary>
    Private Shared Function NuovoArchivio() As String
        Dim Cartella As String = Path.Combine(Path.GetTempPath(), "AdminTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Cartella)
        TipoDB = "Access"
        g_TipoDatabaseUtilizzato = "Access"
        g_DBNome = Path.Combine(Cartella, "dbms.mdb")
        g_Utente = "Amministratore"
        g_DisabilitaLogOperazioni = True
        g_PercorsoFileIniVariabiliString = Path.Combine(Cartella, "VarString.ini")
        Sollerix.My.MyProject.Forms.F_CreazioneAggiornamentoDB.CreaDatabase(Cartella, "dbms.mdb", "Creazione", False)
        InserisciParametriDefaultArchivio("Tutti", g_DBNome, "Temporanea", False)
        ' Then the archive is opened as F_SelezioneDatabase's Accedi opens it.
        g_StringaConnessioneDB = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_DBNome & ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>"
        If ConnessioneDB.State <> System.Data.ConnectionState.Closed Then ConnessioneDB.Close()
        ConnessioneDB.ConnectionString = g_StringaConnessioneDB
        ConnessioneDB.Open()
        ' The default VAT rates, payments and warehouse, when the run of "Tutti" left them out.
        For Each Voce In {New String() {"Aliquote", "TabellaIva"}, New String() {"Pagamenti", "TabellaPagamenti"}, New String() {"Magazzini", "TabellaMagazzini"}}
            If CLng(Leggi("Select Count(*) From " & Voce(1))) = 0 Then InserisciParametriDefaultArchivio(Voce(0), g_DBNome, "Temporanea", False)
        Next
        Return Cartella
    End Function

    Private Shared Function Leggi(Sql As String, ParamArray Valori() As Object) As Object
        Dim Comando As New OleDb.OleDbCommand(Sql, ConnessioneDB)
        For Each Valore In Valori
            Comando.Parameters.AddWithValue("?", Valore)
        Next
        Return Comando.ExecuteScalar()
    End Function

    ''' <summary>
    ''' S13: Opzioni, Tabelle, Aliquote Iva. A new rate is added as the default one, its value is
    ''' changed, then it is deleted; the other rates stop being the default. Then Magazzini gets a
    ''' second warehouse.
    ''' </summary>
    <Fact>
    Public Sub TabellaIvaAggiungeModificaCancella()
        NuovoArchivio()
        Dim Tabella = Sollerix.My.MyProject.Forms.F_TabellaIva
        Tabella.Show()
        Dim Righe As Integer = Tabella.Griglia.RowCount
        Assert.True(Righe > 0)

        Tabella.Codice.Text = "T5"
        Tabella.Valore.Text = "5"
        Tabella.DicituraInStampa.Text = "Iva 5%"
        Tabella.Predefinita.Checked = True
        Tabella.SalvaRiga()
        Assert.Equal(Righe + 1, Tabella.Griglia.RowCount)
        Assert.Equal(5.0, CDbl(Leggi("Select Valore From TabellaIva Where Codice = ?", "T5")))
        Assert.Equal(1L, CLng(Leggi("Select Count(*) From TabellaIva Where Predefinita = 1")))
        Assert.Equal(1L, CLng(Leggi("Select Attiva From TabellaIva Where Codice = ?", "T5")))

        ' A click on the row loads it into the fields; the value typed the Italian way is saved.
        Tabella.SelezionaCodice("T5")
        Assert.Equal("Iva 5%", Tabella.DicituraInStampa.Text)
        Tabella.Valore.Text = "5,5"
        Tabella.SalvaRiga()
        Assert.Equal(5.5, CDbl(Leggi("Select Valore From TabellaIva Where Codice = ?", "T5")))
        Assert.Equal(1L, CLng(Leggi("Select Count(*) From TabellaIva Where Codice = ?", "T5")))

        ' Cancella, once confirmed, deletes the selected row.
        Tabella.SelezionaCodice("T5")
        Tabella.EliminaRiga(CLng(Tabella.IndiceSelezione.Text), "T5")
        Assert.Equal(0L, CLng(Leggi("Select Count(*) From TabellaIva Where Codice = ?", "T5")))
        Assert.Equal(Righe, Tabella.Griglia.RowCount)
        Tabella.Close()

        ' Magazzini opens on the default warehouse; a new one, saved with the code it proposes, is listed.
        Dim Magazzini = Sollerix.My.MyProject.Forms.F_TabellaMagazzini
        Using Messaggi As New RispostaAutomatica()
            Magazzini.Show()
            Assert.Equal(1, Magazzini.Griglia.RowCount)
            Magazzini.Descrizione.Text = "Deposito"
            Magazzini.Inserisci.PerformClick()
            Assert.Equal({"Associazione Magazzini eseguita correttamente!"}, Messaggi.Testi)
        End Using
        Assert.Equal(2, Magazzini.Griglia.RowCount)
        Assert.Equal("Deposito", CStr(Leggi("Select Descrizione From TabellaMagazzini Where Codice = ?", "02")))
        Magazzini.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' S14: Opzioni, Utility, Importazione, Articoli. A csv file saved by Excel (";" between
    ''' fields, decimal commas) is read, its columns are paired by name and two items are written,
    ''' with the VAT-inclusive price and the warehouse link.
    ''' </summary>
    <Fact>
    Public Sub ImportazioneArticoliDaFoglio()
        Dim Cartella As String = NuovoArchivio()
        Dim Foglio As String = Path.Combine(Cartella, "articoli.csv")
        File.WriteAllText(Foglio, "Codice;Descrizione;Prezzo vendita 1;Codice Iva" & vbCrLf &
                                  "A100;Vite inox;1,50;22" & vbCrLf &
                                  "A101;""Dado; M6"";0,80;" & vbCrLf)

        g_TipoImportazioneExcel = "Articoli"
        Dim Importazione = Sollerix.My.MyProject.Forms.F_ImportazioneExcel
        Importazione.Show()
        Importazione.FileDaImportare.Text = Foglio
        Assert.True(Importazione.CaricaFile())
        Assert.Equal(2, Importazione.Griglia.RowCount)
        Dim Esito As String = Importazione.EseguiImportazione()
        Assert.Contains("2 inseriti", Esito)

        Assert.Equal("Dado; M6", CStr(Leggi("Select Descrizione From TabellaArticoli Where Codice = ?", "A101")))
        Assert.Equal(1.5, CDbl(Leggi("Select PrezzoVendita1 From TabellaArticoli Where Codice = ?", "A100")))
        Assert.Equal(1.83, CDbl(Leggi("Select PrezzoVendita1IvaInclusa From TabellaArticoli Where Codice = ?", "A100")), 2)
        Assert.Equal("22", CStr(Leggi("Select CodiceIva From TabellaArticoli Where Codice = ?", "A100")))
        Assert.True(CLng(Leggi("Select Count(*) From TabellaMagazziniAssociataArticoli Where CodiceArticoloAssociato = ?", "A101")) > 0)

        ' A second import of the same file updates the codes already there.
        Assert.Contains("2 aggiornati", Importazione.EseguiImportazione())
        Assert.Equal(1L, CLng(Leggi("Select Count(*) From TabellaArticoli Where Codice = ?", "A100")))
        Importazione.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' S15: Opzioni, Utility, Riallineamento prezzi. List 1 keeps the net price and recomputes
    ''' the VAT-inclusive one; list 2 is set to keep the VAT-inclusive price and recomputes the net
    ''' one. The main window's notice is cleared.
    ''' </summary>
    <Fact>
    Public Sub RiallineamentoPrezziArticoli()
        NuovoArchivio()
        Dim Inserisci As New OleDb.OleDbCommand("INSERT INTO TabellaArticoli (Codice, Descrizione, CodiceIva, ValoreIva, PrezzoVendita1, PrezzoVendita1IvaInclusa, PrezzoVendita2, PrezzoVendita2IvaInclusa, Tipologia, ArticoloAttivo) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, 1)", ConnessioneDB)
        For Each Valore In New Object() {"R1", "Articolo da riallineare", "22", 22.0, 10.0, 0.0, 0.0, 24.4, "Articolo"}
            Inserisci.Parameters.AddWithValue("?", Valore)
        Next
        Inserisci.ExecuteNonQuery()
        ScriviVarString("EseguireRiallineamentoPrezziArticoli", "SI")

        Dim Riallineamento = Sollerix.My.MyProject.Forms.F_RiallineamentoPrezziArticoli
        Riallineamento.Show()
        Riallineamento.IvatoVendita2.Checked = True
        Riallineamento.RiallineaListini()

        Assert.Equal(12.2, CDbl(Leggi("Select PrezzoVendita1IvaInclusa From TabellaArticoli Where Codice = ?", "R1")), 2)
        Assert.Equal(20.0, CDbl(Leggi("Select PrezzoVendita2 From TabellaArticoli Where Codice = ?", "R1")), 2)
        Assert.Equal("NO", LeggiVarString("EseguireRiallineamentoPrezziArticoli"))
        Riallineamento.Close()
        ConnessioneDB.Close()
    End Sub

End Class
