' Copies a company archive between an Access database (a dbms.mdb inside a subfolder of the
' archives folder) and a SQL Server database, in both directions, and shows progress while it
' works. On load the form lists the subfolders that hold both dbms.mdb and Configurazioni.ini.
' Picking one fills GrigliaTabelle with the user tables of that Access file, and that grid then
' drives every copy loop and every record total. Export into SQL Server empties each server table
' and refills it from Access, then reads attachment files from disk into base64 text. Import
' creates a new Access archive, rebuilds the grid from it, copies the server rows back and writes
' the attachments out as files. Both directions share the two form-level connections, which the
' count and copy helpers expect to be open already.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data
Imports System.Data.DataTable
Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient

Public Class F_DBSQLServer
    Dim ConnessioneDBAzzeramento As New OleDbConnection
    ''' <summary>
    ''' Access side of a copy. It points at the selected archive during export and at the newly
    ''' created archive during import. ContaRecordTabellaLocale, ContaNumeroAllegatiDatabaseLocale,
    ''' CopiaTabellaArchivioInCloud and CopiaTabellaArchivioLocale use it without opening it, so the
    ''' caller has to open it first.
    ''' </summary>
    Dim ConnessioneDBLocale As New OleDbConnection
    ''' <summary>
    ''' SQL Server side of a copy, reached through the OleDb sqloledb provider. Its connection
    ''' string is rebuilt from the g_*SQLLocale globals just before each open, so settings changed
    ''' elsewhere take effect on the next run.
    ''' </summary>
    Dim ConnessioneDBSQLServerLocale As New OleDbConnection

    Private Sub F_DBSQLServer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Disposes the form and its controls as it closes.
        Dispose()
    End Sub

    ''' <summary>
    ''' Counts the attachment rows (Indice &gt; 0) in the Access archive on ConnessioneDBLocale. The
    ''' export uses this count to decide whether the attachment phase runs and to size the progress
    ''' bar. count(*) with no GROUP BY yields exactly one row, so the value is the count itself, and
    ''' 0 appears only through the null or no-row branches.
    ''' </summary>
    Public Function ContaNumeroAllegatiDatabaseLocale() As Integer
        Dim ComandoTMP As New OleDbCommand
        Dim StringaSql As String

        StringaSql = " select count(*) as SommaFile from TabellaAllegati where Indice > 0 "

        ' The rewrite is chosen by the global g_ArchivioinCloud and not by the connection used
        ' below, so the same rewritten text can reach the Access connection.
        If g_ArchivioinCloud = True Then
            StringaSql = TraduciQueryPerSQL(StringaSql)
        End If

        ComandoTMP.CommandText = StringaSql
        ComandoTMP.Connection = ConnessioneDBLocale

        Dim LoggerTMP As OleDbDataReader = ComandoTMP.ExecuteReader()

        If LoggerTMP.HasRows Then
            LoggerTMP.Read()
            If Not IsDBNull(LoggerTMP("SommaFile")) Then
                ' The count comes back as an object and is converted implicitly to Integer on
                ' assignment.
                ContaNumeroAllegatiDatabaseLocale = LoggerTMP("SommaFile")
            Else
                ContaNumeroAllegatiDatabaseLocale = 0
            End If
        Else
            ContaNumeroAllegatiDatabaseLocale = 0
        End If

        LoggerTMP.Close()
    End Function
    ''' <summary>
    ''' Same count as ContaNumeroAllegatiDatabaseLocale, but run on the SQL Server connection. The
    ''' import calls it before copying any table, to size the attachment phase.
    ''' </summary>
    Public Function ContaNumeroAllegatiCloud() As Integer
        Dim ComandoTMP As New OleDbCommand
        Dim StringaSql As String

        StringaSql = " select count(*) as SommaFile from TabellaAllegati where Indice > 0 "

        If g_ArchivioinCloud = True Then
            StringaSql = TraduciQueryPerSQL(StringaSql)
        End If

        ComandoTMP.CommandText = StringaSql
        ComandoTMP.Connection = ConnessioneDBSQLServerLocale

        Dim LoggerTMP As OleDbDataReader = ComandoTMP.ExecuteReader()

        If LoggerTMP.HasRows Then
            LoggerTMP.Read()
            If Not IsDBNull(LoggerTMP("SommaFile")) Then
                ContaNumeroAllegatiCloud = LoggerTMP("SommaFile")
            Else
                ContaNumeroAllegatiCloud = 0
            End If
        Else
            ContaNumeroAllegatiCloud = 0
        End If

        LoggerTMP.Close()
    End Function
    ''' <summary>
    ''' Same count, run on ConnessioneDB, the main connection that is declared outside this class.
    ''' </summary>
    Public Function ContaNumeroAllegati() As Integer
        Dim ComandoTMP As New OleDbCommand
        Dim StringaSql As String

        StringaSql = " select count(*) as SommaFile from TabellaAllegati where Indice > 0 "

        If g_ArchivioinCloud = True Then
            StringaSql = TraduciQueryPerSQL(StringaSql)
        End If

        ComandoTMP.CommandText = StringaSql
        ComandoTMP.Connection = ConnessioneDB

        Dim LoggerTMP As OleDbDataReader = ComandoTMP.ExecuteReader()

        If LoggerTMP.HasRows Then
            LoggerTMP.Read()
            If Not IsDBNull(LoggerTMP("SommaFile")) Then
                ContaNumeroAllegati = LoggerTMP("SommaFile")
            Else
                ContaNumeroAllegati = 0
            End If
        Else
            ContaNumeroAllegati = 0
        End If

        LoggerTMP.Close()
    End Function

    Private Sub F_DBSQLServer_Load(sender As Object, e As EventArgs) Handles Me.Load
        If g_IconaFormImposta Then
            Me.Icon = g_IconaForm
        End If

        Me.Text = "Sollerix    -    DataBase SQL Server"

        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                ' For Access the title shows the database file name without its extension, e.g. a
                ' g_DBNome ending in "\dbms.mdb" shows "dbms". Other database types add no company
                ' name.
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
            Case Else

        End Select

        ' The archives folder comes from key PercorsoDB in section Configurazioni of the shared
        ' configuration file, and defaults to an empty string.
        CartellaArchivi.Text = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "PercorsoDB", "", False)

        CaricaDataBaseLocali()
    End Sub

    Public Sub CaricaDataBaseLocali()

        ' Resume Next turns a missing or unreadable archives folder into an empty list instead of
        ' a runtime error.
        On Error Resume Next

        DatabaseAccessSelezionato.Items.Clear()

        Dim DirectoryInfoPath As New DirectoryInfo(CartellaArchivi.Text)
        Dim DirectoryTrovate() As DirectoryInfo 'Trova ogni cartella dentro
        DirectoryTrovate = DirectoryInfoPath.GetDirectories

        Dim ArrayElementOTMP As New ListViewItem
        Dim ElementoTMP As DirectoryInfo

        For Each ElementoTMP In DirectoryTrovate
            ArrayElementOTMP = New ListViewItem(ElementoTMP.Name, 0)
            ' A subfolder counts as an archive only when both files exist. Since And evaluates
            ' both sides, both existence checks always run.
            If System.IO.File.Exists(ElementoTMP.FullName & "\dbms.mdb") = True And System.IO.File.Exists(ElementoTMP.FullName & "\Configurazioni.ini") = True Then
                DatabaseAccessSelezionato.Items.Add(ElementoTMP.Name)
            End If
        Next

        On Error GoTo 0

    End Sub

    Private Sub SelezionaPercorso_Click(sender As Object, e As EventArgs) Handles SelezionaPercorso.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.ShowDialog()

        ' An empty selected path leaves the folder and the list as they were.
        If FolderBrowserDialog1.SelectedPath = "" Then
        Else
            CartellaArchivi.Text = FolderBrowserDialog1.SelectedPath
            ' Clearing the selection first keeps a name from the old folder from staying selected
            ' against the new folder.
            DatabaseAccessSelezionato.Text = ""
            CaricaDataBaseLocali()
        End If
    End Sub

    Private Sub DatabaseAccessSelezionato_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DatabaseAccessSelezionato.SelectedIndexChanged
        ' With no archive selected there is no dbms.mdb path to open, so the table list is left as
        ' it is.
        If DatabaseAccessSelezionato.Text = "" Then Exit Sub
        CaricaElencoTabelleDB("")
    End Sub

    ''' <summary>
    ''' Rebuilds GrigliaTabelle as a name column plus a narrow image column, then lists the user
    ''' tables of an Access file. With an empty argument the file is dbms.mdb of the archive
    ''' selected under CartellaArchivi. Otherwise the argument is the folder that holds dbms.mdb,
    ''' which is how the import points it at the archive it just created. The connection is private
    ''' to this call and is closed as soon as the schema is read.
    ''' </summary>
    Public Sub CaricaElencoTabelleDB(PathDataBaseTMP As String)

        Dim ConnessioneDBTMP2 As New OleDb.OleDbConnection
        Dim Comando As New OleDbCommand

        GrigliaTabelle.DataSource = Nothing
        ' Setting ColumnCount to 0 drops every existing column and its cells, so the columns
        ' inserted below start from an empty grid.
        GrigliaTabelle.RowCount = 1
        GrigliaTabelle.ColumnCount = 0
        GrigliaTabelle.Refresh()

        Dim ColonnaGrigliaFiles As New System.Windows.Forms.DataGridViewTextBoxColumn
        ColonnaGrigliaFiles.HeaderText = "Tabelle Database"
        ' The name column takes the grid width minus 50 pixels, leaving room for the 30-pixel
        ' image column and the row header.
        ColonnaGrigliaFiles.Width = GrigliaTabelle.Width - 50

        Dim ColonnaGrigliaImage As New System.Windows.Forms.DataGridViewImageColumn
        ColonnaGrigliaImage.HeaderText = ""
        ColonnaGrigliaImage.Width = 30

        GrigliaTabelle.Columns.Insert(0, ColonnaGrigliaFiles)
        GrigliaTabelle.Columns.Insert(1, ColonnaGrigliaImage)

        If PathDataBaseTMP = "" Then
            ConnessioneDBTMP2.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text & "\dbms.mdb;Jet OLEDB:Database Password=<DB_PASSWORD>"
        Else
            ConnessioneDBTMP2.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & PathDataBaseTMP & "\dbms.mdb;Jet OLEDB:Database Password=<DB_PASSWORD>"
        End If
        Comando = New OleDbCommand

        ConnessioneDBTMP2.Open()
        Comando.Connection = ConnessioneDBTMP2

        Dim Tabelle As DataTable 'Create a new table object
        ' The restriction array is catalog, schema, table name and table type. Only the type is
        ' restricted, to "TABLE", which leaves out views and the tables Jet reports as system
        ' tables.
        Tabelle = ConnessioneDBTMP2.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})

        ' GetOleDbSchemaTable returns a detached DataTable, so the rows stay readable after the
        ' connection is closed.
        ConnessioneDBTMP2.Close()

        For Each TabelleTMP In Tabelle.Rows ' Ad ogni colonna dalla tabella schema, processa 1 riga(ogni tabella in db)
            Dim TabelleTMP2 As Object
            TabelleTMP2 = TabelleTMP
            ' MSysCompactError is skipped by name because the TABLE filter above does not exclude
            ' it.
            If TabelleTMP2("Table_Name") <> "MSysCompactError" Then
                ' Each kept table adds one row, and its name is written into the last row by
                ' index.
                GrigliaTabelle.Rows.Add(1)                                                  'Aggiunge una riga
                GrigliaTabelle.Rows(GrigliaTabelle.RowCount - 1).Cells(0).Value = TabelleTMP2("Table_Name")      ' add new string as row to datagridview
            End If
        Next

        GrigliaTabelle.ClearSelection()         'Disabilita Highlighting riga selezionata
    End Sub

    ''' <summary>
    ''' Opens its own connection to the given dbms.mdb path and returns the Versione field of the
    ''' first row of TabellaVersione with Indice &gt; 0. With no rows it returns an empty string.
    ''' The query has no ORDER BY, so with several matching rows the provider's order decides which
    ''' value is returned.
    ''' </summary>
    Public Function VersioneArchivioSelezionato(ArchivioTMP As String) As String
        Dim ConnessioneDBTMP2 As New OleDb.OleDbConnection
        Dim Comando As New OleDbCommand
        Dim StringaSql As String
        Dim LoggerTMP As OleDb.OleDbDataReader
        VersioneArchivioSelezionato = ""

        ConnessioneDBTMP2.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ArchivioTMP & ";Jet OLEDB:Database Password=<DB_PASSWORD>"
        ConnessioneDBTMP2.Open()

        StringaSql = "Select Versione from TabellaVersione where indice > 0 "

        Comando.CommandText = StringaSql
        Comando.Connection = ConnessioneDBTMP2

        LoggerTMP = Comando.ExecuteReader()
        If LoggerTMP.HasRows Then
            LoggerTMP.Read()
            VersioneArchivioSelezionato = LoggerTMP("Versione")
        End If
        LoggerTMP.Close()
        ConnessioneDBTMP2.Close()
        Return VersioneArchivioSelezionato
    End Function

    Private Sub EsportainSQLServer_Click(sender As Object, e As EventArgs) Handles EsportainSQLServer.Click
        ' End runs only when the export returns True. A False result, when the user cancels or the
        ' archive version is refused, leaves the form open and the program running.
        If EsportaArchivioInSQLServer() Then End
    End Sub

    ''' <summary>
    ''' Copies the selected Access archive into the SQL Server database. Returns True once the copy
    ''' has run, well or with an error, and the handler then ends the program; False when it stops
    ''' before touching the server.
    ''' </summary>
    Public Function EsportaArchivioInSQLServer() As Boolean
        Dim Comando As New OleDbCommand
        Dim StringaSql As String
        Dim LoggerTMP As OleDb.OleDbDataReader
        Dim I As Integer
        Dim Y As Integer
        Dim VersioneSQLServer As String

        ' Both sides are upper-cased, so the match ignores case. Any version text that contains
        ' "express" stops the export before any confirmation is asked.
        VersioneSQLServer = TrovaVersioneSQLServer()
        If UCase(VersioneSQLServer) Like UCase("*Express*") Then
            MsgBox("La funzione di importazione dati non è compatibile con" & Chr(10) & Chr(13) & Chr(34) & "SQL Server Express Edition" & Chr(34), vbExclamation)
            Exit Function
        End If

        ' Without a selected archive there is neither a source file nor a table list to copy.
        If DatabaseAccessSelezionato.Text = "" Then
            MsgBox("Selezionare il database locale.", vbCritical)
            Exit Function
        End If

        MsgBox("Attenzione, questa funzione potrebbe richiedere diversi minuti.", vbInformation)

        ' vbDefaultButton2 makes No the default button, so pressing Enter does not confirm
        ' emptying the server tables.
        If MsgBox("Attenzione questa operazione cancellerà in modo IRREVERSIBILE tutti i dati presenti nel database SQL Server ed inserirà i dati contenuti nel database locale " & Chr(34) & DatabaseAccessSelezionato.Text & Chr(34) & ", continuare?", vbQuestion + vbDefaultButton2 + vbYesNo) = vbNo Then
            Exit Function
        End If

        ' Chiude la connessione al archivio SQL Server aperto all'avvio di Sollerix è necessario perchè su 
        ' SQL Server express alla fine dell'import dei dati in locale rimane aperta la connessione.
        On Error Resume Next
        ConnessioneDB.Close()
        On Error GoTo 0

        ' From here on, any runtime error, including exceptions rethrown by the helper subs, jumps
        ' to Errore. That path returns True, so the caller ends the program even after a partial
        ' copy.
        On Error GoTo Errore

        Me.Cursor = Cursors.WaitCursor
        ' The form stays disabled during the copy. Only the success path and the newer-archive
        ' exit enable it again.
        Me.Enabled = False
        DatabaseAccessSelezionato.Enabled = False

        ' ===============================================================================================================================
        ' Verifica che il data base locale selezionato per l'esportazione in SQL Server sia della stessa versione di Sollerix
        ' In caso di database di versione maggiore viene avvisato l'utente ed uscito dalla funzione di esportazione
        ' In caso di database di versione inferiore viene aggiornato lo stesso prima di procedere con l'esportazione 
        ' ===============================================================================================================================
        Dim VersioneArchivio As String
        ' The version is read from the archive file directly, before the shared connections are
        ' pointed at it.
        VersioneArchivio = VersioneArchivioSelezionato(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text & "\dbms.mdb")

        ' Both version strings go through ConvertiInNumero before they are compared. An older
        ' archive is upgraded in place by CreaDatabase in "Aggiornamento" mode, so its tables
        ' match the ones the current version expects before any rows are copied.
        If ConvertiInNumero(g_Versione) > ConvertiInNumero(VersioneArchivio) Then
            LabelAggiornamentoDBLocale.Visible = True
            LabelAggiornamentoDBLocale.Refresh()
            F_CreazioneAggiornamentoDB.CreaDatabase(CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text, "dbms.mdb", "Aggiornamento", True)
            LabelAggiornamentoDBLocale.Visible = False
            LabelAggiornamentoDBLocale.Refresh()
        End If

        ' An archive written by a newer version is refused. The main connection closed above is
        ' reopened and the UI is restored, and the function returns its default False, so the
        ' program keeps running.
        If ConvertiInNumero(g_Versione) < ConvertiInNumero(VersioneArchivio) Then
            MsgBox("Attenzione l'archivio selezionato è stato utilizzato con una versione più recente di Sollerix, pertanto è necessario aggiornare Sollerix.", vbExclamation)
            On Error Resume Next
            ConnessioneDB.Open()
            On Error GoTo 0
            Me.Cursor = Cursors.Default
            DatabaseAccessSelezionato.Enabled = True
            Me.Enabled = True
            Exit Function
        End If

        ' Lets the form repaint after the message boxes and the upgrade before the long copy
        ' begins.
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        '======================================================================
        ' Scrive nel log l'avvio dell'importazione
        '======================================================================
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Avvio processo di importazione del database MS Access in SQL Server (locale)", False)
        End If
        ' ==================================================================
        ' Apre connessioni al database locale in Access e Ms Sql Server
        ' ==================================================================
        ConnessioneDBLocale.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text & "\dbms.mdb;Jet OLEDB:Database Password=<DB_PASSWORD>"
        ' The Access connection points at the selected archive, the same file the table grid was
        ' built from.
        ConnessioneDBLocale.Open()
        ' Data Source takes the form "address,port", the form the provider uses to reach a server
        ' on an explicit TCP port.
        ConnessioneDBSQLServerLocale.ConnectionString = "provider=sqloledb;Data Source=" & g_IndirizzoSQLLocale & "," & g_PortaSQLLocale & ";Initial Catalog=" & g_NomeDatabaseSQLLocale & ";User Id=" & g_UtenteSQLLocale & ";Password=" & g_PasswordSQLLocale & ";"
        ConnessioneDBSQLServerLocale.Open()

        ' ===================================================================================
        ' Calcola il numero di record su cui fare il backup ed aggiorna la progress bar
        ' ===================================================================================
        RecordTotaliDaEsportare.Text = TrovaRecordTotaliArchivioLocale()

        ProgressBar1.Value = 0
        ' The maximum is the sum of Indice > 0 rows over every grid table, including AccessoCloud
        ' and TabellaAllegati, which this loop does not copy row by row. For example, with table A
        ' at 10 rows and TabellaAllegati at 5, the maximum is 15 while the row copy advances only
        ' 10 steps plus one per table, with each step capped at the maximum.
        ProgressBar1.Maximum = Val(RecordTotaliDaEsportare.Text)

        ' ===================================================================================
        ' Ciclo di copia delle tabelle del database locale in SQL Server
        ' ===================================================================================
        For I = 0 To GrigliaTabelle.RowCount - 1

            ' The DELETE runs for every grid table before the skip tests below, so AccessoCloud
            ' ends up empty on the server. TabellaAllegati is refilled later by the attachment
            ' phase. DELETE keeps each identity seed, so rows inserted later continue the
            ' numbering.
            CancellaRecordTabellaSQL(GrigliaTabelle.Rows(I).Cells(0).FormattedValue)
            ' Processa le righe se non sono nella banda immagini
            If GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "AccessoCloud" And GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "TabellaAllegati" Then
                ' Image and logo tables go through the data adapter copy. Every other table goes
                ' through the row-by-row INSERT copy, which keeps Indice values.
                If GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "TabellaImmagini" And GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "TabellaLogoAzienda" And GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "TabellaImmagineFinePaginaDocumenti" And GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "TabellaImmagineFinePaginaDocumentiA5" And GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "TabellaLogoAziendale" Then

                    CopiaTabellaArchivioInCloud(GrigliaTabelle.Rows(I).Cells(0).FormattedValue)
                Else
                    CopiaTabellaImmaginiArchivioInCloud((GrigliaTabelle.Rows(I).Cells(0).FormattedValue))
                End If
            End If

            ' After the sixth table the grid scrolls one row per table, which keeps the table
            ' being copied near the visible area.
            If I > 5 Then
                ' Imposta il braccetto dello scroll in alto
                GrigliaTabelle.FirstDisplayedScrollingRowIndex = GrigliaTabelle.FirstDisplayedScrollingRowIndex + 1
            End If

            ' Aggiorna la progress bar
            If ProgressBar1.Value < ProgressBar1.Maximum Then
                ' The extra step per table is applied only while the bar is below its maximum, so
                ' assigning Value never goes past Maximum here.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()
            End If
        Next

        ' ============================================================================================
        ' Bakup degli allegati
        ' ============================================================================================
        Y = ContaNumeroAllegatiDatabaseLocale()
        ' The attachment phase runs only when the Access archive has attachment rows. It resets
        ' the progress bar to count attachments instead of table rows.
        If Y > 0 Then
            ' =======================================================
            ' Percorso della cartella degli allegati locali
            ' =======================================================
            PercorsoAllegati = CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text & "\Allegati"

            ' Files are expected at Allegati\Tipo\IndiceAssociato\Nome under the archive folder.
            ' For example, Tipo "Fatture", IndiceAssociato 12 and Nome "a.pdf" give
            ' ...\Allegati\Fatture\12\a.pdf.
            RecordTotaliDaEsportare.Text = Y
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = Y
            StringaSql = "Select * FROM TabellaAllegati where Indice > 0 "
            Comando.CommandText = StringaSql
            Comando.Connection = ConnessioneDBLocale

            LoggerTMP = Comando.ExecuteReader()

            If LoggerTMP.HasRows Then
                Dim bytes() As Byte
                While LoggerTMP.Read
                    ' A row whose file is missing on disk inserts nothing on the server but still
                    ' advances the bar below.
                    If System.IO.File.Exists(PercorsoAllegati & "\" & LoggerTMP.Item("Tipo") & "\" & LoggerTMP.Item("IndiceAssociato") & "\" & LoggerTMP.Item("Nome")) = True Then
                        ' The whole file is read into memory and then turned into base64 text,
                        ' which is about 4/3 of its size: a 3 MB file becomes about 4 MB of text
                        ' inside a single INSERT.
                        Dim cmd As OleDb.OleDbCommand = New OleDbCommand
                        'converto il file in array di byte
                        bytes = My.Computer.FileSystem.ReadAllBytes(PercorsoAllegati & "\" & LoggerTMP.Item("Tipo") & "\" & LoggerTMP.Item("IndiceAssociato") & "\" & LoggerTMP.Item("Nome"))
                        'converto l'array di byte in base64
                        Dim _base64 As String = Convert.ToBase64String(bytes)

                        ' Indice is not in the column list, so the server assigns new identity
                        ' values to the attachments, unlike the row copy of the other tables.
                        ' There is no space before VALUES, which is still valid because the
                        ' closing parenthesis separates the tokens.
                        DichiarazioniGenerali.g_Comando = "INSERT INTO TabellaAllegati (Data, IndiceAssociato, Tipo, Nome, Estensione, Dimensione, AllegatoBase64)"
                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "VALUES ("
                        ' DateValue drops the time part, and the date becomes text in the current
                        ' culture's short date format.
                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & DateValue(LoggerTMP.Item("Data")) & "',"
                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "" & Val(LoggerTMP.Item("IndiceAssociato")) & ","
                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & ConvertiInStringa(LoggerTMP.Item("Tipo")) & "',"
                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & ConvertiInStringa(LoggerTMP.Item("Nome")) & "',"
                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & ConvertiInStringa(LoggerTMP.Item("Estensione")) & "',"
                        ' Str always writes a period as the decimal separator and a leading space
                        ' for non-negative numbers, e.g. Str(1024) gives " 1024", which SQL Server
                        ' reads as a number.
                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "" & Str(LoggerTMP.Item("Dimensione")) & ","
                        ' The base64 alphabet is letters, digits, "+", "/" and "=", so the value
                        ' can never contain the apostrophe that closes the string literal.
                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & _base64 & "'"
                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & ")"
                        cmd.CommandText = DichiarazioniGenerali.g_Comando
                        cmd.Connection = ConnessioneDBSQLServerLocale
                        cmd.ExecuteNonQuery()

                        cmd.Dispose()
                    End If
                    ' Aggiorna la progress bar
                    On Error Resume Next
                    ' Resume Next swallows the error raised when Value would pass Maximum, and the
                    ' value stays at the maximum.
                    ProgressBar1.Value = ProgressBar1.Value + 1
                    On Error GoTo 0

                    ' Label1 holds only "Allegato n di", while LabelAvanzamento1 carries the full
                    ' "n di total" text.
                    Label1.Text = "Allegato " & ProgressBar1.Value & " di"
                    Label1.Refresh()
                    LabelAvanzamento1.Text = "Allegato " & ProgressBar1.Value & " di " & RecordTotaliDaEsportare.Text & ""
                    LabelAvanzamento1.Refresh()
                End While
                LoggerTMP.Read()
            End If
            LoggerTMP.Close()

            ' Moves the bar one last step toward its maximum, unless it is already there.
            If ProgressBar1.Value < ProgressBar1.Maximum Then
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()
            End If
        End If

        ' Both shared connections are closed here. The success path does not reopen the main
        ' connection, unlike the newer-archive exit.
        ConnessioneDBLocale.Close()
        ConnessioneDBSQLServerLocale.Close()

        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Termine processo di importazione del database locale in SQL Server (locale)", False)
        End If

        DatabaseAccessSelezionato.Enabled = True
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        ' Resets the bar. Its maximum keeps whichever total the label last showed: the attachment
        ' count when that phase ran, otherwise the record total.
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = Val(RecordTotaliDaEsportare.Text)

        ' After this message the caller's End stops the whole program at once, without running
        ' Dispose or any FormClosing code. The main connection closed above is not reopened in this
        ' session, so the user has to start Sollerix again.
        MsgBox("Importazione dati effettuata, Sollerix verrà chiuso automaticamente!", vbInformation)
        Application.DoEvents()

        ' Returning True makes the click handler run End right after the message above.
        Return True

        On Error GoTo 0
        Exit Function

Errore:
        On Error Resume Next
        ' Both shared connections are closed with errors ignored, since either may never have been
        ' opened when the error struck. Rows already deleted or copied on the server stay as they
        ' are.
        ConnessioneDBLocale.Close()
        ConnessioneDBSQLServerLocale.Close()
        On Error GoTo 0
        Application.DoEvents()
        MsgBox("Si è verificato un errore durante l'importazione!" & vbCr & "I dati fin ora importati potrebbero non essere completi, pertanto si consiglia di ripetere l'operazione.", vbExclamation)
        Me.Cursor = Cursors.Default
        ' Returning True here too makes the caller end the program, with the form still disabled.
        Return True
    End Function

    Public Function TrovaRecordTotaliArchivioLocale() As Integer
        Dim Count As Integer
        ' Sums ContaRecordTabellaLocale over every grid row on ConnessioneDBLocale. A grid name
        ' that is not a table in the open archive, or a table with no Indice column, raises an
        ' error to the caller.
        TrovaRecordTotaliArchivioLocale = 0
        For Count = 0 To GrigliaTabelle.RowCount - 1
            TrovaRecordTotaliArchivioLocale = TrovaRecordTotaliArchivioLocale + ContaRecordTabellaLocale(GrigliaTabelle.Rows(Count).Cells(0).FormattedValue)
        Next Count
    End Function

    Public Function ContaRecordTabellaLocale(NomeTabella As String) As Integer
        Dim ComandoTMP As New OleDbCommand
        Dim StringaSql As String
        Dim LoggerTMP As OleDbDataReader

        ContaRecordTabellaLocale = 0

        ' The table name is put into the SQL text without brackets, so it has to be a plain
        ' identifier.
        StringaSql = "Select count(*) as SommaDiRecord FROM " & NomeTabella & " Where Indice > 0 "

        ComandoTMP.CommandText = StringaSql
        ComandoTMP.Connection = ConnessioneDBLocale
        LoggerTMP = ComandoTMP.ExecuteReader()

        If LoggerTMP.HasRows Then
            LoggerTMP.Read()

            If Not IsDBNull(LoggerTMP("SommaDiRecord")) Then
                ContaRecordTabellaLocale = LoggerTMP("SommaDiRecord")
            End If

        End If

        LoggerTMP.Close()
    End Function

    Public Sub CancellaRecordTabellaSQL(NomeTabella As String)
        Dim ComandoTMP As New OleDbCommand
        Dim StringaSql As String

        ' Has no WHERE, so every row is removed, including rows with Indice 0 or below, which the
        ' row copy never puts back.
        StringaSql = "DELETE FROM " & NomeTabella

        ComandoTMP.CommandText = StringaSql
        ComandoTMP.Connection = ConnessioneDBSQLServerLocale
        ' Runs on ConnessioneDBSQLServerLocale, which the export has already opened.
        ComandoTMP.ExecuteNonQuery()
        ComandoTMP.Dispose()
    End Sub

    ''' <summary>
    ''' Copies an image or logo table, including its binary columns, from the selected Access
    ''' archive to the server through data adapters instead of SQL text. It uses its own Access and
    ''' SqlClient connections, so it runs in a different server session from the shared OleDb
    ''' connection. It reads every row, with no Indice filter. Errors are shown and then rethrown to
    ''' the caller's handler.
    ''' </summary>
    Private Sub CopiaTabellaImmaginiArchivioInCloud(NomeTabella As String)
        Dim LocaleTMP As New DataTable

        Dim ConnessioneDBLocaleApp As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaArchivi.Text & "\" & DatabaseAccessSelezionato.Text & "\dbms.mdb;Jet OLEDB:Database Password=<DB_PASSWORD>")
        Dim ConnessioneDBSQLServer As New SqlConnection("Data Source=" & g_IndirizzoSQLLocale & "," & g_PortaSQLLocale & ";Initial Catalog=" & g_NomeDatabaseSQLLocale & ";User Id=" & g_UtenteSQLLocale & ";Password=" & g_PasswordSQLLocale & ";")

        Dim LocaleCmd As New OleDbCommand

        Try
            Dim LocaleAdapter As OleDbDataAdapter

            ConnessioneDBLocaleApp.Open()

            ' SELECT * reads the whole table, with no Indice filter, unlike the row copy.
            LocaleAdapter = New OleDbDataAdapter("SELECT * FROM " & NomeTabella, ConnessioneDBLocaleApp)

            LocaleAdapter.Fill(LocaleTMP)

            ConnessioneDBLocaleApp.Close()

            For Each row As DataRow In LocaleTMP.Rows
                ' Fill leaves rows Unchanged, and Update sends only changed rows. Marking every
                ' row Added makes Update issue one INSERT per row.
                row.SetAdded()
                ' The bar moves as rows are marked, before anything is written to the server.
                If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
                Label1.Text = "Record " & ProgressBar1.Value & " di"
                Label1.Refresh()
                ProgressBar1.Refresh()
            Next

            Dim SQLAdapter As SqlDataAdapter

            ConnessioneDBSQLServer.Open()

            SQLAdapter = New SqlClient.SqlDataAdapter("SELECT * FROM " & NomeTabella, ConnessioneDBSQLServer)

            ' The builder generates its INSERT from the schema of SELECT * on the server table. It
            ' leaves out identity columns, so the server gives those rows new Indice values.
            Dim cb As New SqlClient.SqlCommandBuilder(SQLAdapter)

            ' Passthrough matches DataTable columns to server columns by name, with no explicit
            ' table or column mappings.
            SQLAdapter.MissingMappingAction = MissingMappingAction.Passthrough

            SQLAdapter.InsertCommand = cb.GetInsertCommand()

            ' Update sends one INSERT for each Added row. The server rows were already removed by
            ' CancellaRecordTabellaSQL before this call.
            SQLAdapter.Update(LocaleTMP)

            ConnessioneDBSQLServer.Close()
        Catch ex As Exception
            If ConnessioneDBLocaleApp.State = ConnectionState.Open Then
                ConnessioneDBLocaleApp.Close()
            End If
            If ConnessioneDBSQLServer.State = ConnectionState.Open Then
                ConnessioneDBSQLServer.Close()
            End If

            MessageBox.Show("Errore: " & Environment.NewLine & Environment.NewLine & ex.ToString())
            ' Rethrowing after the message sends control to the Errore label of
            ' EsportaArchivioInSQLServer, which ends the export.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Copies the Indice &gt; 0 rows of one Access table to the server, one INSERT per row, keeping
    ''' the Indice values. The column list is built once from the reader's field names in order.
    ''' Each row then appends its values by field type. For example, fields Indice, Nome and Attivo
    ''' with values 7, "ABC" and True give INSERT INTO T (Indice,Nome,Attivo) VALUES (7,'ABC',1).
    ''' </summary>
    Private Sub CopiaTabellaArchivioInCloud(NomeTabella As String)
        Dim StringaSql As String
        Dim Comando As New OleDbCommand
        Dim ComandoTMP As New OleDbCommand
        Dim LoggerTMP As OleDb.OleDbDataReader
        Dim I As Integer

        ' IDENTITY_INSERT ON keeps the Indice values read from Access, so rows keep their numbers
        ' on the server. SQL Server allows it on only one table per session, so the OFF at the end
        ' must run before the next table starts. It also requires an explicit column list, which
        ' is why the INSERT names every field. If a table has no identity column, this statement
        ' fails and the error reaches the Errore handler of EsportaArchivioInSQLServer, after which
        ' the program ends.
        StringaSql = "SET IDENTITY_INSERT dbo." & NomeTabella & " ON"
        ComandoTMP.CommandText = StringaSql
        ComandoTMP.Connection = ConnessioneDBSQLServerLocale
        ComandoTMP.ExecuteNonQuery()
        ComandoTMP.Dispose()

        ' Source rows are read on ConnessioneDBLocale while the INSERTs run on the SQL Server
        ' connection, so the open reader never blocks its own writes.
        StringaSql = "Select * FROM " & NomeTabella & " Where Indice > 0 "
        Comando.CommandText = StringaSql
        Comando.Connection = ConnessioneDBLocale
        LoggerTMP = Comando.ExecuteReader()

        ' An empty table writes nothing, but identity insert is still switched on and off around
        ' it.
        If LoggerTMP.HasRows Then
            StringaSql = "INSERT INTO " & NomeTabella & " ("
            For I = 0 To LoggerTMP.FieldCount - 1
                If I < LoggerTMP.FieldCount - 1 Then
                    StringaSql = StringaSql & LoggerTMP.GetName(I) & ","
                Else
                    StringaSql = StringaSql & LoggerTMP.GetName(I) & ") VALUES ("
                End If
            Next I

            ' The statement text is shared through the global g_Comando. Each row starts again
            ' from the prepared column list.
            While LoggerTMP.Read
                DichiarazioniGenerali.g_Comando = StringaSql

                For I = 0 To LoggerTMP.FieldCount - 1
                    If I < LoggerTMP.FieldCount - 1 Then
                        If IsDBNull(LoggerTMP(LoggerTMP.GetName(I))) Then
                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "null" & ","
                        Else

                            ' Fields before the last one end with a comma. The last-field branch
                            ' below closes the parenthesis instead.
                            Select Case LoggerTMP.GetFieldType(I).Name
                                Case "String"
                                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & ConvertiInStringa(LoggerTMP(LoggerTMP.GetName(I))) & "',"

                                Case "DateTime"
                                    ' Valid dates become text in the current culture's format, and
                                    ' the server reads them under its own date settings.
                                    If IsDateCris(LoggerTMP(LoggerTMP.GetName(I))) Then
                                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & LoggerTMP(LoggerTMP.GetName(I)) & "',"
                                    Else
                                        ' A value that IsDateCris rejects becomes the 1900-01-01
                                        ' date, so the row is still inserted.
                                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & DateValue("01/01/1900") & "',"
                                    End If
                                Case "Double", "Decimal"
                                    ' Str keeps a period as the decimal separator whatever the
                                    ' locale, e.g. " 12.5". A comma would split the value list.
                                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "" & Str(LoggerTMP(LoggerTMP.GetName(I))) & ","
                                Case "Boolean"
                                    ' Booleans become 1 and 0 for the server's bit columns.
                                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & IIf(LoggerTMP.GetBoolean(I), "1", "0") & ","
                                Case Else
                                    ' Other types, such as integers, are appended through their
                                    ' default text form without quotes.
                                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & LoggerTMP(LoggerTMP.GetName(I)) & ","
                            End Select
                        End If
                    Else
                        If IsDBNull(LoggerTMP(LoggerTMP.GetName(I))) Then
                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "null)"
                        Else

                            Select Case LoggerTMP.GetFieldType(I).Name
                                Case "String"
                                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & ConvertiInStringa(LoggerTMP(LoggerTMP.GetName(I))) & "') "
                                Case "DateTime"
                                    If IsDateCris(LoggerTMP(LoggerTMP.GetName(I))) Then
                                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & LoggerTMP(LoggerTMP.GetName(I)) & "') "
                                    Else
                                        DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & DateValue("01/01/1900") & "') "
                                    End If
                                Case "Double", "Decimal"
                                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "" & Str(LoggerTMP(LoggerTMP.GetName(I))) & ")"
                                Case "Boolean"
                                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & IIf(LoggerTMP.GetBoolean(I), "1", "0") & ")"
                                Case Else
                                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & LoggerTMP(LoggerTMP.GetName(I)) & ") "
                            End Select
                        End If
                    End If
                Next I

                ComandoTMP.CommandText = DichiarazioniGenerali.g_Comando
                ComandoTMP.Connection = ConnessioneDBSQLServerLocale
                ComandoTMP.ExecuteNonQuery()
                ComandoTMP.Dispose()


                ' Resume Next lets the bar stay at its maximum instead of stopping the copy when
                ' the count runs past it.
                On Error Resume Next
                ProgressBar1.Value = ProgressBar1.Value + 1
                On Error GoTo 0

                Label1.Text = "Record database " & ProgressBar1.Value & " di"
                Label1.Refresh()
                LabelAvanzamento1.Text = "Record database " & ProgressBar1.Value & " di " & RecordTotaliDaEsportare.Text & ""
                LabelAvanzamento1.Refresh()
                ProgressBar1.Refresh()
                Application.DoEvents()
            End While
        End If
        LoggerTMP.Close()

        ' Switching identity insert off here frees the one-table-per-session slot for the next
        ' table's ON.
        StringaSql = "SET IDENTITY_INSERT dbo." & NomeTabella & " OFF"
        ComandoTMP.CommandText = StringaSql
        ComandoTMP.Connection = ConnessioneDBSQLServerLocale
        ComandoTMP.ExecuteNonQuery()
        ComandoTMP.Dispose()
    End Sub


    Private Sub SelezioneDestinazioneBackup_Click(sender As Object, e As EventArgs) Handles SelezioneDestinazioneBackup.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.ShowDialog()

        If FolderBrowserDialog1.SelectedPath = "" Then
        Else
            ' An empty selected path leaves the current destination unchanged.
            PercorsoDestinazioneBackup.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub PulisciDestinazione_Click(sender As Object, e As EventArgs) Handles PulisciDestinazione.Click
        PercorsoDestinazioneBackup.Text = ""
    End Sub

    Private Sub PulisciNomeBackup_Click(sender As Object, e As EventArgs) Handles PulisciNomeBackup.Click
        NomeBackup.Text = ""
    End Sub

    ''' <summary>
    ''' Creates a new Access archive at destination\name from the SQL Server database: the folder
    ''' with its Allegati subfolder, Configurazioni.ini, a fresh dbms.mdb, table rows and attachment
    ''' files. Unlike the export, it leaves the main connection alone and does not end the program.
    ''' Errors go to Errore, which restores the globals and the UI but leaves the partly built
    ''' folder on disk.
    ''' </summary>
    Private Sub ImportaInLocale_Click(sender As Object, e As EventArgs) Handles ImportaInLocale.Click
        Dim Comando As New OleDbCommand

        If Trim(PercorsoDestinazioneBackup.Text) = "" Then
            MsgBox("Valorizzare il percorso in cui esportare il database!", vbCritical)
            PercorsoDestinazioneBackup.Focus()

            Exit Sub
        End If

        If Trim(NomeBackup.Text) = "" Then
            MsgBox("Valorizzare il nome del database!", vbCritical)
            NomeBackup.Focus()

            Exit Sub
        End If

        Dim I As Integer
        Dim Y As Integer
        Dim PercorsoSelezionato As String
        Dim NomeDatabase As String
        Dim StringaSql As String

        PercorsoSelezionato = PercorsoDestinazioneBackup.Text
        NomeDatabase = Trim(NomeBackup.Text)

        ' Verifica se cartella data base esiste già in tal caso richiede di sovrascrivere altrimenti esce
        If Directory.Exists(PercorsoSelezionato & "\" & NomeDatabase) = True Then
            ' Richiede se sovrascrivere il database
            If MsgBox("Attenzione il database o una cartella con lo stesso nome già esiste, sovrascrivere?", vbQuestion + vbYesNo) = vbNo Then

                ' Answering Yes deletes the existing folder and everything under it before
                ' anything new is written.
                Exit Sub
            Else
                ' Cancella la cartella esistente
                Directory.Delete(PercorsoSelezionato & "\" & NomeDatabase, True)
            End If
        End If

        ' From here on the form stays disabled until the success path or Errore enables it again.
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        On Error GoTo Errore

        ' Predispone le variabili globali per la creazione del database tradotta
        g_AggiornamentoCreazioneDBLocaledaDBinCloud = True
        ' TipoDB and g_AggiornamentoCreazioneDBLocaledaDBinCloud are changed only around
        ' CreaDatabase. Both are set back right after it, and again in Errore.
        TipoDB = "Access"

        ' ======================================================================================================
        ' Creazione della cartella e dei file impostazione del database da esportare
        ' ======================================================================================================
        Directory.CreateDirectory(PercorsoSelezionato & "\" & NomeDatabase)
        ' The Allegati folder is created up front, and the attachment phase builds its per-type
        ' subfolders inside it.
        Directory.CreateDirectory(PercorsoSelezionato & "\" & NomeDatabase & "\Allegati")

        Dim ValoreConfig As String
        ' Carica file di configurazione database codice magazzino predefinito
        ValoreConfig = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "CodiceMagazzinoPredefinito", "", False)
        ' Three settings are copied from the shared configuration into the new archive's ini:
        ' default warehouse code, default warehouse name and startup user. Missing values fall
        ' back to "01", "Magazzino 01" and "Amministratore".
        If ValoreConfig <> "" Then
            ScriviSuIni(PercorsoSelezionato & "\" & NomeDatabase & "\Configurazioni.ini", "Configurazioni", "CodiceMagazzinoPredefinito", ValoreConfig, False)
        Else
            ScriviSuIni(PercorsoSelezionato & "\" & NomeDatabase & "\Configurazioni.ini", "Configurazioni", "CodiceMagazzinoPredefinito", "01", False)
        End If

        ' Carica file di configurazione database nome magazzino predefinito
        ValoreConfig = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "MagazzinoPredefinito", "", False)
        If ValoreConfig <> "" Then
            ScriviSuIni(PercorsoSelezionato & "\" & NomeDatabase & "\Configurazioni.ini", "Configurazioni", "MagazzinoPredefinito", ValoreConfig, False)
        Else
            ScriviSuIni(PercorsoSelezionato & "\" & NomeDatabase & "\Configurazioni.ini", "Configurazioni", "MagazzinoPredefinito", "Magazzino 01", False)
        End If

        ' Carica file di configurazione database utente di avvio
        ValoreConfig = LeggiSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "UtenteAvvio", "UtenteAvvio", "", False)
        If ValoreConfig <> "" Then
            ScriviSuIni(PercorsoSelezionato & "\" & NomeDatabase & "\Configurazioni.ini", "UtenteAvvio", "UtenteAvvio", ValoreConfig, False)
        Else
            ScriviSuIni(PercorsoSelezionato & "\" & NomeDatabase & "\Configurazioni.ini", "UtenteAvvio", "UtenteAvvio", "Amministratore", False)
        End If

        ' Sets the folder icon of the new archive, before the database file exists.
        ImpostaIconaDatabase(PercorsoSelezionato, NomeDatabase)
        ' ======================================================================================================
        ' Crea la copia del database
        ' ======================================================================================================
        F_CreazioneAggiornamentoDB.CreaDatabase(PercorsoSelezionato & "\" & NomeDatabase, "dbms.mdb", "Creazione", False)

        ' Ripristino predefinita la variabile TipoDB
        TipoDB = "SQL"

        ' Ripristino predefinita la variabile globale 
        g_AggiornamentoCreazioneDBLocaledaDBinCloud = False

        '======================================================================
        ' Scrive nel log l'avvio dell'esportazione
        '======================================================================
        If g_DisabilitaLogOperazioni = False Then
            ' The start of the run is logged only after the empty database exists, so a failed
            ' folder setup is not logged.
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Avvio processo di eportazione del database SQL Server (locale) in MS Access", False)
        End If

        ' The Access connection now points at the archive just created, and the copy helpers write
        ' into it.
        ConnessioneDBLocale.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & PercorsoSelezionato & "\" & NomeDatabase & "\dbms.mdb;Jet OLEDB:Database Password=<DB_PASSWORD>"
        ConnessioneDBLocale.Open()


        ' Connects to the same server database that the export fills.
        ConnessioneDBSQLServerLocale.ConnectionString = "provider=sqloledb;Data Source=" & g_IndirizzoSQLLocale & "," & g_PortaSQLLocale & ";Initial Catalog=" & g_NomeDatabaseSQLLocale & ";User Id=" & g_UtenteSQLLocale & ";Password=" & g_PasswordSQLLocale & ";"
        ConnessioneDBSQLServerLocale.Open()

        ' Calcolo il numero totale degli allegati da esportare in locale
        '===========================================================================
        Y = ContaNumeroAllegatiCloud()

        ' ===================================================================================
        ' Calcola il numero di record su cui fare il backup ed aggiorna la progress bar
        ' ===================================================================================
        CaricaElencoTabelleDB(PercorsoSelezionato & "\" & NomeDatabase)

        ' The grid is rebuilt from the new Access file, so the tables copied are the ones
        ' CreaDatabase created, each read from the server table of the same name.
        Application.DoEvents()
        ' The total sums server counts over every grid table, including the tables skipped below,
        ' so the bar can stop short of its maximum.
        RecordTotaliDaEsportare.Text = TrovaRecordTotaliArchivioinCloud()
        Application.DoEvents()

        ' No DELETE step runs on this side. Rows are inserted straight into the tables of the new
        ' database.
        ProgressBar2.Value = 0
        ProgressBar2.Maximum = Val(RecordTotaliDaEsportare.Text)

        ' Esegue il backup di tutte le tabelle dello SQL Server in cloud (database selezionato)
        For I = 0 To GrigliaTabelle.RowCount - 1
            ' ===============================================================================================================
            ' Processa le righe se non sono nella banda immagini, schedule email o mascheramento stampe  
            ' ===============================================================================================================
            If GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "TabellaImmagini" And GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "TabellaNomeSoftware" And GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "AccessoCloud" And GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "TabellaApp" Then

                ' TabellaImmagini, TabellaNomeSoftware, AccessoCloud and TabellaApp are not copied
                ' at all. The logo and page-footer image tables go through the adapter copy.
                ' TabellaAllegati goes through the row copy, which blanks its AllegatoBase64
                ' field.
                If GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "TabellaLogoAzienda" And GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "TabellaImmagineFinePaginaDocumenti" And GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "TabellaImmagineFinePaginaDocumentiA5" And GrigliaTabelle.Rows(I).Cells(0).FormattedValue <> "TabellaLogoAziendale" Then
                    CopiaTabellaArchivioLocale((GrigliaTabelle.Rows(I).Cells(0).FormattedValue))
                Else
                    ' Processa le immagini 
                    CopiaTabellaImmaginiArchivioLocale((GrigliaTabelle.Rows(I).Cells(0).FormattedValue), PercorsoSelezionato & "\" & NomeDatabase)
                End If
            End If
        Next

        ' ===========================================================================
        ' Memorizza i file allegati presenti nella tabella
        ' ===========================================================================
        If Y > 0 Then
            ' =======================================================
            ' Esporta i file allegati nelle cartelle divise per tipo
            ' =======================================================
            RecordTotaliDaEsportare.Text = Y
            ' The bar restarts for the attachment phase, sized by the server count taken before
            ' the table copy.
            ProgressBar2.Value = 0
            ProgressBar2.Maximum = Y
            StringaSql = "Select * FROM TabellaAllegati where Indice > 0 "
            Comando.CommandText = StringaSql
            Comando.Connection = ConnessioneDBSQLServerLocale

            Dim LoggerTMP As OleDb.OleDbDataReader

            LoggerTMP = Comando.ExecuteReader()
            If LoggerTMP.HasRows Then
                While LoggerTMP.Read
                    ' The folders and the file path are built from the Tipo, IndiceAssociato and
                    ' Nome values of each server row, under the destination's Allegati folder.
                    Dim CartellaAllegatiTMP As String = PercorsoDestinazioneBackup.Text & "\" & Trim(NomeBackup.Text) & "\Allegati"
                    Dim CartellaTipoTMP As String = CartellaAllegatiTMP & "\" & LoggerTMP.Item("Tipo")
                    Dim CartellaAllegatoTMP As String = CartellaTipoTMP & "\" & LoggerTMP.Item("IndiceAssociato")
                    Dim FileAllegatoTMP As String = CartellaAllegatoTMP & "\" & LoggerTMP.Item("Nome")

                    ' Each built path has to stay inside its expected parent once it is resolved.
                    ' A Tipo, IndiceAssociato or Nome containing ".." or a rooted path makes the
                    ' row write nothing, though the bar still advances. For example, a Nome of
                    ' "..\x.txt" resolves outside CartellaAllegatoTMP and is skipped.
                    If PercorsoInterno(CartellaAllegatiTMP, CartellaTipoTMP) And PercorsoInterno(CartellaAllegatiTMP, CartellaAllegatoTMP) And PercorsoInterno(CartellaAllegatoTMP, FileAllegatoTMP) Then
                        If Not Directory.Exists(CartellaTipoTMP) Then
                            ' =======================================================================================
                            ' Crea la cartelle dove sono contenuti gli allegati della tabella
                            ' =======================================================================================
                            Directory.CreateDirectory(CartellaTipoTMP)
                        End If

                        If Not Directory.Exists(CartellaAllegatoTMP) Then
                            ' =======================================================================================
                            ' Crea la cartella dove è contenuto lo specifico allegato della tabella
                            ' =======================================================================================
                            Directory.CreateDirectory(CartellaAllegatoTMP)
                        End If

                        ' =======================================================================================
                        ' Esporta il file allegato all'interno della cartella corretta
                        ' =======================================================================================
                        Dim AllegatoBase64 As [Byte]() = Nothing
                        ' A null AllegatoBase64 still creates the folders but no file. An existing
                        ' file with the same path is never overwritten, so the first row written
                        ' for that path is the one kept.
                        If IsDBNull(LoggerTMP.Item("AllegatoBase64")) = False Then
                            If System.IO.File.Exists(FileAllegatoTMP) = False Then
                                AllegatoBase64 = Convert.FromBase64String(LoggerTMP.Item("AllegatoBase64"))
                                ' FileMode.Create creates the file, which does not exist at this
                                ' point because of the check above.
                                Dim fs As New FileStream(FileAllegatoTMP, FileMode.Create)
                                fs.Write(AllegatoBase64, 0, AllegatoBase64.Length)
                                fs.Close()
                            End If
                        End If
                    End If

                    ' Aggiorna la progress bar
                    On Error Resume Next
                    ' After the bar increment, error handling goes back to Errore instead of being
                    ' switched off, so later failures are still caught.
                    ProgressBar2.Value = ProgressBar2.Value + 1
                    On Error GoTo Errore

                    Label1.Text = "Allegato " & ProgressBar2.Value & " di"
                    Label1.Refresh()
                    LabelAvanzamento2.Text = "Allegato " & ProgressBar2.Value & " di " & RecordTotaliDaEsportare.Text & ""
                    LabelAvanzamento2.Refresh()
                End While
                LoggerTMP.Read()
            End If
            LoggerTMP.Close()

            If ProgressBar2.Value < ProgressBar2.Maximum Then
                ProgressBar2.Value = ProgressBar2.Value + 1
                ProgressBar2.Refresh()
            End If
        End If

        ConnessioneDBLocale.Close()
        ConnessioneDBSQLServerLocale.Close()

        '======================================================================
        ' Scrive nel log che si è effettuato il backup del data base
        '======================================================================
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Termine processo di eportazione del database SQL Server (locale) in MS Access", False)
        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        ProgressBar2.Value = 0
        ProgressBar2.Maximum = Val(RecordTotaliDaEsportare.Text)

        MsgBox("Esportazione dati effettuata!", vbInformation)
        On Error GoTo 0
        Exit Sub

' The message includes Err.Description. The connections are closed with errors ignored, and the
' globals changed for CreaDatabase are restored, since an error can come before or after they were
' reset.
Errore:
        MsgBox("Si è verificato un errore durante l'esportazione!" & vbCr & Err.Description, vbExclamation)
        On Error Resume Next
        ConnessioneDBLocale.Close()
        ConnessioneDBSQLServerLocale.Close()
        On Error GoTo 0
        TipoDB = "SQL"
        g_AggiornamentoCreazioneDBLocaledaDBinCloud = False
        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Tells whether PercorsoTMP, once resolved to a full path, lies strictly inside CartellaBase,
    ''' ignoring case. A separator is appended to the base so that a sibling folder like
    ''' ...\Allegati2 does not count as inside ...\Allegati. The base itself is not inside itself:
    ''' ...\Allegati does not start with ...\Allegati\, so it returns False.
    ''' </summary>
    Private Function PercorsoInterno(CartellaBase As String, PercorsoTMP As String) As Boolean
        Dim BaseCompleta As String = System.IO.Path.GetFullPath(CartellaBase).TrimEnd(System.IO.Path.DirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
        Dim PercorsoCompleto As String = System.IO.Path.GetFullPath(PercorsoTMP)
        Return PercorsoCompleto.StartsWith(BaseCompleta, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Sums ContaRecordTabellaInCLoud over every grid row. The grid comes from the new Access file,
    ''' so a table missing on the server raises an error, which reaches the import's handler.
    ''' </summary>
    Public Function TrovaRecordTotaliArchivioinCloud() As Integer
        Dim Count As Integer
        TrovaRecordTotaliArchivioinCloud = 0
        For Count = 0 To GrigliaTabelle.RowCount - 1
            TrovaRecordTotaliArchivioinCloud = TrovaRecordTotaliArchivioinCloud + ContaRecordTabellaInCLoud(GrigliaTabelle.Rows(Count).Cells(0).FormattedValue)
        Next Count
    End Function

    Public Function ContaRecordTabellaInCLoud(NomeTabella As String) As Integer
        Dim ComandoTMP As New OleDbCommand
        Dim StringaSql As String
        Dim LoggerTMP As OleDbDataReader

        ContaRecordTabellaInCLoud = 0

        ' Same count as ContaRecordTabellaLocale, run on the SQL Server connection with the
        ' unbracketed table name.
        StringaSql = "Select count(*) as SommaDiRecord FROM " & NomeTabella & " Where Indice > 0 "

        ComandoTMP.CommandText = StringaSql
        ComandoTMP.Connection = ConnessioneDBSQLServerLocale
        LoggerTMP = ComandoTMP.ExecuteReader()

        If LoggerTMP.HasRows Then
            LoggerTMP.Read()

            If Not IsDBNull(LoggerTMP("SommaDiRecord")) Then
                ContaRecordTabellaInCLoud = LoggerTMP("SommaDiRecord")
            End If

        End If

        LoggerTMP.Close()
    End Function

    ''' <summary>
    ''' Copies an image table from the server into the new Access archive found at Path through data
    ''' adapters, which carry binary columns that the text INSERT cannot. It reads every row, with
    ''' no Indice filter.
    ''' </summary>
    Private Sub CopiaTabellaImmaginiArchivioLocale(NomeTabella As String, Path As String)
        Dim SQLCmd As SqlCommand

        Dim SQLLocaleDataTable As New DataTable

        ' Fill opens and closes this connection by itself. The Using block disposes of it once the
        ' table is loaded.
        Using ConnessioneDBSQLServer As New SqlConnection("Data Source=" & g_IndirizzoSQLLocale & "," & g_PortaSQLLocale & ";Initial Catalog=" & g_NomeDatabaseSQLLocale & ";User Id=" & g_UtenteSQLLocale & ";Password=" & g_PasswordSQLLocale & ";")
            Dim SQLAdapter As SqlDataAdapter

            SQLCmd = New SqlCommand("SELECT * FROM " & NomeTabella)
            SQLCmd.Connection = ConnessioneDBSQLServer
            SQLAdapter = New SqlDataAdapter(SQLCmd)
            ' With AcceptChangesDuringFill off, every filled row stays Added, which is what makes
            ' Update below insert all of them.
            SQLAdapter.AcceptChangesDuringFill = False
            SQLAdapter.Fill(SQLLocaleDataTable)
        End Using

        'Open the Access conn
        Using OleDbConn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path & "\dbms.mdb;Jet OLEDB:Database Password=<DB_PASSWORD>")
            ' The Access connection is never opened explicitly. The builder and Update open it
            ' when they need it.
            Dim OleDbCmd As OleDbCommand
            Dim OleDbAdapter As OleDbDataAdapter
            OleDbCmd = New OleDbCommand("SELECT * FROM " & NomeTabella)
            OleDbCmd.Connection = OleDbConn

            OleDbAdapter = New OleDbDataAdapter(OleDbCmd)

            ' Create a CommandBuilder.
            Dim cb As OleDbCommandBuilder
            ' The builder derives the Access INSERT from the schema of SELECT * on the target
            ' table and leaves out its AutoNumber column.
            cb = New OleDbCommandBuilder(OleDbAdapter)

            ' Get the InsertCommand from the builder.
            Dim insCmd As OleDbCommand
            insCmd = cb.GetInsertCommand()

            ' The generated command is bound to the same Access connection that the Using block
            ' disposes of.
            insCmd.Connection = OleDbConn

            ' Add the InsertCommand to the adapter.
            OleDbAdapter.InsertCommand = insCmd

            ' Inserts one row per filled row. Columns are matched by name, so the server and
            ' Access tables need the same column names.
            OleDbAdapter.Update(SQLLocaleDataTable)
        End Using
    End Sub

    ''' <summary>
    ''' Copies the Indice &gt; 0 rows of one server table into the new Access database, one INSERT
    ''' per row, with Indice included in the column list. Its own error handler shows the message
    ''' and closes the reader, then returns normally, so the import moves on to the next table. This
    ''' also happens when the unguarded ProgressBar2 step goes past its maximum.
    ''' </summary>
    Private Sub CopiaTabellaArchivioLocale(NomeTabella As String)
        On Error GoTo Errore
        Dim StringaSql As String
        Dim Comando As New OleDbCommand
        Dim ComandoTMP As New OleDbCommand
        Dim LoggerTMP As OleDb.OleDbDataReader
        Dim I As Integer

        StringaSql = "Select * FROM " & NomeTabella & " Where Indice > 0 "

        Comando.CommandText = StringaSql

        Comando.Connection = ConnessioneDBSQLServerLocale

        LoggerTMP = Comando.ExecuteReader()

        If LoggerTMP.HasRows Then
            StringaSql = "INSERT INTO " & NomeTabella & " ("
            For I = 0 To LoggerTMP.FieldCount - 1
                If I < LoggerTMP.FieldCount - 1 Then
                    ' Imposta prefisso [ ] perchè Note è una keyword di access su versione 2003
                    If LoggerTMP.GetName(I) = "Note" Then
                        ' Only the field named Note is bracketed. Other names are used as they
                        ' are, separated by ", ".
                        StringaSql = StringaSql & "[" & LoggerTMP.GetName(I) & "], "
                    Else
                        StringaSql = StringaSql & LoggerTMP.GetName(I) & ", "
                    End If
                Else
                    ' Imposta prefisso [ ] perchè Note è una keyword di access su versione 2003
                    If LoggerTMP.GetName(I) = "Note" Then
                        StringaSql = StringaSql & "[" & LoggerTMP.GetName(I) & "]) VALUES ("
                    Else
                        StringaSql = StringaSql & LoggerTMP.GetName(I) & ") VALUES ("
                    End If
                End If
            Next I

            While LoggerTMP.Read
                DichiarazioniGenerali.g_Comando = StringaSql

                For I = 0 To LoggerTMP.FieldCount - 1
                    If I < LoggerTMP.FieldCount - 1 Then
                        ' AllegatoBase64 is always written as an empty string, whatever the server
                        ' holds. The attachment data reaches the new archive only as files in the
                        ' attachment phase.
                        Select Case LoggerTMP.GetName(I)
                            ' Carica una stringa vuota perchè il campo allegato contiene blob e la lunghezza del campo viene troncata con inserimento impossibile sulla tabella locale
                            Case "AllegatoBase64"
                                DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'', "
                            Case Else
                                ' Nulls are written as the null keyword and never quoted.
                                If IsDBNull(LoggerTMP(LoggerTMP.GetName(I))) Then
                                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "null" & ", "
                                Else

                                    Select Case LoggerTMP.GetFieldType(I).Name
                                        Case "String"
                                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & ConvertiInStringa(LoggerTMP(LoggerTMP.GetName(I))) & "', "

                                        Case "DateTime"
                                            ' Dates are written as current-culture text, without
                                            ' the IsDateCris check used in the export direction.
                                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & LoggerTMP(LoggerTMP.GetName(I)) & "', "
                                        Case "Double", "Decimal"
                                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "" & Str(LoggerTMP(LoggerTMP.GetName(I))) & ", "
                                        Case Else
                                            ' Booleans also fall here and become True or False,
                                            ' which Jet SQL reads as Boolean keywords. Integers
                                            ' become their plain text.
                                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & LoggerTMP(LoggerTMP.GetName(I)) & ", "
                                    End Select
                                End If
                        End Select
                    Else
                        Select Case LoggerTMP.GetName(I)
                            ' Carica una stringa vuota perchè il campo allegato contiene blob e la lunghezza del campo viene troncata con inserimento impossibile sulla tabella locale
                            Case "AllegatoBase64"
                                DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'') "
                            Case Else
                                If IsDBNull(LoggerTMP(LoggerTMP.GetName(I))) Then
                                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "null )"
                                Else

                                    Select Case LoggerTMP.GetFieldType(I).Name
                                        Case "String"
                                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & ConvertiInStringa(LoggerTMP(LoggerTMP.GetName(I))) & "' ) "
                                        Case "DateTime"
                                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "'" & LoggerTMP(LoggerTMP.GetName(I)) & "' ) "
                                        Case "Double", "Decimal"
                                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "" & Str(LoggerTMP(LoggerTMP.GetName(I))) & " )"
                                        Case Else
                                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & LoggerTMP(LoggerTMP.GetName(I)) & " ) "
                                    End Select
                                End If
                        End Select
                    End If
                Next I

                ' The INSERT runs on ConnessioneDBLocale while the server reader stays open on the
                ' other connection.
                ComandoTMP.CommandText = DichiarazioniGenerali.g_Comando
                ComandoTMP.Connection = ConnessioneDBLocale

                ComandoTMP.ExecuteNonQuery()
                ComandoTMP.Dispose()

                ' A value past the maximum raises an error here, which jumps to the local handler
                ' and stops the rest of this table.
                ProgressBar2.Value = ProgressBar2.Value + 1

                Label1.Text = "Record database " & ProgressBar2.Value & " di"
                Label1.Refresh()
                LabelAvanzamento2.Text = "Record database " & ProgressBar2.Value & " di " & RecordTotaliDaEsportare.Text & ""
                LabelAvanzamento2.Refresh()
                ProgressBar2.Refresh()
                Application.DoEvents()
            End While
        End If

        LoggerTMP.Close()
        On Error GoTo 0
        Exit Sub

' Reports the error and returns to the caller, which carries on with the next table.
Errore:
        MsgBox(Err.Description)
        ' The check for Nothing covers an error raised before ExecuteReader has returned a reader.
        If Not LoggerTMP Is Nothing Then LoggerTMP.Close()
    End Sub

End Class
