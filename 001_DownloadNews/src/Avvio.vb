Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Security.Cryptography
Imports System.Management
Imports System.Net.NetworkInformation

Public Class Avvio

    Dim g_NomeSoftware As String

    Public Const g_PasswordArchivio = "<ARCHIVE_PASSWORD>"

    Public Const g_NomeFileInfoOnLine As String = "infopro"
    Public Const g_NomeFileNewsOnLine As String = "newspro"
    Public Const g_NomeFileWFOnLine As String = "wfpro"

    Private g_CartellaCondivisa As String

    Private Sub Avvio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next

        g_NomeSoftware = LeggiSuIni(My.Application.Info.DirectoryPath + "\" + "Parametri.ini", "Generali", "NomeSoftware")
        If g_NomeSoftware = "" Then
            g_NomeSoftware = "Sollerix"
        End If
        Dim strSito As String = LeggiSuIni(My.Application.Info.DirectoryPath + "\" + "Parametri.ini", "Generali", "IndirizzoSito", "https://www.vendor.example")

        g_CartellaCondivisa = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & g_NomeSoftware

        Dim strData As String = ""
        Dim strHD As String = ""
        Dim strLicenza As String = ""
        Dim strVersione As String = ""
        Dim strRelease As String = ""
        Dim strStep As String = ""
        Dim strNumero As String = ""
        Dim strPr As String = ""
        Dim strIdu As String = ""

        Dim strDataUltimoIDU As String = ""
        Dim LinkIDU As String = ""

        If File.Exists(g_CartellaCondivisa & "\DatiSoftware.ini") = True And (g_NomeSoftware = "Sollerix") Then
            strDataUltimoIDU = LeggiSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "DataUltimoIDU")
            LinkIDU = LeggiSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "LinkIDU")
            strIdu = LeggiSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "IDU")

            strLicenza = LeggiSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "Licenza")
            strVersione = LeggiSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "Versione")
            strRelease = LeggiSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "Release")
            strStep = LeggiSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "Step")
            strNumero = LeggiSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "Numero")
            strPr = LeggiSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "Pr")
            strHD = LeggiSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "HD")

            Dim SistemaRis As String = My.Computer.Screen.Bounds.Width & "x" & My.Computer.Screen.Bounds.Height
            Dim SistemaOp As String = My.Computer.Info.OSFullName

            If UCase(TrovaWorkGroup()) <> "NIC" Then
                If LinkIDU = "Si" Then
                    Dim strLinkArgo As String = strSito & "/services/idu.php?IDU=" & strIdu & "&Licenza=" & strLicenza & "&Versione=" & strVersione & "&Release=" & strRelease & "&Step=" & strStep & "&Numero=" & strNumero & "&Pr=" & strPr & "&HD=" & strHD & "&SistemaOperativo=" & SistemaOp & "&Risoluzione=" & SistemaRis

                    WebBrowserIDU.Url = New System.Uri(strLinkArgo)
                    WebBrowserIDU.Navigate(strLinkArgo)
                End If

                Dim strLinkInstall As String = strSito & "/services/idu-install.php?HD=" & strHD & "&Licenza=" & strLicenza & "&Versione=" & strVersione & "&Release=" & strRelease & "&Step=" & strStep & "&Numero=" & strNumero & "&Pr=" & strPr & "&HD=" & strHD

                WebBrowserInstall.Url = New System.Uri(strLinkInstall)
                WebBrowserInstall.Navigate(strLinkInstall)
            End If
        End If

        If File.Exists(g_CartellaCondivisa & "\" & g_NomeFileNewsOnLine & ".ini") Then
            Call Thread.Sleep(100)
            Call File.Delete(g_CartellaCondivisa & "\" & g_NomeFileNewsOnLine & ".ini")
        End If

        If File.Exists(g_CartellaCondivisa & "\" & g_NomeFileInfoOnLine & ".ini") Then
            Call Thread.Sleep(100)
            Call File.Delete(g_CartellaCondivisa & "\" & g_NomeFileInfoOnLine & ".ini")
        End If

        If File.Exists(g_CartellaCondivisa & "\" & g_NomeFileWFOnLine & ".exe") Then
            Call File.Delete(g_CartellaCondivisa & "\" & g_NomeFileWFOnLine & ".exe")
        End If

        If g_NomeSoftware = "Sollerix" Then
            My.Computer.Network.DownloadFile(
             strSito & "/news/" & g_NomeFileInfoOnLine & ".bin",
              g_CartellaCondivisa & "\" & g_NomeFileInfoOnLine & ".ini",
            "", "", False, 10000, True)

            Call Thread.Sleep(300)

            Call File.SetAttributes(g_CartellaCondivisa & "\" & g_NomeFileInfoOnLine & ".ini", FileAttributes.Hidden)

            'Publisher
            My.Computer.Network.DownloadFile(
             strSito & "/news/" & g_NomeFileNewsOnLine & ".bin",
              g_CartellaCondivisa & "\" & g_NomeFileNewsOnLine & ".ini",
            "", "", False, 10000, True)

            Call Thread.Sleep(300)

            Call File.SetAttributes(g_CartellaCondivisa & "\" & g_NomeFileNewsOnLine & ".ini", FileAttributes.Hidden)

            'Wfpro.exe
            My.Computer.Network.DownloadFile(
             strSito & "/news/" & g_NomeFileWFOnLine & ".bin",
              g_CartellaCondivisa & "\" & g_NomeFileWFOnLine & ".exe",
            "", "", False, 10000, True)
        Else
            My.Computer.Network.DownloadFile(
              "http://www." + g_NomeSoftware + ".it/news" + g_NomeSoftware + "/" + g_NomeFileInfoOnLine + ".bin",
               g_CartellaCondivisa & "\" & g_NomeFileInfoOnLine & ".ini",
             "", "", False, 10000, True)

            Call Thread.Sleep(300)

            Call File.SetAttributes(g_CartellaCondivisa & "\" & g_NomeFileInfoOnLine & ".ini", FileAttributes.Hidden)

            'Publisher
            My.Computer.Network.DownloadFile(
             "http://www." + g_NomeSoftware + ".it/news" + g_NomeSoftware + "/" + g_NomeFileNewsOnLine + ".bin",
              g_CartellaCondivisa & "\" & g_NomeFileNewsOnLine & ".ini",
            "", "", False, 10000, True)

            Call Thread.Sleep(300)

            Call File.SetAttributes(g_CartellaCondivisa & "\" & g_NomeFileNewsOnLine & ".ini", FileAttributes.Hidden)

            'Wfpro.exe
            My.Computer.Network.DownloadFile(
             "http://www." + g_NomeSoftware + ".it/news" + g_NomeSoftware + "/" + g_NomeFileWFOnLine + ".bin",
              g_CartellaCondivisa & "\" & g_NomeFileWFOnLine + ".exe",
            "", "", False, 10000, True)
        End If

        Dim strData_Web = strSito & "/services/data"

        ' Per abilitare HttpWebRequest all'accesso a tutti gli URI di Internet ed effettarre
        ' una richiesta HTTP in out, utilizzare il metodo statistico Create per inizializzare
        ' un'istanza della classe HttpWebRequest. E' necessario impostare l'URI nel
        ' metodo di impostazione Create.
        Dim Request As WebRequest = System.Net.HttpWebRequest.Create(strData_Web)

        ' Chiamata al metodo GetResponse per trasmettere la richiesta e ricevere i dati in out.
        Dim Response As WebResponse = Request.GetResponse()

        ' La proprietà ResponseStream deve essere usata per visualizzare i dati in out.
        Dim dataStream As Stream = Response.GetResponseStream()
        Dim reader As StreamReader = New StreamReader(dataStream)
        strData = ""
        strData = reader.ReadLine

        Console.ReadLine()

        ' Chiusura degli oggetti Response e Stream.
        reader.Close()
        Response.Close()

        If Trim(strData) <> "" Then
            ScriviSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "DataCerta", Trim(strData))
        End If

        ' A browser with no document (none under Mono, which has no engine) has nothing to wait for.
        Do While (WebBrowserIDU.Document IsNot Nothing And WebBrowserIDU.IsBusy) Or (WebBrowserInstall.Document IsNot Nothing And WebBrowserInstall.IsBusy)
            My.Application.DoEvents()
            Call Thread.Sleep(100)
        Loop

        End

        On Error GoTo 0

    End Sub


    Function LeggiSuIni(ByVal Filename As String, ByVal Section As String, ByVal Key As String, Optional ByVal lpDefault As String = "", Optional ByVal bRaiseError As Boolean = False) As String
        '-------------------------------------------------------------------------------
        '   *LEGGI DA INI
        '   Serve per impostare al valore che assumerà la variabile di uscita il valore scritto alla voce "key" del file ini.
        '   filename: nome del file ini
        '   section: sezione alla quale cercare il riferimento che ci interessa
        '   key: variabile di riferimento
        '   bRaiseError: se = true, verrà provocato errore in caso di fallimento
        '   Return:
        '              nel parametro di uscita verrà impostato il valore recuperato dal file ini
        '-------------------------------------------------------------------------------
        Const cBuffSize As Integer = 255
        Dim sBuff As String
        Dim lRet As Integer
        Dim sError As String

        sBuff = New String(" "c, cBuffSize)      'inizializza stringa con spazi
        lRet = GetPrivateProfileString(Section, Key, lpDefault, sBuff, sBuff.Length, Filename)
        If lRet = 0 AndAlso bRaiseError Then   'se la funzione fallisce, il valore restituito è 0
            If Not File.Exists(Filename) Then
                sError = "Impossibile trovare il file " & Filename
            Else
                sError = "Impossibile eseguire l'operazione: la sezione o la chiave sono errate " _
                             & "oppure l'accesso al file non è consentito"
            End If
            Throw New Exception(sError)   'permette di aggiungere un messaggio di errore
        End If

        Return sBuff.Substring(0, lRet)
    End Function


    Public Function GetIpAddress() As String
        Dim myClient As New WebClient
        Return myClient.DownloadString("https://automation.whatismyip.com/n09230945.asp")
    End Function


    Public Function TrovaWorkGroup()
        Dim objWMIService As ManagementObjectSearcher
        Dim objItems As ManagementObjectCollection
        Dim objItem As ManagementObject
        Dim WorkGroup As Object = ""

        objWMIService = New ManagementObjectSearcher("root\CIMV2", _
            "SELECT * FROM Win32_ComputerSystem")

        objItems = objWMIService.Get()
        For Each objItem In objItems

            WorkGroup = objItem("WorkGroup")

        Next

        Return WorkGroup

    End Function


    Function ScriviSuIni(ByVal Filename As String, ByVal Section As String, ByVal Key As String, ByVal [Value] As String, Optional ByVal bRaiseError As Boolean = False) As Boolean
        '-------------------------------------------------------------------------------
        '   Serve per scrivere in un file .ini (utilizzare come sub)
        '   filename: nome del file ini
        '   section: sezione alla quale cercare il riferimento che ci interessa
        '   key: variabile di riferimento
        '   value: Valore da assegnare alla Chiave Key
        '   bRaiseError: se = true, verrà provocato errore in caso di fallimento
        '-------------------------------------------------------------------------------
        Dim lRet As Integer
        Dim sError As String

        lRet = WritePrivateProfileString(Section, Key, [Value], Filename)
        If lRet = 0 And bRaiseError Then   'se la funzione fallisce, il valore restituito è 0
            If Not File.Exists(Filename) Then
                sError = "Impossibile trovare il file " & Filename
            Else
                sError = "Impossibile eseguire l'operazione: accesso al file non consentito"
            End If
            Throw New Exception(sError)
        End If

        Return IIf(lRet = 0, False, True)
    End Function

    Private Sub GroupBox1_Enter(sender As System.Object, e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

End Class
