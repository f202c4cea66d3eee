' Builds or extends the assistance and intervention-scheduling tables by sending DDL statements
' through the shared connection ConnessioneDB. Each of the four methods follows the same path: a
' CREATE TABLE shaped by TipoDB, then an Access-only counter key, then one ALTER TABLE ... ADD per
' column, with the column text produced by CampoDB. Every statement is first written to the shared
' field g_Comando and then copied into one reused OleDbCommand, so after a call that field holds
' the last statement sent. Because each method runs under On Error Resume Next, a failing
' statement, such as creating a table that already exists or adding a column already present, is
' skipped and the rest still run. This lets the same method be called on an empty database or an
' existing one, and only the missing columns are added. ConnessioneDB must already be open;
' otherwise every ExecuteNonQuery fails silently and the method returns having changed nothing.
Partial Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

#Region "CREAZIONE DEI DATABASE"

    ''' <summary>
    ''' Creates TabellaRigheSchedaAssistenza, the full line table. Besides the Indice key it holds
    ''' the owning sheet's index, code, type, number and date, the line's Codice, two descriptions,
    ''' UM and Qta, and price, two discounts, VAT and totals. It also holds Articolo, Scarica,
    ''' customer code and name, Seriale and CodiceMagazzino, so 28 columns are attempted in all.
    ''' </summary>
    Public Sub TabellaRigheSchedaAssistenza()

        ' From here on, any statement that raises an error is skipped and execution continues with
        ' the next line. The caller never sees a failure, so a column that could not be added is
        ' noticed only by inspecting the table afterwards.
        On Error Resume Next
        ' A single command object serves every statement in this method; only CommandText changes
        ' between executions, and Connection is reassigned each time to the same shared
        ' connection.
        Dim ComandoDB As New OleDb.OleDbCommand
        Dim RifTabella As String = "TabellaRigheSchedaAssistenza"

        ' TipoDB picks the SQL dialect: the exact string "Access" takes the Jet branch, and every
        ' other value takes the IDENTITY branch.
        If TipoDB = "Access" Then
            ' On Access the table is created with no column list; its key comes from the separate
            ' ALTER in the next Access-only block.
            g_Comando = "CREATE TABLE " & RifTabella & " "
        Else
            ' On the other dialect the key is declared inline. IDENTITY (1,1) starts at 1 and
            ' steps by 1, so the first three inserted rows get Indice 1, 2 and 3.
            g_Comando = "CREATE TABLE " & RifTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
        End If
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ' When the table already exists, this CREATE fails and is skipped. The ALTERs below then
        ' run against the existing table and add only the columns it lacks.
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' The counter key is added only on Access, because the other branch already declared
        ' Indice inside CREATE TABLE.
        If TipoDB = "Access" Then
            ' COUNTER is the Jet autonumber type. The PRIMARY KEY clause travels inside the type
            ' argument handed to CampoDB, so it ends up in the generated column text.
            g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
            ComandoDB.CommandText = g_Comando
            ComandoDB.Connection = ConnessioneDB
            ComandoDB.ExecuteNonQuery()
            ComandoDB.Dispose()
        End If

        ' Each column gets its own ALTER, so a column that already exists fails on its own without
        ' stopping the others. The fourth CampoDB argument carries the length for TEXT columns and
        ' is empty for LONG, DOUBLE, DATE and MEMO.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "IndiceSchedaAssistenza", "LONG", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' The sheet is referenced twice on every line: numerically through IndiceSchedaAssistenza
        ' above, and by its 255-character code here.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "CodiceSchedaAssistenza", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "TipoSchedaAssistenza", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "NumeroSchedaAssistenza", "LONG", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' DataSchedaAssistenza is a DATE, so the sheet date is repeated on each line rather than
        ' looked up.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "DataSchedaAssistenza", "DATE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Descrizione is MEMO for long text, while Descrizione255 next to it is capped at 255
        ' characters. Text longer than 255 therefore fits only the first.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Descrizione", "MEMO", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Descrizione255", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "UM", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Quantity, price, discounts, VAT and totals are all DOUBLE, which means amounts are
        ' stored as binary floating point rather than as fixed decimals.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Qta", "DOUBLE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "PrezzoUnitario", "DOUBLE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Sconto1", "DOUBLE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Sconto2", "DOUBLE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "CodiceIva", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "ValoreIva", "DOUBLE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Totale", "DOUBLE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Articolo is declared INTEGER, unlike the LONG index columns used elsewhere in this file;
        ' its actual width depends on how CampoDB maps INTEGER for TipoDB.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Articolo", "INTEGER", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Scarica", "DOUBLE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "CodiceAnagrafica", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "RagioneSociale", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "TotaleIva", "DOUBLE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "TotaleIvato", "DOUBLE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Seriale is limited to 50 characters, shorter than the 255 used by most text columns in
        ' this table.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Seriale", "TEXT", "50")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Imponibile", "DOUBLE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Iva", "DOUBLE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Ivato", "DOUBLE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "CodiceMagazzino", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' ScontoTEXT holds a discount as 50-character text alongside the numeric Sconto1 and
        ' Sconto2.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "ScontoTEXT", "TEXT", "50")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Turns error trapping off again. It comes after the last ALTER, so every statement above
        ' ran under Resume Next.
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Creates TabellaProgrammazioneInterventi, with one row per planned intervention. Each row
    ''' holds the customer's index, code and name, destination details copied into the
    ''' ...Destinazione columns, Mese, a description, IndiceDestinazione and Cadenza. It uses the
    ''' same create-then-add sequence and silent error handling as TabellaRigheSchedaAssistenza.
    ''' </summary>
    Public Sub TabellaProgrammazioneInterventi()

        On Error Resume Next
        Dim ComandoDB As New OleDb.OleDbCommand
        Dim RifTabella As String = "TabellaProgrammazioneInterventi"

        ' Same dialect split as the other methods; only the table name differs.
        If TipoDB = "Access" Then
            g_Comando = "CREATE TABLE " & RifTabella & " "
        Else
            g_Comando = "CREATE TABLE " & RifTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
        End If
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        If TipoDB = "Access" Then
            ' Skipped on the IDENTITY dialect, where Indice already exists from the CREATE above.
            g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
            ComandoDB.CommandText = g_Comando
            ComandoDB.Connection = ConnessioneDB
            ComandoDB.ExecuteNonQuery()
            ComandoDB.Dispose()
        End If

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "IndiceAnagrafica", "LONG", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' CodiceAnagrafica is 50 characters here, but 255 in TabellaRigheSchedaAssistenza. A
        ' 60-character code therefore fits the line table but not this one.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "CodiceAnagrafica", "TEXT", "50")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "RagioneSociale", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "RagioneSocialeDestinazione", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "IndirizzoDestinazione", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' CapDestinazione and ProvinciaDestinazione allow 10 characters, and StatoDestinazione
        ' allows 100. Values longer than these limits do not fit the columns.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "CapDestinazione", "TEXT", "10")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "ComuneDestinazione", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "ProvinciaDestinazione", "TEXT", "10")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "StatoDestinazione", "TEXT", "100")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "TelefonoDestinazione", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "ZonaDestinazione", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Mese is stored as 20-character text rather than a number or date, so ordering by it is
        ' textual. If months were stored as digits, "10" would sort before "2".
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Mese", "TEXT", "20")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "DescrizioneInterventoProgrammato", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "DescrizioneDestinazione", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' IndiceDestinazione is a LONG link kept next to the copied destination text, so a row
        ' carries both the reference and a snapshot of the address.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "IndiceDestinazione", "LONG", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Cadenza is free text of up to 50 characters; nothing in the schema restricts which
        ' values it may hold.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Cadenza", "TEXT", "50")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Closes the Resume Next region after the last column.
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Creates TabellaInterventiProgrammati. After the key, its first fourteen ALTERs repeat the
    ''' scheduling table's columns with the same names, types and sizes. It then adds
    ''' IndiceAssociatoProgrammazione, Anno, DataCompleta, Stato and IndiceDestinazione, and it has
    ''' no Cadenza column.
    ''' </summary>
    Public Sub TabellaInterventiProgrammati()

        On Error Resume Next
        Dim ComandoDB As New OleDb.OleDbCommand
        Dim RifTabella As String = "TabellaInterventiProgrammati"

        ' Same dialect choice as above; the IDENTITY branch defines Indice immediately, and the
        ' Access branch defers it to the ALTER below.
        If TipoDB = "Access" Then
            g_Comando = "CREATE TABLE " & RifTabella & " "
        Else
            g_Comando = "CREATE TABLE " & RifTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
        End If
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        If TipoDB = "Access" Then
            g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
            ComandoDB.CommandText = g_Comando
            ComandoDB.Connection = ConnessioneDB
            ComandoDB.ExecuteNonQuery()
            ComandoDB.Dispose()
        End If

        ' These customer and destination columns match TabellaProgrammazioneInterventi in type and
        ' length, so text copied from a scheduling row fits here unchanged.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "IndiceAnagrafica", "LONG", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "CodiceAnagrafica", "TEXT", "50")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "RagioneSociale", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "RagioneSocialeDestinazione", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "IndirizzoDestinazione", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "CapDestinazione", "TEXT", "10")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "ComuneDestinazione", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "ProvinciaDestinazione", "TEXT", "10")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "StatoDestinazione", "TEXT", "100")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "TelefonoDestinazione", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "ZonaDestinazione", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Mese", "TEXT", "20")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "DescrizioneInterventoProgrammato", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "DescrizioneDestinazione", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' IndiceAssociatoProgrammazione is a LONG, wide enough to hold an Indice value from
        ' TabellaProgrammazioneInterventi.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "IndiceAssociatoProgrammazione", "LONG", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Anno is a LONG while Mese stays text, so year and month are stored in different types.
        ' DataCompleta adds a full DATE value beside them.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Anno", "LONG", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "DataCompleta", "DATE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Stato is 50-character text and is separate from the 100-character StatoDestinazione
        ' added earlier.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Stato", "TEXT", "50")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' IndiceDestinazione is added last here, whereas the scheduling table adds it before
        ' Cadenza. On a table that already existed, new columns are appended regardless of this
        ' order.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "IndiceDestinazione", "LONG", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Error trapping ends after the final ALTER of this table.
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Creates TabellaRigheSchedaAssistenzaApp, a reduced line table. It has only the sheet index,
    ''' Codice, both descriptions, UM, Qta and IndiceArticolo, and no price, discount, VAT, customer
    ''' or sheet-header columns.
    ''' </summary>
    Public Sub TabellaRigheSchedaAssistenzaApp()

        On Error Resume Next
        Dim ComandoDB As New OleDb.OleDbCommand
        Dim RifTabella As String = "TabellaRigheSchedaAssistenzaApp"

        If TipoDB = "Access" Then
            g_Comando = "CREATE TABLE " & RifTabella & " "
        Else
            g_Comando = "CREATE TABLE " & RifTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
        End If
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()
        ' As in the other methods, this block runs only on Access, because the IDENTITY branch has
        ' already declared Indice.
        If TipoDB = "Access" Then
            g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
            ComandoDB.CommandText = g_Comando
            ComandoDB.Connection = ConnessioneDB
            ComandoDB.ExecuteNonQuery()
            ComandoDB.Dispose()
        End If

        ' The sheet link has the same name and LONG type as in TabellaRigheSchedaAssistenza, so
        ' both line tables can be filtered by the same sheet index.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "IndiceSchedaAssistenza", "LONG", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Descrizione is MEMO and Descrizione255 is limited to 255 characters, matching the full
        ' line table.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Descrizione", "MEMO", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Descrizione255", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "UM", "TEXT", "255")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Qta is a DOUBLE, the same type as the full line table, so quantities move between the
        ' two without conversion.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "Qta", "DOUBLE", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' The item reference here is IndiceArticolo declared LONG, while the full line table names
        ' it Articolo and declares it INTEGER. Code copying between the two tables has to map one
        ' name to the other.
        g_Comando = "ALTER TABLE " & RifTabella & " ADD " & CampoDB(TipoDB, "IndiceArticolo", "LONG", "")
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()

        ' Restores normal error propagation before the method returns.
        On Error GoTo 0

    End Sub

#End Region

End Class
