' Stand-in for NSO.exe, the vendor's downloader of NSO orders (Nodo Smistamento Ordini) that the
' program starts from its own folder with the argument 1 when it starts (F_PrimoAvvio.TimerNews.vb). It reads
' the account from FE-Sollerix.ini [ParametriNSO] (CodiceClientezalvoVo, PasswordCifratazalvoVo),
' asks the hub stand-in (stubs/Hub, FE_HUB_URL) for the orders received (GetOrdiniNSO) and adds the
' new ones to DBNSO.mdb, table TabellaOrdiniRicevuti (Id, DataOrdine, MittenteAcquirente, which the
' program reads, with the order's number, file and date of receipt), making the file when it is
' missing, as the program expects (it never makes it). The file is opened through the database
' stand-in (stubs/OleDb) as the program opens it.

Module Programma

    Function Main() As Integer
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf LibreriaAccanto
        Return Scarica()
    End Function

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Function Scarica() As Integer
        Dim Codice As String = LeggiIni("ParametriNSO", "CodiceClientezalvoVo")
        Dim Pwd As String = LeggiIni("ParametriNSO", "PasswordCifratazalvoVo")
        Try
            Dim Ordini As XElement = ChiamaHub("/nso", "GetOrdiniNSO", Credenziali("codiceCliente", Codice, "password", Pwd))
            If Not File.Exists(Path.Combine(CartellaCondivisa(), "DBNSO.mdb")) Then
                Directory.CreateDirectory(CartellaCondivisa())
                Dim Catalogo As New ADOX.Catalog()
                Catalogo.Create(StringaConnessione("DBNSO.mdb"))
                Using Db As New OleDbConnection(StringaConnessione("DBNSO.mdb"))
                    Db.Open()
                    Dim Tabella As New OleDbCommand("CREATE TABLE TabellaOrdiniRicevuti (Indice COUNTER PRIMARY KEY, CodiceUtente2C TEXT(100), Id TEXT(50), NumeroOrdine TEXT(50), DataOrdine DATETIME, MittenteAcquirente TEXT(255), NomeFile TEXT(100), DataRicezione DATETIME)", Db)
                    Tabella.ExecuteNonQuery()
                End Using
            End If
            Using Db As New OleDbConnection(StringaConnessione("DBNSO.mdb"))
                Db.Open()
                For Each Ordine In Ordini.Elements()
                    ' The order is a UBL document: its number and date, and the buyer's name.
                    Dim Xml As XElement = Documento(Ordine)
                    Dim Acquirente As XElement = Parte(Xml, "BuyerCustomerParty")
                    Salva(Db, "TabellaOrdiniRicevuti", "Id", New Dictionary(Of String, Object) From {
                        {"CodiceUtente2C", Codice}, {"Id", Valore(Ordine, "Id")}, {"NumeroOrdine", If(If(Xml Is Nothing, Nothing, Xml.Elements().Where(Function(e) e.Name.LocalName = "ID").Select(Function(e) e.Value).FirstOrDefault()), "")},
                        {"DataOrdine", Data(Valore(Xml, "IssueDate"))}, {"MittenteAcquirente", If(Valore(Acquirente, "RegistrationName") <> "", Valore(Acquirente, "RegistrationName"), Valore(Acquirente, "Name"))},
                        {"NomeFile", Valore(Ordine, "NomeFile")}, {"DataRicezione", Data(Valore(Ordine, "DataRicezione"))}})
                Next
            End Using
            Return 0
        Catch ex As Exception
            Console.WriteLine("Scaricamento degli ordini non riuscito: " & ex.Message)
            Return 1
        End Try
    End Function

End Module
