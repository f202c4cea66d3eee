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
''' The archive the tests work on, made and opened as a user's program makes and opens it.
''' </summary>
Public Module Archivio

    ''' <summary>The folder of the first archive that F_SelezioneDatabase made in this run.</summary>
    Private Modello As String = ""

    ''' <summary>
    ''' A new archive: a copy of the one F_SelezioneDatabase makes at the first start on a new
    ''' machine (Azienda1, with every table and the default rows; made once a run, in an empty
    ''' folder of archives), opened as its Accedi opens an Access archive, then logged into by
    ''' F_SelezioneUtente's Accedi, which opens the main window (closed again before its timers
    ''' tick). PrimaDellAccesso runs on the open archive before the login: what the archive holds
    ''' when the user logs in. Returns the archive's folder; g_DBNome is its dbms.mdb.
    ''' </summary>
    Public Function Nuovo(Optional PrimaDellAccesso As Action = Nothing) As String
        ChiudiFinestraPrincipale()
        If ConnessioneDB.State <> System.Data.ConnectionState.Closed Then ConnessioneDB.Close()
        g_Utente = "Amministratore"
        g_DisabilitaLogOperazioni = True
        If Modello = "" Then
            ' The start's folders of a new machine, in a folder of this run (the local print archive
            ' DBLSollerix among them): F_SelezioneDatabase finds no archive and makes the first one.
            Dim Condivisa As String = g_CartellaCondivisa
            Dim Base As String = g_PercorsoBaseDataBase
            g_CartellaCondivisa = Path.Combine(Path.GetTempPath(), "SollerixTests_" & Guid.NewGuid().ToString("N"))
            g_PercorsoBaseDataBase = g_CartellaCondivisa
            Directory.CreateDirectory(g_CartellaCondivisa)
            Directory.CreateDirectory(Path.GetDirectoryName(g_PercorsoDBLSollerix.Replace("\", "/")))
            StringaConnessioneDBLSollerix = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_PercorsoDBLSollerix & ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>"
            If ConnessioneDBLSollerix.State = System.Data.ConnectionState.Closed Then ConnessioneDBLSollerix.ConnectionString = StringaConnessioneDBLSollerix
            Using Selezione As New F_SelezioneDatabase
                Selezione.TipoDatabase.Text = "MS Access"
            End Using
            Modello = Path.Combine(g_PercorsoBaseDataBase, g_NomeBaseDataBase)
            g_CartellaCondivisa = Condivisa
            g_PercorsoBaseDataBase = Base
        End If
        Dim Cartella As String = Path.Combine(Path.GetTempPath(), "SollerixTests_" & Guid.NewGuid().ToString("N"), g_NomeBaseDataBase)
        Directory.CreateDirectory(Path.Combine(Cartella, "Allegati"))
        For Each Nome In {"dbms.mdb", "Configurazioni.ini"}
            File.Copy(Path.Combine(Modello, Nome), Path.Combine(Cartella, Nome))
        Next

        ' Accedi on an Access archive.
        TipoDB = "Access"
        g_TipoDatabaseUtilizzato = "Access"
        g_ArchivioinCloud = False
        g_ArchivioSQLLocale = False
        g_DBPercorso = Path.GetDirectoryName(Cartella)
        g_DBNome = Path.Combine(Cartella, "dbms.mdb")
        DBPath = g_DBNome
        g_PercorsoFileIniVariabiliString = Path.Combine(Cartella, "VarString.ini")
        g_PercorsoFileIniVariabiliInteger = Path.Combine(Cartella, "VarInteger.ini")
        PercorsoAllegati = Path.Combine(Cartella, "Allegati")
        g_StringaConnessioneDB = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_DBNome & ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>"
        ConnessioneDB.ConnectionString = g_StringaConnessioneDB
        ConnessioneDB.Open()
        ' As Accedi does next, the local print archive is checked, and made again when missing.
        ControllaVersioneDatabaseDBL()
        If PrimaDellAccesso IsNot Nothing Then PrimaDellAccesso()
        Accedi()
        Return Cartella
    End Function

    ''' <summary>
    ''' Accedi hands over to F_SelezioneUtente (no password, one user), whose Accedi reads the
    ''' archive's settings and opens the main window.
    ''' </summary>
    Public Sub Accedi()
        Using Risposte As New RispostaAutomatica(DialogResult.OK)
            Sollerix.My.MyProject.Forms.F_SelezioneUtente.Show()
            Sollerix.My.MyProject.Forms.F_SelezioneUtente.CommandAccedi_Click("", EventArgs.Empty)
            Assert.Empty(Risposte.Testi)
        End Using
        ChiudiFinestraPrincipale()
    End Sub

    ''' <summary>
    ''' The main window closed as ending the session closes it, before its news timer first ticks:
    ''' the tests start behind the expiry gate (the timer's update check ends the program). A test
    ''' opens the windows it uses.
    ''' </summary>
    Private Sub ChiudiFinestraPrincipale()
        For Each Finestra In Application.OpenForms.OfType(Of F_PrimoAvvio)().ToList()
            g_PuoiChiudereFormPrimoAvvio = True
            Finestra.Close()
            g_PuoiChiudereFormPrimoAvvio = False
        Next
        ' So is a notice an earlier test left on screen, which its own timer closes 800 ms after it shows.
        For Each Avviso In Application.OpenForms.OfType(Of F_MsgBox)().ToList()
            Avviso.Close()
        Next
    End Sub

    ''' <summary>
    ''' The text of the print that the preview shows once its timer has opened it (exported as
    ''' Nome.pdf in the shared folder), the preview then closed.
    ''' </summary>
    Public Function TestoAnteprima(Nome As String) As String
        Dim Anteprima = Sollerix.My.MyProject.Forms.F_AnteprimaDiStampa
        Dim Fine As Date = Now.AddSeconds(10)
        Do While Not Anteprima.Visible And Now < Fine
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Assert.True(Anteprima.Visible)
        Dim Pdf As String = Path.Combine(g_CartellaCondivisa, Nome & ".pdf")
        Anteprima.EsportaInPDF(Pdf)
        Anteprima.Close()
        Return File.ReadAllText(Pdf, System.Text.Encoding.GetEncoding(1252))
    End Function

    ''' <summary>
    ''' Runs Azione, and in the save dialog it opens types NomeFile and clicks Save, as a user does.
    ''' </summary>
    Public Sub SalvaConNome(NomeFile As String, Azione As Action)
        Dim Digitazione As New Timer With {.Interval = 300}
        AddHandler Digitazione.Tick, Sub()
                                         For Each Finestra As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                             If Finestra.GetType().FullName.EndsWith("+DialogForm") Then
                                                 Dim Controlli As New List(Of Control)
                                                 Dim Da As New Queue(Of Control)({Finestra})
                                                 While Da.Count > 0
                                                     Dim C = Da.Dequeue()
                                                     Controlli.Add(C)
                                                     For Each Figlio As Control In C.Controls
                                                         Da.Enqueue(Figlio)
                                                     Next
                                                 End While
                                                 Dim Nome = Controlli.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                                 Dim Salva = Controlli.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
                                                 If Nome Is Nothing OrElse Salva Is Nothing Then Finestra.Close() : Continue For
                                                 Nome.Text = NomeFile
                                                 Salva.PerformClick()
                                             End If
                                         Next
                                     End Sub
        Digitazione.Start()
        Azione()
        Digitazione.Stop()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The user's left click on a grid cell as Mono's X11 driver delivers it: the press, with the
    ''' button held (Control.MouseButtons), then the Click.
    ''' </summary>
    Public Sub Premi(Griglia As DataGridView, Riga As Integer, Colonna As Integer)
        Dim Tasto = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("MouseState", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim Metodo = Function(Nome As String) GetType(DataGridView).GetMethod(Nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim Cella As Rectangle = Griglia.GetCellDisplayRectangle(Colonna, Riga, False)
        Tasto.SetValue(Nothing, MouseButtons.Left)
        Try
            Metodo("OnMouseDown").Invoke(Griglia, {New MouseEventArgs(MouseButtons.Left, 1, Cella.X + Cella.Width \ 2, Cella.Y + Cella.Height \ 2, 0)})
        Finally
            Tasto.SetValue(Nothing, MouseButtons.None)
        End Try
        Metodo("OnClick").Invoke(Griglia, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs Apri (the user's click that opens a modal dialog of type T), does Passi on the dialog
    ''' once it shows, then closes it if Passi left it open; an error in Passi fails the test.
    ''' Passi is posted, not run inside the Tick: a timer is not raised again while its own handler
    ''' runs, so a message box opened meanwhile (no one answers it here; Mono's grids show one on a
    ''' data error) would freeze the wait for good. The timer keeps watching instead, and after a
    ''' minute it closes every modal window still open and fails the test rather than hang the run.
    ''' </summary>
    Public Sub NelDialogo(Of T As Form)(Apri As Action, Passi As Action(Of T))
        Dim Errore As Exception = Nothing
        Dim Fatto As Boolean = False
        Dim Trovato As Boolean = False
        Dim Scadenza As Date = Now.AddMinutes(1)
        Dim Orologio As New Timer With {.Interval = 100}
        AddHandler Orologio.Tick, Sub()
                                      If Now > Scadenza Then
                                          Errore = New TimeoutException("still open after a minute")
                                          For Each Finestra In Application.OpenForms.Cast(Of Form)().Where(Function(F) F.Modal AndAlso F.Visible).ToList()
                                              Finestra.DialogResult = DialogResult.Cancel
                                          Next
                                      End If
                                      Dim Dialogo = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(F) F.Visible)
                                      If Trovato OrElse Dialogo Is Nothing Then Exit Sub
                                      Trovato = True
                                      Dialogo.BeginInvoke(Sub()
                                                              If Not Dialogo.Visible Then Exit Sub
                                                              Try
                                                                  Passi(Dialogo)
                                                              Catch Ex As Exception
                                                                  Errore = Ex
                                                              End Try
                                                              Fatto = True
                                                              ' As a click on its close box: the modal loop ends.
                                                              If Dialogo.Visible Then Dialogo.DialogResult = DialogResult.Cancel
                                                          End Sub)
                                  End Sub
        Orologio.Start()
        Apri()
        Orologio.Dispose()
        If Errore IsNot Nothing Then Throw New Exception("Nel dialogo " & GetType(T).Name, Errore)
        Assert.True(Fatto, GetType(T).Name & " did not open")
    End Sub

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
