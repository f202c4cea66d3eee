' Backs up the archive in use in one of two ways. In local mode it copies the database folder to a
' chosen destination. In cloud mode (g_ArchivioinCloud) it builds a fresh Access database folder
' and fills it from the SQL Server database. EseguiBackup_Click picks the mode, and in cloud mode
' BackupDBinCloud creates the folder, lists its tables, sizes the progress bar from cloud record
' counts and copies each table. The copy and count methods share two form-level connections that
' BackupDBinCloud opens first and closes last, and success is reported back through
' BackupInCloudEseguito.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class F_Backup
    Dim ConnessioneDBAzzeramento As New OleDb.OleDbConnection
    ''' <summary>
    ''' Connection to the dbms.mdb file created during a cloud backup; CopiaTabellaArchivioLocale
    ''' writes its INSERT statements here, so it must be open before any table is copied.
    ''' </summary>
    Dim ConnessioneDBLocale As New OleDb.OleDbConnection
    ''' <summary>
    ''' Connection to the SQL Server source, read by CopiaTabellaArchivioLocale and
    ''' ContaRecordTabellaInCLoud; BackupDBinCloud opens it before counting or copying and closes it
    ''' at the end or on error.
    ''' </summary>
    Dim ConnessioneDBinCloud As New OleDb.OleDbConnection
    ''' <summary>
    ''' Set to False before BackupDBinCloud runs and to True only after every table has been copied,
    ''' so the click handler writes the log entry only for a finished cloud backup.
    ''' </summary>
    Dim BackupInCloudEseguito As Boolean

    ''' <summary>
    ''' Fills the labels for the current mode: local mode shows the database path and folder name,
    ''' while cloud mode shows the cloud database name and code and hides the path.
    ''' </summary>
    Private Sub F_Backup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        If g_ArchivioinCloud = False Then
            PercorsoDatabase.Text = g_DBPercorso
            NomeDatabase.Text = g_DBNome
        Else
            NomeDatabaseInCLoud.Text = g_NomeDataBaseinCloud
            CloudCode.Text = g_CloudCode

            PercorsoDatabase.Visible = False
            Label1.Visible = False
            ' Chr(34) is a double quote, so the name label reads "inCloud" with quotes around it.
            NomeDatabase.Text = Chr(34) & "inCloud" & Chr(34)
        End If
    End Sub

    Private Sub SelezioneDestinazioneBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelezioneDestinazioneBackup.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.ShowDialog()

        ' An empty SelectedPath, as after cancelling on a fresh dialog, leaves any destination
        ' already entered unchanged.
        If FolderBrowserDialog1.SelectedPath <> "" Then PercorsoDestinazioneBackup.Text = FolderBrowserDialog1.SelectedPath

        AbilitaDisabilitaTastoEsegui()
    End Sub

    Private Sub PulisciDestinazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PulisciDestinazione.Click
        PercorsoDestinazioneBackup.Text = ""
        AbilitaDisabilitaTastoEsegui()
    End Sub

    Private Sub PercorsoDestinazioneBackup_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PercorsoDestinazioneBackup.TextChanged
        AbilitaDisabilitaTastoEsegui()
    End Sub

    ''' <summary>
    ''' Cloud mode also needs a non-blank backup name, because the new database folder is named
    ''' after it; local mode falls back to g_DBNome, so only the destination is needed there.
    ''' </summary>
    Public Sub AbilitaDisabilitaTastoEsegui()
        If g_ArchivioinCloud = False Then
            If PercorsoDestinazioneBackup.Text = "" Then
                EseguiBackup.Enabled = False
                PulisciDestinazione.Enabled = False
            Else
                EseguiBackup.Enabled = True
                PulisciDestinazione.Enabled = True
            End If
        Else
            If PercorsoDestinazioneBackup.Text = "" Or Trim(NomeBackup.Text) = "" Then
                EseguiBackup.Enabled = False
                PulisciDestinazione.Enabled = False
            Else
                EseguiBackup.Enabled = True
                PulisciDestinazione.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets the local copy steps run past failures; any error is then read
    ''' from Err once the copy is done.
    ''' </summary>
    Private Sub EseguiBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EseguiBackup.Click
        On Error Resume Next
        If g_ArchivioinCloud = False Then
            If MsgBox("Eseguire una copia dell'archivio in uso nella cartella selezionata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            ' The target folder is the trimmed backup name or, if that is blank, g_DBNome; with
            ' NomeBackup empty and g_DBNome "Archivio", the check is SelectedPath\Archivio. The
            ' path is taken from the dialog's SelectedPath, not from the destination text box.
            If System.IO.Directory.Exists(FolderBrowserDialog1.SelectedPath & "\" & If(Trim(NomeBackup.Text) <> "", Trim(NomeBackup.Text), g_DBNome)) = True Then
                If MsgBox("Attenzione un file con lo stesso nome esiste già nel percorso selezionato, continuando verrà sovrascritto." & Chr(13) & "Continuare?" _
                          , MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If

            If Trim(NomeBackup.Text) <> "" Then
                ' The overwrite argument True lets CopyDirectory replace files in an existing
                ' folder of the same name once the user has confirmed.
                My.Computer.FileSystem.CopyDirectory(g_DBPercorso & "\" & g_DBNome, FolderBrowserDialog1.SelectedPath & "\" & Trim(NomeBackup.Text), True)
                ' A Database.ldb lock file copied along with the live database is removed so that
                ' it does not travel with the backup.
                If System.IO.File.Exists(FolderBrowserDialog1.SelectedPath & "\" & Trim(NomeBackup.Text) & "\Database.ldb") = True Then
                    System.IO.File.Delete(FolderBrowserDialog1.SelectedPath & "\" & Trim(NomeBackup.Text) & "\Database.ldb")
                End If
                ImpostaIconaDatabase(FolderBrowserDialog1.SelectedPath, Trim(NomeBackup.Text))
            Else
                My.Computer.FileSystem.CopyDirectory(g_DBPercorso & "\" & g_DBNome, FolderBrowserDialog1.SelectedPath & "\" & g_DBNome, True)
                If System.IO.File.Exists(FolderBrowserDialog1.SelectedPath & "\" & g_DBNome & "\Database.ldb") = True Then
                    System.IO.File.Delete(FolderBrowserDialog1.SelectedPath & "\" & g_DBNome & "\Database.ldb")
                End If
                ImpostaIconaDatabase(FolderBrowserDialog1.SelectedPath, g_DBNome)
            End If
            ' With Resume Next active, errors from the copy, the delete or the icon step land
            ' here; on any error the message is shown and no log entry is written.
            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Critical)
                Exit Sub
            End If
            MsgBox("Backup eseguito correttamente!", MsgBoxStyle.Information)
        End If

        If g_ArchivioinCloud = True Then
            If Trim(NomeBackup.Text) = "" Then
                MsgBox("Valorizzare il nome del backup!", MsgBoxStyle.Critical)
                NomeBackup.Focus()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            ' The flag is reset before every attempt, so a run that stops early, whether it is
            ' declined or fails, leaves it False.
            BackupInCloudEseguito = False
            BackupDBinCloud()
            Me.Cursor = Cursors.Default
            ' If the cloud backup was declined or failed, the handler returns before writing the
            ' log.
            If BackupInCloudEseguito = False Then Exit Sub
        End If

        ' Both modes reach this point only on success; logging is skipped when
        ' g_DisabilitaLogOperazioni is set.
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Backup database manuale", False)
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Creates DestinationFolder\BackupName with an Allegati subfolder, a Configurazioni.ini and an
    ''' empty dbms.mdb, then copies every listed table from the SQL Server database into it. On
    ''' success it closes the form; on any error after the handler is set, it restores global state
    ''' and closes both connections.
    ''' </summary>
    Sub BackupDBinCloud()
        Dim i As Integer
        Dim Comando1 As New OleDb.OleDbCommand
        Dim Comando As String

        Dim PathDataBaseTMP As String
        PathDataBaseTMP = PercorsoDestinazioneBackup.Text

        Dim NomeDataBaseNuovo As String
        NomeDataBaseNuovo = Trim(NomeBackup.Text)

        ' An existing folder with the backup name is deleted whole after confirmation, so the
        ' backup never mixes with older contents; answering No returns with BackupInCloudEseguito
        ' still False.
        If System.IO.Directory.Exists(PathDataBaseTMP & "\" & NomeDataBaseNuovo) = True Then
            If MsgBox("Attenzione il database o una cartella con lo stesso nome già esiste, sovrascrivere?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            System.IO.Directory.Delete(PathDataBaseTMP & "\" & NomeDataBaseNuovo, True)
        End If

        ' The handler is set only after the delete, so an error there is not handled by
        ' ErroreBackup.
        On Error GoTo ErroreBackup
        Me.Enabled = False

        ' TipoDB is "Access" and this flag is True only while CreaDatabase runs; both are set back
        ' to "SQL" and False right after, and again in ErroreBackup.
        g_AggiornamentoCreazioneDBLocaledaDBinCloud = True

        TipoDB = "Access"

        System.IO.Directory.CreateDirectory(PathDataBaseTMP & "\" & NomeDataBaseNuovo)
        System.IO.Directory.CreateDirectory(PathDataBaseTMP & "\" & NomeDataBaseNuovo & "\Allegati")
        ' Three settings are copied from the shared configuration file into the new
        ' Configurazioni.ini; an empty value is replaced by a default: "01", "Magazzino 01" or
        ' "Amministratore".
        Comando = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "CodiceMagazzinoPredefinito", "", False)
        If Comando <> "" Then
            ScriviSuIni(PathDataBaseTMP & "\" & NomeDataBaseNuovo & "\Configurazioni.ini", "Configurazioni", "CodiceMagazzinoPredefinito", Comando, False)
        Else
            ScriviSuIni(PathDataBaseTMP & "\" & NomeDataBaseNuovo & "\Configurazioni.ini", "Configurazioni", "CodiceMagazzinoPredefinito", "01", False)
        End If

        Comando = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "MagazzinoPredefinito", "", False)
        If Comando <> "" Then
            ScriviSuIni(PathDataBaseTMP & "\" & NomeDataBaseNuovo & "\Configurazioni.ini", "Configurazioni", "MagazzinoPredefinito", Comando, False)
        Else
            ScriviSuIni(PathDataBaseTMP & "\" & NomeDataBaseNuovo & "\Configurazioni.ini", "Configurazioni", "MagazzinoPredefinito", "Magazzino 01", False)
        End If

        Comando = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "UtenteAvvio", "UtenteAvvio", "", False)
        If Comando <> "" Then
            ScriviSuIni(PathDataBaseTMP & "\" & NomeDataBaseNuovo & "\Configurazioni.ini", "UtenteAvvio", "UtenteAvvio", Comando, False)
        Else
            ScriviSuIni(PathDataBaseTMP & "\" & NomeDataBaseNuovo & "\Configurazioni.ini", "UtenteAvvio", "UtenteAvvio", "Amministratore", False)
        End If

        ImpostaIconaDatabase(PathDataBaseTMP, NomeDataBaseNuovo)
        ' The database is created before the connection on the next lines opens it, since that
        ' connection points at the new dbms.mdb.
        F_CreazioneAggiornamentoDB.CreaDatabase(PathDataBaseTMP & "\" & NomeDataBaseNuovo, "dbms.mdb", "Creazione", False)

        TipoDB = "SQL"
        g_AggiornamentoCreazioneDBLocaledaDBinCloud = False

        ConnessioneDBLocale.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & PathDataBaseTMP & "\" & NomeDataBaseNuovo & "\dbms.mdb;Jet OLEDB:Database Password=<DB_PASSWORD>"
        ConnessioneDBLocale.Open()

        ConnessioneDBinCloud.ConnectionString = "provider=sqloledb;Data Source=" & IPServerSQL & ";" & _
                                                "Initial Catalog=" & NomeDatabaseInCLoud.Text & ";" & _
                                                "User Id=" & UserServerSQL & ";" & _
                                                "Password=" & PasswordServerSQL & ";"
        ConnessioneDBinCloud.Open()

        ' The table list comes from the newly created local schema, so only tables that exist
        ' there are copied from the cloud.
        CaricaElencoTabelleDB(PathDataBaseTMP & "\" & NomeDataBaseNuovo)

        Application.DoEvents()

        ' The total counts rows with Indice > 0 in every listed table, skipped and image tables
        ' included, while only row-by-row copies advance the bar, so Value cannot pass Maximum.
        RecordTotaliDaEsportare.Text = TrovaRecordTotaliArchivioinCloud()

        Application.DoEvents()

        ProgressBar2.Value = 0
        ProgressBar2.Maximum = Val(RecordTotaliDaEsportare.Text)

        For i = 0 To (GrigliaTabelle.RowCount - 1)

            ' These four tables are not copied at all.
            If GrigliaTabelle.Rows(i).Cells(0).FormattedValue <> "TabellaImmagini" And _
               GrigliaTabelle.Rows(i).Cells(0).FormattedValue <> "TabellaNomeSoftware" And _
               GrigliaTabelle.Rows(i).Cells(0).FormattedValue <> "AccessoCloud" And _
               GrigliaTabelle.Rows(i).Cells(0).FormattedValue <> "TabellaApp" Then

                ' These four image tables go through a DataAdapter copy, while every other table
                ' is copied row by row with generated INSERT statements.
                If GrigliaTabelle.Rows(i).Cells(0).FormattedValue <> "TabellaLogoAzienda" And _
                   GrigliaTabelle.Rows(i).Cells(0).FormattedValue <> "TabellaImmagineFinePaginaDocumenti" And _
                   GrigliaTabelle.Rows(i).Cells(0).FormattedValue <> "TabellaImmagineFinePaginaDocumentiA5" And _
                   GrigliaTabelle.Rows(i).Cells(0).FormattedValue <> "TabellaLogoAziendale" Then

                    CopiaTabellaArchivioLocale(GrigliaTabelle.Rows(i).Cells(0).FormattedValue)

                Else

                    ' The path passed here is the new database folder; the method opens its own
                    ' connections instead of using the shared ones.
                    CopiaTabellaImmaginiArchivioLocale(GrigliaTabelle.Rows(i).Cells(0).FormattedValue, PathDataBaseTMP & "\" & NomeDataBaseNuovo)

                End If

            End If

        Next

        ConnessioneDBLocale.Close()
        ConnessioneDBinCloud.Close()

        Me.Enabled = True

        Me.Cursor = Cursors.Default

        ProgressBar2.Value = 0
        ProgressBar2.Maximum = Val(RecordTotaliDaEsportare.Text)

        ' Reached only when no error jumped to ErroreBackup; an error inside a single table copy
        ' is handled within CopiaTabellaArchivioLocale and does not stop this loop.
        BackupInCloudEseguito = True
        MsgBox("Backup eseguito correttamente!", MsgBoxStyle.Information)

        ' The form closes after a successful backup; after a failure it stays open with the backup
        ' still flagged as not done.
        Me.Close()
        Exit Sub

' Restores the same global state as the success path, so later database work is not left in Access
' mode after a failure.
ErroreBackup:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        TipoDB = "SQL"
        g_AggiornamentoCreazioneDBLocaledaDBinCloud = False
        ConnessioneDBLocale.Close()
        ConnessioneDBinCloud.Close()
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Takes the folder that contains dbms.mdb and rebuilds GrigliaTabelle from scratch, with a
    ''' name column and an image column, listing only the file's user tables.
    ''' </summary>
    Public Sub CaricaElencoTabelleDB(ByVal PathDataBaseTMP As String)
        Dim Cn1 As New OleDb.OleDbConnection
        Dim Cm1 As New OleDb.OleDbCommand
        Dim Tabella As DataTable
        Dim Tab1 As Object
        Dim Col1 As DataGridViewTextBoxColumn
        Dim Col11 As DataGridViewImageColumn

        GrigliaTabelle.DataSource = Nothing
        GrigliaTabelle.RowCount = 1
        GrigliaTabelle.ColumnCount = 0
        GrigliaTabelle.Refresh()

        Col1 = New DataGridViewTextBoxColumn
        Col1.HeaderText = "Tabelle Database"
        Col1.Width = GrigliaTabelle.Width - 50

        Col11 = New DataGridViewImageColumn
        Col11.HeaderText = ""
        Col11.Width = 30

        GrigliaTabelle.Columns.Insert(0, Col1)
        GrigliaTabelle.Columns.Insert(1, Col11)

        With Cn1
            .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & PathDataBaseTMP & "\dbms.mdb;Jet OLEDB:Database Password=<DB_PASSWORD>"
        End With

        Cm1 = New OleDb.OleDbCommand

        Cn1.Open()
        With Cm1
            .Connection = Cn1
            ' The restriction array filters the schema by TABLE_TYPE "TABLE", which leaves out
            ' views and system tables.
            Tabella = Cn1.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
        End With
        Cn1.Close()

        ' Each table name goes into cell 0 of a new row, the column later read back by the count
        ' and copy loops.
        For Each Tab1 In Tabella.Rows
            GrigliaTabelle.Rows.Add(1)
            GrigliaTabelle.Rows(GrigliaTabelle.RowCount - 1).Cells(0).Value = Tab1("Table_Name")
        Next

        GrigliaTabelle.ClearSelection()
    End Sub

    ''' <summary>
    ''' Copies the rows of one table with Indice &gt; 0 from the cloud connection to the local one,
    ''' one INSERT statement per row. Any error shows a message, closes the reader and abandons the
    ''' rest of that table only.
    ''' </summary>
    Private Sub CopiaTabellaArchivioLocale(ByVal NomeTabella As String)
        On Error GoTo ErroreChiusura

        Dim Comando1 As New OleDb.OleDbCommand
        Dim Comando2 As New OleDb.OleDbCommand
        Dim Comando3 As New OleDb.OleDbCommand
        Dim Comando As String
        Dim Tipo As String
        Dim Rd1 As OleDb.OleDbDataReader
        Dim c As Integer

        ' This uses the same Indice filter as ContaRecordTabellaInCLoud, so each inserted row
        ' matches one unit of the progress bar total.
        Comando = "Select * FROM " & NomeTabella & " Where Indice > 0 "
        Comando1.CommandText = Comando
        Comando1.Connection = ConnessioneDBinCloud
        Rd1 = Comando1.ExecuteReader

        If Rd1.HasRows = True Then
            ' The column list is built once from the reader's schema and reused as the prefix of
            ' every row's INSERT.
            Tipo = "INSERT INTO " & NomeTabella & " ("
            For c = 0 To Rd1.FieldCount - 1
                If c < Rd1.FieldCount - 1 Then
                    ' A column named Note is wrapped in square brackets in the column list; every
                    ' other name is written bare.
                    If Rd1.GetName(c) = "Note" Then
                        Tipo = Tipo & "[" & Rd1.GetName(c) & "], "
                    Else
                        Tipo = Tipo & Rd1.GetName(c) & ", "
                    End If
                Else
                    If Rd1.GetName(c) = "Note" Then
                        Tipo = Tipo & "[" & Rd1.GetName(c) & "]) VALUES ("
                    Else
                        Tipo = Tipo & Rd1.GetName(c) & ") VALUES ("
                    End If
                End If
            Next
            ' g_Comando is rebuilt from the prefix for each row, so nothing from one row's values
            ' carries over to the next.
            While Rd1.Read
                g_Comando = Tipo
                For c = 0 To Rd1.FieldCount - 1
                    If c < Rd1.FieldCount - 1 Then

                        ' A DBNull value becomes an unquoted SQL null.
                        If IsDBNull(Rd1(Rd1.GetName(c))) = True Then
                            g_Comando = g_Comando & "null, "
                        Else
                            Select Case Rd1.GetFieldType(c).Name
                                Case Is = "String"
                                    ' String values pass through ConvertiInStringa before being
                                    ' wrapped in single quotes.
                                    g_Comando = g_Comando & "'" & ConvertiInStringa(Rd1(Rd1.GetName(c))) & "', "
                                Case Is = "DateTime"
                                    ' Dates are quoted in their default string form, so the text
                                    ' depends on the current culture.
                                    g_Comando = g_Comando & "'" & Rd1(Rd1.GetName(c)) & "', "
                                Case Is = "Double", "Decimal"
                                    ' Str always writes a period as the decimal separator and a
                                    ' leading space for non-negative values, so 3.5 becomes ' 3.5'
                                    ' in any culture.
                                    g_Comando = g_Comando & Str(Rd1(Rd1.GetName(c))) & ", "
                                Case Else
                                    ' Other types, for example integers or booleans, are
                                    ' concatenated using their default string conversion.
                                    g_Comando = g_Comando & Rd1(Rd1.GetName(c)) & ", "
                            End Select
                        End If
                    Else
                        If IsDBNull(Rd1(Rd1.GetName(c))) = True Then
                            g_Comando = g_Comando & "null )"
                        Else
                            Select Case Rd1.GetFieldType(c).Name
                                Case Is = "String"
                                    g_Comando = g_Comando & "'" & ConvertiInStringa(Rd1(Rd1.GetName(c))) & "' ) "
                                Case Is = "DateTime"
                                    g_Comando = g_Comando & "'" & Rd1(Rd1.GetName(c)) & "' ) "
                                Case Is = "Double", "Decimal"
                                    g_Comando = g_Comando & Str(Rd1(Rd1.GetName(c))) & " )"
                                Case Else
                                    g_Comando = g_Comando & Rd1(Rd1.GetName(c)) & " ) "
                            End Select
                        End If
                    End If
                Next

                Comando3.CommandText = g_Comando
                Comando3.Connection = ConnessioneDBLocale
                Comando3.ExecuteNonQuery()
                Comando3.Dispose()
                ' The bar advances once per inserted row, and DoEvents keeps the form repainting
                ' during long tables.
                ProgressBar2.Value = ProgressBar2.Value + 1
                Label1.Text = "Record " & ProgressBar2.Value & " di"
                Label1.Refresh()
                LabelAvanzamento2.Text = "Record " & ProgressBar2.Value & " di " & RecordTotaliDaEsportare.Text
                LabelAvanzamento2.Refresh()
                ProgressBar2.Refresh()
                Application.DoEvents()
            End While
        End If
        Rd1.Close()

        On Error GoTo 0
        Exit Sub

