' Part of the HTTP stand-ins (stubs/Hub, stubs/NewsSite, stubs/Shop), linked into each: a listener
' on 127.0.0.1 at the given port that hands each request to the stand-in's Rispondi, with its files
' in the data folder given on the command line.

Public MustInherit Class ServerLocale

    Private ReadOnly Ascoltatore As New HttpListener
    Protected ReadOnly Cartella As String

    Public ReadOnly Property Indirizzo As String

    Public Sub New(ByVal CartellaDati As String, ByVal Porta As Integer)
        Cartella = Path.GetFullPath(CartellaDati)
        Indirizzo = "http://127.0.0.1:" & Porta
        Ascoltatore.Prefixes.Add(Indirizzo & "/")
    End Sub

    Public Sub Avvia()
        Ascoltatore.Start()
        Ascoltatore.BeginGetContext(AddressOf Richiesta, Nothing)
    End Sub

    Public Sub Ferma()
        Ascoltatore.Close()
    End Sub

    Protected MustOverride Sub Rispondi(ByVal Contesto As HttpListenerContext)

    Private Sub Richiesta(ByVal Esito As IAsyncResult)
        Dim Contesto As HttpListenerContext
        Try
            Contesto = Ascoltatore.EndGetContext(Esito)
            Ascoltatore.BeginGetContext(AddressOf Richiesta, Nothing)
        Catch
            Return
        End Try
        Try
            Rispondi(Contesto)
        Catch ex As Exception
            Console.WriteLine("Errore: " & ex.Message)
            Contesto.Response.StatusCode = 500
        Finally
            Contesto.Response.Close()
        End Try
    End Sub

End Class
