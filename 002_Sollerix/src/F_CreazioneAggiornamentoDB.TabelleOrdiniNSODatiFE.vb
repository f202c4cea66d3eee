' Creates or extends four database tables (TabellaOrdiniNSO, TabellaVariabiliNEW,
' TabellaAltriDatiRigheDocumento, TabellaDatiAziendaliFE) on either an Access or a SQL Server
' connection. Each procedure sends one CREATE TABLE and then one ALTER TABLE ADD per column, using
' the form's shared TipoDB, g_Comando and ConnessioneDB. CampoDB turns a generic column type into
' the right dialect text for each ALTER statement. Errors are ignored statement by statement, so
' running a procedure again on an existing table only adds the columns that are still missing.
Imports System.Data.OleDb

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

    'Dichiarazione Che a livello di form

    Public Sub TabellaOrdiniNSO()

        'Procedura per la creazione delle tabella nella versione NSO

        On Error Resume Next

        ' A single command object is reused for every statement in the procedure; only its
        ' CommandText changes between executions.
        Dim ComandoAccessDB As New OleDbCommand
        Dim NomeTabella As String

        ' The table name is built into every statement by string concatenation, so it must stay a
        ' plain identifier with no spaces or quotes.
        NomeTabella = "TabellaOrdiniNSO"

        'Creazione Della tabella

        'Indice Autocontatore(NumeroXRecord)
        If TipoDB = "Access" Then
            ' On Access the table is created with no column list, and the autonumber key Indice is
            ' added in a separate ALTER step below.
            g_Comando = "CREATE TABLE " & NomeTabella & " "
        Else
            ' Any TipoDB other than "Access" takes this branch, so the identity primary key Indice
            ' is created together with the table and no later ALTER is needed for it.
            g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
        End If

        ' g_Comando is shared state: it holds the text of the last statement sent, so after the
        ' procedure returns it contains the final ALTER.
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ' If the table already exists this call raises an error, which On Error Resume Next skips,
        ' so the procedure goes on to add any missing columns to the existing table.
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        If TipoDB = "Access" Then
            ' For Access, CampoDB returns "COLUMN Indice COUNTER PRIMARY KEY", so the statement
            ' sent is "ALTER TABLE TabellaOrdiniNSO ADD COLUMN Indice COUNTER PRIMARY KEY".
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
            ComandoAccessDB.CommandText = g_Comando
            ComandoAccessDB.Connection = ConnessioneDB
            ComandoAccessDB.ExecuteNonQuery()
            ComandoAccessDB.Dispose()
        End If

        ' Worked example: on Access, CampoDB gives "COLUMN Id TEXT(255)"; on SQL it gives "Id
        ' VARCHAR(255)". If the column already exists, the resulting error is skipped and the next
        ' column is tried.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Id", "TEXT", "255")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' Stato is capped at 50 characters on both engines, because the length "50" is passed
        ' through to TEXT or VARCHAR.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Stato", "TEXT", "50")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' Turns error trapping off again before the Sub returns, so that errors raised afterwards
        ' are no longer ignored.
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Builds a table of named values with one typed column per kind of value (string, integer,
    ''' long, double, date), following the same create-then-alter pattern as TabellaOrdiniNSO.
    ''' </summary>
    Public Sub TabellaVariabiliNEW()

        ' Every failing statement below is skipped silently, including failures caused by a closed
        ' or missing ConnessioneDB, so the caller receives no sign that a table or column was not
        ' created.
        On Error Resume Next

        Dim ComandoAccessDB As New OleDbCommand
        Dim NomeTabella As String

        NomeTabella = "TabellaVariabiliNEW"

        'Creazione Della tabella

        'Indice Autocontatore(NumeroXRecord)
        If TipoDB = "Access" Then
            ' Same Access split as the other procedures: an empty table first, then Indice added
            ' as COUNTER PRIMARY KEY.
            g_Comando = "CREATE TABLE " & NomeTabella & " "
        Else
            g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
        End If

        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        If TipoDB = "Access" Then
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
            ComandoAccessDB.CommandText = g_Comando
            ComandoAccessDB.Connection = ConnessioneDB
            ComandoAccessDB.ExecuteNonQuery()
            ComandoAccessDB.Dispose()
        End If

        ' IndiceTEXT is an ordinary text column that sits beside the numeric autonumber Indice; it
        ' is not a key.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceTEXT", "TEXT", "255")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NomeVariabile", "TEXT", "255")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ValoreString", "TEXT", "255")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' The generic type INTEGER becomes SMALLINT on SQL Server, so values in this column there
        ' are limited to the range -32768 to 32767.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ValoreInteger", "INTEGER", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' LONG becomes INT on SQL Server and stays LONG on Access.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ValoreLong", "LONG", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' DOUBLE maps to FLOAT on SQL Server; with no length passed, no precision is appended.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ValoreDouble", "DOUBLE", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' DATE maps to DATETIME on SQL Server.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ValoreDate", "DATE", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' Restores normal error handling at the end of the procedure.
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Builds a table of extra data attached to document rows: the document's key, code, number,
    ''' series and date, a data type tag, text, number and date references, and a row number with a
    ''' sort order.
    ''' </summary>
    Public Sub TabellaAltriDatiRigheDocumento()

        On Error Resume Next

        Dim ComandoAccessDB As New OleDbCommand
        Dim NomeTabella As String

        ' Columns are added one at a time in the order below; on a fresh table this is also the
        ' order in which they appear.
        NomeTabella = "TabellaAltriDatiRigheDocumento"

        'Creazione Della tabella

        'Indice Autocontatore(NumeroXRecord)
        If TipoDB = "Access" Then
            g_Comando = "CREATE TABLE " & NomeTabella & " "
        Else
            g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
        End If

        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        If TipoDB = "Access" Then
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
            ComandoAccessDB.CommandText = g_Comando
            ComandoAccessDB.Connection = ConnessioneDB
            ComandoAccessDB.ExecuteNonQuery()
            ComandoAccessDB.Dispose()
        End If

        ' IndiceAssociatoDocumento is a LONG (INT on SQL Server), matching the width of the
        ' numeric Indice key created on SQL Server; no foreign key constraint is declared.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceAssociatoDocumento", "LONG", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceDocumento", "TEXT", "255")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroDocumento", "LONG", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "SerieDocumento", "TEXT", "255")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataDocumento", "DATE", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' TipoDato is limited to 50 characters; longer values will be rejected or truncated by the
        ' engine when rows are written.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipoDato", "TEXT", "50")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RiferimentoTesto", "TEXT", "100")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' RiferimentoNumero is stored as text of up to 100 characters, not as a number, so it can
        ' hold non-numeric reference values.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RiferimentoNumero", "TEXT", "100")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' RiferimentoData is a DATE column with no length argument, so CampoDB appends no
        ' parentheses.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RiferimentoData", "DATE", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' NumeroRiga and Ordinamento both use INTEGER, which becomes SMALLINT on SQL Server and so
        ' shares its -32768 to 32767 range.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroRiga", "INTEGER", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Ordinamento", "INTEGER", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Builds a single wide table of company data: legal form flags, seller identifiers and
    ''' address, permanent establishment address, registry data, fiscal representative data and
    ''' payment reason codes.
    ''' </summary>
    Public Sub TabellaDatiAziendaliFE()

        On Error Resume Next

        Dim ComandoAccessDB As New OleDbCommand
        Dim NomeTabella As String

        ' The procedure follows the same create-then-alter sequence as the other three; only the
        ' table name and the column list differ.
        NomeTabella = "TabellaDatiAziendaliFE"

        'Creazione Della tabella

        'Indice Autocontatore(NumeroXRecord)
        If TipoDB = "Access" Then
            g_Comando = "CREATE TABLE " & NomeTabella & " "
        Else
            g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
        End If

        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        If TipoDB = "Access" Then
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
            ComandoAccessDB.CommandText = g_Comando
            ComandoAccessDB.Connection = ConnessioneDB
            ComandoAccessDB.ExecuteNonQuery()
            ComandoAccessDB.Dispose()
        End If

        ' PersonaGiuridica and PersonaFisica are stored as INTEGER columns rather than booleans,
        ' so they can be read back as numeric flags on both engines.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PersonaGiuridica", "INTEGER", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PersonaFisica", "INTEGER", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' Country fields such as IDPaeseCedente are sized at 10 characters, while the code and
        ' name fields that follow use 50 or 200.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IDPaeseCedente", "TEXT", "10")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IDCodiceCedente", "TEXT", "50")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DenominazioneCedente", "TEXT", "200")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NomeCedente", "TEXT", "50")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CognomeCedente", "TEXT", "50")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RegimeFiscaleCedente", "TEXT", "100")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RiferimentoAmministrazione", "TEXT", "100")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndirizzoCedente", "TEXT", "250")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CapCedente", "TEXT", "10")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ComuneCedente", "TEXT", "100")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NazioneCedente", "TEXT", "10")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndirizzoStabileOrganizzazione", "TEXT", "250")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CapStabileOrganizzazione", "TEXT", "10")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ComuneStabileOrganizzazione", "TEXT", "100")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NazioneStabileOrganizzazione", "TEXT", "10")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Ufficio", "TEXT", "100")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroREA", "TEXT", "50")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CapitaleSociale", "TEXT", "50")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' SocioUnico and InLiquidazione are further INTEGER flag columns, SMALLINT on SQL Server.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "SocioUnico", "INTEGER", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "InLiquidazione", "INTEGER", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PersonaGiuridicaRappresentanteFiscale", "INTEGER", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PersonaFisicaRappresentanteFiscale", "INTEGER", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IDPaeseRappresentanteFiscale", "TEXT", "10")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IDCodiceRappresentanteFiscale", "TEXT", "50")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DenominazioneRappresentanteFiscale", "TEXT", "200")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NomeRappresentanteFiscale", "TEXT", "50")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CognomeRappresentanteFiscale", "TEXT", "50")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' Art73 is another INTEGER flag column, typed the same way as the other flags.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Art73", "INTEGER", "")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' The two payment reason code columns that close the table each hold up to 10 characters.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceCausalePagamentoRitenuta", "TEXT", "10")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceCausalePagamentoEnasarco", "TEXT", "10")
        ComandoAccessDB.CommandText = g_Comando
        ComandoAccessDB.Connection = ConnessioneDB
        ComandoAccessDB.ExecuteNonQuery()
        ComandoAccessDB.Dispose()

        ' Error trapping is switched off once the last column has been attempted.
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Returns the column clause that follows "ALTER TABLE name ADD". The caller's TipoDB is passed
    ''' in as a parameter, which hides any shared TipoDB inside this function. TipoCampo must be one
    ''' of the eight generic names listed below, spelled exactly. The result is "name type",
    ''' followed by "(length)" when a length is given, and on Access it is prefixed with "COLUMN ".
    ''' </summary>
    Public Function CampoDB(ByVal TipoDB As String, ByVal NomeCampo As String, ByVal TipoCampo As String, Optional ByVal LunghezzaCampo As String = "") As String

        Dim Risultato As String
        Dim NomeCampoVariabile As String
        Dim TipoCampoVariabile As String

        ' The empty defaults matter: if TipoDB or TipoCampo matches no case, both parts stay empty
        ' and the result is just a space, possibly with "(length)" and, on Access, "COLUMN " in
        ' front, which produces an invalid statement.
        Risultato = ""
        NomeCampoVariabile = ""
        TipoCampoVariabile = ""

        ' The values of TipoDB are compared with case-sensitive string equality, so "access" or
        ' "sql" would match nothing and fall into the empty-result path.
        Select Case TipoDB
            Case "Access"
                Select Case TipoCampo
                    ' On Access the generic type names are Jet SQL keywords, so each branch passes
                    ' the name and type through unchanged.
                    Case "COUNTER PRIMARY KEY"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "COUNTER PRIMARY KEY"
                    Case "TEXT"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "TEXT"
                    Case "INTEGER"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "INTEGER"
                    Case "LONG"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "LONG"
                    Case "DOUBLE"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "DOUBLE"
                    Case "DATE"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "DATE"
                    Case "MEMO"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "MEMO"
                    Case "LONGBINARY"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "LONGBINARY"
                End Select
            ' "SQL" and "SQLLocale" produce identical SQL Server type names, so the two connection
            ' kinds share this branch.
            Case "SQL", "SQLLocale"
                Select Case TipoCampo
                    ' For SQL, the opening parenthesis goes on the name and the closing one on the
                    ' type, so the result is "(Indice INT IDENTITY (1,1) PRIMARY KEY)". The table
                    ' procedures never call this case for SQL, because there the identity column
                    ' is created inside CREATE TABLE.
                    Case "COUNTER PRIMARY KEY"
                        NomeCampoVariabile = "(" & NomeCampo
                        TipoCampoVariabile = "INT IDENTITY (1,1) PRIMARY KEY)"
                    ' TEXT becomes VARCHAR, and the caller's length follows it: "Id", "TEXT",
                    ' "255" gives "Id VARCHAR(255)".
                    Case "TEXT"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "VARCHAR"
                    ' INTEGER and LONG map to SMALLINT and INT, so the SQL Server column widths
                    ' are 16 and 32 bits respectively.
                    Case "INTEGER"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "SMALLINT"
                    Case "LONG"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "INT"
                    Case "DOUBLE"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "FLOAT"
                    Case "DATE"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "DATETIME"
                    Case "MEMO"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "TEXT"
                    ' MEMO becomes SQL Server TEXT and LONGBINARY becomes IMAGE, both large-object
                    ' types; these branches are not used by any procedure in this class.
                    Case "LONGBINARY"
                        NomeCampoVariabile = NomeCampo
                        TipoCampoVariabile = "IMAGE"
                End Select
        End Select

        ' On Access a MEMO column name is wrapped in square brackets, so "Note" with MEMO gives
        ' "COLUMN [Note] MEMO". No other type gets brackets, and SQL Server names are never
        ' bracketed here.
        If TipoCampoVariabile = "MEMO" And TipoDB = "Access" Then
            NomeCampoVariabile = "[" & NomeCampoVariabile & "]"
        End If

        ' The name and the type are always joined by one space, even when both are empty.
        Risultato = NomeCampoVariabile & " " & TipoCampoVariabile

        ' The length is appended for any type whenever it is non-empty, so passing a length with
        ' INTEGER or DATE would produce text such as "INTEGER(10)", which the engine may reject.
        If Not LunghezzaCampo = "" Then Risultato = Risultato & "(" & LunghezzaCampo & ")"

        ' The "COLUMN" keyword is added for Access only, so Access gets "ADD COLUMN Id TEXT(255)"
        ' while SQL Server gets "ADD Id VARCHAR(255)".
        If TipoDB = "Access" Then
            Risultato = "COLUMN " & Risultato
        End If

        ' The string is returned without being executed; the calling procedure appends it to
        ' g_Comando and runs it.
        Return Risultato

    End Function

End Class
