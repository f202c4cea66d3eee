Imports System.Xml
Imports System.Data.OleDb
Imports System.Resources
Imports System.IO

Partial Public Class F_SelezioneDatabase
    Inherits System.Windows.Forms.Form

    Private Sub BloccaSezioneManutenzioneArchiviToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BloccaSezioneManutenzioneArchiviToolStripMenuItem.Click
        Dim PSW1 As String
        Dim PSW2 As String
        Dim PSW As String

        If BloccaSezioneManutenzioneArchiviToolStripMenuItem.Text = "Blocca sezione ""Manutenzione Database""" Then
            'Abilito la password per accedere alla sezione in oggetto

            'Eseguo i controlli sulle password inserite
            PSW1 = InputBox("Inserire Password:", "Password sezione ""Manutenzione Database""", "")
            PSW1 = Trim(PSW1)
            If Len(PSW1) < 6 Then
                MsgBox("Attenzione, la password non può essere composta da meno di 6 caratteri!", vbCritical)
                Exit Sub
            End If
            PSW2 = InputBox("Ripetere Password:", "Password sezione ""Manutenzione Database""", "")
            PSW2 = Trim(PSW2)
            If Len(PSW2) < 6 Then
                MsgBox("Attenzione, la password non può essere composta da meno di 6 caratteri!", vbCritical)
                Exit Sub
            End If
            If PSW1 <> PSW2 Then
                MsgBox("Attenzione, le password inserite non coincidono!", vbCritical)
                Exit Sub
            End If

            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "Password", PSW1, False)

            MsgBox("Password impostata correttamente! (la password sarà attiva dal prossimo avvio del programma)", vbInformation)
        Else
            'Rimuovo la password impostata

            'Carico la password corrente
            PSW = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "Password", "", False)

            'Chiedo la corretta password
            F_Password.Titolo.Text = "Password:"
            F_Password.ValoreProposto.Text = ""
            F_Password.AbilitaPasswordChar.Checked = True
            F_Password.ShowDialog()
            If g_PasswordValore = PSW Then
                'Rimuovo la password dal file di configurazione

                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "Password", "", False)

                MsgBox("Password rimossa correttamente!", vbInformation)
            Else
                If g_PasswordValore <> "" Then MsgBox("Password errata!", vbCritical)
            End If
        End If
    End Sub

    Private Sub ManutenzioneArchiviToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ManutenzioneArchiviToolStripMenuItem.Click
        Dim pw As String

        'Controllo se devo aprire la sezione archivi
        pw = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "Password", "", False)

        If pw <> "" And PasswordInseritaCorrettamente = False Then
            'Chiedo la corretta password
            F_Password.Titolo.Text = "Password:"
            F_Password.ValoreProposto.Text = ""
            F_Password.AbilitaPasswordChar.Checked = True
            F_Password.ShowDialog()
            If g_PasswordValore = pw Then
                PasswordInseritaCorrettamente = True
                BloccaSezioneManutenzioneArchiviToolStripMenuItem.Text = "Rimuovi password sezione ""Manutenzione Database"""
            Else
                If g_PasswordValore <> "" Then MsgBox("Password errata!", vbCritical)
            End If
        End If
    End Sub

    Private Sub WebBrowserIP_DocumentCompleted(sender As System.Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowserIP.DocumentCompleted
        PaginaCaricata = True
    End Sub

    Private Sub CommandAccedi_Click(sender As System.Object, e As System.EventArgs) Handles CommandAccedi.Click
        CommandAccedi.Enabled = False

        FormPrimoAvvioAperto = True

        If g_OttimizzaAlRiavvio Then
            'Se è prevista un'ottimizzazione del database all'avvio del programma, eseguo prima di tutto l'ottimizzazione

            F_CompattazioneDatabase.Dispose() 'Chiudo l'eventuale form di compattazione per liberare il database
            OttimizzaAlRiavvio()
            g_OttimizzaAlRiavvio = False
            Application.DoEvents()
        End If

        'Chiamo la funzionalità di accesso
        Accedi()

        CommandAccedi.Enabled = True
        CommandAccedi.Focus()
    End Sub

    Public Function ControllaCampi() As Boolean
        'Controllo la corretezza dei campi inseriti, restituendo True se ok, oppure False nel caso ci siano errori 
        Dim Corretto As Boolean

        Corretto = True
        Select Case TipoDatabase.Text
            Case "MS Access"
                'VERIFICA DATABASE MS ACCESS
                If DatabaseAccessSelezionato.Text = "" Then
                    MsgBox("Attenzione, selezionare un database!", vbCritical)
                    Corretto = False
                    Exit Function
                End If
                If File.Exists(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text & "\dbms.mdb") = False Then
                    MsgBox("Attenzione, file di database non trovato!", vbCritical)
                    Corretto = False
                    Exit Function
                End If
            Case "MS SQL Server"
                'VERIFICA DATABASE SQL SERVER (IN LOCALE)
            Case "inCloud"
                'VERIFICA DATABASE inCLOUD
        End Select

        ControllaCampi = Corretto
    End Function

    Public Sub Accedi()
        'Verifico lo stato dei campi inseriti
        If ControllaCampi() = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ScriviSuIni(My.Application.Info.DirectoryPath & "\Parametri.ini", "Generali", "NomeSoftware", "Sollerix", False)
        ScriviSuIni(My.Application.Info.DirectoryPath & "\Parametri.ini", "Generali", "VersioneSoftware", g_Versione, False)

        'Apro il database selezionato
        Select Case TipoDatabase.Text
            Case "MS Access"
                'ACCESSO AL DATABASE MICROSOFT ACCESS

                'Imposto i parametri generali del database
                g_TipoDatabaseUtilizzato = "Access"
                g_ArchivioinCloud = False
                g_ArchivioSQLLocale = False
                g_DBPercorso = CartellaArchivi.Text
                g_DBNome = DatabaseAccessSelezionato.Text
                DBPath = g_DBPercorso & "\" & g_DBNome & "\dbms.mdb"
                g_StringaConnessioneDB = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBPath & ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>"

                'Eseguo il backup automatico prima dell'apertura del database (se le sue dimensioni non sono troppo elevate)
                If BackupAutomaticoToolStripMenuItem.CheckState = CheckState.Checked And UCase(Mid(CartellaArchivi.Text, 1, Len(PercorsoBackupArchivi.Text))) <> UCase(PercorsoBackupArchivi.Text) Then

                    'Il backup viene eseguito solo se il database non è archiviato all'interno del percorso dei backup
                    If Directory.Exists(PercorsoBackupArchivi.Text & "\" & Format(Now(), "ddMMyyyy")) = False Then
                        'Eseguo il backup solo se non è già presente un'archivio per il giorno attuale

                        Me.Cursor = Cursors.WaitCursor

                        LabelInfoAccesso.Visible = True
                        LabelInfoAccesso.ForeColor = Color.FromArgb(123, 0, 0)
                        LabelInfoAccesso.Text = "Attendere, backup automatico in corso ..."
                        Refresh()

                        EseguiBackupAutomatico()

                        If g_BackupAutomaticoAndatoABuonFine Then
                            LabelInfoAccesso.ForeColor = Color.Green
                            LabelInfoAccesso.Text = "Backup eseguito correttamente!"
                        Else
                            LabelInfoAccesso.ForeColor = Color.FromArgb(123, 0, 0)
                            LabelInfoAccesso.Text = "Errore! Backup non riuscito ..."
                        End If
                        Refresh()
                        System.Threading.Thread.Sleep(500)
                        Refresh()
                    End If
                End If

                'Controllo la corretta struttura del database selezionato , se incorre in errori uso il database di base
                If ControllaCorrettezzaArchivio("Locale", DBPath) = False Then
                    'Imposto i parametri generali del database
                    g_DBPercorso = g_PercorsoBaseDataBase
                    g_DBNome = g_NomeBaseDataBase
                    DBPath = g_PercorsoBaseDataBase & "\" & g_NomeBaseDataBase
                    g_StringaConnessioneDB = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBPath & ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>"

                    MsgBox("Attenzione il database selezionato non è corretto o potrebbe esser danneggiato!", vbCritical)

                    LabelInfoAccesso.ForeColor = Color.Silver
                    LabelInfoAccesso.Text = "Per accedere al database cliccare su ""Accedi""..."

                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                'Aggiorno e ottengo il percorso dei file Pwd.ini da utilizzare all'interno del database selezionato  (dalla versione 6.6.7 spostati nel profilo dell'utente)
                g_PercorsoFileIniVariabiliInteger = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & "-VariabiliInteger.ini"
                g_PercorsoFileIniVariabiliString = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & "-VariabiliString.ini"
                g_PercorsoFileIniVariabiliDouble = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & "-VariabiliDouble.ini"

                'Salvo l'ultimo tipo di accesso al database utilizzato
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "TipoDBUltimoAccesso", TipoDatabase.Text, False)

                'Salvo il percorso e il nome del database attualmente utilizzato
                LabelInfoAccesso.Visible = True
                LabelInfoAccesso.ForeColor = Color.DimGray
                LabelInfoAccesso.Text = "Accesso al database in corso ..."
                Refresh()
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "PercorsoDB", g_DBPercorso, False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "NomeDB", g_DBNome, False)

            Case "MS SQL Server"
                'ACCESSO AL DATABASE MICROSOFT SQL SERVER (IN LOCALE)

                'Imposto i parametri generali del database
                g_TipoDatabaseUtilizzato = "SQLServerLocale"
                g_ArchivioinCloud = True
                g_ArchivioSQLLocale = True
                g_StringaConnessioneDB = "provider=sqloledb;Data Source=" & g_IndirizzoSQLLocale & "," & g_PortaSQLLocale & ";Initial Catalog=" & g_NomeDatabaseSQLLocale & ";User Id=" & g_UtenteSQLLocale & ";Password=" & g_PasswordSQLLocale & ";Connection Timeout=90;"

                'Controllo la corretta struttura del database selezionato , se incorre in errori creo un nuovo database vuoto
                If VerificaEsistenzaTabelleInDBSQLServerLocale() = False Then
                    'Visualizzo l'avanzamento dell'aggiornamento
                    LabelAggiornamentoInCorso.Text = "Creazione del database inCloud in corso ..."
                    PercentualeAvanzamento.Text = "0%"
                    ProgressBarAggiornamento.Maximum = 89
                    ProgressBarAggiornamento.Value = 0
                    PanelAggiornamentoInCorso.Location = New Point(GroupBoxBackupInCorso.Location.X, GroupBoxBackupInCorso.Location.Y + 5)
                    PanelAggiornamentoInCorso.Visible = True
                    Refresh()
                    Application.DoEvents()

                    'Creo un nuovo database vuoto
                    F_CreazioneAggiornamentoDB.CreaDatabase("", "", "Creazione", False)

                    'Creo un'azienda di default per il nuovo database appena creato
                    InserisciParametriDefaultArchivio("Tutti", g_PercorsoBaseDataBase & "\Azienda1\dbms.mdb", "Temporanea", False)
                    F_CreazioneAggiornamentoDB.CreaDatabase("", "", "Aggiornamento", False)
                    PanelAggiornamentoInCorso.Visible = False
                    Application.DoEvents()
                    Refresh()
                End If

                'Aggiorno e ottengo il percorso dei file Pwd.ini da utilizzare all'interno del database selezionato  (dalla versione 6.6.7 spostati nel profilo dell'utente)
                g_PercorsoFileIniVariabiliInteger = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & NomeDatabaseSQLLocale.Text & "-VariabiliInteger.ini"
                g_PercorsoFileIniVariabiliString = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & NomeDatabaseSQLLocale.Text & "-VariabiliString.ini"
                g_PercorsoFileIniVariabiliDouble = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & NomeDatabaseSQLLocale.Text & "-VariabiliDouble.ini"

                'Salvo l'ultimo tipo di accesso al database utilizzato
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "TipoDBUltimoAccesso", TipoDatabase.Text, False)

                'Salvo il percorso e il nome del database attualmente utilizzato
                LabelInfoAccesso.Visible = True
                LabelInfoAccesso.ForeColor = Color.DimGray
                LabelInfoAccesso.Text = "Accesso al database SQL Server in corso ..."
                g_NomeIstanzaSQLServerLocale = IndirizzoSQLLocale.Text
                Refresh()

            Case "inCloud"
                'ACCESSO AL DATABASE IN CLOUD (SQL SERVER)

                'Imposto i parametri generali del database
                g_TipoDatabaseUtilizzato = "inCloud"
                g_ArchivioinCloud = True
                g_ArchivioSQLLocale = False

                'Verifico se il CloudCode inserito è corretto
                ControllaCloudCode(Trim(CloudCode.Text))
                If g_CloudCodeNonCorretto Or g_CloudCodeScaduto Then
                    'Il CloudCode inserito non è corretto o è scaduto

                    Me.Cursor = Cursors.WaitCursor

                    Refresh()
                    If g_CloudCodeScaduto Then
                        MsgBox("Attenzione il CloudCode inserito non è più valido!", vbCritical)
                        OttieniCloudCode.Text = "» Rinnova"
                        RinnovaOraToolStripMenuItem.Visible = True
                    End If
                    If g_CloudCodeNonCorretto Then
                        MsgBox("Attenzione il CloudCode inserito non è corretto!", vbCritical)
                        OttieniCloudCode.Text = "» Ottieni"
                        RinnovaOraToolStripMenuItem.Visible = False
                        CloudCode.Focus()
                        CloudCode.SelectAll()
                    End If

                    Me.Cursor = Cursors.Default
                    CloudCode.Focus()
                    Exit Sub
                End If

                'Se non ho mai caricato in precedenza le varie configurazioni di accesso al database inCloud, le carico prima di continuare
                If IPServerSQL = "" Then
                    CaricaDatiCloud()
                End If

                'Verifico se posso accedere al database inCloud appena selezionato
                If AccessoNegatoCloud(Trim(CloudCode.Text)) Then
                    Exit Sub
                End If

                Dim NomeSoftwarein0 As String
                NomeSoftwarein0 = "Sollerix"

                'Imposto i dati di accesso al database inCloud sul server SQL remoto (il nome del database coincide con il CloudCode scelto)
                Select Case NomeSoftwarein0
                    Case "Sollerix"
                        PasswordServerSQL = "<SOLLERIX_SQL_PASSWORD_PREFIX>" & PasswordAccessoCloud.Text
                    Case "Winvoice"
                        PasswordServerSQL = "<WINVOICE_SQL_PASSWORD_PREFIX>" & PasswordAccessoCloud.Text
                    Case "XBill"
                        PasswordServerSQL = "<XBILL_SQL_PASSWORD_PREFIX>" & PasswordAccessoCloud.Text
                    Case Else
                        PasswordServerSQL = "<SOLLERIX_SQL_PASSWORD_PREFIX>" & PasswordAccessoCloud.Text
                End Select
                g_StringaConnessioneDB = "provider=sqloledb;Data Source=" & IPServerSQL & ";Initial Catalog=" & g_NomeDataBaseinCloud & ";User Id=" & UserServerSQL & ";Password=" & PasswordServerSQL & ";Connection Timeout=90;"

                If ControllaEsistenzaDataBaseSQL(g_NomeDataBaseinCloud) = False Then
                    'Database non trovato, creo un nuovo database vuoto inCloud

                    'Visualizzo l'avanzamento dell'aggiornamento
                    LabelAggiornamentoInCorso.Text = "Creazione del database inCloud in corso ..."
                    PercentualeAvanzamento.Text = "0%"
                    ProgressBarAggiornamento.Maximum = 89
                    ProgressBarAggiornamento.Value = 0
                    PanelAggiornamentoInCorso.Location = New Point(GroupBoxBackupInCorso.Location.X, GroupBoxBackupInCorso.Location.Y + 5)
                    PanelAggiornamentoInCorso.Visible = True
                    Refresh()
                    Application.DoEvents()

                    'Creo un nuovo database vuoto inCloud
                    F_CreazioneAggiornamentoDB.CreaDatabase("", "", "Creazione", False)

                    'Creo un'azienda di default per il nuovo database appena creato
                    InserisciParametriDefaultArchivio("Tutti", g_PercorsoBaseDataBase & "\Azienda1\dbms.mdb", "Temporanea", False)
                    F_CreazioneAggiornamentoDB.CreaDatabase("", "", "Aggiornamento", False)
                    PanelAggiornamentoInCorso.Visible = False
                    Application.DoEvents()
                    Refresh()
                End If

                'Aggiorno e ottengo il percorso dei file Pwd.ini da utilizzare all'interno del database selezionato  (dalla versione 6.6.7 spostati nel profilo dell'utente)
                g_PercorsoFileIniVariabiliInteger = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_NomeDataBaseinCloud & "-VariabiliInteger.ini"
                g_PercorsoFileIniVariabiliString = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_NomeDataBaseinCloud & "-VariabiliString.ini"
                g_PercorsoFileIniVariabiliDouble = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_NomeDataBaseinCloud & "-VariabiliDouble.ini"

                'Salvo l'ultimo tipo di accesso al database utilizzato
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "TipoDBUltimoAccesso", TipoDatabase.Text, False)

                'Salvo la chiave di accesso per il database inCloud utilizzata
                SalvaCloudCode()

                'Salvo il percorso e il nome del database attualmente utilizzato
                LabelInfoAccesso.Visible = True
                LabelInfoAccesso.ForeColor = Color.DimGray
                LabelInfoAccesso.Text = "Accesso al database inCloud in corso ..."
                Refresh()

        End Select
        'Imposto il cursore del mouse su stato di avvio
        Me.Cursor = Cursors.AppStarting

        'Elimino eventuali file temporanei in formato xml all'interno della cartella di condivisione ...\FileTemporaneiXML
        CancellaFileXMLDaCartellaTemp()

        'Apro il database
        ConnessioneDB.ConnectionString = g_StringaConnessioneDB
        Try
            ConnessioneDB.Open()
        Catch ex As Exception
            MsgBox("Attenzione, impossibile accedere al database: " & ex.Message, vbCritical)
            LabelInfoAccesso.ForeColor = Color.Silver
            LabelInfoAccesso.Text = "Per accedere al database cliccare su ""Accedi""..."
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        'Ottimizzo il database se previsto
        If OttimizzaToolStripMenuItem.Checked And TipoDatabase.Text <> "MS Access" Then
            Select Case TipoDatabase.Text
                Case "MS SQL Server"
                    'Registro l'ottimizzazione del database nel file di log
                    ScriviLogGenericoSuTXT(CStr(DateTime.Now) & " - DBSQL (" & Trim(NomeDatabaseSQLLocale.Text) & ") ottimizzato")

                Case "inCloud"
                    'Registro l'ottimizzazione del database nel file di log
                    ScriviLogGenericoSuTXT(CStr(DateTime.Now) & " - DBCLOUD (" & Trim(CloudCode.Text) & ") ottimizzato")
            End Select

            RimuoviVersioneDatabasePerOttimizzazione()
        End If

        'Carico i vari parametri di configurazione sui file PWD.ini a partire dai dati all'interno del database con cui si è effettuato l'accesso
        CaricaVariabiliDaDBaIni()

        'Controllo su quale versione è già o meno aggiornato il database scelto
        g_EseguitoAggiornamentoDatabase = False
        If ControllaVersione() = False Then
            'Se il database non è aggiornato impedisco l'accesso

            ConnessioneDB.Close()
            LabelInfoAccesso.ForeColor = Color.Silver
            LabelInfoAccesso.Text = "Per accedere al database cliccare su ""Accedi""..."
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'Se il database risulta aggiornato, eseguo un controllo in più sulla struttura del database scelto
        ControllaVersioneDatabaseDBL()

        If TipoDatabase.Text = "MS Access" Then
            'Controllo se il numero di utenti collegati al database consente l'accesso, altrimenti esco dal database
            If TroppiUtentiCollegati() Then
                'Troppi utenti connessi al database, esco

                ConnessioneDB.Close()
                LabelInfoAccesso.ForeColor = Color.Silver
                LabelInfoAccesso.Text = "Per accedere al database cliccare su ""Accedi""..."
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        'Verifico la validità della licenza di Sollerix EDI
        If True Then
            VerificaLicenza("DaDatabase", "", "")

        Else
            'Imposto il codice della licenza di Sollerix EDI trovata all'interno del database selezionato
            VerificaLicenzaSoftwareRivenditore(TrovaCodiceLicenzaInConfigurazioni())

        End If

        'Ripristino il cursore del mouse
        Me.Cursor = Cursors.Default

        'Calcolo il percorso generale degli allegati (e lo salvo in memoria)
        PercorsoAllegati = g_DBPercorso & "\" & g_DBNome & "\Allegati"

        'Controllo se devo accedere prima alla sezione permessi per delimitare l'accessibilità dell'utente stesso
        If EsistenzaPasswordAmministratoreOEsistenzaPiuUtenti() = False Then
            'Apro la finestra di selezione utente
            F_SelezioneUtente.WindowState = FormWindowState.Minimized
            F_SelezioneUtente.Show()
            F_SelezioneUtente.CommandAccedi_Click("", AcceptButton)
        Else
            'Apro la finestra di selezione utente
            F_SelezioneUtente.WindowState = FormWindowState.Normal
            F_SelezioneUtente.Show()
        End If

        'Chiudo la maschera di selezione del database
        Me.Close()
    End Sub

    Public Sub CancellaFileXMLDaCartellaTemp()
        On Error Resume Next
        Dim CartellaTemp As DirectoryInfo
        Dim FileXML As FileInfo()
        Dim Contatore As Integer = 0

        'Elimino i file xml presenti nella cartella dei file temporanei (al massimo 1000 per volta)
        CartellaTemp = New DirectoryInfo(g_CartellaCondivisaFileTemporanei)
        FileXML = CartellaTemp.GetFiles("*.xml", SearchOption.TopDirectoryOnly)
        For Each FileCorrente As FileInfo In FileXML
            Contatore = Contatore + 1
            If Contatore > 1000 Then
                Exit Sub
            End If
            FileCorrente.Delete()
        Next
        On Error GoTo 0
    End Sub

    Public Sub EseguiBackupAutomatico()
        On Error Resume Next
        If DatabaseAccessSelezionato.Items.Count = 0 Then
            Exit Sub
        End If

        'Controllo le dimensioni della cartella che contiene i database
        Dim DimensioneArchivi As Double = DimensioneCartellaArchivi()
        If DimensioneArchivi > 500 Then
            MsgBox("Dimensioni troppo elevate della cartella che contiene i database, per poter eseguire il backup automatico, si consiglia di disabilitare il backup automatico e procedere manualmente con la procedura di salvataggio database...", vbExclamation)
            g_BackupAutomaticoAndatoABuonFine = False
            Exit Sub
        End If

        Dim i As Integer
        Dim CartellaBackup As String = PercorsoBackupArchivi.Text & "\" & Format(Now(), "ddMMyyyy")
        If Directory.Exists(CartellaBackup) Then
            Directory.Delete(CartellaBackup, True)
        End If
        Directory.CreateDirectory(CartellaBackup)

        'Copio ogni database nella cartella di backup del giorno
        g_BackupAutomaticoAndatoABuonFine = True
        For i = 0 To DatabaseAccessSelezionato.Items.Count - 1
            Err.Clear()
            My.Computer.FileSystem.CopyDirectory(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Items(i).ToString(), CartellaBackup & "\" & DatabaseAccessSelezionato.Items(i).ToString(), True)
            If Err.Number <> 0 Then g_BackupAutomaticoAndatoABuonFine = False
            ImpostaIconaDatabase(CartellaBackup, DatabaseAccessSelezionato.Items(i).ToString())
        Next

        'Elimino i backup più vecchi
        If g_BackupAutomaticoAndatoABuonFine Then CancellaBackupVecchi()
        On Error GoTo 0
    End Sub

End Class
