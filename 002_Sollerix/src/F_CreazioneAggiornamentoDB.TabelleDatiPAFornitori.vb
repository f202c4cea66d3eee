' Creates or extends five database tables during a schema update by sending DDL text through an
' OleDbCommand on the shared ConnessioneDB connection. Every routine follows the same path. It
' compares the converted pre-update version with the new version, and only when the old one is
' lower does it create the table and append its columns one ALTER TABLE at a time, with each
' column clause built by CampoDB from TipoDB. Two routines also add later columns outside that
' check, so those statements run on every call. Errors are swallowed by On Error Resume Next, so a
' failing statement never stops the ones after it. The routines neither read nor depend on each
' other's tables.
Imports System.Data.OleDb
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds TabellaDatiAggiuntiviPA with an auto-numbered Indice key, a LONG IndiceDocumento,
    ''' five text columns of size "255" (CodiceCommessaConvenzione, CodiceCUP, CodiceCIG, Tipo,
    ''' Numero) and a DATE column named Data.
    ''' </summary>
    Public Sub TabellaDatiAggiuntiviPA()
        ' Resume Next lets the routine run again on an existing database: if the table or a column
        ' is already there, or the provider rejects a statement, the error is ignored and the next
        ' statement is still attempted. A failed CREATE therefore does not stop the ALTER
        ' statements that follow.
        On Error Resume Next

        ' One command object serves every statement in the routine; CommandText and Connection are
        ' assigned again before each ExecuteNonQuery, so every step carries its own SQL text and
        ' connection.
        Dim comando As OleDbCommand = New OleDbCommand
        Dim NomeTabella As String = "TabellaDatiAggiuntiviPA"

        ' The table is built only when the version stored before the update is numerically lower
        ' than the target version. For example, if ConvertiInNumero yields 12 for the old version
        ' and 13 for the new one, the block runs. With 13 and 13 it is skipped and an existing
        ' table is left untouched.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


            ' Any TipoDB other than exactly "Access" takes the Else branch. The Access form of
            ' CREATE carries no column list, which is why its key column is added by a separate
            ' ALTER just below.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                ' Here the key is declared inline: IDENTITY (1,1) numbers rows from 1 in steps of
                ' 1, so the first inserted row gets Indice 1 and the second gets 2.
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            ' The count returned by ExecuteNonQuery is not used; if the statement fails, Resume
            ' Next carries on with the following assignment.
            comando.ExecuteNonQuery()
            comando.Dispose()

            ' Access only: adds Indice as a COUNTER PRIMARY KEY, the auto-number counterpart of
            ' the inline IDENTITY column. Both kinds of database therefore end up with an
            ' auto-numbered Indice key.
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                comando.CommandText = g_Comando
                comando.Connection = ConnessioneDB
                comando.ExecuteNonQuery()
                comando.Dispose()
            End If

            ' Each following ALTER appends one column, and the columns are added in the order of
            ' these statements. CampoDB receives the database kind, the column name, a type word
            ' and a size. A size is passed only for TEXT columns ("255" or "50") and is left empty
            ' for LONG, INTEGER, DOUBLE and DATE.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceDocumento", "LONG", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceCommessaConvenzione", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceCUP", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceCIG", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Tipo", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Numero", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            ' Data is the only DATE column in these tables, and like the rest of this routine it
            ' is added only inside the version check.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Data", "DATE", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()

            comando.Dispose()

        End If

        ' Clears the Resume Next handler before returning; every routine in this class ends the
        ' same way.
        On Error GoTo 0
    End Sub

    '-------------------------------------------------------------------------------------------------------------
    'FILE CON LINKS DEI FORNITORI
    '-------------------------------------------------------------------------------------------------------------

    Public Sub TabellaFornitori()
        On Error Resume Next

        Dim comando As OleDbCommand = New OleDbCommand
        ' The table name differs from the routine's name; all SQL below is built from this
        ' variable.
        Dim NomeTabella As String = "TabellaFornitoriArticoli"

        ' First-time build of the key plus ten data columns. This block is skipped when the
        ' version is not increasing.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                comando.CommandText = g_Comando
                comando.Connection = ConnessioneDB
                comando.ExecuteNonQuery()
                comando.Dispose()
            End If

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceArticoloAssociato", "LONG", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceArticoloAssociato", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceFornitore", "LONG", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceFornitore", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Fornitore", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceArticoloFornitore", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            ' PrezzoFornitore, Sconto1Fornitore and Sconto2Fornitore are DOUBLE, whereas
            ' ScontoFornitoreTEXT further down is a TEXT column of size "50".
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoFornitore", "DOUBLE", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto1Fornitore", "DOUBLE", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto2Fornitore", "DOUBLE", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            ' IndiceArticoloAssociatoOK is a second LONG next to IndiceArticoloAssociato;
            ' TabellaCodiciFatturaPA declares the same pair.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceArticoloAssociatoOK", "LONG", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()
        End If

        ' This statement sits outside the version check, so it runs on every call. On a table
        ' created before this column existed it adds the column; where the column is already
        ' present the ALTER fails and Resume Next moves on. If the table itself is missing, this
        ' ALTER fails silently too.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScontoFornitoreTEXT", "TEXT", "50")
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        comando.ExecuteNonQuery()
        comando.Dispose()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds TabellaAssociataDatiAggiuntiviPA with the key, a LONG IndiceDocumento, an INTEGER
    ''' NumeroLinea and five text columns of size "255". Every statement sits inside the version
    ''' check, so nothing is added on a later call.
    ''' </summary>
    Public Sub TabellaAssociataDatiAggiuntiviPA()
        On Error Resume Next

        Dim comando As OleDbCommand = New OleDbCommand
        Dim NomeTabella As String = "TabellaAssociataDatiAggiuntiviPA"


        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                comando.CommandText = g_Comando
                comando.Connection = ConnessioneDB
                comando.ExecuteNonQuery()
                comando.Dispose()
            End If

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceDocumento", "LONG", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            ' NumeroLinea is declared INTEGER, while the index-style column IndiceDocumento above
            ' is LONG.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroLinea", "INTEGER", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Articolo", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            ' Qta is TEXT here, whereas TabellaMagazziniAssociataArticoli declares its Qta as
            ' DOUBLE, so the same column name has different types in the two tables.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Qta", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Tipo", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroDocumentoPA", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DescrizioneDocumentoCollegamento", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds TabellaCodiciFatturaPA with the key, IndiceArticoloAssociato and
    ''' IndiceArticoloAssociatoOK as LONG, and CodiceArticoloAssociato, CodiceFatturaPA and
    ''' ValoreCodiceFatturaPA as text of size "255", all only when the version increases.
    ''' </summary>
    Public Sub TabellaCodiciFatturaPA()
        On Error Resume Next

        Dim comando As OleDbCommand = New OleDbCommand
        Dim NomeTabella As String = "TabellaCodiciFatturaPA"


        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                comando.CommandText = g_Comando
                comando.Connection = ConnessioneDB
                comando.ExecuteNonQuery()
                comando.Dispose()
            End If

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceArticoloAssociato", "LONG", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceArticoloAssociato", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceFatturaPA", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ValoreCodiceFatturaPA", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceArticoloAssociatoOK", "LONG", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds TabellaUtentiDispositiviMobili in two stages. The key, Utente, PasswordUtente and
    ''' Attivo are created only inside the version check. Eleven further columns are then attempted
    ''' on every call.
    ''' </summary>
    Public Sub TabellaUtentiDispositiviMobili()
        On Error Resume Next

        Dim comando As OleDbCommand = New OleDbCommand
        Dim NomeTabella As String = "TabellaUtentiDispositiviMobili"

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                comando.CommandText = g_Comando
                comando.Connection = ConnessioneDB
                comando.ExecuteNonQuery()
                comando.Dispose()
            End If

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Utente", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            ' PasswordUtente is given size "50", not the "255" used for Utente.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PasswordUtente", "TEXT", "50")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Attivo", "INTEGER", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()
        End If


        ' From here on every ALTER runs regardless of the version check, so older copies of the
        ' table gain whichever of these columns they lack. Where a column already exists, its
        ' ALTER fails and is skipped. The order of these statements fixes the order in which
        ' missing columns are appended.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AmministratoreCloud", "INTEGER", "")
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        comando.ExecuteNonQuery()
        comando.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PermessiCloudAnagrafiche", "INTEGER", "")
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        comando.ExecuteNonQuery()
        comando.Dispose()


        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PermessiCloudArticoli", "INTEGER", "")
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        comando.ExecuteNonQuery()
        comando.Dispose()


        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PermessiCloudScadenzario", "INTEGER", "")
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        comando.ExecuteNonQuery()
        comando.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PermessiCloudScadenzarioSoloConsultazione", "INTEGER", "")
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        comando.ExecuteNonQuery()
        comando.Dispose()


        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PermessiCloudInterventi", "INTEGER", "")
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        comando.ExecuteNonQuery()
        comando.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PermessiCloudInterventiSoloConsultazione", "INTEGER", "")
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        comando.ExecuteNonQuery()
        comando.Dispose()

        ' PermessiCloudInterventiIncaricato is the only TEXT column in the Permessi group, with
        ' size "50"; every other Permessi column is INTEGER.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PermessiCloudInterventiIncaricato", "TEXT", "50")
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        comando.ExecuteNonQuery()
        comando.Dispose()


        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PermessiCloudFatturazioneElettronica", "INTEGER", "")
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        comando.ExecuteNonQuery()
        comando.Dispose()


        ' TokenNotifiche and TipoVisualizzazione close the routine as TEXT columns of size "255",
        ' and they are also outside the version check.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TokenNotifiche", "TEXT", "255")
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        comando.ExecuteNonQuery()
        comando.Dispose()


        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipoVisualizzazione", "TEXT", "255")
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        comando.ExecuteNonQuery()
        comando.Dispose()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds TabellaMagazziniAssociataArticoli with the key, CodiceArticoloAssociato and
    ''' CodiceMagazzino as text, Qta as DOUBLE, and Attivo and RiallineaGiacenzePerCloud as INTEGER.
    ''' </summary>
    Public Sub TabellaMagazziniAssociataArticoli()
        On Error Resume Next

        Dim comando As OleDbCommand = New OleDbCommand
        Dim NomeTabella As String = "TabellaMagazziniAssociataArticoli"

        ' As in the other routines, an equal or lower converted version skips the whole block, and
        ' nothing follows it except clearing the handler.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                comando.CommandText = g_Comando
                comando.Connection = ConnessioneDB
                comando.ExecuteNonQuery()
                comando.Dispose()
            End If

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceArticoloAssociato", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceMagazzino", "TEXT", "255")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Qta", "DOUBLE", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Attivo", "INTEGER", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RiallineaGiacenzePerCloud", "INTEGER", "")
            comando.CommandText = g_Comando
            comando.Connection = ConnessioneDB
            comando.ExecuteNonQuery()
            comando.Dispose()
        End If

        ' No statement in this routine runs outside the version check. Unlike TabellaFornitori and
        ' TabellaUtentiDispositiviMobili, a call on an up-to-date database therefore sends no SQL
        ' at all.
        On Error GoTo 0
    End Sub

End Class
