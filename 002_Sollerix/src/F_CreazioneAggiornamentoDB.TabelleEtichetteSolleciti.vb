' Adds six tables to an existing database during an update: label print configurations, a notes
' board, agent commission groups, payment-reminder templates, sent payment reminders and a log.
' Each public Sub builds one table, and only when the database version recorded before the update
' is numerically lower than the new version. It runs one CREATE TABLE, then one ALTER TABLE ...
' ADD per column, through one OleDbCommand on the shared ConnessioneDB, with each column
' definition built by CampoDB for the engine named in TipoDB. Every step runs under On Error
' Resume Next, so a failed statement is skipped, the rest still run, and no Sub tells its caller
' whether it worked. The Subs share g_Comando, TipoDB, ConnessioneDB and the two version values,
' which must be set before any Sub is called; no Sub calls another, so their order does not
' matter.
Option Explicit On

Imports System.Data.OleDb

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds TabellaConfigurazioniStampaEtichette: an Indice key, one 255-character name column,
    ''' and a long run of INTEGER columns in families that share a name suffix (Barcode,
    ''' CodiceArticolo, DescrizioneArticolo, DescrizioneLibera, Prezzo). The columns are created in
    ''' the order the statements run.
    ''' </summary>
    Public Sub TabellaConfigurazioniStampaEtichette()
        ' Every error in this Sub is skipped. If the table already exists, CREATE TABLE fails
        ' silently and each ALTER still runs. A column that is missing gets added, and one that
        ' already exists raises a duplicate-column error that is skipped. Running the Sub again on
        ' a partly built table therefore adds only what is missing.
        On Error Resume Next

        ' One command object serves every statement. Each step sets CommandText and Connection
        ' again before ExecuteNonQuery, so no step depends on values left over from the step
        ' before.
        Dim Comando As New OleDbCommand
        Dim NomeTabella As String

        NomeTabella = "TabellaConfigurazioniStampaEtichette"

        ' The version gate. Both versions are turned into numbers by ConvertiInNumero before they
        ' are compared. For example, 41 before the update and 42 new gives 41 < 42, so the table
        ' is built. When the two versions are equal, the whole block is skipped and nothing is
        ' executed.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' Only the exact text "Access" takes the Access branch. Every other value of TipoDB
            ' uses the IDENTITY syntax.
            If TipoDB = "Access" Then
                ' On Access the table is created with no column list, and its key is added by a
                ' separate ALTER below. If this CREATE fails, every later ALTER on this table
                ' fails too, and those errors are skipped as well.
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                ' On engines other than Access, the key is part of the CREATE itself. IDENTITY
                ' (1,1) numbers rows from 1 upward in steps of 1.
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            ' The count returned by ExecuteNonQuery is ignored. DDL does not change rows, so that
            ' count carries nothing useful here.
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            If TipoDB = "Access" Then
                ' This gives the Access path the same result as the other branch: an auto-numbered
                ' primary key named Indice. It runs before any other ADD, so Indice ends up as the
                ' first column.
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            ' CampoDB receives the engine kind, the column name, a type keyword and a length given
            ' as a string. Text columns pass "255". Numeric, date and MEMO columns pass an empty
            ' length, and the returned definition is added after ADD.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NomeConfigurazione", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' These four layout counts and distances are plain INTEGER values. No default, range
            ' or NOT NULL is declared, so the values are limited only by the column type.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroColonne", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DistanzaTraColonne", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroRighe", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DistanzaTraRighe", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The two margins are also INTEGER columns with no bounds, so they can hold zero or
            ' negative values.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "MargineSuperiore", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "MargineSinistro", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The next columns form families that share a suffix and have one-letter prefixes.
            ' Each family is added as consecutive INTEGER columns, so the columns of one family
            ' sit next to each other in the table.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "XBarcode", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "YBarcode", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "LBarcode", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "HBarcode", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DBarcode", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CBarcode", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The CodiceArticolo family has no L or H column, unlike the Barcode family above.
            ' Only the X, Y, D and C variants are added here.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "XCodiceArticolo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "YCodiceArticolo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DCodiceArticolo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CCodiceArticolo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Same four-variant pattern (X, Y, D, C) for DescrizioneArticolo. Every column in it
            ' is INTEGER.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "XDescrizioneArticolo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "YDescrizioneArticolo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DDescrizioneArticolo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CDescrizioneArticolo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Same four-variant pattern (X, Y, D, C) for DescrizioneLibera.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "XDescrizioneLibera", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "YDescrizioneLibera", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DDescrizioneLibera", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CDescrizioneLibera", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Same four-variant pattern (X, Y, D, C) for Prezzo. This is the last of the position
            ' families before the Visualizza flags.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "XPrezzo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "YPrezzo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DPrezzo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CPrezzo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The six Visualizza columns are INTEGER, not a boolean type. Any value that fits an
            ' integer can be stored, since no constraint is declared here.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "VisualizzaBarcode", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "VisualizzaBarcodeNumerico", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "VisualizzaCodiceArticolo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "VisualizzaDescrizioneArticolo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "VisualizzaDescrizioneLibera", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "VisualizzaPrezzo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The G-prefixed columns cover four of the five families. There is no GBarcode column,
            ' only GBarcodeNumerico.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "GBarcodeNumerico", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "GCodiceArticolo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "GDescrizioneArticolo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "GDescrizioneLibera", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "GPrezzo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        ' Restores normal error raising for the rest of the Sub. It is reached both when the gate
        ' skips the block and after the last ALTER.
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds TabellaLavagna with the same version gate and key logic as above. The three columns
    ''' are a date, a long text and a 255-character user name.
    ''' </summary>
    Public Sub TabellaLavagna()
        ' As above, errors are skipped. An existing table or column does not stop the remaining
        ' ALTER steps from running.
        On Error Resume Next

        Dim Comando As New OleDbCommand
        Dim NomeTabella As String

        NomeTabella = "TabellaLavagna"

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' Same engine split as the first Sub. Access gets a CREATE with no columns followed by
            ' a COUNTER key, while other engines get an IDENTITY key inside the CREATE.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            ' DATE is passed to CampoDB with no length. How this keyword maps to each engine is
            ' decided by CampoDB.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataUltimaModifica", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' MEMO is passed with an empty length, so it is not capped at 255 like the TEXT
            ' columns.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TestoLavagna", "MEMO", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Utente", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds TabellaGruppiProvvigioniAgenti. Each row pairs an agent, stored both as a LONG index
    ''' and as a text code, with a group name and a percentage.
    ''' </summary>
    Public Sub TabellaGruppiProvvigioniAgenti()
        On Error Resume Next

        Dim Comando As New OleDbCommand
        Dim NomeTabella As String

        NomeTabella = "TabellaGruppiProvvigioniAgenti"

        ' Same numeric version gate. When the new version is not greater than the old one, no
        ' statement runs.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            ' IndiceAgente is a plain LONG. No foreign key or index is declared, so nothing here
            ' stops a value that matches no agent.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceAgente", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The agent's code is stored as text next to its numeric index. Nothing here keeps the
            ' two columns consistent with each other.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceAgente", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "GruppoProvvigione", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The percentage is a DOUBLE, so fractional values such as 12.5 are stored as given.
            ' No range is declared, so values above 100 or below 0 are not rejected here.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PercentualeProvvigione", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds TabellaModelliSollecitoPagamento. Each row holds a 255-character name, a MEMO body,
    ''' an INTEGER flag and a 255-character bank code.
    ''' </summary>
    Public Sub TabellaModelliSollecitoPagamento()
        On Error Resume Next

        Dim Comando As New OleDbCommand
        Dim NomeTabella As String

        NomeTabella = "TabellaModelliSollecitoPagamento"

        ' Same version gate as the other Subs. When the versions are equal, the table is not
        ' created.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Nome", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The body is MEMO, so its length is not limited to the 255 characters of Nome.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Corpo", "MEMO", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' InserisciTotale is an INTEGER used as a flag. No allowed values are declared, so any
            ' integer can be stored.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "InserisciTotale", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The bank code is stored as free text. No key or link to another table is declared
            ' here.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceBancaAssociata", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds TabellaSollecitiPagamenti. It has only two data columns: the index of a due-date
    ''' record and the date it was sent.
    ''' </summary>
    Public Sub TabellaSollecitiPagamenti()
        On Error Resume Next

        Dim Comando As New OleDbCommand
        Dim NomeTabella As String

        NomeTabella = "TabellaSollecitiPagamenti"

        ' Same version gate. On an up-to-date database nothing runs, and the error handling is
        ' left as set at entry until On Error GoTo 0.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            ' IndiceScadenza is a plain LONG with no declared constraint. The same value can
            ' appear on many rows, so one due date can have several reminders.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceScadenza", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' DataInvio uses the same DATE keyword as the other date columns. It is created with
            ' no default value.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataInvio", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds TabellaLog. Each row holds a user, a computer name, a date-and-time, a MEMO
    ''' description and a release string.
    ''' </summary>
    Public Sub TabellaLog()
        On Error Resume Next

        Dim Comando As New OleDbCommand
        Dim NomeTabella As String

        NomeTabella = "TabellaLog"

        ' Same version gate and skip-on-error rules as the other Subs.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Utente", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NomeComputer", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' DataEdOra is created through CampoDB with the DATE keyword and no length. It is the
            ' same call used for the date-only columns elsewhere in this class.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataEdOra", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The description is MEMO, so long log entries are not cut to 255 characters.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Descrizione", "MEMO", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Release is the only text column sized "50" instead of "255". Longer values have to
            ' fit that width when rows are written.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Release", "TEXT", "50")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        ' Restores default error handling. It runs whether or not the gate let the table be built.
        On Error GoTo 0
    End Sub

End Class
