' Drives the archive-selection window. On load it creates the working folders and picks the
' last-used database type, and ImpostaForm then fills the panel for that type: MS Access archive
' folders, a local SQL Server, or a cloud code. For Access, each archive is a subfolder of
' CartellaArchivi that holds dbms.mdb and Configurazioni.ini. CaricaDatabaseAccess lists those
' folders into DatabaseAccessSelezionato, which SelezionaArchivio and ArchivioEsistente then
' search by name, ignoring case. CaricaFileTrovatiInCartella, ProcessDir and ProcessFile scan the
' archive folder tree into ElencoFileFtt, and RiallineaDatabaseFtt turns each listed file into the
' archive folder layout.
Imports System.IO

Partial Public Class F_SelezioneDatabase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes the shared connection and ignores any error from doing so. It then ends the whole
    ''' application with End, rather than just closing this form.
    ''' </summary>
    Private Sub Esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esci.Click
        'Chiude la connessione col DB e pulisce la memoria riservata al programma
        On Error Resume Next
        If ConnessioneDB.State = ConnectionState.Open Then ConnessioneDB.Close()

        End
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Entry point of the file scan. Errors are trapped only here, so an error anywhere in the
    ''' recursive ProcessDir/ProcessFile chain (for example an unreadable folder) stops the scan at
    ''' that point. ElencoFileFtt keeps the files added before the error.
    ''' </summary>
    Sub CaricaFileTrovatiInCartella(ByVal EstensioneFile As String)
        On Error Resume Next
        ProcessDir(CartellaArchivi.Text, EstensioneFile)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first. The files of a folder are passed to ProcessFile before any of
    ''' its subfolders are visited, so ElencoFileFtt lists each folder's files ahead of those of its
    ''' children.
    ''' </summary>
    Sub ProcessDir(ByVal Dir As String, ByVal EstensioneFileTMP As String)
        'Processa tutti i files che si trovano nella cartella
        Dim Files() As String = Directory.GetFiles(Dir)
        Dim file As String
        For Each file In Files
            'Controllo estensione
            Call ProcessFile(file, EstensioneFileTMP)
        Next file

        'Processa tutti i percorsi delle sottocartelle
        Dim subDirs() As String = Directory.GetDirectories(Dir)
        Dim subDir As String
        For Each subDir In subDirs
            ProcessDir(subDir, EstensioneFileTMP)
        Next subDir
    End Sub

    ''' <summary>
    ''' An empty extension adds every existing file. Otherwise only files with exactly that
    ''' extension are added, except the one named "Database" plus the extension. For example, with
    ''' ".xyz", "C:\A\Negozio.xyz" is added but "C:\A\Database.xyz" and "C:\A\Negozio.txt" are not.
    ''' </summary>
    Sub ProcessFile(ByVal FilePath As String, ByVal EstensioneFileTMP As String)
        'Aggiunge il file all'elenco dei database trovati
        If File.Exists(FilePath) Then
            ' FileInfo.Extension includes the leading dot, so EstensioneFileTMP must be passed
            ' with it (".xyz", not "xyz") for any file to match.
            Dim TrovatoFileDBMS As New FileInfo(FilePath)
            'Se deve controllare l'estensione
            If EstensioneFileTMP <> "" Then
                'Se ha trovato il file col giusto nome, lo inserisce nell'elenco dei database trovati
                If TrovatoFileDBMS.Extension = EstensioneFileTMP And TrovatoFileDBMS.Name <> "Database" & EstensioneFileTMP Then ElencoFileFtt.Items.Add(FilePath)
            Else
                ElencoFileFtt.Items.Add(FilePath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts each file found by the scan into the folder layout that CaricaDatabaseAccess
    ''' recognises: a folder named after the file, the file renamed to dbms.mdb inside it, an
    ''' Allegati subfolder, and a Configurazioni.ini seeded from the shared configuration. A file
    ''' whose target folder already exists is left where it is, so a second run moves nothing again.
    ''' </summary>
    Sub RiallineaDatabaseFtt()
        Dim NomeDirectory As String
        Dim MagazzinoPredefinitoTMP As String
        For TempInt1 As Integer = 0 To ElencoFileFtt.Items.Count - 1
            Dim TrovatoFileDBMS As New FileInfo(ElencoFileFtt.Items(TempInt1).ToString)
            ' The folder name is the file name minus its last four characters, which assumes a dot
            ' plus a three-letter extension. For example, "Negozio.xyz" (11 characters) gives
            ' Mid(..., 1, 7) = "Negozio". The folder is always created directly under
            ' CartellaArchivi, even for files found in deeper subfolders.
            NomeDirectory = Trim(Mid(TrovatoFileDBMS.Name, 1, Len(TrovatoFileDBMS.Name) - 4))

            ' This existence check keeps an existing archive folder with the same name from being
            ' overwritten or merged with the moved file.
            If Not Directory.Exists(CartellaArchivi.Text & "\" & NomeDirectory) Then
                'Crea la cartella
                Directory.CreateDirectory(CartellaArchivi.Text & "\" & NomeDirectory)
                'Sposta il file
                File.Move(ElencoFileFtt.Items(TempInt1).ToString, CartellaArchivi.Text & "\" & NomeDirectory & "\" & "dbms.mdb")
                'Crea la sottocartella Allegati
                Directory.CreateDirectory(CartellaArchivi.Text & "\" & NomeDirectory & "\" & "Allegati")
                'Inserisce il codice magazzino predefinito
                MagazzinoPredefinitoTMP = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "CodiceMagazzinoPredefinito", "", False)
                ' Each of the three settings copies the value from the shared configuration file
                ' when that value is non-empty. Otherwise it writes a fixed fallback: "01" for the
                ' warehouse code, "Magazzino 01" for the warehouse, and "Amministratore" for the
                ' start-up user. One variable is reused for all three reads.
                If MagazzinoPredefinitoTMP <> "" Then
                    ScriviSuIni(CartellaArchivi.Text & "\" & NomeDirectory & "\Configurazioni.ini", "Configurazioni", "CodiceMagazzinoPredefinito", MagazzinoPredefinitoTMP, False)
                Else
                    ScriviSuIni(CartellaArchivi.Text & "\" & NomeDirectory & "\Configurazioni.ini", "Configurazioni", "CodiceMagazzinoPredefinito", "01", False)
                End If
                'Inserisce il magazzino predefinito
                MagazzinoPredefinitoTMP = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "MagazzinoPredefinito", "", False)
                If MagazzinoPredefinitoTMP <> "" Then
                    ScriviSuIni(CartellaArchivi.Text & "\" & NomeDirectory & "\Configurazioni.ini", "Configurazioni", "MagazzinoPredefinito", MagazzinoPredefinitoTMP, False)
                Else
                    ScriviSuIni(CartellaArchivi.Text & "\" & NomeDirectory & "\Configurazioni.ini", "Configurazioni", "MagazzinoPredefinito", "Magazzino 01", False)
                End If
                'Inserisce l'utente predefinito
                MagazzinoPredefinitoTMP = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "UtenteAvvio", "UtenteAvvio", "", False)
                If MagazzinoPredefinitoTMP <> "" Then
                    ScriviSuIni(CartellaArchivi.Text & "\" & NomeDirectory & "\Configurazioni.ini", "UtenteAvvio", "UtenteAvvio", MagazzinoPredefinitoTMP, False)
                Else
                    ScriviSuIni(CartellaArchivi.Text & "\" & NomeDirectory & "\Configurazioni.ini", "UtenteAvvio", "UtenteAvvio", "Amministratore", False)
                End If
                'Imposta l'icona del database
                ImpostaIconaDatabase(CartellaArchivi.Text, NomeDirectory)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Closing this window ends the application, after closing the shared connection, unless
    ''' FormPrimoAvvioAperto is set. In that case only the form closes.
    ''' </summary>
    Private Sub F_SelezioneDatabase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not FormPrimoAvvioAperto Then
            If ConnessioneDB.State = ConnectionState.Open Then ConnessioneDB.Close()
            End
        End If
    End Sub

    ''' <summary>
    ''' Errors in the steps before the first On Error Resume Next jump to ErroreLoad, which exits
    ''' without any message, so the remaining set-up is skipped.
    ''' </summary>
    Private Sub F_SelezioneDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErroreLoad

        Width = 694
        Height = 252
        ' Centres the fixed-size form vertically in the primary screen's working area, then raises
        ' it by 50 pixels. For a working area 1040 high, Top = 520 - 126 - 50 = 344.
        Top = Screen.PrimaryScreen.WorkingArea.Height / 2 - Height / 2 - 50

        ' The icon is read from icona.ico beside the executable. Because g_IconaFormImposta is
        ' global, an icon loaded earlier is still applied even if the file has since been removed.
        If File.Exists(Application.StartupPath & "\icona.ico") Then
            g_IconaForm = New Icon(Application.StartupPath & "\icona.ico")
            g_IconaFormImposta = True
        End If
        If g_IconaFormImposta Then Icon = g_IconaForm

        ' These global flags and values are reset every time this form loads, before anything
        ' below reads them.
        g_Attivato = False
        g_Versione = "10.2.8"
        g_VersioneApp = "9.0.0"
        g_DataEseguibile = DateSerial(2023, 7, 17)
        g_GiorniAvvisoAggiornamenti = 90
        g_PrimoAvvio = True
        g_DataFinePeriodoTestCloud = "09/06/2014"

        'Creo delle cartelle di lavoro se non sono presenti
        If Not Directory.Exists(g_PercorsoBaseDataBase) Then Directory.CreateDirectory(g_PercorsoBaseDataBase)
        ' Each working folder is created only when missing. Directory.CreateDirectory also creates
        ' any missing parent folders along the path.
        If Not Directory.Exists(g_PercorsoBaseBackup) Then Directory.CreateDirectory(g_PercorsoBaseBackup)
        If Not Directory.Exists(g_CartellaCondivisa) Then Directory.CreateDirectory(g_CartellaCondivisa)
        If Not Directory.Exists(g_CartellaCondivisaFileTemporanei) Then Directory.CreateDirectory(g_CartellaCondivisaFileTemporanei)
        If Not Directory.Exists(g_CartellaImmaginieSollerix) Then Directory.CreateDirectory(g_CartellaImmaginieSollerix)
        If Not Directory.Exists(g_PercorsoCartella2CSol) Then Directory.CreateDirectory(g_PercorsoCartella2CSol)
        If Not Directory.Exists(g_PercorsoCartella2CSolFileDaInviareTemp) Then Directory.CreateDirectory(g_PercorsoCartella2CSolFileDaInviareTemp)
        If Not Directory.Exists(g_PercorsoCartella2CSolFileDaCaricareTemp) Then Directory.CreateDirectory(g_PercorsoCartella2CSolFileDaCaricareTemp)
        If Not Directory.Exists(g_PercorsoCartellaZip) Then Directory.CreateDirectory(g_PercorsoCartellaZip)
        If Not Directory.Exists(g_PercorsoBaseBackupManuali) Then Directory.CreateDirectory(g_PercorsoBaseBackupManuali)
        If Not Directory.Exists(g_CartellaTemporaneaBackupManuali) Then Directory.CreateDirectory(g_CartellaTemporaneaBackupManuali)

        StringaConnessioneDBLSollerix = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_PercorsoDBLSollerix & ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>"
        ' The connection string is assigned only while ConnessioneDBLSollerix is closed, because
        ' an open OleDb connection rejects changes to ConnectionString.
        If ConnessioneDBLSollerix.State = ConnectionState.Closed Then ConnessioneDBLSollerix.ConnectionString = StringaConnessioneDBLSollerix

        Text = "Sollerix   v" & g_Versione

        PaginaCaricata = False
        WebBrowserIP.Navigate("https://www.gestionale.example/services/cloudhost")
        OttieniCloudCode.Text = "» Ottieni"
        RinnovaOraToolStripMenuItem.Visible = False

        'Controlla che non esista sotto system.mdb, che è stato usato in passato come database di manutenzione credenziali login
        On Error Resume Next
        ' Errors from the deletion are ignored, and File.Delete does nothing when the file is
        ' absent.
        File.Delete(Application.StartupPath & "\system.mdb")
        On Error GoTo 0

        'Controlla l'esistenza dell'immagine TMP
        On Error Resume Next
        If File.Exists(g_CartellaCondivisa & "\immagineTMP.bmp") Then File.Delete(g_CartellaCondivisa & "\immagineTMP.bmp")
        On Error GoTo 0

        'Eseguo dei controlli sull'installazione
        If Not File.Exists(g_CartellaCondivisa & "\" & g_FileConfigurazioni) Then
            ' When the shared configuration file is missing, it is first given BackupAutomatico=1,
            ' so the Backup menu item that ImpostaForm reads from this key starts checked.
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "BackupAutomatico", "1", False)
        End If

        'Imposta il campo combo del database da utilizzare
        Select Case LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "TipoDBUltimoAccesso", "", False)
            ' Both the older stored values ("Locale", "SQLLocale") and the display names are
            ' accepted. Anything else, including a missing key, falls back to MS Access. The
            ' resulting combo text is what ImpostaForm switches on.
            Case "Locale", "MS Access"
                TipoDatabase.Text = "MS Access"
                ImmagineDatabase.Image = ImmagineLocale.Image
            Case "SQLLocale", "MS SQL Server"
                TipoDatabase.Text = "MS SQL Server"
                ImmagineDatabase.Image = ImmagineSQLLocale.Image
            Case "inCloud"
                TipoDatabase.Text = "inCloud"
                ImmagineDatabase.Image = ImmagineCloud.Image
            Case Else
                TipoDatabase.Text = "MS Access"
                ImmagineDatabase.Image = ImmagineLocale.Image
        End Select

        ControlloConfigurazioniWindowsErrate()

        'Imposta il focus sul comando di accesso
        CommandAccedi.Focus()

        Exit Sub
ErroreLoad:
    End Sub

    ''' <summary>
    ''' Rebuilds the connection panel for the type shown in TipoDatabase. TipoDB gets "Access",
    ''' "SQLLocale" or "SQL", the matching group box moves to (286, 19) and becomes the only visible
    ''' one, and the menu items follow the type. CommandAccedi is disabled first, and only the
    ''' Access branch re-enables it here, when an archive is selected.
    ''' </summary>
    Sub ImpostaForm()
        Dim DirectoryDB() As String

        CommandAccedi.Enabled = False
        RinnovaOraToolStripMenuItem.Visible = False

        Select Case TipoDatabase.Text
            Case "MS Access"
                TipoDB = "Access"
                GroupBoxParametriConnessioneAccess.Location = New Point(286, 19)
                'Se la creazione iniziale del database non è ancora stata eseguita, crea il database con l'azienda iniziale demo 1
                If LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "CreazioneDatabase", "", False) <> "Eseguita" Then
                    'MEM Se la directory di lavoro non ha directory presenti al suo interno crea il database di prova Azienda 1
                    DirectoryDB = Directory.GetDirectories(g_PercorsoBaseDataBase)
                    ' First-run creation happens only while CreazioneDatabase is not "Eseguita"
                    ' and the base folder has no subfolders. If subfolders already exist, nothing
                    ' is created and the flag stays unset, so this check repeats on every call.
                    If DirectoryDB.Length = 0 Then
                        Directory.CreateDirectory(g_PercorsoBaseDataBase & "\" & g_NomeBaseDataBase)
                        Directory.CreateDirectory(g_PercorsoBaseDataBase & "\" & g_NomeBaseDataBase & "\" & "Allegati")
                        F_CreazioneAggiornamentoDB.Show()
                        ' On the same dbms.mdb, the empty database is created first, then default
                        ' rows are inserted, then the update pass runs. F_CreazioneAggiornamentoDB
                        ' stays shown as a progress window throughout these steps.
                        F_CreazioneAggiornamentoDB.CreaDatabase(g_PercorsoBaseDataBase & "\" & g_NomeBaseDataBase, "dbms.mdb", "Creazione", False)
                        F_CreazioneAggiornamentoDB.Label3.Text = "Inserimento dati in corso ..."
                        F_CreazioneAggiornamentoDB.Label3.Refresh()
                        InserisciParametriDefaultArchivio("Tutti", g_PercorsoBaseDataBase & "\" & g_NomeBaseDataBase & "\" & "dbms.mdb", "Temporanea", False)
                        ' The default rows leave fields empty that only the update fills (LogoFull, which
                        ' every print compares with 0), so the new archive is updated once.
                        F_CreazioneAggiornamentoDB.CreaDatabase(g_PercorsoBaseDataBase & "\" & g_NomeBaseDataBase, "dbms.mdb", "Aggiornamento", False)
                        ' The Configurazioni.ini defaults go into the Azienda1 folder. The
                        ' creation flag is written last, so it is recorded only after every
                        ' earlier step has run without raising an error.
                        F_CreazioneAggiornamentoDB.Close()
                        'MEM Inserisce il codice magazzino predefinito
                        ScriviSuIni(g_PercorsoBaseDataBase & "\Azienda1\Configurazioni.ini", "Configurazioni", "CodiceMagazzinoPredefinito", "01", False)
                        'MEM Inserisce il magazzino predefinito
                        ScriviSuIni(g_PercorsoBaseDataBase & "\Azienda1\Configurazioni.ini", "Configurazioni", "MagazzinoPredefinito", "Magazzino 01", False)
                        'MEM Inserisce l'utente predefinito
                        ScriviSuIni(g_PercorsoBaseDataBase & "\Azienda1\Configurazioni.ini", "UtenteAvvio", "UtenteAvvio", "Amministratore", False)
                        'MEM Segna come eseguita la creazione del database
                        ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "CreazioneDatabase", "Eseguita", False)
                    End If
                End If

                ' Each empty stored value falls back to the base backup path, the base database
                ' folder, or the base archive name, so the panel always has a folder to list.
                CartellaArchivi.Text = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "PercorsoDB", "", False)
                NomeDBLocaleUltimoAccesso = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "NomeDB", "", False)
                PercorsoBackupArchivi.Text = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "PercorsoBackupArchivi", "", False)
                If PercorsoBackupArchivi.Text = "" Then PercorsoBackupArchivi.Text = g_PercorsoBaseBackup
                If CartellaArchivi.Text = "" Then CartellaArchivi.Text = g_PercorsoBaseDataBase
                If NomeDBLocaleUltimoAccesso = "" Then NomeDBLocaleUltimoAccesso = g_NomeBaseDataBase

                ' Val turns an empty or non-numeric value into 0 before CInt, so a missing key
                ' reaches Converti10 the same way as "0".
                BackupAutomaticoToolStripMenuItem.Checked = Converti10(CInt(Val(LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "BackupAutomatico", "", False))))

                ' CaricaDatabaseAccess relies on CartellaArchivi and NomeDBLocaleUltimoAccesso
                ' being set just above. It leaves DatabaseAccessSelezionato.Text empty when no
                ' folder qualifies as an archive, which is what the Accedi check tests.
                CaricaDatabaseAccess()
                ImpostaIconaDatabase(CartellaArchivi.Text, DatabaseAccessSelezionato.Text)
                If DatabaseAccessSelezionato.Text <> "" Then CommandAccedi.Enabled = True

                GroupBoxParametriConnessioneAccess.Visible = True
                GroupBoxParametriConnessioneSQLLocale.Visible = False
                GroupBoxParametriConnessioneCloud.Visible = False
                ManutenzioneArchiviToolStripMenuItem.Visible = True
                RecuperoPasswordCloudToolStripMenuItem.Visible = False
                OttimizzazioneDatabaseCloudSQL.Visible = False

            Case "MS SQL Server"
                TipoDB = "SQLLocale"
                GroupBoxParametriConnessioneSQLLocale.Location = New Point(286, 19)

                IndirizzoSQLLocale.Text = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "SQLServerLocale", "IndirizzoSQLLocale", "", False)
                PortaSQLLocale.Text = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "SQLServerLocale", "PortaSQLLocale", "", False)
                NomeDatabaseSQLLocale.Text = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "SQLServerLocale", "NomeDatabaseSQLLocale", "", False)
                UtenteSQLLocale.Text = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "SQLServerLocale", "UtenteSQLLocale", "", False)
                PasswordSQLLocale.Text = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "SQLServerLocale", "PasswordSQLLocale", "", False)

                ' The connection-test timer starts only when all five fields are non-blank after
                ' trimming.
                If Trim(IndirizzoSQLLocale.Text) <> "" And Trim(PortaSQLLocale.Text) <> "" And Trim(NomeDatabaseSQLLocale.Text) <> "" And Trim(UtenteSQLLocale.Text) <> "" And Trim(PasswordSQLLocale.Text) <> "" Then
                    TimerTestConnessioneSQLLocale.Enabled = True
                    TimerTestConnessioneSQLLocale.Start()
                End If

                GroupBoxParametriConnessioneAccess.Visible = False
                GroupBoxParametriConnessioneSQLLocale.Visible = True
                GroupBoxParametriConnessioneCloud.Visible = False
                ManutenzioneArchiviToolStripMenuItem.Visible = False
                RecuperoPasswordCloudToolStripMenuItem.Visible = False
                OttimizzazioneDatabaseCloudSQL.Visible = True

            Case "inCloud"
                TipoDB = "SQL"
                GroupBoxParametriConnessioneCloud.Location = New Point(286, 19)

                CaricaCloudCode()
                ' The last-used cloud code is restored only if it is still in the list loaded by
                ' CaricaCloudCode. A stored non-blank password is filled in and its box is locked.
                ' Otherwise focus goes to the code field for manual entry.
                If EsistenzaCloudCodeInElenco(LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "CloudCode", "UltimoAccesso", "", False)) Then
                    CloudCode.Text = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "CloudCode", "UltimoAccesso", "", False)
                    PasswordAccessoCloud.Text = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "CloudCode", "Password", "", False)
                    If Trim(PasswordAccessoCloud.Text) <> "" Then PasswordAccessoCloud.Enabled = False
                Else
                    CloudCode.Focus()
                End If

                ' Timer1 starts only when a code was restored, and CommandAccedi stays disabled in
                ' this branch.
                If CloudCode.Text <> "" Then Timer1.Start()

                CommandAccedi.Enabled = False

                GroupBoxParametriConnessioneAccess.Visible = False
                GroupBoxParametriConnessioneSQLLocale.Visible = False
                GroupBoxParametriConnessioneCloud.Visible = True
                ManutenzioneArchiviToolStripMenuItem.Visible = False
                RecuperoPasswordCloudToolStripMenuItem.Visible = True
                OttimizzazioneDatabaseCloudSQL.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the archive list from scratch on each call, so folders deleted since the last load
    ''' disappear. A subfolder of CartellaArchivi counts as an archive only if it holds both
    ''' dbms.mdb and Configurazioni.ini. Errors, such as a missing archive folder, are ignored and
    ''' leave the list as far as it was built.
    ''' </summary>
    Sub CaricaDatabaseAccess()
        On Error Resume Next
        Dim Elemento As Integer
        Dim DatabaseSelezionato As Boolean
        'MEM elimina e ricarica i database presenti per rilevare eventuali cancellazioni successive
        DatabaseAccessSelezionato.Items.Clear()

        Dim tempCartella As New DirectoryInfo(CartellaArchivi.Text)
        Dim listadir() As DirectoryInfo = tempCartella.GetDirectories
        Dim VoceArchivio As ListViewItem
        Dim info As DirectoryInfo

        For Each info In listadir
            VoceArchivio = New ListViewItem(info.Name, 0)

            'MEM se trova la Cartella con dentro il giusto file dbms.mdb lo aggiunge ai database
            If File.Exists(info.FullName & "\dbms.mdb") And File.Exists(info.FullName & "\Configurazioni.ini") Then DatabaseAccessSelezionato.Items.Add(info.Name)
        Next

        For Elemento = 0 To DatabaseAccessSelezionato.Items.Count - 1
            Dim DatabaseAccessOra As String
            DatabaseAccessOra = DatabaseAccessSelezionato.Items(Elemento).ToString

            ' Names are compared in upper case, so a stored last access of "azienda1" matches the
            ' folder "Azienda1". The combo text then takes the stored spelling.
            If UCase(DatabaseAccessOra) = UCase(NomeDBLocaleUltimoAccesso) Then
                DatabaseAccessSelezionato.Text = NomeDBLocaleUltimoAccesso
                DatabaseSelezionato = True
                Exit For
            End If
        Next

        'MEM Se non è riuscito a trovare e caricare il DB scelto all'avvio e ci sono altri DB accessibili, carica il primo che trova
        If Not DatabaseSelezionato And DatabaseAccessSelezionato.Items.Count > 0 Then
            ' When the last-used archive is not in the list, this loop exits on its first pass, so
            ' the first listed folder is selected.
            For Elemento = 0 To DatabaseAccessSelezionato.Items.Count - 1
                DatabaseAccessSelezionato.Text = DatabaseAccessSelezionato.Items(Elemento).ToString
                Exit For
            Next
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Case-insensitive search of the loaded list. On a match, both the combo text and
    ''' SelectedIndex are set to that row. When nothing matches, the current selection is left
    ''' unchanged.
    ''' </summary>
    Sub SelezionaArchivio(ByVal NomeArchivioTMP As String)
        Dim Elemento As Integer
        Dim DatabaseAccessOra As String
        For Elemento = 0 To DatabaseAccessSelezionato.Items.Count - 1
            DatabaseAccessOra = DatabaseAccessSelezionato.Items(Elemento).ToString
            If UCase(DatabaseAccessOra) = UCase(NomeArchivioTMP) Then
                DatabaseAccessSelezionato.Text = NomeArchivioTMP
                'MEM seleziona la riga trovata
                DatabaseAccessSelezionato.SelectedIndex = Elemento
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checks the name against DatabaseAccessSelezionato, not the disk, so the answer is only as
    ''' current as the last CaricaDatabaseAccess call. Case is ignored, and the whole list is
    ''' scanned even after a match.
    ''' </summary>
    Function ArchivioEsistente(ByVal NomeArchivio As String) As Boolean
        Dim Elemento As Integer
        Dim DatabaseAccessOra As String
        ArchivioEsistente = False

        For Elemento = 0 To DatabaseAccessSelezionato.Items.Count - 1
            DatabaseAccessOra = DatabaseAccessSelezionato.Items(Elemento).ToString
            If UCase(DatabaseAccessOra) = UCase(NomeArchivio) Then ArchivioEsistente = True
        Next
    End Function

    ''' <summary>
    ''' The dialog is modal, so focus returns to CommandAccedi only after it closes. This handler
    ''' does not reload the archive list itself.
    ''' </summary>
    Private Sub CreaNuovoArchivioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreaNuovoArchivioToolStripMenuItem.Click
        F_CreaNuovoArchivio.ShowDialog()
        'Imposta il focus sul comando di accesso
        CommandAccedi.Focus()
    End Sub
End Class
