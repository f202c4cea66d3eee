' Job N1: the news program, started as its users start it, downloads the info, news and helper
' files from the site (here the NewsSite stand-in on a free local port) into the shared folder
' and writes the certified date into DatiSoftware.ini. The program ends itself with End, so it
' runs as its own process (mono DownloadNews.exe) with a temporary HOME.

Public Class DownloadNewsTest

    <Fact>
    Public Sub ScaricaFileEDataCertaDalSito()
        Dim Radice As String = Path.Combine(Path.GetTempPath(), "dn-test-" & Guid.NewGuid().ToString("N"))
        Dim CartellaSito As String = Path.Combine(Radice, "sito")
        Dim CartellaProgramma As String = Path.Combine(Radice, "programma")
        Dim Casa As String = Path.Combine(Radice, "home")
        ' The shared folder exists: the main program creates it at its start.
        Dim Condivisa As String = Path.Combine(Casa, ".config", "Sollerix")
        Directory.CreateDirectory(CartellaSito)
        Directory.CreateDirectory(CartellaProgramma)
        Directory.CreateDirectory(Condivisa)
        File.WriteAllText(Path.Combine(CartellaSito, "infopro.bin"), "[Sollerix]" & vbCrLf & "Gratis=" & Radice & vbCrLf)
        File.WriteAllText(Path.Combine(CartellaSito, "newspro.bin"), "[News]" & vbCrLf & "Titolo=" & Radice & vbCrLf)
        File.WriteAllText(Path.Combine(CartellaSito, "wfpro.bin"), "wf " & Radice)

        Dim Libera As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Libera.Start()
        Dim Porta As Integer = CType(Libera.LocalEndpoint, Net.IPEndPoint).Port
        Libera.Stop()
        Dim Sito As New NewsSite.SitoNews(CartellaSito, Porta)
        Sito.Avvia()
        Try
            Dim Programma As String = GetType(DownloadNews.Avvio).Assembly.Location
            File.Copy(Programma, Path.Combine(CartellaProgramma, "DownloadNews.exe"))
            File.WriteAllText(Path.Combine(CartellaProgramma, "Parametri.ini"), "[Generali]" & vbCrLf & "IndirizzoSito=" & Sito.Indirizzo & vbCrLf)

            Dim Avvio As New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(CartellaProgramma, "DownloadNews.exe") & """")
            Avvio.UseShellExecute = False
            Avvio.RedirectStandardInput = True
            Avvio.EnvironmentVariables("HOME") = Casa
            Avvio.EnvironmentVariables.Remove("XDG_CONFIG_HOME")
            Avvio.EnvironmentVariables("LANG") = "it_IT.UTF-8"
            Avvio.EnvironmentVariables("MONO_IOMAP") = "all"
            Using Processo As Diagnostics.Process = Diagnostics.Process.Start(Avvio)
                Processo.StandardInput.Close()
                Assert.True(Processo.WaitForExit(60000), "the news program did not end")
            End Using

            Assert.Equal(File.ReadAllText(Path.Combine(CartellaSito, "infopro.bin")), File.ReadAllText(Path.Combine(Condivisa, "infopro.ini")))
            Assert.Equal(File.ReadAllText(Path.Combine(CartellaSito, "newspro.bin")), File.ReadAllText(Path.Combine(Condivisa, "newspro.ini")))
            Assert.Equal(File.ReadAllText(Path.Combine(CartellaSito, "wfpro.bin")), File.ReadAllText(Path.Combine(Condivisa, "wfpro.exe")))
            Assert.Contains("DataCerta=" & Date.Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture), File.ReadAllLines(Path.Combine(Condivisa, "DatiSoftware.ini")))
        Finally
            Sito.Ferma()
            Directory.Delete(Radice, True)
        End Try
    End Sub

End Class
