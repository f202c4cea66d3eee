' Brings the database schema up to a newer version by creating five tables on the shared
' connection ConnessioneDB: stock-movement headers, stock-movement rows, lots, attachments, memos
' and commesse. Each Sub follows the same path. It compares the pre-update version with
' VersioneNEWDatabase, then runs CREATE TABLE, then the key column, then one ALTER TABLE ADD per
' column built by CampoDB. The global g_Comando holds each SQL text. TipoDB picks the Access or
' non-Access form of the key column. Errors are swallowed statement by statement, so the Subs can
' run in any order and more than once without stopping on existing tables or columns.
Imports System.Data.Odbc
Imports System.Windows.Forms


Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

#Region " Tabella Spostamento Articoli "

    ''' <summary>
    ''' Builds the header table for article movements. Its numeric, date, note and warehouse columns
    ''' are repeated in TabellaRigheSpostamentoArticoli, so a column added here usually needs its
    ''' twin there.
    ''' </summary>
    Public Sub TabellaSpostamentoArticoli()

        ' With Resume Next, each failing ExecuteNonQuery is skipped and the next statement runs.
        ' On a database that already has this table, the CREATE and any existing columns fail
        ' silently and only missing columns get added. Failures are never reported to the caller.
        On Error Resume Next

        ' One command object is reused for every statement. CommandText and Connection are set
        ' again before each ExecuteNonQuery.
        Dim Comando As New OleDb.OleDbCommand
        Dim NomeTabellaVERSIONE As String
        NomeTabellaVERSIONE = "TabellaSpostamentoArticoli"

        ' Both versions go through ConvertiInNumero before the comparison. If they convert to the
        ' same value, or the old one is larger, the whole body is skipped and the schema is left
        ' untouched.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' The match is against the exact literal "Access". Any other TipoDB value takes the
            ' second branch with the IDENTITY syntax.
            If TipoDB = "Access" Then
                ' For Access the table is created with no column list, and the key column is added
                ' by the separate ALTER that follows.
                g_Comando = "CREATE TABLE " & NomeTabellaVERSIONE & " "
            Else
                ' IDENTITY (1,1) makes Indice start at 1 and grow by 1 per inserted row, so the
                ' first record gets Indice 1, the second 2, and so on.
                g_Comando = "CREATE TABLE " & NomeTabellaVERSIONE & " (" & _
                "Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            ' g_Comando is shared state, so after this Sub returns it still holds the text of the
            ' last statement attempted.
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            ' Dispose is called after every statement, yet the same object is configured and
            ' executed again right after.
            Comando.Dispose()


            If TipoDB = "Access" Then

                ' The Access key column is added before any other ALTER, so Indice is the first
                ' column in both branches. The same text is only issued when TipoDB is "Access".
                g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()

            End If


            ' CampoDB gets TipoDB, the column name, a generic type word and a size. The size is
            ' "255" for TEXT and "" when the type carries no size. Its result is appended verbatim
            ' after ADD.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "CodiceSpostamentoArticoli", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "TipoSpostamentoArticoli", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()


            ' The same type words (TEXT, LONG, DATE, MEMO, DOUBLE, INTEGER) are passed whatever
            ' TipoDB is. Any per-engine difference in column types can only come from what CampoDB
            ' returns.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "NumeroSpostamentoArticoli", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The two DATE columns are added as separate statements. If one fails, for example
            ' because it already exists, the other is still attempted.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "DataSpostamentoArticoli", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "DataRiferimentoSpostamentoArticoli", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Annotazioni", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "CodiceMagazzinoPartenza", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "CodiceMagazzinoArrivo", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        ' Turns off Resume Next for the rest of the procedure, so error skipping covers only the
        ' DDL block above.
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Builds the row table for article movements. It has the header's code, type, number and date
    ''' columns, plus IndiceSpostamentoArticoli (LONG) and per-row article code, description, unit,
    ''' quantity and warehouses.
    ''' </summary>
    Public Sub TabellaRigheSpostamentoArticoli()

        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim NomeTabellaVERSIONE As String
        NomeTabellaVERSIONE = "TabellaRigheSpostamentoArticoli"

        ' Uses the same version gate as every other Sub here, so all these tables are created or
        ' extended in the same update run.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabellaVERSIONE & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabellaVERSIONE & " (" & _
                    "Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()


            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If


            ' IndiceSpostamentoArticoli is a LONG column in a separate ALTER. No constraint or
            ' index is declared on it, so nothing at the database level ties its value to a row in
            ' another table.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "IndiceSpostamentoArticoli", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "CodiceSpostamentoArticoli", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "TipoSpostamentoArticoli", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()


            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "NumeroSpostamentoArticoli", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "DataSpostamentoArticoli", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "DataRiferimentoSpostamentoArticoli", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Descrizione is MEMO here, while the header fields use TEXT with size 255. The size
            ' argument is "" because CampoDB gets no length for MEMO.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Descrizione", "MEMO", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "UM", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Qta is DOUBLE, so quantities can be fractional. For example, 2.5 is stored as given
            ' and not rounded.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Qta", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "CodiceMagazzinoPartenza", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The two warehouse columns are the last ALTERs. A new column added below them goes
            ' through the same skip-on-error path.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "CodiceMagazzinoArrivo", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        On Error GoTo 0

    End Sub
