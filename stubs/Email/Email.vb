' Stand-in for Email.exe, the vendor's mail sender that the document editor starts from the
' program's folder with the argument 1 when the mail client chosen is "Outlook 2003 / Windows Live
' Mail / Outlook Express" (F_Documenti.InvioEmail.vb). The program first writes Email.ini in its shared
' folder (%AppData%\Sollerix), section [Configurazioni]: Email (the recipient), OggettoEmail,
' PercorsoFile (the PDF to attach) and CorpoEmail. No mail leaves this machine: each call is
' recorded in EmailInviate.txt beside Email.ini, with what it was given and whether the
' attachment exists.

Module Programma

    Function Main(ByVal Argomenti() As String) As Integer
        Dim Cartella As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Sollerix")
        Dim FileIni As String = Path.Combine(Cartella, "Email.ini")
        If Not File.Exists(FileIni) Then Return 1
        Dim Allegato As String = Leggi(FileIni, "PercorsoFile")
        File.AppendAllText(Path.Combine(Cartella, "EmailInviate.txt"),
            "Argomenti=" & String.Join(" ", Argomenti) & vbLf &
            "Email=" & Leggi(FileIni, "Email") & vbLf &
            "OggettoEmail=" & Leggi(FileIni, "OggettoEmail") & vbLf &
            "PercorsoFile=" & Allegato & vbLf &
            "AllegatoPresente=" & File.Exists(Allegato.Replace("\"c, Path.DirectorySeparatorChar)) & vbLf &
            "CorpoEmail=" & Leggi(FileIni, "CorpoEmail") & vbLf & vbLf)
        Return 0
    End Function

    Private Function Leggi(ByVal FileIni As String, ByVal Chiave As String) As String
        Dim Buffer As String = Space(4096)
        Return Buffer.Substring(0, GetPrivateProfileString("Configurazioni", Chiave, "", Buffer, Buffer.Length, FileIni))
    End Function

End Module
