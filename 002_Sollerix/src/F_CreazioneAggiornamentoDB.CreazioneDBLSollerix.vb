' Builds the Jet database at the path in DichiarazioniGenerali.g_PercorsoDBLSollerix. If the file
' is missing, an ADOX catalog creates it with a database password; after that, one OleDb
' connection runs the DDL one statement at a time. Each table gets a bare CREATE TABLE followed by
' one ALTER TABLE ... ADD COLUMN per field, and every statement text passes through the shared
' DichiarazioniGenerali.g_Comando and a single reused command. Under On Error Resume Next, any
' failing statement, such as a table or column that already exists, is skipped. The same pass
' therefore builds a new file or adds only the missing columns to an existing one, then calls
' InserisciLinkStartDiDefaultSeTabellaVuota.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. It reads the shared database path, and its effects
    ''' are the file on disk, the shared connection string, the last text left in g_Comando, and
    ''' whatever the closing call does. Existing rows are touched by no step. On a file that already
    ''' holds every table and column, each CREATE and ADD COLUMN fails and is skipped, so the schema
    ''' is left as it was.
    ''' </summary>
    Public Sub CreaDBLSollerix()

        ' From here on, any runtime error in this method is dropped and execution continues at the
        ' next statement. That includes an error raised by a called procedure that doesn't handle
        ' it. Err is never read, so the caller is never told which step failed, if any. This is
        ' what lets the method run against a file that already has some or all of the schema.
        On Error Resume Next

        ' The catalog is only used to create a missing file; every table and column afterwards is
        ' made with SQL through OleDb.
        Dim cat As ADOX.Catalog
        ' A single command object serves every DDL step. Each step sets CommandText from
        ' g_Comando, sets Connection to cn, executes, and then calls Dispose, and the next step
        ' sets both properties again on the same object.
        Dim cmd As OleDb.OleDbCommand
        Dim cmdCrea As New OleDb.OleDbCommand
        ' The only connection used for the DDL. It is opened once before the first table and
        ' closed once after the last column, so every statement runs on it in order.
        Dim cn As New OleDb.OleDbConnection
        ' Holds the name of the table being built. Every ALTER statement concatenates it, so it
        ' must be set at the start of a table's block and changed only where the next table
        ' begins. A column step moved past the next assignment would land in the wrong table.
        Dim Tabella As String
        Dim Chiave As ADOX.Key
        Dim TAB As ADOX.Table

        ' The catalog is created unconditionally but used only inside the If below, when no file
        ' exists at the path.
        cat = New ADOX.Catalog
        TAB = New ADOX.Table
        Chiave = New ADOX.Key

        ' Creation is tried only when nothing exists at the path. An existing file, whatever it
        ' contains, goes straight to the DDL pass, which then fills in what it lacks.
        If Not System.IO.File.Exists(DichiarazioniGenerali.g_PercorsoDBLSollerix) Then
            ' Creates an empty Jet 4.0 database protected by the Jet OLEDB:Database Password
            ' property. The provider, path and password must be the same as in the connection
            ' string built below, or the later Open can't read the new file. If the directory in
            ' the path doesn't exist, Create fails, the error is skipped, and the Open below fails
            ' as well.
            cat.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DichiarazioniGenerali.g_PercorsoDBLSollerix & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")
            ' ActiveConnection is exposed as a late-bound Object, so Close is called by name
            ' through CallByName. This closes the ADO connection the catalog opened on the new
            ' file before OleDb opens its own connection to it.
            CallByName(cat.ActiveConnection, "Close", CallType.Method)
            ' Releases the runtime-callable wrapper's hold on the catalog COM object right away,
            ' rather than leaving it until the garbage collector finalizes the wrapper.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(cat)
        End If

        ' Rebuilt on every call, even when the file already existed, and stored in the shared
        ' field. It uses the same provider, path and password string as the Create call above.
        DichiarazioniGenerali.StringaConnessioneDBLSollerix = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DichiarazioniGenerali.g_PercorsoDBLSollerix & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"

        ' The connection takes its settings from the shared field just set, so both always
        ' describe the same file.
        cn.ConnectionString = DichiarazioniGenerali.StringaConnessioneDBLSollerix
        ' If Open fails (for example the file is locked, the password doesn't match, or Create
        ' failed), the error is skipped. Every ExecuteNonQuery that follows then fails on the
        ' closed connection and is skipped too, so the method finishes without changing any
        ' schema.
        cn.Open()

        ' The only command instance made for the DDL; the later steps reuse it rather than
        ' creating new ones.
        cmd = New OleDb.OleDbCommand

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'TABELLE DEL DATABASE
        '/////////////////////////////////////////////////////////////////////////////////////////////

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'Creazione Tabella Codici
        Tabella = "TabellaCodici"
        ' A CREATE TABLE with no column list; the fields come from the ALTER steps that follow. If
        ' TabellaCodici already exists this statement fails and is skipped, and the column steps
        ' still run against the existing table.
        DichiarazioniGenerali.g_Comando = "CREATE TABLE " & Tabella & " "

        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        ' DDL returns no rows, so ExecuteNonQuery is used and its return value is ignored. A
        ' failure here only skips this statement; the following steps still run.
        cmd.ExecuteNonQuery()

        ' The same command is reused by the next step, which assigns CommandText and Connection
        ' again before executing.
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'AGGIUNTA DEI CAMPI ALLA TABELLA CODICI
        '/////////////////////////////////////////////////////////////////////////////////////////////
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indice COUNTER PRIMARY KEY"        '/////////////////////////////////////////////////////////////////////////////////////////////
        ' g_Comando now holds, for example, "ALTER TABLE TabellaCodici ADD COLUMN Indice COUNTER
        ' PRIMARY KEY". COUNTER makes Indice an auto-incrementing Long that Jet fills on insert,
        ' and PRIMARY KEY gives it a unique index. Every table here gets the same pair except
        ' TabellaRicercaAnagrafiche.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(255) is the largest fixed text size Jet accepts; longer values need MEMO, which
        ' this method uses for a few fields further down.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Codice TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Last field of TabellaCodici. A new column for this table has to be added before Tabella
        ' is reassigned below, or it will go to TabellaStampa instead.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Tipo TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'Creazione Tabella Stampa
        Tabella = "TabellaStampa"
        ' Same bare CREATE TABLE pattern as before. Tabella now names TabellaStampa for every
        ' ALTER until the next reassignment.
        DichiarazioniGenerali.g_Comando = "CREATE TABLE " & Tabella & " "

        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()

        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'AGGIUNTA DEI CAMPI ALLA TABELLA STAMPA
        '/////////////////////////////////////////////////////////////////////////////////////////////
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indice COUNTER PRIMARY KEY"        '/////////////////////////////////////////////////////////////////////////////////////////////
        ' Autonumber key for TabellaStampa, added first so that in a newly created file it is the
        ' table's first field.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' The first of twenty identical TEXT(255) fields, Descrizione1 to Descrizione20, each
        ' added by its own statement. On an existing file that has only some of them, only the
        ' missing numbers are added, and they are appended after the table's current fields.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione1 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione2 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione3 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione4 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Renaming one of these fields here would not rename it in an existing file. ADD COLUMN
        ' with the new name adds a second field, and the old one stays.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione5 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione6 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione7 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione8 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione9 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Changing the size in one of these statements would affect only newly created tables. On
        ' an existing file the name already exists, so the statement fails and the old size is
        ' kept.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione10 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione11 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione12 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione13 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione14 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione15 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione16 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione17 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione18 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione19 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Last of the twenty numbered description fields; Descrizione20 is the highest number
        ' created.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione20 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' In Jet SQL, INTEGER is a 4-byte long integer, the same type as LONG used for other
        ' fields here. Flags such as this one are stored as whole numbers with no check on their
        ' range.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Grassetto INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'Creazione Tabella Configurazioni
        Tabella = "TabellaConfigurazioni"
        ' TabellaConfigurazioni receives far more fields than any other table. Tabella stays set
        ' to it through every following ALTER, including those under the version labels, until
        ' TabellaLogoAziendale is assigned.
        DichiarazioniGenerali.g_Comando = "CREATE TABLE " & Tabella & " "

        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'AGGIUNTA DEI CAMPI ALLA TABELLA CONFIGURAZIONI
        '/////////////////////////////////////////////////////////////////////////////////////////////
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indice COUNTER PRIMARY KEY"        '/////////////////////////////////////////////////////////////////////////////////////////////
        ' Same autonumber primary key as every other table except TabellaRicercaAnagrafiche.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' The text fields that follow all use the 255-character maximum unless a smaller size is
        ' given explicitly.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "RagioneSociale TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indirizzo TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Cap TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Comune TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Provincia TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PIva TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "CodiceFiscale TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Nazione TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Riga1 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Riga2 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Riga3 TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Sized 50 rather than 255. A value longer than 50 characters doesn't fit the field, and
        ' Jet refuses the write rather than storing it.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PasswordProgramma TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' The first of several INTEGER flag fields. Nothing in the schema limits them to two
        ' values, so any whole number a writer stores is kept.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "VisualizzaIntestazioneInStampa INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "VisualizzaLogoInStampa INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "VisualizzaLogoInDocumenti INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' NomeCampo1 to NomeCampo9 are nine TEXT(50) fields added one statement each, in numeric
        ' order.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCampo1 TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCampo2 TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCampo3 TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCampo4 TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCampo5 TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCampo6 TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCampo7 TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCampo8 TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCampo9 TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Plain TEXT(255); like every field added here, it starts as Null in rows that already
        ' exist when the column is added.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Licenza TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' This and the following fields up to PortaEmail are added one after another, so in a new
        ' file they sit together in that order.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Smtp TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeUtenteEmail TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PasswordEmail TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' LONG is a signed 32-bit integer, so any value from 0 to 65535 fits without overflow.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PortaEmail LONG"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Each ADD COLUMN in this run targets TabellaConfigurazioni because Tabella hasn't changed
        ' since that table's CREATE.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "LabelCampoExtra TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "AbilitaCreazioneAutomaticaScadenzeDaiDocumenti INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' DecimaliPrezzo and DecimaliQta are INTEGER fields; later steps add DecimaliValuta and
        ' the two ...Ingresso variants to the same table.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DecimaliPrezzo INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DecimaliQta INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' NomeCampo1Articoli to NomeCampo4Articoli follow the same TEXT(50) pattern as NomeCampo1
        ' to NomeCampo9 above.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCampo1Articoli TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCampo2Articoli TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCampo3Articoli TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCampo4Articoli TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' A colour is split across three INTEGER fields, one each for R, G and B. For example,
        ' dark blue would be stored as 0, 0 and 128 in three separate fields, and the schema
        ' doesn't limit each to 0–255.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ColoreLineaIntestazioneR INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ColoreLineaIntestazioneG INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ColoreLineaIntestazioneB INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' DOUBLE is an 8-byte binary floating-point field. A percentage such as 4.5 is stored
        ' exactly, but a value like 0.1 is only approximated.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "RitenutaAccontoProposta DOUBLE"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "VisualizzaLineaInStampa INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Font sizes, counts and flags from here on are INTEGER fields; the schema gives none of
        ' them a default, so new rows hold Null unless a value is written.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DimensioneCarattereRagioneSocialeInStampa INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Stored as a plain INTEGER; nothing here prevents zero or negative values.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NumeroCopieStampaDocumento INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' The square brackets quote the identifier in Jet SQL and change nothing for this plain
        ' name. MEMO holds text longer than the 255-character TEXT limit.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "[TestoPredefinitoEmail] MEMO"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(255) field in TabellaConfigurazioni, added like the others with no default value.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "StampantePredefinita TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "RagioneSocialeInCorsivo INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "RigheInCorsivo INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DimensioneCarattereRigheInStampa INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "RigheGrassetto INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "RagioneSocialeGrassetto INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' FontRagioneSociale and FontRighe are both TEXT(255), so the schema places no format on
        ' the text kept in them.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "FontRagioneSociale TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "FontRighe TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Second colour triple, again one INTEGER field per channel in R, G, B order, followed by
        ' a third triple for ColoreRighe.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ColoreRagioneSocialeR INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ColoreRagioneSocialeG INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ColoreRagioneSocialeB INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ColoreRigheR INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ColoreRigheG INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ColoreRigheB INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' INTEGER flag added after the colour triples; on a new file it follows ColoreRigheB in
        ' field order.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "VisualizzaImmagineFinePaginaInDocumenti INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' INTEGER field named SuperataDemo, added with no default.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "SuperataDemo INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DecimaliValuta INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' In Jet, DATE and DATETIME create the same Date/Time field, which holds a date and a time
        ' of day together. TabellaLog below uses DATETIME for the same type.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DataCreazioneDatabase DATE"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' The three ...RecuperoPassword fields are added together as TEXT(255).
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DomandaRecuperoPassword TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "RispostaRecuperoPassword TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "SuggerimentoRecuperoPassword TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Plain TEXT(255); any string up to that length is accepted.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "FormatoNumerazioneDocumenti TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' The field name IT is used as it stands. It is an INTEGER like the other flags.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "IT INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeCodiceIdentificativoArticolo TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' DataIDU and DataUltimaConnessioneInternet are both Date/Time fields, added one after the
        ' other.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DataIDU DATE"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DataUltimaConnessioneInternet DATE"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' INTEGER counter field; nothing here initialises it, so existing and new rows start with
        ' Null.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ContatoreAvvisoAggiornamento INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(255) field in TabellaConfigurazioni.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "CodiceIdentificativoDB TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Another Date/Time field; like every date here it holds both date and time.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DataInizioPrimaNota DATE"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ClientDiPostaPredefinito TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Start of twelve INTEGER fields in pairs. PredefinitoAcquisto is followed by its ...Ivato
        ' partner, then PredefinitoVenditaN and PredefinitoVenditaNIvato for N from 1 to 5.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PredefinitoAcquisto INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PredefinitoAcquistoIvato INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' First of the five numbered sale pairs; each number gets its plain field first and the
        ' Ivato field directly after.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PredefinitoVendita1 INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PredefinitoVendita1Ivato INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PredefinitoVendita2 INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PredefinitoVendita2Ivato INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PredefinitoVendita3 INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PredefinitoVendita3Ivato INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PredefinitoVendita4 INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PredefinitoVendita4Ivato INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PredefinitoVendita5 INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Last field of the PredefinitoVendita pairs, closing N = 5.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PredefinitoVendita5Ivato INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' The three DimensioneCarattere... fields added here are INTEGER, like the size fields
        ' added earlier.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DimensioneCarattereRigheDocumento INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DimensioneCarattereOggettoModelloSemplificato INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DimensioneCarattereDescrizioneModelloSemplificato INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Date/Time field, added with no default.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DataUltimoAccessoCloud DATE"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "SezioneTotaliInMinuscolo INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Both this and ImportoMinimoLiquidazioneIva are DOUBLE, like RitenutaAccontoProposta
        ' above.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PercentualeCalcoloRitenutaProposta DOUBLE"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ImportoMinimoLiquidazioneIva DOUBLE"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "IvaPerCassa INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' A TEXT(255) code paired with the Date/Time field that follows.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "CodiceRimozionePubblicita TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DataScadenzaCodiceDiRimozionePubblicita DATE"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////////////////////
        'Ver. 8.0.4.5
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DataCerta DATE"
        ' Steps under the version labels are appended after the older ones. Since an ADD COLUMN
        ' naming an existing field fails and is skipped, running this method on a file that lacks
        ' these fields adds exactly the ones missing.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' LONG is the same type as COUNTER, so this field can hold a value of
        ' TabellaLogoAziendale's Indice. No foreign key is declared, so Jet doesn't check that
        ' such a row exists.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "IndiceLogoAziendale LONG"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' The two Percentuale... fields are DOUBLE and the two CodiceRiga... fields that follow
        ' are TEXT(255).
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PercentualeRivalsaINPS DOUBLE"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PercentualeContributoCassaPrevidenziale DOUBLE"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "CodiceRigaRivalsaINPS TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "CodiceRigaContributoCassaPrevidenziale TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(255) field named TipoCassaFatturaPA.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "TipoCassaFatturaPA TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Six INTEGER fields with Macro in their names follow in a row; each is an independent
        ' field with no constraint linking them.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "AbilitaMacro INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "InserisciCassaMacro INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "AbilitaRitenutaCassaMacro INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "InserisciINPSMacro INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "AbilitaRitenutaMacroINPS INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ApplicaRitenutaATutteLeRigheMacro INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' INTEGER count field, added with no default value.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NumeroAnnunciInseriti INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()


        ' The field name DisattivaeSollerix is used as it stands; it is an INTEGER like the flags
        ' above.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DisattivaeSollerix INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TipoAttivita, TipoVendita and PIvaUltimaAttivazione are all TEXT(255).
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "TipoAttivita TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "TipoVendita TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PIvaUltimaAttivazione TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()



        '/////////////////////////////////////////////////////////////////////////////
        ' Modifiche versione 8.0.5.3
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "CodiceControllo MEMO"
        ' MEMO rather than TEXT, so the stored text isn't limited to 255 characters.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' INTEGER flag in TabellaConfigurazioni, added under the same label as CodiceControllo.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "AggiornaAutomaticamentePrezziArticoliComposti INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        '/////////////////////////////////////////////////////////////////////////////


        '/////////////////////////////////////////////////////////////////////////////
        'Modifiche versione 8.0.8.1
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PEC TEXT(255)"
        ' TEXT(255); a single step under its own version label.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        '/////////////////////////////////////////////////////////////////////////////


        '/////////////////////////////////////////////////////////////////////////////
        'Modifiche versione 8.0.9.2
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "CodiceUfficio TEXT(255)"
        ' CodiceUfficio and CodiceRivenditore are TEXT(255) fields added one after the other.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "CodiceRivenditore TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        '/////////////////////////////////////////////////////////////////////////////


        '/////////////////////////////////////////////////////////////////////////////
        'Modifiche versione 8.0.8.6
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "AccettazionePrivacyPolicy INTEGER "
        ' The trailing space inside the statement has no effect on how Jet parses it; the same
        ' applies to the other INTEGER steps written this way.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        '/////////////////////////////////////////////////////////////////////////////


        '/////////////////////////////////////////////////////////////////////////////
        'Modifiche versione 8.0.9.0
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DecimaliPrezzoIngresso INTEGER "
        ' DecimaliPrezzoIngresso and DecimaliQtaIngresso are INTEGER fields, separate from
        ' DecimaliPrezzo and DecimaliQta above.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DecimaliQtaIngresso INTEGER "
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        '/////////////////////////////////////////////////////////////////////////////

        '/////////////////////////////////////////////////////////////////////////////
        'Modifiche versione 8.0.9.3
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "AbilitaGestioneEnasarco INTEGER "
        ' INTEGER flag named AbilitaGestioneEnasarco.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        '////////////////////////////////////////////////////////////////////////////

        '/////////////////////////////////////////////////////////////////////////////
        'Modifiche versione 8.0.9.8
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "MetodoDiCompressioneFile TEXT(50)"
        ' TEXT(50); a value longer than 50 characters doesn't fit.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        '////////////////////////////////////////////////////////////////////////////

        '/////////////////////////////////////////////////////////////////////////////
        'Modifiche versione 8.0.9.8
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PercorsoAlternativoClientDiPosta TEXT(255)"
        ' TEXT(255). Its label repeats the one above; that has no effect, since only the
        ' statements run.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        '////////////////////////////////////////////////////////////////////////////

        '/////////////////////////////////////////////////////////////////////////////
        'Modifiche versione 9.1.8.7
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "LogoFull INTEGER "
        ' INTEGER field named LogoFull.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        '/////////////////////////////////////////////////////////////////////////////

        '/////////////////////////////////////////////////////////////////////////////
        'Modifiche versione 9.2.1
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "UtenteFE TEXT(50)"
        ' UtenteFE is limited to 50 characters and PasswordFE, next, to 100.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(100) sits between the 50 and 255 sizes used elsewhere; a longer value is refused by
        ' Jet on write.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PasswordFE TEXT(100)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        '/////////////////////////////////////////////////////////////////////////////

        '/////////////////////////////////////////////////////////////////////////////
        'Modifiche versione 9.2.3.6
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ClausoleRiparazioni MEMO"
        ' MEMO text field, followed by two INTEGER flags under the same label.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "InviaMailAClienteRiparazioni INTEGER "
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' INTEGER field named PubblicaStatoRiparazione.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PubblicaStatoRiparazione INTEGER "
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////
        'Modifiche versione 9.2.3.7
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ClausoleInterventi MEMO"
        ' Second MEMO clause field, paired with the TEXT(100) field that follows.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Last field added to TabellaConfigurazioni; new fields for that table must be inserted
        ' above the next assignment of Tabella.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "EmailAziendaleRicevuteInterventi TEXT(100)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        '/////////////////////////////////////////////////////////////////////////////


        '/////////////////////////////////////////////////////////////////////////////////////////////
        'Creazione Tabella TabellaLogoAziendale
        Tabella = "TabellaLogoAziendale"
        ' Tabella switches here, so every ALTER from this point targets TabellaLogoAziendale until
        ' the next assignment.
        DichiarazioniGenerali.g_Comando = "CREATE TABLE " & Tabella & " "

        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'AGGIUNTA DEI CAMPI ALLA TABELLA LOGO AZIENDALE
        '/////////////////////////////////////////////////////////////////////////////////////////////
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indice COUNTER PRIMARY KEY"
        ' Same autonumber key; its values are what a LONG field such as IndiceLogoAziendale can
        ' hold.
        cmd.CommandText = DichiarazioniGenerali.g_Comando        '/////////////////////////////////////////////////////////////////////////////////////////////
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' LONGBINARY creates a long binary (OLE Object) field. It holds raw bytes of any length
        ' within Jet's file limits, unlike the fixed-size TEXT fields.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Immagine LONGBINARY"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(255) field stored next to the image in each row.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeDatabase TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'Creazione Tabella TabellaPagamentiScadenza
        Tabella = "TabellaPagamentiScadenza"
        ' TabellaPagamentiScadenza is created next, with the same bare CREATE followed by column
        ' steps.
        DichiarazioniGenerali.g_Comando = "CREATE TABLE " & Tabella & " "

        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'AGGIUNTA DEI CAMPI ALLA TABELLA PAGAMENTI SCADENZA
        '/////////////////////////////////////////////////////////////////////////////////////////////
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indice COUNTER PRIMARY KEY"        '/////////////////////////////////////////////////////////////////////////////////////////////
        ' Autonumber primary key for the payment rows.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' LONG, matching COUNTER values, but with no foreign key declared. The schema accepts any
        ' number here, including one that matches no row elsewhere.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "IndiceAssociatoScadenza LONG"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Date/Time field; holds a date and time of day together.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DataPagamento DATE"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DescrizionePagamento TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' DOUBLE, so amounts are stored as binary floating point rather than as exact decimals.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ImportoPagamento DOUBLE"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'Creazione Tabella TabellaLinkStart
        Tabella = "TabellaLinkStart"
        ' TabellaLinkStart is created here. Its rows are handled after the DDL pass by
        ' InserisciLinkStartDiDefaultSeTabellaVuota.
        DichiarazioniGenerali.g_Comando = "CREATE TABLE " & Tabella & " "

        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'AGGIUNTA DEI CAMPI ALLA TABELLA LINK START
        '/////////////////////////////////////////////////////////////////////////////////////////////
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indice COUNTER PRIMARY KEY"
        ' Autonumber primary key, as on the other tables.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Label1Start, Label2Start, Descrizione and Link are four TEXT(255) fields added in that
        ' order.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Label1Start TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Label2Start TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(255), so a stored value is capped at 255 characters.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Link TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' VisibileGratis and VisibileAttivati are two independent INTEGER flags; the schema
        ' doesn't tie one to the other.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "VisibileGratis INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "VisibileAttivati INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'Creazione Tabella TabellaVersione
        Tabella = "TabellaVersione"
        ' TabellaVersione gets only the key and a single text field.
        DichiarazioniGenerali.g_Comando = "CREATE TABLE " & Tabella & " "

        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'AGGIUNTA DEI CAMPI ALLA TABELLA VERSIONE
        '/////////////////////////////////////////////////////////////////////////////////////////////
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indice COUNTER PRIMARY KEY"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Stored as TEXT(255), so stored values compare as strings, not as numbers.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Versione TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()


        '/////////////////////////////////////////////////////////////////////////////////////////////
        'Creazione Tabella TabellaLog
        Tabella = "TabellaLog"
        ' TabellaLog is the last table before the XML section, with six fields after the key.
        DichiarazioniGenerali.g_Comando = "CREATE TABLE " & Tabella & " "

        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'AGGIUNTA DEI CAMPI LA TABELLA LOG
        '/////////////////////////////////////////////////////////////////////////////////////////////
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indice COUNTER PRIMARY KEY"
        ' Autonumber key; on a new table it numbers log rows in insert order.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' NomeDatabase, Utente and NomeComputer are TEXT(255) fields added in that order.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeDatabase TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Utente TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "NomeComputer TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' DATETIME here and DATE elsewhere produce the same Jet Date/Time type.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "DataEdOra DATETIME"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(255) and the last field of TabellaLog.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Release TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' /////////////////////////////////////////////////////////////////////////////////////////////
        ' DATABASE XML
        '/////////////////////////////////////////////////////////////////////////////////////////////

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'Creazione Tabella TestateVisualizzazioneXML
        Tabella = "TabellaTestateVisualizzazioneXML"
        ' The first of four tables in the XML section. Each is created bare and then given an
        ' autonumber Indice followed by text fields.
        DichiarazioniGenerali.g_Comando = "CREATE TABLE " & Tabella & " "

        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'AGGIUNTA DEI CAMPI LA TABELLA TestateVisualizzazioneXML
        '/////////////////////////////////////////////////////////////////////////////////////////////
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indice COUNTER PRIMARY KEY"
        ' Autonumber key. Its Long values match the type of the IndiceAssociatoDocumento fields in
        ' the XML tables below.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Documento and Causale are TEXT(255); several of the fields after them are limited to 20
        ' characters.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Documento TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Causale TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' The field name Art73 is used as it stands. TEXT(20) limits it to 20 characters.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Art73 TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "RitenutaDAcconto TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Amounts in the XML tables are TEXT(20), not DOUBLE, so they keep the exact characters
        ' written and compare as strings. For example, "100.00" sorts before "9.50" because "1"
        ' comes before "9".
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ImportoRitenuta TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PercentualeRitenuta TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "CausaleRitenuta TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(20); a longer value doesn't fit the field.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "FormatoTrasmissioneFattura TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ImportoBollo TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Totals are kept as text too, like the other amount fields in this table.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "TotaleDocumento TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(255), so the value is limited to 255 characters.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Allegati TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'Creazione Tabella RigheVisualizzazioneXML
        Tabella = "TabellaRigheVisualizzazioneXML"
        ' Tabella now names TabellaRigheVisualizzazioneXML for the column steps that follow.
        DichiarazioniGenerali.g_Comando = "CREATE TABLE " & Tabella & " "

        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'AGGIUNTA DEI CAMPI LA TABELLA RigheVisualizzazioneXML
        '/////////////////////////////////////////////////////////////////////////////////////////////
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indice COUNTER PRIMARY KEY"
        ' Autonumber key for the rows of this table.
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' LONG, the type of COUNTER values, with no foreign key declared. The schema doesn't check
        ' that the value exists as an Indice in any other table.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "IndiceAssociatoDocumento LONG"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Codice TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' MEMO here, unlike the TEXT(255) Descrizione fields elsewhere, so these descriptions
        ' aren't cut at 255 characters.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Descrizione MEMO"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' The field name UM is used as it stands; TEXT(255).
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "UM TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Quantity, price, discount, total and rate fields in this table are all TEXT(20), not
        ' numeric types.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Qta TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Prezzo TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Sconti TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Totale TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Iva TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Ritenuta TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(20) field, also added with the same name and size in
        ' TabellaRiepiloghiVisualizzazioneXML.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Natura TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'Creazione Tabella RiepiloghiVisualizzazioneXML
        Tabella = "TabellaRiepiloghiVisualizzazioneXML"
        ' TabellaRiepiloghiVisualizzazioneXML follows the same layout pattern as the other XML
        ' tables.
        DichiarazioniGenerali.g_Comando = "CREATE TABLE " & Tabella & " "

        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'AGGIUNTA DEI CAMPI LA TABELLA RiepiloghiVisualizzazioneXML
        '/////////////////////////////////////////////////////////////////////////////////////////////
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indice COUNTER PRIMARY KEY"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Same unchecked LONG link field as in TabellaRigheVisualizzazioneXML.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "IndiceAssociatoDocumento LONG"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' The only TEXT(255) field in this table; the figures after it are TEXT(20).
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "RiferimentoNormativo TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Iva TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Imposta TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(20), like Iva and Imposta above, so the value is kept as written.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Imponibile TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "SpeseAccessorie TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Natura TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'Creazione Tabella ScadenzeVisualizzazioneXML
        Tabella = "TabellaScadenzeVisualizzazioneXML"
        ' TabellaScadenzeVisualizzazioneXML is the last table in the XML section.
        DichiarazioniGenerali.g_Comando = "CREATE TABLE " & Tabella & " "

        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'AGGIUNTA DEI CAMPI LA TABELLA ScadenzeVisualizzazioneXML
        '/////////////////////////////////////////////////////////////////////////////////////////////
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indice COUNTER PRIMARY KEY"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Another LONG link field with no declared foreign key.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "IndiceAssociatoDocumento LONG"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "ModalitaPagamento TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(50), so a value longer than 50 characters doesn't fit.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "IBAN TEXT(50)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Istituto TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Kept as TEXT(20) rather than Date/Time, so the field holds whatever string was written.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Scadenza TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' TEXT(20), like the other amounts in the XML tables.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Importo TEXT(20)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        '/////////////////////////////////////////////////////////////////////////////////////////////
        'Creazione Tabella RicercaAnagrafiche
        Tabella = "TabellaRicercaAnagrafiche"
        ' TabellaRicercaAnagrafiche is the only table here without an autonumber key.
        DichiarazioniGenerali.g_Comando = "CREATE TABLE " & Tabella & " "

        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' A plain LONG with no COUNTER and no PRIMARY KEY. The inserting code must supply the
        ' value, and the schema accepts duplicates and Nulls.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Indice LONG"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Codice, RagioneSociale and PartitaIva are TEXT(255) fields.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Codice TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "RagioneSociale TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "PartitaIva TEXT(255)"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Last DDL step. After it, g_Comando holds "ALTER TABLE TabellaRicercaAnagrafiche ADD
        ' COLUMN Attiva INTEGER", whether or not the step succeeded.
        DichiarazioniGenerali.g_Comando = "ALTER TABLE " & Tabella & " ADD COLUMN " & "Attiva INTEGER"
        cmd.CommandText = DichiarazioniGenerali.g_Comando
        cmd.Connection = cn
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Runs even when Open failed; calling Close on an OleDbConnection that isn't open doesn't
        ' raise an error.
        cn.Close()

        ' Runs only after the connection above is closed. It is reached even if every DDL step
        ' failed, and with Resume Next active here, an error it raises without handling returns to
        ' this method and execution continues at the next statement.
        InserisciLinkStartDiDefaultSeTabellaVuota()

        ' Restores default error handling. Nothing follows inside the method, so this only ends
        ' the region where errors were skipped.
        On Error GoTo 0

    End Sub

End Class
