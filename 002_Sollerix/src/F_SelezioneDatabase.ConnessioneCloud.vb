Imports System.Data.OleDb
Imports Ionic.Zip
Imports System.IO
Imports System.Net
Imports Sollerix.FatturaElettronica

Partial Public Class F_SelezioneDatabase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the total size of the files listed in ElencoFileFtt, in whole megabytes. The list is
    ''' read only after CaricaFileTrovatiInCartella("") has run, so the result depends on what that
    ''' call leaves in it. Each length is divided by 1024 to give kilobytes as a Double, and the sum
    ''' is divided by 1024 again. For example, files of 1,572,864 and 614,400 bytes give 1536 + 600
    ''' = 2136 KB, then 2.086, then 2.
    ''' </summary>
    Public Function DimensioneCartellaArchivi() As Double
        DimensioneCartellaArchivi = 0
        CaricaFileTrovatiInCartella("")
        For i = 0 To ElencoFileFtt.Items.Count - 1
            ' Each list item's text is used directly as a file path, so it must name an existing
            ' file.
            Dim fi As New FileInfo(ElencoFileFtt.Items(i).ToString)
            DimensioneCartellaArchivi = DimensioneCartellaArchivi + (fi.Length / 1024)
        Next
        ' Int drops the fraction, so anything under 1 MB in total reports 0.
        DimensioneCartellaArchivi = Int(DimensioneCartellaArchivi / 1024)
    End Function
    ''' <summary>
    ''' Keeps the 30 most recent dated backup subfolders of PercorsoBackupArchivi and deletes the
    ''' older ones, but only when there are more than 30 subfolders. The date of each folder comes
    ''' from the last eight characters of its name, which are collected into Cartelle. Deletion is
    ''' recursive, so each removed folder goes with all of its contents.
    ''' </summary>
    Public Sub CancellaBackupVecchi()
        ' Any failure is stepped over and the loop goes on. This covers a missing backup path, a
        ' name that won't convert and a folder that can't be deleted.
        On Error Resume Next
        Dim Dir() As String = Directory.GetDirectories(PercorsoBackupArchivi.Text)
        Dim Conta, i, NumeroMassimoBackUpDaMantenere As Integer
        Dim DataTMP1, DataTMP2, DataTMP, DataTMPFile As Date
        ' These values act as sentinels. 1900 is below any backup date and 3000 is above any of
        ' them, so the first search round can accept any date.
        DataTMP1 = "01/01/1900"
        DataTMP2 = "01/01/1900"
        DataTMP = "01/01/3000"
        Dim value As String
        Conta = 0
        For Each value In Dir
            Conta = Conta + 1
            ' Mid from Len-7 for 8 characters takes the final eight characters of the full path.
            ' The deletion step later rebuilds the folder path from just this text, so it works
            ' only when the folder name is exactly those eight characters.
            Cartelle.Items.Add(Mid(value.ToString, Len(value.ToString) - 7, 8))
        Next
        NumeroMassimoBackUpDaMantenere = 30
        If Conta > NumeroMassimoBackUpDaMantenere Then
            ' Each round finds the largest date strictly below the current DataTMP and lowers
            ' DataTMP to it. After 30 rounds DataTMP is the 30th newest distinct date. For
            ' example, with one folder per day for days 1 to 35, the rounds pick 35, 34 and so on
            ' down to 6, which leaves DataTMP on day 6.
            For i = 1 To NumeroMassimoBackUpDaMantenere
                DataTMP2 = "01/01/1900"
                For j = 0 To Cartelle.Items.Count - 1
                    Dim val1 As String
                    val1 = FunzioniGenerali.ConvertiInDataSenzaMsgbox(Cartelle.Items(j).Text)
                    If IsDateCris(val1) Then
                        DataTMPFile = DateValue(val1)
                        ' Both bounds are strict. A date equal to DataTMP was already counted in
                        ' an earlier round, so folders that share a date count as one of the 30.
                        If DataTMP2 < DataTMPFile And DataTMP > DataTMPFile Then
                            DataTMP2 = DataTMPFile
                        End If
                    End If
                Next
                ' If a round finds no date, DataTMP2 is still 1900 and DataTMP drops to 1900. From
                ' then on nothing is below it, so fewer than 30 readable dates lead to no
                ' deletion.
                If DataTMP2 < DataTMP Then
                    DataTMP = DataTMP2
                End If
            Next
            For j = 0 To Cartelle.Items.Count - 1
                Dim val1 As String
                val1 = FunzioniGenerali.ConvertiInDataSenzaMsgbox(Cartelle.Items(j).Text)
                If IsDateCris(val1) Then
                    DataTMPFile = DateValue(val1)
                    ' Only dates strictly older than the 30th newest are removed, so every folder
                    ' carrying that boundary date survives.
                    If DataTMPFile < DataTMP Then
                        Directory.Delete(PercorsoBackupArchivi.Text & "\" & Cartelle.Items(j).Text, True)
                    End If
                End If
            Next
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Sets g_ArchivioSenzaLicenza to True when TabellaLicenza has no row with Indice above 0. It
    ''' opens its own connection from g_StringaConnessioneDB. The flag is reset to False only after
    ''' Open succeeds. There is no error handler, so a failed Open raises to the caller and leaves
    ''' the flag at its previous value.
    ''' </summary>
    Public Sub VerificaArchivioSenzaNessunaLicenza()
        Dim ConnessioneDB As New OleDbConnection
        Dim Comando As New OleDbCommand
        ConnessioneDB.ConnectionString = g_StringaConnessioneDB
        ConnessioneDB.Open()
        g_ArchivioSenzaLicenza = False
        Dim TestoComando As String = "Select Indice FROM TabellaLicenza where Indice > 0 "
        Comando.CommandText = TestoComando
        Comando.Connection = ConnessioneDB
        Dim rs As OleDbDataReader = Comando.ExecuteReader
        If Not rs.HasRows Then
            g_ArchivioSenzaLicenza = True
        End If
        rs.Close()
        ConnessioneDB.Close()
    End Sub
    ''' <summary>
    ''' Stores the count from LDBUser_GetUsers for DBPath in g_NumeroUtentiCollegatiDB and refuses
    ''' access at 5 or more. For example, a count of 4 returns False and a count of 5 shows the
    ''' message and returns True. If the call raises, Resume Next skips the assignment, so Conta
    ''' stays 0 and the function returns False.
    ''' </summary>
    Public Function TroppiUtentiCollegati() As Boolean
        On Error Resume Next
        Dim Conta As Integer
        Dim ACUsersTemp(1) As String
        Conta = LDBUser_GetUsers(ACUsersTemp, DBPath, 8)
        g_NumeroUtentiCollegatiDB = Conta
        Dim Ritorno As Boolean = False
        If g_NumeroUtentiCollegatiDB > 4 Then        'Massimo 5 utenti
            Ritorno = True
            MsgBox("Attenzione raggiunto il limite massimo di utenti(5) collegati contemporaneamente al database, impossibile accedere!", MsgBoxStyle.Critical)
            Return Ritorno
        End If
        On Error GoTo 0
        Return Ritorno
    End Function
    ''' <summary>
    ''' Returns True when a program password is configured or, failing that, when any active user
    ''' exists. It uses the form-level ConnessioneDB, which must already be open. The second query
    ''' runs only when the first finds nothing. Each reader is closed before Comando is reused,
    ''' because an OleDb connection allows one open data reader at a time.
    ''' </summary>
    Public Function EsistenzaPasswordAmministratoreOEsistenzaPiuUtenti() As Boolean
        Dim Comando As New OleDbCommand
        Dim Ritorno As Boolean = False
        ' The query text is kept in the shared g_Comando, which overwrites whatever another
        ' routine left there.
        g_Comando = "Select Indice FROM TabellaConfigurazioni where PasswordProgramma <> '' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim rs As OleDbDataReader = Comando.ExecuteReader

        If rs.HasRows Then
            Ritorno = True
        End If
        rs.Close()
        If Ritorno Then
        Else
            g_Comando = "Select Indice FROM TabellaUtenti where Attivo = 1 "
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Dim rs2 As OleDbDataReader = Comando.ExecuteReader

            If rs2.HasRows Then
                Ritorno = True
            End If
            rs2.Close()
        End If
        Return Ritorno
    End Function

    ''' <summary>
    ''' Maps the chosen text to the preview image and to the value of g_TipoDatabaseUtilizzato. Text
    ''' that matches none of the three cases changes neither, but ImpostaForm still runs.
    ''' </summary>
    Private Sub TipoDatabase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TipoDatabase.SelectedIndexChanged
        Dim TipoDatabaseTMP1 As String = TipoDatabase.Text
        With Me
            Select Case TipoDatabaseTMP1
                Case "MS Access"
                    ImmagineDatabase.Image = ImmagineLocale.Image
                    g_TipoDatabaseUtilizzato = "Access"
                Case "MS SQL Server"
                    ImmagineDatabase.Image = ImmagineSQLLocale.Image
                    g_TipoDatabaseUtilizzato = "SQLServerLocale"
                Case "inCloud"
                    ImmagineDatabase.Image = ImmagineCloud.Image
                    g_TipoDatabaseUtilizzato = "inCloud"
            End Select
        End With
        ImpostaForm()
    End Sub
    Private Sub CloudCode_KeyDown(sender As Object, e As KeyEventArgs) Handles CloudCode.KeyDown
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Cancellare il Cloud Code dall'elenco?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbYes Then
                ' Writes an empty password rather than deleting the section. CaricaCloudCode lists
                ' only codes whose Password is not empty, so blanking it is what removes the entry
                ' from the list.
                FunzioniGenerali.ScriviSuIni(g_PercorsoFileIniElencoCloudCode, CloudCode.Text, "Password", "", False)
                PulisciCampiDatiCloud()
                CloudCode.Text = ""
                PasswordAccessoCloud.Text = ""
                CaricaCloudCode()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the password for the selected code from the INI file, or leaves it blank when no line
    ''' matches. The field is cleared first, so a code without a stored entry never shows the
    ''' previous code's password.
    ''' </summary>
    Private Sub CloudCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CloudCode.SelectedIndexChanged
        On Error Resume Next
        PasswordAccessoCloud.Text = ""
        Dim FileLetto As String()
        FileLetto = Nothing
        If File.Exists(g_PercorsoFileIniElencoCloudCode) Then
            FileLetto = File.ReadAllLines(g_PercorsoFileIniElencoCloudCode)
        Else
            Exit Sub
        End If
        If FileLetto.Length > 0 Then
            For Each linea In FileLetto
                ' Mid from 2 for Len-2 strips the first and last characters, so a header such as
                ' "[ABC]" yields "ABC". Other lines are stripped the same way, but they seldom
                ' equal a code.
                If Mid(linea, 2, Len(linea) - 2) = CloudCode.Text Then
                    PasswordAccessoCloud.Text = FunzioniGenerali.LeggiSuIni(g_PercorsoFileIniElencoCloudCode, CloudCode.Text, "Password", "", False)
                End If
            Next
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Rebuilds the Cloud Code list from the section headers of the INI file, skipping any section
    ''' whose Password is empty. A missing file leaves the list empty.
    ''' </summary>
    Public Sub CaricaCloudCode()
        On Error Resume Next
        CloudCode.Items.Clear()
        Dim FileLetto As String()
        FileLetto = Nothing
        If File.Exists(g_PercorsoFileIniElencoCloudCode) Then
            FileLetto = File.ReadAllLines(g_PercorsoFileIniElencoCloudCode)
        Else
            Exit Sub
        End If
        If FileLetto.Length > 0 Then
            For Each linea In FileLetto
                If Mid(linea, 1, 1) = "[" Then
                    If Not FunzioniGenerali.LeggiSuIni(g_PercorsoFileIniElencoCloudCode, Mid(linea, 2, Len(linea) - 2), "Password", "", False) = "" Then
                        CloudCode.Items.Add(Mid(linea, 2, Len(linea) - 2))
                    End If
                End If
            Next
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Counterpart to the delete in CloudCode_KeyDown. The current password is stored under a
    ''' section named after the code text, which makes the code appear in CaricaCloudCode.
    ''' </summary>
    Public Sub SalvaCloudCode()
        FunzioniGenerali.ScriviSuIni(g_PercorsoFileIniElencoCloudCode, CloudCode.Text, "Password", PasswordAccessoCloud.Text, False)
    End Sub
    ''' <summary>
    ''' Returns True only when a section header matches CloudCodeTMP and that section holds a
    ''' non-empty password. As a side effect it always clears PasswordAccessoCloud.Text, even when
    ''' the file is missing and the result is False.
    ''' </summary>
    Public Function EsistenzaCloudCodeInElenco(CloudCodeTMP As String) As Boolean
        On Error Resume Next
        PasswordAccessoCloud.Text = ""
        Dim FileLetto As String()
        EsistenzaCloudCodeInElenco = False
        FileLetto = Nothing
        If File.Exists(g_PercorsoFileIniElencoCloudCode) Then
            FileLetto = File.ReadAllLines(g_PercorsoFileIniElencoCloudCode)
        Else
            Exit Function
        End If
        If FileLetto.Length > 0 Then
            For Each linea In FileLetto
                If Mid(linea, 2, Len(linea) - 2) = CloudCodeTMP Then
                    If Not FunzioniGenerali.LeggiSuIni(g_PercorsoFileIniElencoCloudCode, CloudCodeTMP, "Password", "", False) = "" Then
                        EsistenzaCloudCodeInElenco = True
                    End If
                End If
            Next
        End If
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' Looks up the Cloud Code in the activations catalogue on IPServerPrincipaleSQL, which
    ''' VerificaConnessioneCloud sets before calling here. The first matching row fills the server
    ''' IP, login, database name, expiry and email that PasswordCloudCorretta and later connections
    ''' rely on. With no match, all cloud fields are cleared and password entry is re-enabled.
    ''' </summary>
    Public Sub CaricaDatiCloud()
        On Error Resume Next
        Dim ConnessioneDB As New OleDbConnection
        Dim Comando As New OleDbCommand
        ConnessioneDB.ConnectionString = "provider=sqloledb;Data Source=" & IPServerPrincipaleSQL & ";Initial Catalog=DBUtenti;User Id=YOUR_DB_USER;Password=YOUR_DB_PASSWORD;"

        ConnessioneDB.Open()
        Dim LoginCloud As String = ""
        ' The selector is a constant string, so the first Case decides the table and the login
        ' prefix. The lookup key is that prefix joined to the converted, trimmed code.
        Select Case "Sollerix"
            Case "Sollerix"
                g_Comando = "Select * FROM Attivazioni WHERE WF_Login = ? "
                LoginCloud = "WFLG_" & FunzioniGenerali.ConvertiInStringa(Trim(CloudCode.Text))
            Case "Winvoice"
                g_Comando = "Select * FROM AttivazioniWinvoice WHERE WF_Login = ? "
                LoginCloud = "WILG_" & FunzioniGenerali.ConvertiInStringa(Trim(CloudCode.Text))
            Case "XBill"
                g_Comando = "Select * FROM AttivazioniXBill WHERE WF_Login = ? "
                LoginCloud = "XBLG_" & FunzioniGenerali.ConvertiInStringa(Trim(CloudCode.Text))
            Case Else
                g_Comando = "Select * FROM Attivazioni WHERE WF_Login = ? "
                LoginCloud = "WFLG_" & FunzioniGenerali.ConvertiInStringa(Trim(CloudCode.Text))
        End Select

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        ' OleDb binds parameters by position to the ? marker, so the name given here has no effect
        ' on matching.
        Comando.Parameters.AddWithValue("WF_Login", LoginCloud)
        Dim rs As OleDbDataReader = Comando.ExecuteReader
        If rs.HasRows Then
            rs.Read()
            IPServerSQL = rs.Item("IP")
            ' UserServerSQL and g_CloudCode both receive the prefixed login from WF_Login, not the
            ' code as typed.
            UserServerSQL = rs.Item("WF_Login")
            g_NomeDataBaseinCloud = rs.Item("NomeDB")
            g_CloudCode = rs.Item("WF_Login")
            g_ScadenzaAccessoCloud = rs.Item("Scadenza")
            g_EmailAssociataCloudCode = rs.Item("Email")
        Else
            PulisciCampiDatiCloud()
            CloudCode.Text = ""
            PasswordAccessoCloud.Text = ""
            PasswordAccessoCloud.Enabled = True
        End If
        rs.Close()
        ConnessioneDB.Close()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Returns the cloud state to "not connected". It empties every value CaricaDatiCloud fills,
    ''' plus PasswordServerSQL, which is set only on a successful connection. It also re-enables
    ''' Connetti and disables access and password recovery until a new connection succeeds.
    ''' </summary>
    Public Sub PulisciCampiDatiCloud()
        IPServerSQL = ""
        UserServerSQL = ""
        PasswordServerSQL = ""
        g_NomeDataBaseinCloud = ""
        g_CloudCode = ""
        g_ScadenzaAccessoCloud = ""
        g_EmailAssociataCloudCode = ""
        StatoDataBaseInCloud.Text = ""
        Connetti.Enabled = True
        CommandAccedi.Enabled = False
        RecuperoPasswordCloudToolStripMenuItem.Enabled = False
        OttieniCloudCode.Text = "» Ottieni"
        RinnovaOraToolStripMenuItem.Visible = False
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer is stopped before the wait loop because DoEvents pumps messages, and a further
        ' Tick could otherwise re-enter this handler.
        Timer1.Stop()
        While Not PaginaCaricata
            Application.DoEvents()
        End While
        VerificaConnessioneCloud()
    End Sub
    ''' <summary>
    ''' Returns True when a connection to the master catalogue of IP opens within the 20-second
    ''' timeout, and False on any error through the Failure label. Closing a connection that was
    ''' never opened does nothing, so the Close before Open is harmless.
    ''' </summary>
    Public Function ControllaConnessioneServer(IP As String) As Boolean
        On Error GoTo Failure
        Dim ConnessioneDBTMP As New OleDbConnection
        ControllaConnessioneServer = True
        ConnessioneDBTMP.ConnectionString = "provider=sqloledb;Data Source=" & IP & ";Initial Catalog=Master;User Id=YOUR_DB_USER;Password=YOUR_DB_PASSWORD; Connection Timeout=20;"
        ConnessioneDBTMP.Close()
        ConnessioneDBTMP.Open()
        ConnessioneDBTMP.Close()
        On Error GoTo 0
        Exit Function
Failure:
        Return False
    End Function
    Public Sub VerificaConnessioneCloud()
        ' When the environment variable is unset, the literal fallback host is used.
        IPServerPrincipaleSQL = If(Environment.GetEnvironmentVariable("SOLLERIX_CLOUD_HOST"), "203.0.113.10")
        StatoDataBaseInCloud.ForeColor = Color.DimGray
        TestConnessioneTMP = False
        OttieniCloudCode.Visible = False
        ' A host that is empty, or shorter than 10 or longer than 20 characters, is rejected
        ' before any connection attempt. The specific value tested in the inner If gets the
        ' maintenance message, and any other rejection gets the generic one. This early exit keeps
        ' its Maroon colour because it skips the final colouring block.
        If IPServerPrincipaleSQL = "" Or Len(IPServerPrincipaleSQL) > 20 Or Len(IPServerPrincipaleSQL) < 10 Or IPServerPrincipaleSQL = "0.0.0.0" Then
            If IPServerPrincipaleSQL = "0.0.0.0" Then
                StatoDataBaseInCloud.Text = "Server in manutenzione, riprovare più tardi!"
            Else
                StatoDataBaseInCloud.Text = "Impossibile comunicare con il server, riprovare più tardi!"
            End If
            StatoDataBaseInCloud.ForeColor = Color.Maroon
            GroupBox3.Enabled = True
            Cursor = Cursors.Default
            Connetti.Enabled = True
            Exit Sub
        Else
            URLGeneraleFTP = "ftp://" & IPServerPrincipaleSQL

            If CloudCode.Text <> "" Then
                Cursor = Cursors.WaitCursor
                StatoDataBaseInCloud.Text = "CONNESSIONE IN CORSO"
                StatoDataBaseInCloud.ForeColor = Color.Gray
                CommandAccedi.Enabled = False
                Refresh()
                ' The wait below ends only when g_TestConnessioneSQL or TestConnessioneTMP becomes
                ' True. TestConnessioneTMP is reset at the top so a previous run cannot end the
                ' wait at once. Some code outside this method must set one of the two flags, or
                ' the loop never ends.
                TimerChiudiFormTestConnessioneSQL.Start()
                On Error Resume Next
                ' RunWorkerAsync raises when the worker is already busy. Resume Next lets a run
                ' that is still in progress carry on instead of failing here.
                BackgroundWorker1.RunWorkerAsync()
                On Error GoTo 0
                Application.DoEvents()
                Refresh()
                GroupBox3.Enabled = False
                While Not g_TestConnessioneSQL And Not TestConnessioneTMP
                    System.Threading.Thread.Sleep(200)
                    Application.DoEvents()
                End While
                If Not g_TestConnessioneSQL Then
                    StatoDataBaseInCloud.Text = "DISCONNESSO (impossibile connettersi al server)"
                    StatoDataBaseInCloud.ForeColor = Color.Maroon
                    GroupBox3.Enabled = True
                    Cursor = Cursors.Default
                    Connetti.Enabled = True
                    Exit Sub
                End If

                GroupBox3.Enabled = True
                ' The outcome of ControllaCloudCode is read through g_DatabaseInCloudDaCreare,
                ' g_CloudCodeNonCorretto and g_CloudCodeScaduto.
                ControllaCloudCode(Trim(CloudCode.Text))
                If g_DatabaseInCloudDaCreare Then
                    CreaDatabaseInCloud()
                    System.Threading.Thread.Sleep(1000)
                End If
                If Not g_CloudCodeNonCorretto And Not g_CloudCodeScaduto Then
                    ' CaricaDatiCloud must run before PasswordCloudCorretta, because the password
                    ' test builds its connection string from IPServerSQL, g_NomeDataBaseinCloud
                    ' and UserServerSQL.
                    CaricaDatiCloud()
                    If PasswordCloudCorretta(Trim(CloudCode.Text), Trim(PasswordAccessoCloud.Text)) Then
                        ' The prefix matches the one PasswordCloudCorretta adds, so the stored SQL
                        ' password is the one that was just verified. The two must change
                        ' together.
                        PasswordServerSQL = "SollerixPWD0_" & PasswordAccessoCloud.Text
                        StatoDataBaseInCloud.Text = "CONNESSO"
                        StatoDataBaseInCloud.ForeColor = Color.Gray
                        Connetti.Enabled = False
                        ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "CloudCode", "UltimoAccesso", Trim(CloudCode.Text), False)
                        ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "CloudCode", "Password", Trim(PasswordAccessoCloud.Text), False)
                        CommandAccedi.Enabled = True
                        CommandAccedi.Focus()
                    Else
                        StatoDataBaseInCloud.Text = "DISCONNESSO (Password errata)"
                        StatoDataBaseInCloud.ForeColor = Color.Maroon
                        Connetti.Enabled = True
                    End If
                Else
                    If g_CloudCodeNonCorretto Then
                        StatoDataBaseInCloud.Text = "DISCONNESSO - (Cloud Code non valido)"
                        StatoDataBaseInCloud.ForeColor = Color.Maroon
                        Connetti.Enabled = True
                    ElseIf g_CloudCodeScaduto Then
                        StatoDataBaseInCloud.Text = "DISCONNESSO - (Cloud Code scaduto)"
                        StatoDataBaseInCloud.ForeColor = Color.Maroon
                        Connetti.Enabled = True
                    End If
                End If

                ' Later decisions compare the exact status texts set above. Rewording any of those
                ' literals silently breaks these checks.
                If StatoDataBaseInCloud.Text = "CONNESSO" Then
                    OttieniCloudCode.Visible = False
                    RinnovaOraToolStripMenuItem.Visible = False
                    Connetti.Text = ""
                Else
                    Connetti.Text = "Effettua connessione ..."
                    If StatoDataBaseInCloud.Text = "DISCONNESSO - (Cloud Code scaduto)" Then
                        OttieniCloudCode.Text = "» Rinnova"
                        RinnovaOraToolStripMenuItem.Visible = True
                    End If
                    If StatoDataBaseInCloud.Text = "DISCONNESSO - (Cloud Code non valido)" Then
                        OttieniCloudCode.Text = "» Ottieni"
                        RinnovaOraToolStripMenuItem.Visible = False
                    End If
                    OttieniCloudCode.Visible = True
                End If

                ' The unlock link shows when a password is filled in and its field is locked,
                ' unless the code has expired. A successful connection then forces it visible and
                ' enabled below.
                If PasswordAccessoCloud.Text <> "" And PasswordAccessoCloud.Enabled = False And Not g_CloudCodeScaduto Then
                    SbloccaPasswordCloud.Visible = True
                Else
                    SbloccaPasswordCloud.Visible = False
                End If


                If StatoDataBaseInCloud.Text = "CONNESSO" Then
                    RecuperoPasswordCloudToolStripMenuItem.Enabled = True
                    SbloccaPasswordCloud.Visible = True
                    SbloccaPasswordCloud.Enabled = True
                Else
                    RecuperoPasswordCloudToolStripMenuItem.Enabled = False
                End If
                Cursor = Cursors.Default
            End If
        End If
        ' This overrides the colour chosen in the branches above, so the wrong-password,
        ' invalid-code and expired-code results end in DimGray rather than Maroon.
        If StatoDataBaseInCloud.Text = "CONNESSO" Then
            StatoDataBaseInCloud.ForeColor = Color.Green
        Else
            StatoDataBaseInCloud.ForeColor = Color.DimGray
        End If

    End Sub
    ''' <summary>
    ''' Asks the activation web service to create the cloud database for the trimmed code by POSTing
    ''' a small JSON body. A reply containing `"status": false` spelled with exactly one space
    ''' produces a warning. Any raised error, including a non-success HTTP status that GetResponse
    ''' turns into a WebException, goes to Errore and is shown as a message box.
    ''' </summary>
    Public Sub CreaDatabaseInCloud()
        On Error GoTo Errore

        Dim request As WebRequest = WebRequest.Create("https://api.attivazioni-cloud.example/v1/attivazioni")
        Dim JSONTMP As String = "{""CloudCode"": """ & Trim(CloudCode.Text) & """,""NomeSoftware"": ""Sollerix""}"
        Dim byteArray As Array = System.Text.Encoding.UTF8.GetBytes(JSONTMP)
        request.ContentType = "application/json"
        request.Method = "POST"
        ' ContentLength must equal the number of UTF-8 bytes written to the request stream, not
        ' the character count of the JSON text.
        request.ContentLength = byteArray.Length
        request.Headers.Add("Authorization", "Bearer YOUR_API_TOKEN")

        Dim dataStream As Stream = request.GetRequestStream()
        dataStream.Write(byteArray, 0, byteArray.Length)
        dataStream.Close()

        Dim response As WebResponse = request.GetResponse()
        Dim TestoRitorno As String
        Using dataStream2 As Stream = response.GetResponseStream()
            Dim Reader As StreamReader = New StreamReader(dataStream2)
            Dim jsonResponse As String = Reader.ReadToEnd
            TestoRitorno = jsonResponse.ToString
        End Using
        If TestoRitorno.Contains("""status"": false") Then
            MsgBox("Problemi nella creazione del database!", MsgBoxStyle.Critical)
        End If


        response.Close()
        On Error GoTo 0
        Exit Sub
Errore:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub
    ''' <summary>
    ''' Tests the password by opening the cloud database with the details CaricaDatiCloud loaded and
    ''' the prefixed password. It returns True when the connection opens and False on any error. As
    ''' in CaricaDatiCloud, the constant selector means only the first Case builds the string.
    ''' </summary>
    Public Function PasswordCloudCorretta(CloudCodeTMP As String, PasswordCloudTMP As String) As Boolean
        On Error GoTo Failure
        Dim ConnessioneDB As New OleDbConnection
        Dim Comando As New OleDbCommand
        PasswordCloudCorretta = True
        Select Case "Sollerix"
            Case "Sollerix"
                ConnessioneDB.ConnectionString = "provider=sqloledb;Data Source=" & IPServerSQL & ";Initial Catalog=" & g_NomeDataBaseinCloud & ";User Id=" & UserServerSQL & ";Password=SollerixPWD0_" & PasswordCloudTMP & ";"
            Case "Winvoice"
                ConnessioneDB.ConnectionString = "provider=sqloledb;Data Source=" & IPServerSQL & ";Initial Catalog=" & g_NomeDataBaseinCloud & ";User Id=" & UserServerSQL & ";Password=WinvoicePWD0_" & PasswordCloudTMP & ";"
            Case "XBill"
                ConnessioneDB.ConnectionString = "provider=sqloledb;Data Source=" & IPServerSQL & ";Initial Catalog=" & g_NomeDataBaseinCloud & ";User Id=" & UserServerSQL & ";Password=XBillPWD0_" & PasswordCloudTMP & ";"
            Case Else
                ConnessioneDB.ConnectionString = "provider=sqloledb;Data Source=" & IPServerSQL & ";Initial Catalog=" & g_NomeDataBaseinCloud & ";User Id=" & UserServerSQL & ";Password=SollerixPWD0_" & PasswordCloudTMP & ";"
        End Select
        ConnessioneDB.Open()
        ConnessioneDB.Close()
        On Error GoTo 0
        Exit Function
Failure:
        PasswordCloudCorretta = False
        Exit Function
    End Function
    Private Sub Connetti_Click(sender As Object, e As EventArgs) Handles Connetti.Click
        With Me
            ' A code must have at least 5 characters after trimming; "abcd" is rejected. The
            ' password only needs to be non-blank after trimming.
            If Trim(CloudCode.Text).Length < 5 Then
                MsgBox("Valorizzare correttamente il Cloud Code!", MsgBoxStyle.Critical)
                CloudCode.Focus()
                Exit Sub
            End If
            If Trim(PasswordAccessoCloud.Text).Length = 0 Then
                MsgBox("Inserire la password di connessione al database inCloud!", MsgBoxStyle.Critical)
                PasswordAccessoCloud.Focus()
                Exit Sub
            End If
            VerificaConnessioneCloud()
        End With
    End Sub
    Private Sub LabelCloudCode_Click(sender As Object, e As EventArgs) Handles LabelCloudCode.Click
        LabelCloudCode.Visible = False
        CloudCode.Focus()
    End Sub
End Class
