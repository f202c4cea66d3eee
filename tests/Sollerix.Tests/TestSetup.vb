' What every test of the program shares: WinForms under Mono runs on one thread at a time, and the
' program keeps its state in modules, so the tests run one after the other.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: TestFramework("Sollerix.Tests.AmbienteDiProva", "Sollerix.Tests")>
<Assembly: TestCollectionOrderer("Sollerix.Tests.PrimaLAvvio", "Sollerix.Tests")>

''' <summary>
''' The start tests run first, on the new machine that AmbienteDiProva makes; the others follow in
''' name order.
''' </summary>
Public Class PrimaLAvvio
    Implements ITestCollectionOrderer

    Public Function OrderTestCollections(testCollections As IEnumerable(Of Xunit.Abstractions.ITestCollection)) As IEnumerable(Of Xunit.Abstractions.ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return testCollections.OrderBy(Function(c) If(c.DisplayName.Contains("StartTests"), "", c.DisplayName))
    End Function
End Class

''' <summary>
''' Made before any test runs: the home that Sollerix.runsettings gives the test host (the user's
''' documents and application data) is emptied, so the program's folders and INI files of a run
''' start as on a new machine.
''' </summary>
Public Class AmbienteDiProva
    Inherits Xunit.Sdk.XunitTestFramework

    Public Sub New(messageSink As Xunit.Abstractions.IMessageSink)
        MyBase.New(messageSink)
        Dim Casa As String = Environment.GetEnvironmentVariable("HOME")
        If Casa.StartsWith(Path.GetTempPath()) AndAlso Directory.Exists(Casa) Then Directory.Delete(Casa, True)
        Directory.CreateDirectory(Casa)
    End Sub
End Class

''' <summary>
''' The archive the tests work on: a new Access archive with every table and the default rows, made
''' by the program's own schema code as the first start makes it, and opened as Accedi opens it.
''' </summary>
Public Module Archivio

    Public Function Nuovo() As String
        Dim Cartella As String = Path.Combine(Path.GetTempPath(), "SollerixTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Cartella)
        TipoDB = "Access"
        g_TipoDatabaseUtilizzato = "Access"
        g_DBNome = Path.Combine(Cartella, "dbms.mdb")
        g_Utente = "Amministratore"
        g_DisabilitaLogOperazioni = True
        g_PercorsoFileIniVariabiliString = Path.Combine(Cartella, "VarString.ini")
        Sollerix.My.MyProject.Forms.F_CreazioneAggiornamentoDB.CreaDatabase(Cartella, "dbms.mdb", "Creazione", False)
        InserisciParametriDefaultArchivio("Tutti", g_DBNome, "Temporanea", False)
        g_StringaConnessioneDB = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_DBNome & ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>"
        If ConnessioneDB.State <> System.Data.ConnectionState.Closed Then ConnessioneDB.Close()
        ConnessioneDB.ConnectionString = g_StringaConnessioneDB
        ConnessioneDB.Open()
        Return Cartella
    End Function

    ''' <summary>The first column of the first row of a query with ? parameters.</summary>
    Public Function Leggi(Sql As String, ParamArray Valori() As Object) As Object
        Dim Comando As New OleDb.OleDbCommand(Sql, ConnessioneDB)
        For Each Valore In Valori
            Comando.Parameters.AddWithValue("?", Valore)
        Next
        Return Comando.ExecuteScalar()
    End Function

    ''' <summary>
    ''' The stand-in stubs/<Nome> (Hub, Shop) built next to this solution, started on a free port with
    ''' its files in CartellaDati; Indirizzo gets its base address.
    ''' </summary>
    Public Function AvviaStandIn(Nome As String, CartellaDati As String, ByRef Indirizzo As String) As Process
        Dim Cartella As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Dim Programma As String = ""
        While Cartella IsNot Nothing AndAlso Programma = ""
            Dim Prova As String = Path.Combine(Cartella.FullName, "stubs", Nome, "bin", "Debug", "net48", Nome & ".exe")
            If File.Exists(Prova) Then Programma = Prova
            Cartella = Cartella.Parent
        End While
        Assert.True(Programma <> "", Nome & ".exe not built (stubs/" & Nome & ")")
        Dim Libero As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Libero.Start()
        Dim Porta As Integer = CType(Libero.LocalEndpoint, Net.IPEndPoint).Port
        Libero.Stop()
        Dim Processo As Process = Process.Start(New ProcessStartInfo("mono", """" & Programma & """ """ & CartellaDati & """ " & Porta) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Processo.StandardOutput.ReadLine()
        Indirizzo = "http://127.0.0.1:" & Porta
        Return Processo
    End Function

End Module

''' <summary>
''' Answers the program's message boxes while it is alive, as a user clicking one button (Yes, or
''' the answer given), and keeps the texts shown.
''' </summary>
Public Class RispostaAutomatica
    Implements IDisposable
    Private WithEvents Orologio As New Timer With {.Interval = 150}
    Private ReadOnly Risposta As DialogResult
    Public ReadOnly Titoli As New List(Of String)
    Public ReadOnly Testi As New List(Of String)

    Public Sub New(Optional Risposta As DialogResult = DialogResult.Yes)
        Me.Risposta = Risposta
        Orologio.Start()
    End Sub

    Private Sub Orologio_Tick(sender As Object, e As EventArgs) Handles Orologio.Tick
        For Each Finestra As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Finestra.GetType().Name = "MessageBoxForm" Then
                Titoli.Add(Finestra.Text)
                ' Mono's message box keeps its text in a field of its own.
                Dim Testo = Finestra.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If Testo IsNot Nothing Then Testi.Add(CStr(Testo.GetValue(Finestra)))
                Finestra.DialogResult = Risposta
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Orologio.Stop()
        Orologio.Dispose()
    End Sub
End Class
