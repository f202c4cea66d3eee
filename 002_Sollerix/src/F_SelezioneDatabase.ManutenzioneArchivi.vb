' Manages the archives listed by the database selection form, where each archive is a subfolder of
' the folder in CartellaArchivi, named by DatabaseAccessSelezionato.Text and holding a dbms.mdb
' Jet file. Menu handlers rename, delete, export, import, back up and compact that subfolder, then
' call CaricaDatabaseAccess to rebuild the list so it matches the disk. Most handlers run under On
' Error Resume Next, so they clear Err before one chosen step and test Err.Number after it to
' decide whether to stop. Compaction moves dbms.mdb to a timestamped file in an ArchiviTMP folder
' under the user's roaming application data, compacts it back to the original path through JRO,
' then runs ResettaVersioneDB and FunzioniAggiuntiveDiOttimizzazione on the result. The archive
' and backup folder settings are written to the Configurazioni section of the shared configuration
' file, and the handlers refuse to make the two folders equal.
Imports System.Data.OleDb
Imports System.IO


Partial Public Class F_SelezioneDatabase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Renames the selected archive folder to the name typed in F_Password, which hands the value
    ''' back through the shared g_PasswordValore. With CartellaArchivi "C:\Dati", selection "Ditta1"
    ''' and input "Ditta2 ", the folder C:\Dati\Ditta1 is moved to C:\Dati\Ditta2, since the target
    ''' name is trimmed.
    ''' </summary>
    Private Sub RinominaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RinominaToolStripMenuItem.Click
        ' Any failure below is ignored and the next line runs, except a failed rename, such as a
        ' target name that already exists, which is reported and ends the method.
        On Error Resume Next

        ' The selection counts as valid only if its folder exists under CartellaArchivi; the other
        ' handlers repeat this same test.
        If Not Directory.Exists(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text) Then
            MsgBox("Attenzione nessun database selezionato!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' F_Password is reused as a one-line input box: a title, a proposed value (here the
        ' current name) and no password masking.
        F_Password.Titolo.Text = "Nome database:"
        F_Password.ValoreProposto.Text = DatabaseAccessSelezionato.Text
        F_Password.AbilitaPasswordChar.Checked = False
        F_Password.ShowDialog()

        ' The move runs only when the dialog leaves a non-empty value in g_PasswordValore.
        If Not g_PasswordValore = "" Then
            Err.Clear()
            Directory.Move(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text, CartellaArchivi.Text & "\" & Trim(g_PasswordValore))
            If Err.Number <> 0 Then
                MsgBox("Attenzione, impossibile rinominare il database: " & Err.Description, MsgBoxStyle.Critical)
                Exit Sub
            End If
            ScriviLogGenericoSuTXT(Date.Now & " - DBA """ & DatabaseAccessSelezionato.Text & """ rinominato in """ & g_PasswordValore & "")
        End If

        ' The list is rebuilt even when nothing was renamed, then the renamed archive is selected
        ' again by its trimmed new name.
        CaricaDatabaseAccess()

        If Not g_PasswordValore = "" Then
            SelezionaArchivio(Trim(g_PasswordValore))
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Deletes the selected archive folder with everything in it, after a Yes/No question whose
    ''' default button is No.
    ''' </summary>
    Private Sub CancellaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaToolStripMenuItem.Click
        On Error Resume Next

        If Not Directory.Exists(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text) Then
            MsgBox("Attenzione nessun database selezionato!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If MsgBox("Attenzione cancellare il database: """ & Path.GetFileNameWithoutExtension(DatabaseAccessSelezionato.Text) & """?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Err.Clear()
            ' The recursive delete can stop part way, so on failure the list is reloaded to show
            ' what is left on disk.
            Directory.Delete(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text, True)
            If Err.Number <> 0 Then
                MsgBox("Attenzione, cancellazione del database non riuscita: " & Err.Description, MsgBoxStyle.Critical)
                CaricaDatabaseAccess()
                Exit Sub
            End If
            ScriviLogGenericoSuTXT(Date.Now & " - DBA """ & DatabaseAccessSelezionato.Text & """ cancellato")
            ' Clearing the selection before reloading keeps the form from pointing at the folder
            ' just removed.
            DatabaseAccessSelezionato.Text = ""
            CaricaDatabaseAccess()

            MsgBox("Cancellazione database effettuata!", MsgBoxStyle.Information)
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Copies the selected archive folder into a folder chosen by the user, keeping its name:
    ''' exporting "Ditta1" to E:\Copie produces E:\Copie\Ditta1, and same-named files there are
    ''' overwritten because the overwrite flag is True.
    ''' </summary>
    Private Sub EsportaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsportaToolStripMenuItem.Click
        On Error Resume Next

        If Not Directory.Exists(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text) Then
            MsgBox("Attenzione nessun database selezionato!", MsgBoxStyle.Critical)
            Exit Sub
        End If


        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.Description = "Selezionare la cartella in cui esportare il database ..."
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso Not FolderBrowserDialog1.SelectedPath = "" Then
            My.Computer.FileSystem.CopyDirectory(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text, FolderBrowserDialog1.SelectedPath & "\" & DatabaseAccessSelezionato.Text, True)
            CaricaDatabaseAccess()
            ' ImpostaIconaDatabase is called with the destination parent and the archive name, in
            ' the same way the import handler calls it for CartellaArchivi.
            ImpostaIconaDatabase(FolderBrowserDialog1.SelectedPath, DatabaseAccessSelezionato.Text)

            MsgBox("Esportazione effettuata!", MsgBoxStyle.Information)
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Compacts the selected archive after confirmation. The file name is fixed, so NomeArchivio is
    ''' always "dbms" and the compaction target built later is the same path as PercorsoArchivi.
    ''' </summary>
    Private Sub OttimizzaERiparaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OttimizzaERiparaToolStripMenuItem.Click
        On Error Resume Next

        Dim JetEngine As JRO.JetEngine

        Dim PercorsoArchivi As String = CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text & "\" & "dbms.mdb"
        ' The scratch folder lives under the user's roaming application data; CreateDirectory does
        ' nothing when it already exists.
        Dim PercorsoArchiviOttimizzazione As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Sollerix\ArchiviTMP"
        Dim NomeArchivio As String = Path.GetFileNameWithoutExtension(PercorsoArchivi)
        System.IO.Directory.CreateDirectory(PercorsoArchiviOttimizzazione)

        If Not Directory.Exists(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text) Then
            MsgBox("Attenzione nessun database selezionato!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If MsgBox("Procedere con l'ottimizzazione del database: """ & DatabaseAccessSelezionato.Text & """?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' Before the archive is touched, the files at g_PercorsoDBLSollerix,
            ' g_PercorsoDBFESollerix and g_PercorsoDBNSOSollerix are deleted and the two temporary
            ' folders emptied; this happens even if the rename below then fails.
            If System.IO.File.Exists(g_PercorsoDBLSollerix) Then System.IO.File.Delete(g_PercorsoDBLSollerix)
            If System.IO.File.Exists(g_PercorsoDBFESollerix) Then System.IO.File.Delete(g_PercorsoDBFESollerix)
            If System.IO.File.Exists(g_PercorsoDBNSOSollerix) Then System.IO.File.Delete(g_PercorsoDBNSOSollerix)
            If System.IO.Directory.Exists(g_CartellaCondivisaFileTemporanei) Then CancellaContenutoCartella(g_CartellaCondivisaFileTemporanei)
            If System.IO.Directory.Exists(g_PercorsoCartellaZip) Then CancellaContenutoCartella(g_PercorsoCartellaZip)

            ' The temporary name is "dbms" followed by fourteen digits of day, month, year, hour,
            ' minute and second, so runs in different seconds never collide in ArchiviTMP.
            Dim ArchivioTemporaneo As String = PercorsoArchiviOttimizzazione & "\" & NomeArchivio & Format(Now, "ddMMyyyyHHmmss") & ".mdb"
            Err.Clear()
            ' Moving the live file away frees the original path for the compacted output. If the
            ' rename fails, nothing has been moved and the method stops before compaction.
            Rename(PercorsoArchivi, ArchivioTemporaneo)
            If Err.Number <> 0 Then
                MsgBox("Attenzione, impossibile ottimizzare il database: " & Err.Description, MsgBoxStyle.Critical)
                Exit Sub
            End If

            Dim ClassType = Type.GetTypeFromCLSID(New Guid("DE88C160-FF2C-11D1-BB6F-00C04FAE22DA"))
            ' The engine is created late-bound from the JRO.JetEngine ProgID; it reads the moved
            ' file and writes a new file at the original path.
            JetEngine = CType(CreateObject("JRO.JetEngine"), JRO.JetEngine)
            ' A failed compaction stops the method. If the original path then holds no file, the
            ' timestamped file in ArchiviTMP is moved back to it.
            JetEngine.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ArchivioTemporaneo & ";Jet OLEDB:Database Password=<PASSWORD_DATABASE>", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text & "\" & NomeArchivio & ".mdb;Jet OLEDB:Database Password=<PASSWORD_DATABASE>")
            If Err.Number <> 0 Then
                If Not File.Exists(PercorsoArchivi) Then Rename(ArchivioTemporaneo, PercorsoArchivi)
                MsgBox("Attenzione, ottimizzazione del database non riuscita!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ''Installazione e modifiche
            ResettaVersioneDB(PercorsoArchivi)
            ' Both follow-up steps work on the freshly compacted file. On success the timestamped
            ' copy is left in ArchiviTMP.
            FunzioniAggiuntiveDiOttimizzazione(PercorsoArchivi)

            ScriviLogGenericoSuTXT(Date.Now & " - DBA (" & Trim(DatabaseAccessSelezionato.Text) & ") ottimizzato")

            MsgBox("Operazione conclusa con successo, accedere al database per completare il processo di riallineamento!", MsgBoxStyle.Information)
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Runs the same compaction as the menu handler, but with no confirmation, and failures after
    ''' the selection check are written to the log instead of shown. Being Public, it can be called
    ''' from outside the form, and it relies on CartellaArchivi and DatabaseAccessSelezionato
    ''' already naming the archive to compact.
    ''' </summary>
    Public Sub OttimizzaAlRiavvio()
        On Error Resume Next

        Dim JetEngine As JRO.JetEngine

        Dim PercorsoArchivi As String = CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text & "\" & "dbms.mdb"
        Dim PercorsoArchiviOttimizzazione As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Sollerix\ArchiviTMP"
        Dim NomeArchivio As String = Path.GetFileNameWithoutExtension(PercorsoArchivi)
        System.IO.Directory.CreateDirectory(PercorsoArchiviOttimizzazione)

        If Not Directory.Exists(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text) Then
            MsgBox("Attenzione nessun database selezionato!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If System.IO.File.Exists(g_PercorsoDBLSollerix) Then System.IO.File.Delete(g_PercorsoDBLSollerix)
        If System.IO.File.Exists(g_PercorsoDBFESollerix) Then System.IO.File.Delete(g_PercorsoDBFESollerix)
        If System.IO.File.Exists(g_PercorsoDBNSOSollerix) Then System.IO.File.Delete(g_PercorsoDBNSOSollerix)
        If System.IO.Directory.Exists(g_CartellaCondivisaFileTemporanei) Then CancellaContenutoCartella(g_CartellaCondivisaFileTemporanei)
        If System.IO.Directory.Exists(g_PercorsoCartellaZip) Then CancellaContenutoCartella(g_PercorsoCartellaZip)

        Dim ArchivioTemporaneo As String = PercorsoArchiviOttimizzazione & "\" & NomeArchivio & Format(Now, "ddMMyyyyHHmmss") & ".mdb"
        Err.Clear()
        ' A failed rename is logged and ends the method with the archive untouched.
        Rename(PercorsoArchivi, ArchivioTemporaneo)
        If Err.Number <> 0 Then
            ScriviLogGenericoSuTXT(Date.Now & " - DBA (" & Trim(DatabaseAccessSelezionato.Text) & ") ottimizzazione non riuscita")
            Exit Sub
        End If

        Dim ClassType = Type.GetTypeFromCLSID(New Guid("DE88C160-FF2C-11D1-BB6F-00C04FAE22DA"))
        JetEngine = CType(CreateObject("JRO.JetEngine"), JRO.JetEngine)
        JetEngine.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ArchivioTemporaneo & ";Jet OLEDB:Database Password=<PASSWORD_DATABASE>", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text & "\" & NomeArchivio & ".mdb;Jet OLEDB:Database Password=<PASSWORD_DATABASE>")
        If Err.Number <> 0 Then
            ' The moved file is renamed back only when the original path is empty; if the
            ' compaction left a file there, the copy stays in ArchiviTMP.
            If Not File.Exists(PercorsoArchivi) Then Rename(ArchivioTemporaneo, PercorsoArchivi)
            ScriviLogGenericoSuTXT(Date.Now & " - DBA (" & Trim(DatabaseAccessSelezionato.Text) & ") ottimizzazione non riuscita")
            Exit Sub
        End If

        ''Installazione e modifiche
        ResettaVersioneDB(PercorsoArchivi)
        FunzioniAggiuntiveDiOttimizzazione(PercorsoArchivi)

        ScriviLogGenericoSuTXT(Date.Now & " - DBA (" & Trim(DatabaseAccessSelezionato.Text) & ") ottimizzato")


        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Imports a folder picked by the user as a new archive under CartellaArchivi, under a name the
    ''' user types. The picked folder must directly contain dbms.mdb.
    ''' </summary>
    Private Sub ImportaArchivioToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaArchivioToolStripMenuItem.Click
        On Error Resume Next

        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.Description = "Selezionare il database da importare ..."
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso Not FolderBrowserDialog1.SelectedPath = "" Then

            If Not System.IO.File.Exists(FolderBrowserDialog1.SelectedPath & "\dbms.mdb") Then
                MsgBox("Attenzione nessun database selezionato!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            F_Password.Titolo.Text = "Nome database:"
            F_Password.ValoreProposto.Text = ""
            F_Password.AbilitaPasswordChar.Checked = False
            F_Password.ShowDialog()

            ' Unlike the rename handler, the name is used untrimmed. ArchivioEsistente is asked
            ' first so the copy never lands in an existing archive.
            If Not g_PasswordValore = "" Then
                If ArchivioEsistente(g_PasswordValore) Then
                    MsgBox("Un database con questo nome esiste già, operazione annullata!", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' CopyDirectory is called without the overwrite flag and copies the whole picked
                ' folder, not only dbms.mdb.
                My.Computer.FileSystem.CopyDirectory(FolderBrowserDialog1.SelectedPath, CartellaArchivi.Text & "\" & g_PasswordValore)
                MsgBox("Importazione effettuata!", MsgBoxStyle.Information)
            Else
                MsgBox("Non è stato inserito alcun nome al database da importare, operazione annullata!", MsgBoxStyle.Critical)
            End If
        End If

        ' These run on every path that reaches them, including a cancelled folder dialog; the
        ' early Exit Sub paths skip them.
        CaricaDatabaseAccess()
        ImpostaIconaDatabase(CartellaArchivi.Text, DatabaseAccessSelezionato.Text)

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Copies the selected archive into the backup folder under a new name: archive "Ditta1" gives
    ''' a folder "Ditta1-Manuale" followed by the fourteen-digit timestamp, so repeated backups sit
    ''' side by side.
    ''' </summary>
    Private Sub EseguiBackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EseguiBackupToolStripMenuItem.Click
        On Error Resume Next

        Dim AppName As String = Path.GetFileNameWithoutExtension(DatabaseAccessSelezionato.Text)
        If Not Directory.Exists(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text) Then
            MsgBox("Attenzione nessun database selezionato!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        My.Computer.FileSystem.CopyDirectory(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text, PercorsoBackupArchivi.Text & "\" & AppName & "-Manuale" & Format(Now, "ddMMyyyyHHmmss"), True)

        MsgBox("Backup Eseguito", MsgBoxStyle.Information)

        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Flips the check mark by hand, then saves the resulting CheckState under BackupAutomatico and
    ''' logs and reports the new state. There is no error handler here, so a failing ScriviSuIni
    ''' stops the handler before the log and the message.
    ''' </summary>
    Private Sub BackupAutomaticoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackupAutomaticoToolStripMenuItem.Click

        If BackupAutomaticoToolStripMenuItem.Checked = True Then
            BackupAutomaticoToolStripMenuItem.Checked = False
        Else
            BackupAutomaticoToolStripMenuItem.Checked = True
        End If
        ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "BackupAutomatico", BackupAutomaticoToolStripMenuItem.CheckState, False)

        If BackupAutomaticoToolStripMenuItem.Checked = True Then
            ScriviLogGenericoSuTXT(Date.Now & " - Backup automatico dei database locali attivato")
            MsgBox("Backup automatico dei database locali attivato.", MsgBoxStyle.Information + MsgBoxStyle.DefaultButton1)
        Else
            ScriviLogGenericoSuTXT(Date.Now & " - Backup automatico dei database locali disattivato")
            MsgBox("Backup automatico dei database locali disattivato!", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1)
        End If


    End Sub


    ''' <summary>
    ''' Removes rows whose key fields are empty, on the archive just compacted. There is no
    ''' transaction, so each DELETE stands on its own. There is no error handler either: a failing
    ''' statement ends the method after closing the connection, which skips the remaining deletes
    ''' and the file removals, and the caller goes on with its next line.
    ''' </summary>
    Sub FunzioniAggiuntiveDiOttimizzazione(ByVal PercorsoArchivio As String)

        'Apertura della connessione
        Dim cn As New OleDbConnection
        ' One command object serves every DELETE below, with its text and connection set again
        ' before each execution.
        Dim cm As New OleDbCommand

        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & PercorsoArchivio & ";Jet OLEDB:Database Password=<PASSWORD_DATABASE>"
        ' Open is outside the Try, so if it fails there is no connection to close and the Finally
        ' is not entered.
        cn.Open()
        Try

        '**************************************************************************************************

        Dim SQL As String

        '''''''''Eliminazione articoli inseriti con codice vuoto----------------------------
        SQL = "DELETE FROM TabellaArticoli where Codice = '' or isnull(Codice) "
        cm.CommandText = SQL
        cm.Connection = cn
        ' Jet's isnull() is needed alongside = '' because a comparison with Null is never true.
        cm.ExecuteNonQuery()
        'Disposing...
        cm.Dispose()

        '''''''''Eliminazione articoli inseriti con codice vuoto----------------------------
        SQL = "DELETE FROM TabellaMagazziniAssociataArticoli where CodiceArticoloAssociato = '' or isnull(CodiceArticoloAssociato) "
        cm.CommandText = SQL
        cm.Connection = cn
        cm.ExecuteNonQuery()
        'Disposing...
        cm.Dispose()

        '''''''''Eliminazione Lotti associati ad articoli non più esistenti----------------------------
        SQL = "DELETE FROM TabellaLotti where (IndiceArticoloAssociato = 0 or isnull(IndiceArticoloAssociato)) and (CodiceArticoloAssociato = '' or isnull(CodiceArticoloAssociato)) "
        cm.CommandText = SQL
        cm.Connection = cn
        cm.ExecuteNonQuery()
        'Disposing...
        cm.Dispose()

        '''''''''Eliminazione causali generiche del documento----------------------------
        SQL = "DELETE FROM TabellaVariabili where LEFT(NomeVariabile,34) = 'F_EsportazioneXML_CausaleDocumento' and (ValoreString = '' or isnull(ValoreString)) "
        cm.CommandText = SQL
        cm.Connection = cn
        ' Compares the first 34 characters of NomeVariabile with the literal and removes the match
        ' only when ValoreString is empty or Null.
        cm.ExecuteNonQuery()
        'Disposing...
        cm.Dispose()


        '''''''''Eliminazione dati di sezione altri dati non abilitati----------------------------
        SQL = "DELETE FROM TabellaVariabili where LEFT(NomeVariabile,51) = 'F_EsportazioneXML_AbilitaSezioneAltriDatiGestionali' and ValoreInteger = 0 "
        cm.CommandText = SQL
        cm.Connection = cn
        ' Here the test is ValoreInteger = 0 on a 51-character prefix; a Null ValoreInteger does
        ' not match.
        cm.ExecuteNonQuery()
        'Disposing...
        cm.Dispose()

        '''''''''Eliminazione tipologie diario presenza non specificate----------------------------
        SQL = "DELETE FROM TabellaTipologieDiarioPresenze where Tipologia = '' or isnull(Tipologia) "
        cm.CommandText = SQL
        cm.Connection = cn
        ' The presence types table is cleaned first, then the presence diary, both of rows with an
        ' empty or Null Tipologia.
        cm.ExecuteNonQuery()
        'Disposing...
        cm.Dispose()

        '''''''''Eliminazione diario presenza con tipologia non specificata----------------------------
        SQL = "DELETE FROM TabellaDiarioPresenze where Tipologia = '' or isnull(Tipologia) "
        cm.CommandText = SQL
        cm.Connection = cn
        cm.ExecuteNonQuery()
        'Disposing...
        cm.Dispose()

        '''''''''Eliminazione anagrafiche con codice non specificato----------------------------
        SQL = "DELETE FROM TabellaAnagrafiche where Codice = '' or Trim(RagioneSociale) = '' "
        cm.CommandText = SQL
        cm.Connection = cn
        ' Unlike the other deletes there is no isnull test, so a row is removed only when Codice
        ' is the empty string or the trimmed RagioneSociale is; Null values in either column do
        ' not match.
        cm.ExecuteNonQuery()
        'Disposing...
        cm.Dispose()

        '''''''''Eliminazioni dei codici a barre non più  associati e con articoli non esistenti
        SQL = "DELETE FROM TabellaCodiciABarre where IndiceArticoloAssociatoOK = 0 or isnull(IndiceArticoloAssociatoOK) "

        cm.CommandText = SQL
        cm.Connection = cn
        ' Barcodes whose IndiceArticoloAssociatoOK is 0 or Null are dropped.
        cm.ExecuteNonQuery()
        'Disposing...
        cm.Dispose()
        '**************************************************************************************************


        Finally
            'Chiusura della connessione
            cn.Close()
        End Try

        'Cancellazioni file di configurazione
        If (File.Exists(g_CartellaCondivisa & "\ResizeForm.ini")) Then
            ' Each ini file in the shared folder is checked before deletion, so a missing one is
            ' simply skipped.
            File.Delete(g_CartellaCondivisa & "\ResizeForm.ini")
        End If
        If (File.Exists(g_CartellaCondivisa & "\ResizeFormAnalisi.ini")) Then
            File.Delete(g_CartellaCondivisa & "\ResizeFormAnalisi.ini")
        End If
        If (File.Exists(g_CartellaCondivisa & "\ResizeFormDiarioPresenze.ini")) Then
            File.Delete(g_CartellaCondivisa & "\ResizeFormDiarioPresenze.ini")
        End If
        If (File.Exists(g_CartellaCondivisa & "\ResizeFormIniziale.ini")) Then
            File.Delete(g_CartellaCondivisa & "\ResizeFormIniziale.ini")
        End If

    End Sub

    ''' <summary>
    ''' Changes the archive folder. If the chosen folder itself holds dbms.mdb, the user picked an
    ''' archive instead of the folder of archives, so its parent is used: choosing D:\Archivi\Ditta1
    ''' sets D:\Archivi.
    ''' </summary>
    Private Sub CambiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiaToolStripMenuItem.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso Not FolderBrowserDialog1.SelectedPath = "" Then
            Dim NuovaCartella As String = FolderBrowserDialog1.SelectedPath
            If File.Exists(NuovaCartella & "\dbms.mdb") Then
                NuovaCartella = Path.GetDirectoryName(NuovaCartella)
            End If

            ' The clash with the backup folder is checked with a plain string comparison on the
            ' final path.
            If PercorsoBackupArchivi.Text = NuovaCartella Then
                MsgBox("Attenzione, la cartella dei database e quella dei backup non possono coincidere!", MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1)
                Exit Sub
            End If

            CartellaArchivi.Text = NuovaCartella
            ' The new path is saved under PercorsoDB and the selection cleared, since it named a
            ' folder under the old path.
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "PercorsoDB", CartellaArchivi.Text, False)

            DatabaseAccessSelezionato.Text = ""
            CaricaDatabaseAccess()
            ScriviLogGenericoSuTXT(Date.Now & " - Modificato percorso cartella archivi")

            CaricaDatabaseAccess()
        End If
    End Sub

    ''' <summary>
    ''' Resets the archive folder to g_PercorsoBaseDataBase, refusing when the backup folder already
    ''' equals that default; the log line is written before the change.
    ''' </summary>
    Private Sub ReimpostaPredefinitoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReimpostaPredefinitoToolStripMenuItem.Click
        If PercorsoBackupArchivi.Text = g_PercorsoBaseDataBase Then
            MsgBox("Attenzione, la cartella dei database e quella dei backup non possono coincidere!", MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1)
            Exit Sub
        End If

        ScriviLogGenericoSuTXT(Date.Now & " - Reimpostato percorso predefinito cartella archivi")
        CartellaArchivi.Text = g_PercorsoBaseDataBase
        ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "PercorsoDB", CartellaArchivi.Text, False)

        DatabaseAccessSelezionato.Text = ""
        CaricaDatabaseAccess()

        CaricaDatabaseAccess()
    End Sub

    ''' <summary>
    ''' Changes the backup folder, refusing a path equal to the current archive folder, and saves it
    ''' under PercorsoBackupArchivi.
    ''' </summary>
    Private Sub CambiaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiaToolStripMenuItem1.Click
        Dim EsitoDialogo As System.Windows.Forms.DialogResult = FolderBrowserDialog1.ShowDialog()
        FolderBrowserDialog1.ShowNewFolderButton = False
        If EsitoDialogo = System.Windows.Forms.DialogResult.OK AndAlso Not FolderBrowserDialog1.SelectedPath = "" Then
            If CartellaArchivi.Text = FolderBrowserDialog1.SelectedPath Then
                MsgBox("Attenzione, la cartella dei database e quella dei backup non possono coincidere!", MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1)
                Exit Sub
            End If
            ScriviLogGenericoSuTXT(Date.Now & " - Modificato percorso cartella backup")
            PercorsoBackupArchivi.Text = FolderBrowserDialog1.SelectedPath
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "PercorsoBackupArchivi", PercorsoBackupArchivi.Text, False)
        End If
    End Sub

    ''' <summary>
    ''' Resets the backup folder to g_PercorsoBaseBackup unless the archive folder already equals
    ''' it.
    ''' </summary>
    Private Sub ReimpostaPredefinitoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReimpostaPredefinitoToolStripMenuItem1.Click
        If CartellaArchivi.Text = g_PercorsoBaseBackup Then
            MsgBox("Attenzione, la cartella dei database e quella dei backup non possono coincidere!", MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1)
            Exit Sub
        End If

        ScriviLogGenericoSuTXT(Date.Now & " - Reimpostato percorso predefinito cartella dei backup")
        PercorsoBackupArchivi.Text = g_PercorsoBaseBackup
        ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "PercorsoBackupArchivi", PercorsoBackupArchivi.Text, False)
    End Sub


End Class
