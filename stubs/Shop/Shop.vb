' Stand-in for the vendor's shop image server that the online ad card (F_E_SchedaArticolo) and the
' uploader (UploadImmagini.exe, stubs/UploadImmagini) reach through the environment variable
' SOLLERIX_SHOP_URL (the vendor's shop.example and e-commerce.example). The ad images live as files
' in the data folder given on the command line:
'   POST /services/send                  multipart/form-data upload (as WebClient.UploadFile sends it):
'                                        the file part is kept under its file name
'   GET  /public/image/articoli/<name>   sends the file <name> (404 when absent)
'   GET  /services/ewincanc/img/<name>   deletes the file <name>
' Listens on 127.0.0.1 only.
' Start: mono Shop.exe <data folder> [port]   (port 8766 when not given)

Public Class ServerShop

    Private Shared ReadOnly Latino As Text.Encoding = Text.Encoding.GetEncoding(28591)

    Private ReadOnly Ascoltatore As New HttpListener
    Private ReadOnly Cartella As String

    Public ReadOnly Property Indirizzo As String

    Public Sub New(ByVal CartellaDati As String, ByVal Porta As Integer)
        Cartella = Path.GetFullPath(CartellaDati)
        Directory.CreateDirectory(Cartella)
        Indirizzo = "http://127.0.0.1:" & Porta
        Ascoltatore.Prefixes.Add(Indirizzo & "/")
    End Sub

    Public Sub Avvia()
        Ascoltatore.Start()
        Ascoltatore.BeginGetContext(AddressOf Richiesta, Nothing)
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
            Contesto.Response.StatusCode = 500
        Finally
            Contesto.Response.Close()
        End Try
    End Sub

    ' The file of the data folder named by the last segment of the path.
    Private Function FileDi(ByVal Percorso As String, ByVal Prefisso As String) As String
        Dim NomeFile As String = Path.GetFileName(Uri.UnescapeDataString(Percorso.Substring(Prefisso.Length)))
        Return If(NomeFile = "", "", Path.Combine(Cartella, NomeFile))
    End Function

    Private Sub Rispondi(ByVal Contesto As HttpListenerContext)
        Dim Percorso As String = Contesto.Request.Url.AbsolutePath
        Dim Dati As Byte() = Nothing
        If Contesto.Request.HttpMethod = "POST" AndAlso String.Equals(Percorso, "/services/send", StringComparison.OrdinalIgnoreCase) Then
            Dim NomeFile As String = Ricevi(Contesto.Request)
            If NomeFile <> "" Then Dati = Text.Encoding.ASCII.GetBytes("OK")
        ElseIf Percorso.StartsWith("/public/image/articoli/", StringComparison.OrdinalIgnoreCase) Then
            Dim Immagine As String = FileDi(Percorso, "/public/image/articoli/")
            If Immagine <> "" AndAlso File.Exists(Immagine) Then Dati = File.ReadAllBytes(Immagine)
        ElseIf Percorso.StartsWith("/services/ewincanc/img/", StringComparison.OrdinalIgnoreCase) Then
            Dim Immagine As String = FileDi(Percorso, "/services/ewincanc/img/")
            If Immagine <> "" AndAlso File.Exists(Immagine) Then File.Delete(Immagine)
            Dati = Text.Encoding.ASCII.GetBytes("OK")
        End If
        Console.WriteLine(Contesto.Request.HttpMethod & " " & Contesto.Request.RawUrl & " -> " & If(Dati Is Nothing, "404", "200"))
        If Dati Is Nothing Then
            Contesto.Response.StatusCode = 404
        Else
            Contesto.Response.ContentType = If(Percorso.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase), "image/jpeg", "text/plain")
            Contesto.Response.ContentLength64 = Dati.Length
            Contesto.Response.OutputStream.Write(Dati, 0, Dati.Length)
        End If
    End Sub

    ' Keeps the file part of a multipart/form-data body; returns its file name, "" when there is none.
    Private Function Ricevi(ByVal Richiesta As HttpListenerRequest) As String
        Dim Confine As String = Text.RegularExpressions.Regex.Match(Richiesta.ContentType, "boundary=""?([^"";]+)").Groups(1).Value
        If Confine = "" Then Return ""
        Dim Corpo As New MemoryStream
        Richiesta.InputStream.CopyTo(Corpo)
        Dim Testo As String = Latino.GetString(Corpo.ToArray())
        For Each Parte In Testo.Split({"--" & Confine}, StringSplitOptions.None)
            Dim FineIntestazione As Integer = Parte.IndexOf(vbCrLf & vbCrLf)
            If FineIntestazione < 0 Then Continue For
            Dim NomeFile As String = Path.GetFileName(Text.RegularExpressions.Regex.Match(Parte.Substring(0, FineIntestazione), "filename=""([^""]*)""").Groups(1).Value)
            If NomeFile = "" Then Continue For
            Dim Contenuto As String = Parte.Substring(FineIntestazione + 4)
            If Contenuto.EndsWith(vbCrLf) Then Contenuto = Contenuto.Substring(0, Contenuto.Length - 2)
            File.WriteAllBytes(Path.Combine(Cartella, NomeFile), Latino.GetBytes(Contenuto))
            Return NomeFile
        Next
        Return ""
    End Function

End Class

Module Programma

    Sub Main(ByVal Argomenti As String())
        If Argomenti.Length < 1 Then
            Console.WriteLine("Uso: Shop.exe <cartella delle immagini> [porta]")
            Environment.Exit(2)
        End If
        Dim Shop As New ServerShop(Argomenti(0), If(Argomenti.Length > 1, CInt(Argomenti(1)), 8766))
        Shop.Avvia()
        Console.WriteLine("In ascolto su " & Shop.Indirizzo & " (immagini in " & Path.GetFullPath(Argomenti(0)) & ")")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