ErroreChiusura:
        MsgBox(Err.Description)
        If Not Rd1 Is Nothing Then Rd1.Close()
    End Sub

    ''' <summary>
    ''' Adds up ContaRecordTabellaInCLoud for every grid row; it needs ConnessioneDBinCloud open and
    ''' the grid already filled.
    ''' </summary>
    Public Function TrovaRecordTotaliArchivioinCloud() As Integer
        Dim i As Integer
        Dim RecordInserito As Integer

        RecordInserito = 0

        For i = 0 To (GrigliaTabelle.RowCount - 1)
            RecordInserito = RecordInserito + ContaRecordTabellaInCLoud(GrigliaTabelle.Rows(i).Cells(0).FormattedValue)
        Next

        Return RecordInserito

    End Function

    ''' <summary>
    ''' Returns the number of rows with Indice &gt; 0 in the named cloud table, or 0 when the query
    ''' returns no row or a null count.
    ''' </summary>
    Public Function ContaRecordTabellaInCLoud(ByVal NomeTabella As String) As Integer
        Dim Comando1 As New OleDb.OleDbCommand
        Dim Comando As String
        Dim ConteggioRecord As Integer
        Dim RS As OleDb.OleDbDataReader

        ConteggioRecord = 0

        Comando = "Select count(*) as SommaDiRecord FROM " & NomeTabella & " Where Indice > 0 "
        Comando1.CommandText = Comando
        Comando1.Connection = ConnessioneDBinCloud

        RS = Comando1.ExecuteReader

        If RS.HasRows = True Then
            RS.Read()
            If Not IsDBNull(RS("SommaDiRecord")) Then
                ConteggioRecord = RS("SommaDiRecord")
            End If
        End If

        RS.Close()

        Return ConteggioRecord

    End Function

    ''' <summary>
    ''' Copies a whole table without the Indice filter: the SQL Server rows are read into a
    ''' DataTable, which is then written to the Jet file in the given folder.
    ''' </summary>
    Private Sub CopiaTabellaImmaginiArchivioLocale(ByVal NomeTabella As String, ByVal Path As String)
        Dim TableTMP As New DataTable()

        Using connection As New SqlConnection("Data Source=" & IPServerSQL & "; Initial Catalog=" & NomeDatabaseInCLoud.Text & "; User Id=" & UserServerSQL & ";Password=" & PasswordServerSQL & ";")
            Dim command As New SqlCommand("SELECT * FROM " & NomeTabella)
            command.Connection = connection
            Dim adapter As New SqlDataAdapter(command)
            ' With AcceptChangesDuringFill off, every filled row stays in the Added state, which
            ' is what makes Update below issue an INSERT for each one.
            adapter.AcceptChangesDuringFill = False
            adapter.Fill(TableTMP)
        End Using

        Using Connessione As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path & "\dbms.mdb;Jet OLEDB:Database Password=<DB_PASSWORD>")
            Dim Comando As New OleDbCommand("SELECT * FROM " & NomeTabella)
            Comando.Connection = Connessione
            Dim Adapter As New OleDbDataAdapter(Comando)
            ' The command builder derives the INSERT from the local table's SELECT *, so the
            ' column names coming from the cloud table must match those of the local table.
            Dim Builder As New OleDb.OleDbCommandBuilder(Adapter)
            Dim CommandoInsert As OleDb.OleDbCommand = Builder.GetInsertCommand()
            CommandoInsert.Connection = Connessione
            Adapter.InsertCommand = CommandoInsert
            Adapter.Update(TableTMP)

        End Using

    End Sub

    Private Sub PulisciNomeBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PulisciNomeBackup.Click
        NomeBackup.Text = ""
        AbilitaDisabilitaTastoEsegui()
    End Sub

    ''' <summary>
    ''' Typing or clearing the backup name rechecks the run button, since cloud mode requires a
    ''' name.
    ''' </summary>
    Private Sub NomeBackup_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NomeBackup.TextChanged
        AbilitaDisabilitaTastoEsegui()
    End Sub

End Class