#End Region

#Region " Tabella Lotti "

    ''' <summary>
    ''' Builds the lots table. Each row holds a lot number, an expiry date, an activity value and
    ''' two article columns: a LONG index and a TEXT code.
    ''' </summary>
    Public Sub TabellaLotti()

        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim NomeTabellaVERSIONE As String
        NomeTabellaVERSIONE = "TabellaLotti"

        ' Under the shared version gate, a lot-table change only reaches existing databases when
        ' VersioneNEWDatabase converts to a larger number than the stored version.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabellaVERSIONE & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabellaVERSIONE & " (" & _
                    "Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()


            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If


            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "NumeroLotto", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "ScadenzaLotto", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Attivo is stored as INTEGER rather than a boolean type, so any interpretation of its
            ' values is left to the code that reads it.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Attivo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The article appears twice, as IndiceArticoloAssociato (LONG) and
            ' CodiceArticoloAssociato (TEXT). No statement here keeps the two consistent with each
            ' other.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "IndiceArticoloAssociato", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "CodiceArticoloAssociato", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If
        ' Ends the error skipping, so the block above is the only part run under Resume Next.
        On Error GoTo 0

    End Sub

#End Region

#Region " Tabella Allegati "

    ''' <summary>
    ''' Builds the attachments table. It holds a date, a LONG IndiceAssociato with a TEXT Tipo,
    ''' name, extension, a DOUBLE size and the content in a MEMO column.
    ''' </summary>
    Public Sub TabellaAllegati()

        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim NomeTabellaVERSIONE As String

        NomeTabellaVERSIONE = "TabellaAllegati"

        ' If this gate is false, no table is created here, and later code that relies on
        ' TabellaAllegati must cope with it not being present.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabellaVERSIONE & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabellaVERSIONE & " (" & _
                    "Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()


            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If


            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Data", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' IndiceAssociato and Tipo are two independent columns with no constraint. Whatever
            ' pairs them is left to the code that writes the rows.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "IndiceAssociato", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Tipo", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Nome", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Estensione", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Dimensione is DOUBLE rather than an integer type. Any numeric size value fits
            ' without a separate overflow rule at the schema level.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Dimensione", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' AllegatoBase64 is MEMO, the only unsized text type used in this table. The size
            ' argument passed to CampoDB is therefore "".
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "AllegatoBase64", "MEMO", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If
        On Error GoTo 0

    End Sub



#End Region

#Region " Tabella Memo "

    ''' <summary>
    ''' Builds the memo table, with a date, a MEMO description, and two INTEGER columns named
    ''' Eseguita and NumeroAllegati.
    ''' </summary>
    Public Sub TabellaMemo()

        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim NomeTabellaVERSIONE As String
        NomeTabellaVERSIONE = "TabellaMemo"

        ' Shares the version gate with the other Subs. Raising VersioneNEWDatabase is what lets
        ' columns added here reach databases that already have the table.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabellaVERSIONE & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabellaVERSIONE & " (" & _
                    "Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()


            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Data", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Descrizione", "MEMO", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Eseguita is INTEGER, like Attivo and Attiva in the other tables. No default value is
            ' given, so rows inserted without it get whatever the engine uses for a missing value.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Eseguita", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' NumeroAllegati is a plain INTEGER column. Nothing in the schema links its value to
            ' the number of rows in TabellaAllegati.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "NumeroAllegati", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If
        On Error GoTo 0

    End Sub
#End Region

#Region " Tabella Commesse "

    ''' <summary>
    ''' Builds the commesse table, with a code, a TEXT description, MEMO notes and an INTEGER Attiva
    ''' column.
    ''' </summary>
    Public Sub TabellaCommesse()

        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim NomeTabellaVERSIONE As String
        NomeTabellaVERSIONE = "TabellaCommesse"

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabellaVERSIONE & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabellaVERSIONE & " (" & _
                    "Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()


            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If


            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Descrizione here is TEXT 255, while the same column name is MEMO in
            ' TabellaRigheSpostamentoArticoli and TabellaMemo. Code reading both tables must
            ' expect different length limits.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Descrizione", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Annotazioni is MEMO here but TEXT 255 in TabellaSpostamentoArticoli. Each Sub
            ' chooses its own types for columns with the same name.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Annotazioni", "MEMO", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Attiva is the last column in this table. It follows the same
            ' one-statement-per-column pattern, so a failure here affects nothing already added.
            g_Comando = "ALTER TABLE " & NomeTabellaVERSIONE & " ADD " & CampoDB(TipoDB, "Attiva", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()


        End If
        ' Closes the Resume Next region opened at the start. It is the last statement, so the Sub
        ' always returns without raising an error from the DDL above.
        On Error GoTo 0

    End Sub
#End Region

End Class
