' Builds or extends the database schema for the version, user, bank, VAT and document-type tables,
' one public Sub per table, all on the shared connection ConnessioneDB and the engine flag TipoDB.
' Each Sub compares the database version recorded before the upgrade with VersioneNEWDatabase and,
' only when the old one is lower, issues a CREATE TABLE followed by one ALTER TABLE ADD per
' column, the column text coming from CampoDB. The SQL text passes through the shared field
' g_Comando before it is set on a local OleDbCommand. Errors from any statement are ignored, so a
' table or column that already exists does not stop the remaining columns from being added. The
' Subs do not depend on each other's results, so they can be called in any order once the
' connection is open and the two version values are set.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form


#Region " Creazione abserver.mdb "

    ''' <summary>
    ''' Creates TabellaVersione with an auto-numbered Indice key and a Versione text column of
    ''' length 255, running the statements only when the stored pre-upgrade version is numerically
    ''' lower than the new one. For example, if ConvertiInNumero gives 41 for the old version and 42
    ''' for the new, 41 &lt; 42 and every statement runs; if both give 42, the Sub does nothing.
    ''' </summary>
    Public Sub TabellaVersione()

        ' Resume Next lets each CREATE and ALTER fail on its own without leaving the Sub. A table
        ' that already exists or a column already present raises an error that is skipped, and the
        ' next statement still runs; this is what makes a repeated upgrade only add what is
        ' missing.
        On Error Resume Next
        ' One command object is reused for every statement in this Sub; CommandText and Connection
        ' are set again before each execution.
        Dim TabDB As New OleDb.OleDbCommand
        ' The $ suffix types this as String; the same name is used in the CREATE and in every
        ' ALTER below.
        Dim Tabella$ = "TabellaVersione"

        'e' allo stesso livello della Costruisci default, perché comunque deve verificare la tabella esista.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' The key column is declared differently per engine: Access gets it through a later
            ' ALTER with COUNTER, any other engine gets an IDENTITY column inside the CREATE
            ' itself.
            If TipoDB = "Access" Then
                ' Access path: the table is created with no column list, and Indice is added by
                ' the ALTER that follows.
                g_Comando = "CREATE TABLE " & Tabella & " "
            Else
                ' Non-Access path: Indice is created here as an identity starting at 1 with step
                ' 1, so the Access-only ALTER below is skipped for this engine.
                g_Comando = "CREATE TABLE " & Tabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If

            ' If the table already exists this execution raises an error that Resume Next skips,
            ' and control goes on to the ALTER statements.
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Only Access needs this step, because its CREATE above declared no columns; adding
            ' Indice first makes it the first column, since each ADD appends in the order issued.
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                TabDB.CommandText = g_Comando
                TabDB.Connection = ConnessioneDB
                TabDB.ExecuteNonQuery()
                TabDB.Dispose()
            End If

            ' Versione is added as text of length 255; CampoDB receives the engine, name, type and
            ' size and returns the column definition used after ADD.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Versione", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

        End If
        ' Turns error trapping off again so that errors raised later in the caller are not
        ' silently ignored by this Sub's handler.
        On Error GoTo 0

    End Sub

#End Region

