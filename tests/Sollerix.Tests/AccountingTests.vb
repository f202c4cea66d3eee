' Tests of the accounting jobs (due dates, cash book). Each builds a new archive with the
' program's own schema code and runs the program's own code on it.
<Collection("Archivio")>
Public Class AccountingTests

    ''' <summary>A new Access archive with every table and the default rows, as the first start makes it.</summary>
    Friend Shared Function NuovoArchivio(Nome As String) As String
        Dim Cartella As String = Path.Combine(Path.GetTempPath(), Nome & "_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Cartella)
        TipoDB = "Access"
        g_TipoDatabaseUtilizzato = "Access"
        Sollerix.My.MyProject.Forms.F_CreazioneAggiornamentoDB.CreaDatabase(Cartella, "dbms.mdb", "Creazione", False)
        InserisciParametriDefaultArchivio("Tutti", Path.Combine(Cartella, "dbms.mdb"), "Temporanea", False)
        g_StringaConnessioneDB = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Cartella, "dbms.mdb")
        If ConnessioneDB.State <> System.Data.ConnectionState.Closed Then ConnessioneDB.Close()
        ConnessioneDB.ConnectionString = g_StringaConnessioneDB
        ConnessioneDB.Open()
        CaricaParametri()
        g_DecimaliValuta = 2
        g_DisabilitaLogOperazioni = True
        Return Cartella
    End Function

    Friend Shared Function Valore(Sql As String, ParamArray Parametri() As Object) As Object
        Dim Comando As New OleDb.OleDbCommand(Sql, ConnessioneDB)
        For Each P In Parametri
            Comando.Parameters.AddWithValue("?", P)
        Next
        Return Comando.ExecuteScalar()
    End Function

    ''' <summary>
    ''' A3: two open customer due dates are settled at once through F_SaldaPiuScadenze's settlement;
    ''' each becomes Saldata with its payment row, the cash book (A1, which starts the day the
    ''' archive is made) gets the two receipts of today, and
    ''' the open one left untouched stays open.
    ''' </summary>
    <Fact>
    Public Sub ScadenzeSaldateInsiemeVannoInPrimaNota()
        NuovoArchivio("AccountingTests")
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
            Salda.SaldaScadenza(Indice, CDbl(Valore("Select Avere FROM TabellaScadenze WHERE Indice = ?", Indice)), Today)
        Next

        Assert.Equal(2, CInt(Valore("Select count(*) FROM TabellaScadenze WHERE Saldata = 1 and Aperta = 0")))
        Assert.Equal(249.5, CDbl(Valore("Select sum(TotaleImportoPagato) FROM TabellaScadenze WHERE Saldata = 1")))
        Assert.Equal(1, CInt(Valore("Select Aperta FROM TabellaScadenze WHERE Anagrafica = 'Bianchi Srl'")))
        Assert.Equal(2, CInt(Valore("Select count(*) FROM TabellaPagamentiScadenza WHERE TipoRecord = 'Manuale'")))
        Assert.Equal(249.5, CDbl(Valore("Select sum(Entrate) FROM TabellaPrimaNota")))
        Assert.Equal(2, CInt(Valore("Select count(*) FROM TabellaPrimaNota WHERE Soggetto = 'Rossi Mario'")))
        ConnessioneDB.Close()
    End Sub

End Class
