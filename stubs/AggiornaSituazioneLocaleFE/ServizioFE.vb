' What the stand-ins of the vendor's helper programs (stubs/AggiornaSituazioneLocaleFE and stubs/NSO)
' share: the folder they share with the program, FE-Sollerix.ini read and written as the program does
' (stubs/Ini), and the SOAP calls to the e-invoicing hub stand-in (stubs/Hub), whose base address is
' the environment variable FE_HUB_URL, as for the program's own hub client (http://127.0.0.1:8731,
' the hub stand-in's own port, when it is not set).

Module ServizioFE

    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Public ReadOnly Ns As XNamespace = "http://tempuri.org/"

    ' The program starts the stand-ins by a path written with "\" (MONO_IOMAP finds the file), so
    ' Mono takes the folder before the last "/" for the application's: the libraries beside the
    ' file (the database stand-in OleDb.dll) are loaded from the folder the file really is in.
    Public Function LibreriaAccanto(ByVal sender As Object, ByVal e As ResolveEventArgs) As Reflection.Assembly
        Dim Cartella As String = Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, "/"c))
        Dim Libreria As String = Path.Combine(Cartella, New Reflection.AssemblyName(e.Name).Name & ".dll")
        Return If(File.Exists(Libreria), Reflection.Assembly.LoadFrom(Libreria), Nothing)
    End Function

    ' %AppData%\Sollerix, the program's g_CartellaCondivisa: FE-Sollerix.ini, DBFE.mdb, DBNSO.mdb.
    Public Function CartellaCondivisa() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Sollerix")
    End Function

    Private Function FileIni() As String
        Return Path.Combine(CartellaCondivisa(), "FE-Sollerix.ini")
    End Function

    Public Function LeggiIni(ByVal Sezione As String, ByVal Chiave As String) As String
        Dim Buffer As String = Space(512)
        Return Buffer.Substring(0, GetPrivateProfileString(Sezione, Chiave, "", Buffer, Buffer.Length, FileIni()))
    End Function

    Public Sub ScriviIni(ByVal Sezione As String, ByVal Chiave As String, ByVal Valore As String)
        WritePrivateProfileString(Sezione, Chiave, Valore, FileIni())
    End Sub

    ' The Jet connection string the program uses for its e-invoice files (the password is not checked).
    Public Function StringaConnessione(ByVal NomeFile As String) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(CartellaCondivisa(), NomeFile) & ";Jet OLEDB:Database Password=DB_PASSWORD"
    End Function

    ' The account's credentials as the hub's calls take them: the code, and the stored (encrypted)
    ' password as base64 of its ASCII bytes.
    Public Function Credenziali(ByVal NomeCodice As String, ByVal Codice As String, ByVal NomePassword As String, ByVal Pwd As String) As XElement()
        Return {New XElement(Ns + NomeCodice, Codice), New XElement(Ns + NomePassword, Convert.ToBase64String(Text.Encoding.ASCII.GetBytes(Pwd)))}
    End Function

    ' Calls one operation of the hub and returns its <Operazione>Result element; a SOAP fault
    ' becomes an exception with the fault's text.
    Public Function ChiamaHub(ByVal Servizio As String, ByVal Operazione As String, ByVal ParamArray Parametri() As Object) As XElement
        Dim Base As String = Environment.GetEnvironmentVariable("FE_HUB_URL")
        If String.IsNullOrEmpty(Base) Then Base = "http://127.0.0.1:8731"
        Dim Busta As New XElement(Soap + "Envelope", New XElement(Soap + "Body", New XElement(Ns + Operazione, Parametri)))
        Dim Client As New WebClient()
        Client.Encoding = Text.Encoding.UTF8
        Client.Headers(HttpRequestHeader.ContentType) = "text/xml; charset=utf-8"
        Client.Headers("SOAPAction") = """http://tempuri.org/" & Operazione & """"
        Dim Risposta As String
        Try
            Risposta = Client.UploadString(Base.TrimEnd("/"c) & Servizio, Busta.ToString(SaveOptions.DisableFormatting))
        Catch ex As WebException When ex.Response IsNot Nothing
            Using Lettore As New StreamReader(ex.Response.GetResponseStream())
                Dim Errore As XElement = XDocument.Parse(Lettore.ReadToEnd()).Descendants("faultstring").FirstOrDefault()
                Throw New Exception(If(Errore Is Nothing, ex.Message, Errore.Value))
            End Using
        End Try
        Return XDocument.Parse(Risposta).Descendants(Ns + (Operazione & "Result")).First()
    End Function

    ' The document held base64 in the element File of Voce, Nothing when it is not XML (a .p7m).
    Public Function Documento(ByVal Voce As XElement) As XElement
        Try
            Return XDocument.Load(New MemoryStream(Convert.FromBase64String(Valore(Voce, "File")))).Root
        Catch
            Return Nothing
        End Try
    End Function

    ' The first element named Nome (local name) under Radice; an empty element when there is none.
    Public Function Parte(ByVal Radice As XElement, ByVal Nome As String) As XElement
        If Radice Is Nothing Then Return New XElement("Vuoto")
        Return If(Radice.Descendants().FirstOrDefault(Function(e) e.Name.LocalName = Nome), New XElement("Vuoto"))
    End Function

    Public Function Valore(ByVal Radice As XElement, ByVal Nome As String) As String
        Return Parte(Radice, Nome).Value.Trim()
    End Function

    ' A date of the hub or of a document (ISO), DBNull when empty or not a date.
    Public Function Data(ByVal Testo As String) As Object
        Dim Risultato As Date
        If Date.TryParse(Testo, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Risultato) Then Return Risultato
        Return DBNull.Value
    End Function

    ' The name of a party of an e-invoice: Denominazione, or Nome and Cognome.
    Public Function Nominativo(ByVal Soggetto As XElement) As String
        If Valore(Soggetto, "Denominazione") <> "" Then Return Valore(Soggetto, "Denominazione")
        Return Trim(Valore(Soggetto, "Nome") & " " & Valore(Soggetto, "Cognome"))
    End Function

    ' Writes the row of Tabella whose CodiceUtente2C and Chiave match Campi: inserted when missing,
    ' else updated. Returns True when it was inserted.
    Public Function Salva(ByVal Db As OleDbConnection, ByVal Tabella As String, ByVal Chiave As String, ByVal Campi As Dictionary(Of String, Object)) As Boolean
        Dim Conta As New OleDbCommand("SELECT count(*) FROM " & Tabella & " WHERE CodiceUtente2C = ? AND " & Chiave & " = ?", Db)
        Conta.Parameters.AddWithValue("?", Campi("CodiceUtente2C"))
        Conta.Parameters.AddWithValue("?", Campi(Chiave))
        Dim Nuova As Boolean = CInt(Conta.ExecuteScalar()) = 0
        Dim Comando As OleDbCommand
        If Nuova Then
            Comando = New OleDbCommand("INSERT INTO " & Tabella & " (" & String.Join(", ", Campi.Keys) & ") VALUES (" & String.Join(", ", Campi.Keys.Select(Function(k) "?")) & ")", Db)
        Else
            Comando = New OleDbCommand("UPDATE " & Tabella & " SET " & String.Join(", ", Campi.Keys.Select(Function(k) k & " = ?")) & " WHERE CodiceUtente2C = ? AND " & Chiave & " = ?", Db)
        End If
        For Each Campo In Campi.Values
            Comando.Parameters.AddWithValue("?", Campo)
        Next
        If Not Nuova Then
            Comando.Parameters.AddWithValue("?", Campi("CodiceUtente2C"))
            Comando.Parameters.AddWithValue("?", Campi(Chiave))
        End If
        Comando.ExecuteNonQuery()
        Return Nuova
    End Function

End Module
