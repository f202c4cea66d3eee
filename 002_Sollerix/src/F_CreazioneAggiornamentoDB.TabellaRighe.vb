' Brings the TabellaRighe table of the database on ConnessioneDB up to the current schema by
' sending DDL statements one at a time through a single OleDbCommand. When the version recorded
' before the update is numerically lower than VersioneNEWDatabase, it creates the table and gives
' it an auto-incrementing Indice primary key, in a form that depends on TipoDB. It then adds the
' full set of document-line columns. Two further columns are attempted on every run, whatever the
' version. Errors are suppressed for the whole routine, so any failing statement is skipped and
' the next one still runs.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs its statements in a fixed order and returns nothing, so the caller cannot tell which
    ''' ones took effect. ConnessioneDB must already be open, because ExecuteNonQuery fails on a
    ''' closed connection, and that failure would be silently skipped like any other.
    ''' </summary>
    Public Sub TabellaRighe()
        ' From here, any statement that raises an error is skipped and control resumes at the
        ' following line. This lets the routine run again on a database that already has the table
        ' or some of its columns: CREATE TABLE and duplicate ADD statements fail quietly, while
        ' missing columns still get added.
        On Error Resume Next
        ' One command object serves every statement; each block sets CommandText and Connection
        ' again before executing, and calls Dispose afterwards.
        Dim Comando As New OleDb.OleDbCommand
        Dim NOMETABELLA As String

        ' The table name is concatenated unquoted into every statement, so it must stay a plain
        ' identifier accepted by both engines.
        NOMETABELLA = "TabellaRighe"
        '******************************************************************************

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
            ' Only the exact string "Access" selects the Access syntax; any other TipoDB value
            ' takes the branch that declares the key inline.
            If TipoDB = "Access" Then
                ' For Access, the table is created here without a column list; the Indice key is
                ' added by a separate ALTER TABLE once the table exists.
                g_Comando = "CREATE TABLE " & NOMETABELLA & " "
            Else
                ' For the other engine, the key is declared at creation as an identity column
                ' starting at 1 and stepping by 1, so no later step adds Indice.
                g_Comando = "CREATE TABLE " & NOMETABELLA & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            ' The SQL text passes through the shared g_Comando variable, which is overwritten by
            ' every step and so holds the most recent statement.
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            ' This repeats the earlier TipoDB test, so exactly one of the two ways of creating
            ' Indice is used.
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If
            ' Each column gets its own ALTER TABLE ... ADD statement. The third CampoDB argument
            ' is the type keyword and the fourth is the size, passed as an empty string for types
            ' without a length, as for this LONG column.
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "IndiceDocumento", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Text columns pass their length as a string, 255 for most of them. A failure on any
            ' single ADD loses only that column, because error suppression moves on to the next
            ' block.
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "CodiceDocumento", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()


            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "TipoDocumento", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "NumeroDocumento", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "SerieDocumento", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Date columns use the DATE keyword with no size; DataDocumento and ScadenzaLotto
            ' further down are the only two.
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "DataDocumento", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            ' MEMO is used for the long descriptive columns Descrizione and DescrizioneRTF, while
            ' a separate Descrizione255 column later holds TEXT of length 255.
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Descrizione", "MEMO", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "UM", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            ' Quantities, prices, discounts and totals are all declared DOUBLE, so they are stored
            ' as floating-point values rather than a fixed decimal type.
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Qta", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "PrezzoUnitario", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Sconto1", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Sconto2", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "CodiceIva", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "ValoreIva", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Totale", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            ' INTEGER is used for Ritenuta, Articolo, Evaso and ModelloX within this block, and
            ' for Enasarco after it.
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Ritenuta", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Articolo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Scarica", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Carica", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Impegna", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "OrdinaPerCliente", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "OrdinaAFornitore", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Evaso", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "CodiceAnagrafica", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "TotaleIva", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "TotaleIvato", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "CodiceAgente", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Agente", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "PercentualeProvvigioneAgente", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Cap", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Comune", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Provincia", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "ProvvigioneAgente", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            ' Seriale is the only column inside the block whose text length is 50 rather than 255;
            ' ScontoTEXT after the block also uses 50.
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Seriale", "TEXT", "50")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "ModelloX", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Imponibile", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Iva", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Ivato", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Descrizione255", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "CodiceMagazzino", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "NumeroLotto", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "ScadenzaLotto", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "DescrizioneRTF", "MEMO", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            ' TotaleEvasi is the last column covered by the version gate; everything below runs on
            ' every call.
            g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "TotaleEvasi", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If
        ' This ADD sits outside the version check, so it is attempted on every update. On a
        ' database that already has Enasarco, it fails and is skipped, because errors are still
        ' being suppressed at this point.
        g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "Enasarco", "INTEGER", "")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()


        ' This is also unconditional and comes last; once it has run, g_Comando is left holding
        ' this statement's text.
        g_Comando = "ALTER TABLE " & NOMETABELLA & " ADD " & CampoDB(TipoDB, "ScontoTEXT", "TEXT", "50")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        'FINE
        On Error GoTo 0
        '******************************************************************************
    End Sub
End Class
