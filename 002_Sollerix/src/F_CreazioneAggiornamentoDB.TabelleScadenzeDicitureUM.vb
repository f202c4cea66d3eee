' Creates four tables (TabellaScadenzeDocumenti, TabellaDicitureDocumenti,
' TabellaPagamentiScadenza and TabellaUM) during a database upgrade, one public Sub per table.
' Each Sub runs a CREATE TABLE and then one ALTER TABLE ... ADD per column, all through a single
' OleDbCommand on the shared ConnessioneDB. Every Sub does its work only when the numeric form of
' g_VersioneDatabasePrimaDellAggiornamento is below that of VersioneNEWDatabase, so ConnessioneDB,
' TipoDB and both version values must be set before any of them is called. TipoDB selects how the
' key column Indice is made, and CampoDB supplies each column definition. Errors are suppressed,
' so a failing statement is skipped and the remaining columns are still attempted.
Imports System.Data.OleDb

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form


#Region "Tabelle Del DataBase (Partial Class con informazioni sul Database)"


#End Region


    ''' <summary>
    ''' Builds the table as twelve columns on Access (Indice plus eleven data columns) or eleven
    ''' ALTER statements after an inline key elsewhere. No default rows are inserted here.
    ''' </summary>
    Public Sub TabellaScadenzeDocumenti()
        ' From here on a failing statement, such as CREATE TABLE on a table that already exists or
        ' ADD of a column already present, raises no error. Execution moves on to the next line,
        ' so the remaining columns are still attempted.
        On Error Resume Next

        ' A single command object carries every statement in this Sub. Only CommandText changes
        ' between statements, and Connection is set again each time.
        Dim ComandoOleDB As New OleDbCommand
        Dim NomeDellaTabella As String = "TabellaScadenzeDocumenti"

        ' The comparison is numeric, not a string comparison. When the converted pre-update
        ' version is equal to or above the new version, the whole block is skipped and the Sub
        ' makes no change.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            'Creo la Tabella
            If TipoDB = "Access" Then
                ' On Access the table is created with no column list. The key column is added as
                ' the first ALTER below.
                g_Comando = "CREATE TABLE " & NomeDellaTabella & " "
            Else
                ' On any TipoDB other than "Access", Indice is declared here as an auto-increment
                ' key starting at 1 with step 1. This is why the Access-only ALTER for Indice is
                ' skipped on that path.
                g_Comando = "CREATE TABLE " & NomeDellaTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()

            'creo le colonne
            If TipoDB = "Access" Then
                ' COUNTER is Access's auto-number type. Adding it before the data columns keeps
                ' Indice as the first column, matching the other database types where it is
                ' created with the table.
                g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                ComandoOleDB.CommandText = g_Comando
                ComandoOleDB.Connection = ConnessioneDB
                ComandoOleDB.ExecuteNonQuery()
                ComandoOleDB.Dispose()
            End If
            ' The resulting text is "ALTER TABLE TabellaScadenzeDocumenti ADD " followed by
            ' whatever CampoDB returns for the type, name, logical type and size. An empty size is
            ' passed for non-text types.
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "IndiceDocumento", "LONG", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "CodiceDocumento", "TEXT", "255")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "TipoDocumento", "TEXT", "255")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "NumeroDocumento", "LONG", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "SerieDocumento", "TEXT", "255")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            ' DataDocumento and DataScadenza are separate DATE columns. A row therefore records
            ' both the document date and its own due date.
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "DataDocumento", "DATE", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "IndiceAnagrafica", "LONG", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "CodiceAnagrafica", "TEXT", "255")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "RagioneSociale", "TEXT", "255")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "DataScadenza", "DATE", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            ' ImportoScadenza is stored as DOUBLE, so amounts are held as binary floating point
            ' rather than a fixed-scale decimal.
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "ImportoScadenza", "DOUBLE", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()

        End If

        ' Restores default error handling. Since only End Sub follows, this has no effect on
        ' statements already skipped above.
        On Error GoTo 0

    End Sub


    ''' <summary>
    ''' Builds a four-column table on Access or three ALTERs after an inline key elsewhere. It uses
    ''' the same version gate and TipoDB branching as the other Subs.
    ''' </summary>
    Public Sub TabellaDicitureDocumenti()
        On Error Resume Next

        Dim ComandoOleDB As New OleDbCommand
        Dim NomeDellaTabella As String = "TabellaDicitureDocumenti"

        ' The same version gate as in the other Subs. Because no Sub records which tables it
        ' created, repeated calls with an old version value retry every statement, and any that
        ' fail are skipped silently.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            'Creo la Tabella
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeDellaTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeDellaTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()

            'creo le colonne
            If TipoDB = "Access" Then
                ' Runs only for Access; the other path already has Indice from the CREATE
                ' statement.
                g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                ComandoOleDB.CommandText = g_Comando
                ComandoOleDB.Connection = ConnessioneDB
                ComandoOleDB.ExecuteNonQuery()
                ComandoOleDB.Dispose()
            End If
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            ' Dicitura is requested as MEMO, unlike the 255-length TEXT columns. Access's MEMO
            ' type holds text longer than 255 characters.
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "Dicitura", "MEMO", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            ' Attiva is an INTEGER column with no default declared, so its value in new rows
            ' depends entirely on what the inserting code writes.
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "Attiva", "INTEGER", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()

        End If

        ' Ends the suppression of errors started at the top of this Sub.
        On Error GoTo 0

    End Sub


    'NON CREARE DATI DI DEFAULT
    Public Sub TabellaPagamentiScadenza()
        ' Creates the table structure only, in line with the note above. No rows are inserted.
        On Error Resume Next

        Dim ComandoOleDB As New OleDbCommand
        Dim NomeDellaTabella As String = "TabellaPagamentiScadenza"

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            'Creo la Tabella
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeDellaTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeDellaTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()

            'creo le colonne
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                ComandoOleDB.CommandText = g_Comando
                ComandoOleDB.Connection = ConnessioneDB
                ComandoOleDB.ExecuteNonQuery()
                ComandoOleDB.Dispose()
            End If
            ' IndiceAssociatoScadenza is a plain LONG column and no foreign key is declared. The
            ' database therefore does not check that the value matches any existing row.
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "IndiceAssociatoScadenza", "LONG", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "DataPagamento", "DATE", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "DescrizionePagamento", "TEXT", "255")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "ImportoPagamento", "DOUBLE", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            ' RecordTemporaneo and RecordDaCancellare are INTEGER columns added with no default or
            ' constraint. Their meaning is set only by the code that writes them.
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "RecordTemporaneo", "INTEGER", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "RecordDaCancellare", "INTEGER", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "TipoRecord", "TEXT", "255")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            ' EsigibilitaIva is the last column added. On Access the final column order is Indice,
            ' then these eight columns in the sequence shown.
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "EsigibilitaIva", "TEXT", "255")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()

        End If

        ' Ends the error suppression for this Sub.
        On Error GoTo 0

    End Sub


    ''' <summary>
    ''' Builds a six-column table on Access (Indice plus Codice, UM, Annotazioni, Attiva,
    ''' Predefinita) or five ALTERs after an inline key elsewhere.
    ''' </summary>
    Public Sub TabellaUM()
        On Error Resume Next

        Dim ComandoOleDB As New OleDbCommand
        Dim NomeDellaTabella As String = "TabellaUM"

        ' Same version gate as the other Subs; when it is false, TabellaUM is left untouched.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            'Creo la Tabella
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeDellaTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeDellaTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()

            'creo le colonne
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                ComandoOleDB.CommandText = g_Comando
                ComandoOleDB.Connection = ConnessioneDB
                ComandoOleDB.ExecuteNonQuery()
                ComandoOleDB.Dispose()
            End If
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            ' UM and Codice are both TEXT of size 255. No uniqueness constraint is declared on
            ' either column, so duplicate codes are accepted by the database.
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "UM", "TEXT", "255")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "Annotazioni", "TEXT", "255")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "Attiva", "INTEGER", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()
            ' Predefinita is an INTEGER like Attiva. Nothing in the schema limits how many rows
            ' may hold any given value.
            g_Comando = "ALTER TABLE " & NomeDellaTabella & " ADD " & CampoDB(TipoDB, "Predefinita", "INTEGER", "")
            ComandoOleDB.CommandText = g_Comando
            ComandoOleDB.Connection = ConnessioneDB
            ComandoOleDB.ExecuteNonQuery()
            ComandoOleDB.Dispose()

        End If

        ' Ends the error suppression for this Sub.
        On Error GoTo 0

    End Sub


End Class