#Region " Creazione dati.mdb "

    ''' <summary>
    ''' Creates TabellaUtenti with the user name, a password column of length 50, an Attivo integer
    ''' and one integer column per Permessi area, using the same version gate and per-engine key
    ''' creation as TabellaVersione. PermessiInterventi is added after the version block, so that
    ''' ALTER is attempted on every call.
    ''' </summary>
    Public Sub TabellaUtenti()

        ' Same error policy as the other Subs: each statement that fails is skipped, and the next
        ' one is still attempted.
        On Error Resume Next

        Dim TabDB As New OleDb.OleDbCommand
        Dim Tabella$ = "TabellaUtenti"

        'e' allo stesso livello della Costruisci default, perché comunque deve verificare la tabella esista.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' Access creates an empty table here and adds the COUNTER key in the following step;
            ' other engines get the identity key inside the CREATE.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & Tabella & " "
            Else
                g_Comando = "CREATE TABLE " & Tabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If

            ' An existing TabellaUtenti makes this CREATE fail silently, and the column additions
            ' below still go ahead.
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            If TipoDB = "Access" Then
                ' On Access the key column is added first, so it precedes NomeUtente and the
                ' permission columns in the table.
                g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                TabDB.CommandText = g_Comando
                TabDB.Connection = ConnessioneDB
                TabDB.ExecuteNonQuery()
                TabDB.Dispose()
            End If

            ' Text of length 255 for the user name.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "NomeUtente", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' This column is limited to 50 characters, unlike the 255 used for the other text
            ' columns in this Sub.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PasswordUtente", "TEXT", "50")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Integer column; CampoDB is passed an empty size for every non-text type in this
            ' file.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Attivo", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Each permission column is its own ALTER statement, so a failure on one, for example
            ' because it already exists, does not prevent the following ones from being added.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiDocumenti", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiAnagrafiche", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiScadenzario", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiAnagraficheRicercaAvanzata", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiStatistiche", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiMagazzino", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiTabelle", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiUtility", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiDocumentiRicercaAvanzata", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' The column count grows with each Permessi entry; a new permission area needs its own
            ' ALTER here, and, for databases already above the new version, one outside the
            ' version check like PermessiInterventi below.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiRegistroELiquidazioneIva", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiRiba", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiProvvigioniAgenti", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiRaggruppamentoDocumenti", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiBanco", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiStampaMultiplaDocumenti", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiPrimaNota", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiElencoClientiFornitori", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiAnalisi", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiDiarioPresenze", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiGestioneAutomezziAziendali", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiStampaEtichette", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiConsultazioneCommesse", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiRitenuteDAcconto", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiSollecitiPagamenti", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Last permission column inside the version check; everything up to here runs only
            ' when the old version is lower than the new one.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiCalendarioAppuntamenti", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

        End If

        '//2012
        g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PermessiInterventi", "INTEGER", "")
        ' This ALTER sits outside the version check and runs on every call. When the column is
        ' already present, or the table is missing, the error is skipped by Resume Next.
        TabDB.CommandText = g_Comando
        TabDB.Connection = ConnessioneDB
        TabDB.ExecuteNonQuery()
        TabDB.Dispose()

        ' Clears the error handler before returning.
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Creates TabellaBanche with text columns for code, bank, branch, IBAN, BIC, account and SIA,
    ''' plus Attiva and Predefinita integers. Every statement is inside the version check, so
    ''' nothing here runs when the old version is not lower than the new one.
    ''' </summary>
    Public Sub TabellaBanche()

        ' Each failing CREATE or ALTER is skipped, so a partly built table gets only its missing
        ' columns on a later run.
        On Error Resume Next

        Dim TabDB As New OleDb.OleDbCommand
        Dim Tabella$ = "TabellaBanche"

        'e' allo stesso livello della Costruisci default, perché comunque deve verificare la tabella esista.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' Per-engine key handling identical to the other Subs: Access adds Indice by a
            ' separate COUNTER ALTER, other engines declare it as IDENTITY in the CREATE.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & Tabella & " "
            Else
                g_Comando = "CREATE TABLE " & Tabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If

            ' A duplicate table name makes this fail silently and the ALTERs still run against the
            ' existing table.
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            If TipoDB = "Access" Then
                ' Key column first on Access, ahead of Codice.
                g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                TabDB.CommandText = g_Comando
                TabDB.Connection = ConnessioneDB
                TabDB.ExecuteNonQuery()
                TabDB.Dispose()
            End If

            ' All text columns in this Sub are created with length 255.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Banca", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Agenzia", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Iban", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Bic", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Attiva and Predefinita are created as integers; the code here adds no constraint on
            ' which values they hold or on how many rows may have Predefinita set.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Attiva", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Predefinita", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Conto is added after the Attiva and Predefinita integers, so it follows them in
            ' column order.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Conto", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Last column of TabellaBanche; no statement for this table runs outside the version
            ' check.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "SIA", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

        End If
        ' Restores normal error handling on exit.
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Creates TabellaIva with a code, a Valore and a Detraibilita of type DOUBLE, print text,
    ''' notes, Attiva and Predefinita integers and a Classe text column. All statements are inside
    ''' the version check.
    ''' </summary>
    Public Sub TabellaIva()

        ' Errors on any statement are ignored, and the next statement runs.
        On Error Resume Next

        Dim TabDB As New OleDb.OleDbCommand
        Dim Tabella$ = "TabellaIva"

        'e' allo stesso livello della Costruisci default, perché comunque deve verificare la tabella esista.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' Access gets an empty CREATE followed by the COUNTER ALTER; the other engine gets the
            ' IDENTITY key in this CREATE.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & Tabella & " "
            Else
                g_Comando = "CREATE TABLE " & Tabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If

            ' If TabellaIva exists this CREATE fails silently and the ALTERs continue.
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            If TipoDB = "Access" Then
                ' Adds the Access auto-number key before the data columns.
                g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                TabDB.CommandText = g_Comando
                TabDB.Connection = ConnessioneDB
                TabDB.ExecuteNonQuery()
                TabDB.Dispose()
            End If

            ' Codice is text of length 255, as in TabellaBanche.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Valore is stored as DOUBLE, a floating-point type, so values read from this column
            ' are not exact decimals.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Valore", "DOUBLE", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' DicituraInStampa and Annotazioni are both text of length 255.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "DicituraInStampa", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Annotazioni", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Integer columns, added in the same way as in TabellaBanche.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Attiva", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Predefinita", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Detraibilita is the second DOUBLE column in this table, with no size passed to
            ' CampoDB.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Detraibilita", "DOUBLE", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Classe is the last column added inside the version check.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Classe", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

        End If

        ' Resets the error handler before the Sub returns.
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Creates TabellaTipiDiDocumenti with text columns for code, document, series, group, report,
    ''' print format, model, VAT register and electronic invoice type, plus Attivo, Predefinito,
    ''' Ordinamento and OrdinamentoIngresso integers. SezionaleProgressivoFE is added after the
    ''' version block and is therefore attempted on every call.
    ''' </summary>
    Public Sub TabellaTipiDiDocumenti()

        ' Resume Next lets the unconditional ALTER at the end fail without an error once the
        ' column exists.
        On Error Resume Next

        Dim TabDB As New OleDb.OleDbCommand
        Dim Tabella$ = "TabellaTipiDiDocumenti"

        'e' allo stesso livello della Costruisci default, perché comunque deve verificare la tabella esista.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' Same engine split for the key column as in the other tables.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & Tabella & " "
            Else
                g_Comando = "CREATE TABLE " & Tabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If

            ' A table that already exists makes this fail silently; the column additions continue.
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            If TipoDB = "Access" Then
                ' Access only: adds the COUNTER key as the first column.
                g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                TabDB.CommandText = g_Comando
                TabDB.Connection = ConnessioneDB
                TabDB.ExecuteNonQuery()
                TabDB.Dispose()
            End If

            ' Codice, Documento, Serie and Gruppo are each text of length 255.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Documento", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Serie", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Gruppo", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' ReportStampa is text of length 255, like the other text columns in this block.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "ReportStampa", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Attivo and Predefinito are integers here, the masculine forms of the Attiva and
            ' Predefinita columns used in the bank and VAT tables.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Attivo", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Predefinito", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "ModelloDocumento", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Ordinamento is an integer column; this code does not fill it in.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Ordinamento", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "FormatoStampa", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' RegistroIva is kept as text of length 255, not as a numeric key.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "RegistroIva", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "TipoDocumentoFatturaElettronica", "TEXT", "255")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

            ' Last column inside the version check; databases already at or above the new version
            ' skip every statement up to here.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "OrdinamentoIngresso", "INTEGER", "")
            TabDB.CommandText = g_Comando
            TabDB.Connection = ConnessioneDB
            TabDB.ExecuteNonQuery()
            TabDB.Dispose()

        End If

        ' Added outside the version check, with text length 50, so it is attempted on every run;
        ' when the column exists the error is swallowed by Resume Next.
        g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "SezionaleProgressivoFE", "TEXT", "50")
        TabDB.CommandText = g_Comando
        TabDB.Connection = ConnessioneDB
        TabDB.ExecuteNonQuery()
        TabDB.Dispose()

        ' Disables error suppression so that later errors in the caller surface normally.
        On Error GoTo 0

    End Sub

#End Region


End Class
