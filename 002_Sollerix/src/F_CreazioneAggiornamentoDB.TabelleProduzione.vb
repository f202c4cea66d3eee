' Creates or extends three tables of the database being upgraded: a configuration table, a table
' linking a composite article to its component articles, and a production-sheet table. Each
' routine builds one DDL string at a time in the shared g_Comando and runs it on the shared
' ConnessioneDB through a single local OleDbCommand, then moves to the next column. Table creation
' and most column additions run only when the numeric version recorded before the upgrade is lower
' than VersioneNEWDatabase. All three routines run under On Error Resume Next, so a failing
' statement, such as creating a table or column that already exists, is skipped and the rest still
' run.
Imports System.Data.OleDb
Imports ActiveReports.Export.Pdf.Section
Imports ActiveReports.Document
Imports ActiveReports
Imports System.Math
Imports System.Data.SqlClient

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Builds TabellaConfigurazioniMF column by column. The whole table is attempted only on a
    ''' version upgrade, but the last three columns are attempted on every call, so an already
    ''' upgraded database still picks them up.
    ''' </summary>
    Public Sub TabellaConfigurazioniMF()
        'la versione ancora non si può mettere perchè la struttura non è ancora cambiata tanto
        'non faccio la creazione nuova, lascio notify per tutti


        On Error Resume Next
        ' One command object is reused for every statement; only its CommandText and Connection
        ' are set again before each execution.
        Dim Comando As OleDbCommand = New OleDbCommand
        Dim nTab As String

        ' The table name is kept in one variable so every CREATE and ALTER statement below targets
        ' the same table.
        nTab = "TabellaConfigurazioniMF"

        '17/04/2020 SCORPORAZIONE REPARTI/CODICI 
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
            ' The gate above compares the converted versions: if ConvertiInNumero gives 3 for the
            ' old version and 4 for the new one, 3 < 4 and this block runs; if both give 4 it is
            ' skipped entirely. For Access the table is created without the key column here.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & nTab & " "
            Else
                ' On the non-Access branch the auto-incrementing primary key Indice, starting at 1
                ' and stepping by 1, is declared directly in CREATE TABLE, so no separate key step
                ' is needed.
                g_Comando = "CREATE TABLE " & nTab & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If

            ' The CREATE TABLE string is only sent to the database here; the same four-step
            ' pattern of setting the text, setting the connection, executing and disposing repeats
            ' for each statement below.
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Only Access gets the key column through a separate ALTER, since its CREATE TABLE
            ' above carried no column; the other branch already defined Indice.
            If TipoDB = "Access" Then
                '18/7/2019 usato TEXT SOSTITUISCO CON CAMPODB
                g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If


            ' CampoDB receives the database type, column name, SQL type and a size, and its result
            ' is placed after ADD; an empty size is passed for types that take no length, as here
            ' with INTEGER.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "AperturaAutomaticaCassetto", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Text columns in this block are requested with a size argument of 255.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "Porta", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "BaudRate", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "Parita", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "DataBit", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "StopBit", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "SlowControl", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "SeparatoreDecimaliQuantita", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "SeparatoreDecimaliPrezzo", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "Totalizzatore", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' CodiceIva1 through CodiceIva10 are ten separate text columns added one statement at
            ' a time; any one failing does not stop the others because of Resume Next.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceIva1", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceIva2", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceIva3", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceIva4", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceIva5", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceIva6", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceIva7", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceIva8", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceIva9", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceIva10", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' RepartoPLU1 through RepartoPLU10 follow the same one-statement-per-column pattern as
            ' the CodiceIva columns above.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "RepartoPLU1", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "RepartoPLU2", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "RepartoPLU3", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "RepartoPLU4", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "RepartoPLU5", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "RepartoPLU6", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "RepartoPLU7", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "RepartoPLU8", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "RepartoPLU9", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "RepartoPLU10", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Two separate text columns, one per line of the message, each with size 255.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "Riga1MessaggioCortesia", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "Riga2MessaggioCortesia", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Last column inside the version gate; everything after End If is attempted regardless
            ' of the version comparison.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "ProponiImportoRicevuto", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()


        End If


        ' Runs on every call, not just on a version upgrade; on a database that already has this
        ' column the ALTER fails and Resume Next moves on, so repeated runs leave the table
        ' unchanged. The size passed here is 100 rather than 255.
        g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "MetodoDiComunicazione", "TEXT", "100")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Also outside the version gate, with a size argument of 20.
        g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "PortaTCPIP", "TEXT", "20")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Outside the version gate as well, with the same size argument of 20 as PortaTCPIP.
        g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "IP", "TEXT", "20")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Restores default error handling before returning, so errors raised by the caller after
        ' this routine are no longer silently skipped.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds TabellaDistintaBase, whose rows pair a composite article with one component article
    ''' and its quantity, price and ordering. Everything runs only when the converted old version is
    ''' lower than the new one.
    ''' </summary>
    Public Sub TabellaDistintaBase()
        ' As in the other routines, failures such as an existing table or column are skipped and
        ' the remaining statements still execute.
        On Error Resume Next
        Dim Comando As OleDbCommand = New OleDbCommand
        Dim nTab As String

        nTab = "TabellaDistintaBase"


        ' Unlike the configuration table, no column is added outside this check, so when the
        ' versions convert to equal numbers the routine does nothing.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
            ' Same split as in the configuration table: Access creates a bare table and adds the
            ' key afterwards, the other branch declares the identity key in CREATE TABLE.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & nTab & " "
            Else
                g_Comando = "CREATE TABLE " & nTab & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Access-only key step, needed because its CREATE TABLE carried no column definition.
            If TipoDB = "Access" Then
                '18/7/2019 usato TEXT SOSTITUISCO CON CAMPODB
                g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            ' Both the composite article and each component are stored as a LONG index plus text
            ' code and description, so a row carries its own copy of code and description next to
            ' the index.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "IndiceArticoloComposto", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceArticoloComposto", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "DescrizioneArticoloComposto", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Component article fields start here, mirroring the composite article fields above.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "IndiceArticolo", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceArticolo", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The component description is requested as MEMO, unlike the composite description
            ' above which uses TEXT with size 255.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "DescrizioneArticolo", "MEMO", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "UMArticolo", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Quantity and price use DOUBLE and are passed an empty size, since CampoDB gets no
            ' length for non-text types.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "QuantitaArticolo", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "PrezzoArticolo", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Integer column by which component rows of the same composite article can be ordered.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "Ordinamento", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Integer column; together with Ordinamento these are the only INTEGER columns in this
            ' table.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "NascondiCodiceEDescrizioneKIT", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Last column of the version-gated block; with no statement after End If, this table
            ' gains nothing on calls where the version check fails.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "Listino", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If

        ' Switches back to default error handling before leaving the routine.
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds TabellaSchedaProduzione: identifying fields of a production sheet, the article to
    ''' produce with its quantity, a status, a production timestamp, a warehouse code and lot data.
    ''' As with the bill of materials, all statements sit inside the version gate.
    ''' </summary>
    Public Sub TabellaSchedaProduzione()
        ' Resume Next lets the routine continue past any CREATE or ALTER that fails, such as one
        ' for a column that is already there.
        On Error Resume Next
        Dim Comando As OleDbCommand = New OleDbCommand
        Dim nTab As String
        ' Table name used by every statement in this routine.
        nTab = "TabellaSchedaProduzione"


        ' When this comparison is false, for example both versions converting to 4, neither the
        ' table nor any column is attempted.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
            ' Access creates the table bare and adds Indice afterwards; the other branch declares
            ' the identity primary key inline.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & nTab & " "
            Else
                g_Comando = "CREATE TABLE " & nTab & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Separate key step for Access only, required because its CREATE TABLE defined no
            ' columns.
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            ' Code and type of the sheet are text columns with size 255, while the sheet number
            ' below is a LONG.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceSchedaProduzione", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "TipoSchedaProduzione", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Numeric sheet number stored as LONG, with an empty size argument to CampoDB.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "NumeroSchedaProduzione", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Three DATE columns are added in this table: the sheet date here, a reference date
            ' and the production date and time further down.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "DataSchedaProduzione", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "Annotazioni", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Second date column, kept separate from the sheet date above.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "DataRiferimento", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            'dati dell'articolo da produrre:
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "IndiceArticoloDaProdurre", "LONG", "")
            ' The article to produce is stored as index, code and description, the same pattern
            ' used for articles in TabellaDistintaBase.
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceArticoloDaProdurre", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "DescrizioneArticoloDaProdurre", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Quantity to produce is a DOUBLE, so fractional quantities can be stored.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "QuantitaArticoloDaProdurre", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The sheet status is kept as an integer column.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "StatoSchedaProduzione", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Another DATE column, separate from the sheet date and the reference date.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "DataEOraProduzione", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Warehouse code as text with size 255.
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "CodiceMagazzino", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            '17/09/2019 NUMERO DI LOTTO
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "NumeroLotto", "TEXT", "255")
            ' Lot number is text rather than numeric, with size 255.
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            '17/09/2019 SCADENZA DEL NUMERO DI LOTTO
            g_Comando = "ALTER TABLE " & nTab & " ADD " & CampoDB(TipoDB, "ScadenzaLotto", "DATE", "")
            ' Lot expiry is a DATE and the last column added; it is attempted only inside the
            ' version gate like every other column of this table.
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If


        ' Restores default error handling before returning to the caller.
        On Error GoTo 0
    End Sub

End Class
