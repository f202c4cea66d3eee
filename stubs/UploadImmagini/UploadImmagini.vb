' Stand-in for UploadImmagini.exe, the vendor's image uploader that the online ad card
' (F_E_SchedaArticolo.RidimensionaImmagineECaricaSuWeb) starts from the program's folder with the
' argument 1 once the save has written the ad's photos as JPEG files in the images folder
' (%AppData%\Sollerix\Immagini e-Sollerix). It sends each .jpg of that folder to the shop's
' /services/send as the card's UploadImmagine does (My.Computer.Network.UploadFile: a multipart
' POST), then ends. The shop's address is the base in the environment variable SOLLERIX_SHOP_URL
' (the shop stand-in stubs/Shop on this machine), else the vendor's https://shop.example.
' Returns 0, or 1 when a file could not be sent.

Module Programma

    Function Main(ByVal Argomenti() As String) As Integer
        Dim Cartella As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Sollerix", "Immagini e-Sollerix")
        Dim Indirizzo As String = If(Environment.GetEnvironmentVariable("SOLLERIX_SHOP_URL"), "https://shop.example") & "/services/send"
        Dim Esito As Integer = 0
        If Not Directory.Exists(Cartella) Then Return 0
        For Each Immagine In Directory.GetFiles(Cartella, "*.jpg")
            Try
                Using Cliente As New WebClient
                    Cliente.UploadFile(Indirizzo, Immagine)
                End Using
                Console.WriteLine(Path.GetFileName(Immagine) & " -> OK")
            Catch ex As Exception
                Console.WriteLine(Path.GetFileName(Immagine) & " -> " & ex.Message)
                Esito = 1
            End Try
        Next
        Return Esito
    End Function

End Module
