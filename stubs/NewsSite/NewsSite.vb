' Stand-in for the vendor's web site that the news program (001_DownloadNews, Avvio) reads:
' GET /news/<name> sends the file <name> from the folder given on the command line (infopro.bin,
' newspro.bin, wfpro.bin), and GET /services/data answers the date service with today's date
' (dd/MM/yyyy, the form DateValue reads on an Italian machine). Listens on 127.0.0.1 only.
' Start: mono NewsSite.exe <folder> [port]   (port 8765 when not given)

Public Class SitoNews

    Private ReadOnly Ascoltatore As New HttpListener
    Private ReadOnly Cartella As String

    Public ReadOnly Property Indirizzo As String

    Public Sub New(ByVal CartellaFile As String, ByVal Porta As Integer)
        Cartella = Path.GetFullPath(CartellaFile)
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
        Finally
            Contesto.Response.Close()
        End Try
    End Sub

    Private Sub Rispondi(ByVal Contesto As HttpListenerContext)
        Dim Percorso As String = Contesto.Request.Url.AbsolutePath
        Dim Dati As Byte() = Nothing
        If String.Equals(Percorso, "/services/data", StringComparison.OrdinalIgnoreCase) Then
            Dati = Text.Encoding.ASCII.GetBytes(Date.Now.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & vbCrLf)
        ElseIf Percorso.StartsWith("/news/", StringComparison.OrdinalIgnoreCase) Then
            Dim NomeFile As String = Path.GetFileName(Uri.UnescapeDataString(Percorso.Substring(6)))
            If NomeFile <> "" AndAlso File.Exists(Path.Combine(Cartella, NomeFile)) Then
                Dati = File.ReadAllBytes(Path.Combine(Cartella, NomeFile))
            End If
        End If
        Console.WriteLine(Contesto.Request.HttpMethod & " " & Contesto.Request.RawUrl & " -> " & If(Dati Is Nothing, "404", "200"))
        If Dati Is Nothing Then
            Contesto.Response.StatusCode = 404
        Else
            Contesto.Response.ContentType = "application/octet-stream"
            Contesto.Response.ContentLength64 = Dati.Length
            Contesto.Response.OutputStream.Write(Dati, 0, Dati.Length)
        End If
    End Sub

End Class

Module Programma

    Sub Main(ByVal Argomenti As String())
        If Argomenti.Length < 1 OrElse Not Directory.Exists(Argomenti(0)) Then
            Console.WriteLine("Uso: NewsSite.exe <cartella dei file> [porta]")
            Environment.Exit(2)
        End If
        Dim Sito As New SitoNews(Argomenti(0), If(Argomenti.Length > 1, CInt(Argomenti(1)), 8765))
        Sito.Avvia()
        Console.WriteLine("In ascolto su " & Sito.Indirizzo & " (file da " & Path.GetFullPath(Argomenti(0)) & ")")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
