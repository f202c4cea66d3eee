' Brings a database schema up to date by creating four tables and adding their columns one
' statement at a time, whenever the version recorded before the update is lower than the new
' version. Each method follows the same path: compare versions, send a CREATE TABLE through
' ConnessioneDB, add the Indice key where the engine needs it added separately, then issue one
' ALTER TABLE ... ADD per column with the definition text from CampoDB. The methods share the
' command text g_Comando, the engine name TipoDB and the connection ConnessioneDB, and each method
' reuses one OleDbCommand for all its statements. Every method runs under On Error Resume Next, so
' a failing statement is passed over and the rest still run. Against a schema that already has the
' table or some columns, each method therefore adds only what the engine accepts.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds TabellaDiarioPresenze: the Indice key, then Anno, Mese, IndiceDipendente,
    ''' CodiceDipendente, Tipologia, 31 DOUBLE columns G01 to G31, Totale and
    ''' RagioneSocialePerOrdinamento, 39 columns in all once Indice is counted.
    ''' </summary>
    Public Sub TabellaDiarioPresenze()
        ' Any error raised below, such as CREATE TABLE on a table that already exists or ADD on a
        ' column already present, sends execution to the next statement. One failure therefore
        ' never stops the later columns from being added, and no error reaches the caller.
        On Error Resume Next
        ' One command object carries every statement in turn; CommandText and Connection are set
        ' again before each ExecuteNonQuery.
        Dim Aggiornamento As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim NomeTabella As String = "TabellaDiarioPresenze"
        ' The whole schema step runs only when the pre-update version, passed through
        ' ConvertiInNumero, is below VersioneNEWDatabase after the same conversion. If they
        ' convert to 7 and 8 the table is built; if both convert to 8 the method does nothing.
        ' There is no per-column gate, so any run that passes this check retries every statement.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
            ' Two table shapes, chosen by engine. With TipoDB = "Access" the text is "CREATE TABLE
            ' TabellaDiarioPresenze " with no column list, and the key is added next. Any other
            ' TipoDB value gets "CREATE TABLE TabellaDiarioPresenze (Indice INT IDENTITY (1,1)
            ' PRIMARY KEY)", so Indice exists from creation and the Access-only step below is
            ' skipped.
            If TipoDB = "Access" Then g_Comando = "CREATE TABLE " & NomeTabella & " " Else g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            ' The table must exist before the ALTER statements. If this fails because the table is
            ' already there, the ALTERs below still run against the existing table.
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' Access path only: Indice goes in right after creation as an auto-numbered primary
            ' key, so on both engines it is the first column and the key of the table. Its
            ' definition goes through CampoDB like every other column, with an empty fourth
            ' argument.
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Aggiornamento.CommandText = g_Comando
                Aggiornamento.Connection = ConnessioneDB
                Aggiornamento.ExecuteNonQuery()
                Aggiornamento.Dispose()
            End If
            ' From here each column is one ALTER TABLE ... ADD, whose text is the table name
            ' followed by whatever CampoDB returns for TipoDB, the column name, the type word and
            ' a size. For Anno the call is CampoDB(TipoDB, "Anno", "INTEGER", ""). Issuing one
            ' column per statement keeps a failure confined to that column.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Anno", "INTEGER", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' TEXT columns throughout pass "255" as the fourth argument to CampoDB, while INTEGER,
            ' LONG, DOUBLE, DATE and MEMO columns pass an empty string.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Mese", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' IndiceDipendente is declared LONG, the same type word used for IndiceAutomezzo in
            ' TabellaRigheAutomezziAziendali. CodiceDipendente, added next, is a TEXT 255 column
            ' stored alongside it.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceDipendente", "LONG", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceDipendente", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' Tipologia gets the same TEXT 255 definition as the Tipologia columns of
            ' TabellaTipologieDiarioPresenze and TabellaAutomezziAziendali.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Tipologia", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' G01 through G31 are 31 identical DOUBLE columns named with a two-digit, zero-padded
            ' number. Each has its own statement, so a failure on one, for example a name already
            ' present, leaves the others unaffected.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G01", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G02", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G03", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G04", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G05", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G06", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G07", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G08", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G09", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G10", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G11", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G12", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G13", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G14", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G15", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G16", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G17", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G18", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G19", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G20", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G21", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G22", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G23", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G24", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G25", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G26", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G27", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G28", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G29", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G30", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "G31", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' Totale is a separate DOUBLE column added after G31. Nothing in this method fills it
            ' or ties it to the G columns.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Totale", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' RagioneSocialePerOrdinamento is the last column added, as TEXT 255. After this
            ' statement g_Comando still holds its ALTER text, and that is what the shared variable
            ' contains when the method returns on this path.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RagioneSocialePerOrdinamento", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
        End If
        ' Turns off Resume Next before the method ends. It is reached both after the last column
        ' and when the version check skipped the block.
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds TabellaTipologieDiarioPresenze with the same version check and engine-dependent key
    ''' as the table above, then three columns: Ordinamento, Tipologia and Attiva.
    ''' </summary>
    Public Sub TabellaTabellaTipologieDiarioPresenze()
        On Error Resume Next
        Dim Aggiornamento As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim NomeTabella As String = "TabellaTipologieDiarioPresenze"
        ' Uses the same two version values as the other methods. While those values are unchanged
        ' between calls, the four methods either all build their tables or all do nothing.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
            If TipoDB = "Access" Then g_Comando = "CREATE TABLE " & NomeTabella & " " Else g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            ' As in TabellaDiarioPresenze, a failing CREATE is passed over and the column
            ' statements still run.
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Aggiornamento.CommandText = g_Comando
                Aggiornamento.Connection = ConnessioneDB
                Aggiornamento.ExecuteNonQuery()
                Aggiornamento.Dispose()
            End If
            ' Ordinamento and Attiva are both INTEGER columns with an empty size argument; only
            ' Tipologia, between them, gets TEXT 255.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Ordinamento", "INTEGER", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Tipologia", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Attiva", "INTEGER", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds TabellaAutomezziAziendali with the shared version check and key handling, then 14
    ''' columns: Attivo, five TEXT columns, DataImmatricolazione, a MEMO column Note, and three
    ''' Scadenza DATE columns, each matched by an Abilita INTEGER column.
    ''' </summary>
    Public Sub TabellaAutomezziAziendali()
        On Error Resume Next
        Dim Aggiornamento As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim NomeTabella As String = "TabellaAutomezziAziendali"
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
            If TipoDB = "Access" Then g_Comando = "CREATE TABLE " & NomeTabella & " " Else g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Aggiornamento.CommandText = g_Comando
                Aggiornamento.Connection = ConnessioneDB
                Aggiornamento.ExecuteNonQuery()
                Aggiornamento.Dispose()
            End If
            ' Attivo is INTEGER. TabellaTipologieDiarioPresenze uses the spelling Attiva with the
            ' same type, so queries must use the name that belongs to each table.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Attivo", "INTEGER", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Tipologia", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Descrizione", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Targa", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroTelaio", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' DATE columns pass an empty size, like the numeric types. The definition text for
            ' DATE on each engine comes from CampoDB.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataImmatricolazione", "DATE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' Note is the only MEMO column that the four methods create.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Note", "MEMO", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' The three Scadenza dates are added in the order Assicurazione, Bollo, Revisione. The
            ' Abilita columns below follow the same order with the same suffixes.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScadenzaAssicurazione", "DATE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScadenzaBollo", "DATE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScadenzaRevisione", "DATE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' Each Abilita column is INTEGER with an empty size, like Attivo. These are separate
            ' columns from the dates, so a date and its Abilita value are stored independently of
            ' each other.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AbilitaScadenzaAssicurazione", "INTEGER", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AbilitaScadenzaBollo", "INTEGER", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AbilitaScadenzaRevisione", "INTEGER", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds TabellaRigheAutomezziAziendali with the shared version check and key handling, then
    ''' 13 columns starting with IndiceAutomezzo.
    ''' </summary>
    Public Sub TabellaRigheAutomezziAziendali()
        On Error Resume Next
        Dim Aggiornamento As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim NomeTabella As String = "TabellaRigheAutomezziAziendali"
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
            If TipoDB = "Access" Then g_Comando = "CREATE TABLE " & NomeTabella & " " Else g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Aggiornamento.CommandText = g_Comando
                Aggiornamento.Connection = ConnessioneDB
                Aggiornamento.ExecuteNonQuery()
                Aggiornamento.Dispose()
            End If
            ' IndiceAutomezzo is LONG, while Indice in TabellaAutomezziAziendali is the counter or
            ' identity key. No constraint between the two is declared here, so any link between
            ' these rows and TabellaAutomezziAziendali is left to the code that writes them.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceAutomezzo", "LONG", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipoManutenzione", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Data", "DATE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DescrizioneManutenzione", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Autofficina", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' Km is LONG rather than DOUBLE, the same type word used for IndiceAutomezzo, while
            ' Imponibile and Litri below are DOUBLE.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Km", "LONG", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DocumentoDiRiferimento", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' TipologiaAssicurazione, CompagniaAssicurazione and NumeroPolizzaAssicurazione are
            ' three TEXT 255 columns in the same row table as TipoManutenzione and the others.
            ' Every row therefore carries all of them, whichever columns it actually uses.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipologiaAssicurazione", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CompagniaAssicurazione", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroPolizzaAssicurazione", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Imponibile", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' NumeroIdentificativoBollo is TEXT 255, like the other identifying columns in this
            ' table, not a numeric type.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroIdentificativoBollo", "TEXT", "255")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
            ' Litri is the last column added to this table. As with every ADD here, a failure on
            ' it is passed over without any report.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Litri", "DOUBLE", "")
            Aggiornamento.CommandText = g_Comando
            Aggiornamento.Connection = ConnessioneDB
            Aggiornamento.ExecuteNonQuery()
            Aggiornamento.Dispose()
        End If
        ' Resets the error handler at the end. Callers learn nothing about which statements
        ' succeeded, since none of the four methods returns a value or raises an error.
        On Error GoTo 0
    End Sub
End Class
