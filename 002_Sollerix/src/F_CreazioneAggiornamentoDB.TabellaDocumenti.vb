Imports System.Data.OleDb

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates TabellaDocumenti or adds missing columns to it. It uses the shared ConnessioneDB,
    ''' TipoDB and the version values, so these must be set, and the connection open, before the
    ''' call. Otherwise every statement fails and is skipped, and the table is left unchanged with
    ''' no error raised. On an existing table, running it again adds only the columns that are
    ''' missing.
    ''' </summary>
    Public Sub TabellaDocumenti()

        'Aggiornamento Nuovo Database
        On Error Resume Next
        ' The one a_Command object serves every statement below. Each step sets both the text and
        ' the connection again before executing.
        Dim a_Command As New OleDb.OleDbCommand(), NomeTabella As String

        ' The name is a fixed literal concatenated into every statement. Changing it here affects
        ' only the statements in this method, not other code that queries the table by name.
        NomeTabella = "TabellaDocumenti"

        ' The table and the base column list are created only when the stored version, passed
        ' through ConvertiInNumero, is lower than VersioneNEWDatabase. A column added inside this
        ' block reaches only databases upgraded from an older version. If the check is false and
        ' the table does not exist, the unconditional ADDs below all fail silently and no table is
        ' made.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' Both branches end up with Indice as an auto-numbered primary key, but in different
            ' ways. For Access the CREATE gives no columns, and Indice is added by the ALTER just
            ' below. Any TipoDB other than "Access" gets Indice inside the CREATE as
            ' IDENTITY(1,1), so numbering starts at 1 and grows by 1.
            If TipoDB = "Access" Then
                ' g_Comando is shared outside this method and is overwritten by every statement.
                ' After the method returns, it holds the text of the last ALTER.
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                ' Any TipoDB that does not equal "Access" exactly lands here. Under the default
                ' binary string compare, a value such as "access" or "ACCESS" counts as different
                ' and also gets this form. With NomeTabella set above, the full text becomes
                ' "CREATE TABLE TabellaDocumenti (Indice INT IDENTITY (1,1) PRIMARY KEY)", while
                ' the Access branch stops at the table name plus a trailing space and gives no
                ' column list.
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If

            ' The command takes its text from g_Comando rather than building it inline. After this
            ' step, any other code that reads g_Comando sees the CREATE that was just sent,
            ' whether or not it succeeded.
            a_Command.CommandText = g_Comando
            ' The connection is assigned again at every step, so each statement uses whatever the
            ' shared ConnessioneDB holds at the moment it runs, not a value captured once at the
            ' start of the method.
            a_Command.Connection = ConnessioneDB
            ' If the table already exists, this CREATE fails and is skipped. The ADDs below then
            ' run against the existing table, and only the columns it lacks are added.
            a_Command.ExecuteNonQuery()
            ' Errors are ignored, so nothing here records whether the CREATE worked. The steps
            ' that follow run the same way whether the table was just made or was already there.
            a_Command.Dispose()

            ' This runs right after the CREATE, so in Access Indice is the first column and the
            ' COUNTER primary key. The other branch already defined Indice in its CREATE, so this
            ' step is limited to Access to avoid adding a second Indice.
            If TipoDB = "Access" Then
                ' Only the Access branch reaches this line, so the TipoDB passed to CampoDB here
                ' is always "Access". The type argument carries the key clause as well, which is
                ' why it reads "COUNTER PRIMARY KEY" and the length argument is empty.
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                a_Command.CommandText = g_Comando
                a_Command.Connection = ConnessioneDB
                ' If the CREATE above failed because the table already existed, this ADD still
                ' tries to put Indice on that table. When the column is already there, it fails
                ' and is skipped like any other repeated ADD.
                a_Command.ExecuteNonQuery()
                a_Command.Dispose()
            End If

            ' Each column is passed to CampoDB as name, type and length, together with TipoDB, so
            ' one list serves both database kinds. The types are written as TEXT, LONG, DOUBLE,
            ' DATE, MEMO, INTEGER and COUNTER. The length is given only for TEXT and is left empty
            ' for the other types.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceDocumento", "TEXT", "255")
            ' If CampoDB itself raised an error, Resume Next would skip the whole assignment to
            ' g_Comando above. This line would then hand the previous statement's text to the
            ' command a second time instead of the CodiceDocumento column.
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            ' No transaction surrounds these statements, so each CREATE or ALTER that succeeds
            ' takes effect on its own. A failure partway leaves the columns already added in
            ' place, and the later ones are still attempted.
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' TipoDocumento and CodiceDocumento are free text up to 255 as passed to CampoDB. No
            ' key or uniqueness is declared on them or on any column other than Indice, so the
            ' table itself accepts two rows with the same document values.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipoDocumento", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' NumeroDocumento is LONG, so only an integer is kept. An entry such as "0042" is
            ' stored as 42, and a value with a suffix such as "42/A" cannot go into this column at
            ' all.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroDocumento", "LONG", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            ' The count returned by ExecuteNonQuery is discarded here and at every other step.
            ' Success or failure of a single ADD is not kept anywhere, so the only way to see
            ' which columns exist is to inspect the table afterwards.
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' SerieDocumento is TEXT next to the numeric NumeroDocumento. Any letters or codes for
            ' the series are held here as text, while the number itself stays numeric in its own
            ' column.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "SerieDocumento", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' DataDocumento is a DATE column, so SQL comparisons and ORDER BY on it follow
            ' calendar order. A date kept in a TEXT column would sort by its characters instead.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataDocumento", "DATE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Riferimento", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataRiferimento", "DATE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' NumeroRiferimento is TEXT while NumeroDocumento is LONG. A value such as "0042"
            ' keeps its leading zeros here but would read back as 42 there.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroRiferimento", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' IndiceAnagrafica is LONG, the same integer type used later for IndiceVettore,
            ' IndiceCommittente and IndiceCommessa. No foreign key is declared, so the database
            ' does not check that the stored number matches a row anywhere else.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceAnagrafica", "LONG", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' CodiceAnagrafica and the name, address and tax columns after it are stored as their
            ' own columns on each document row. The database keeps no link between them and
            ' IndiceAnagrafica, so changing one of them leaves the others as they were.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceAnagrafica", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' Every party-name column in this method uses the same TEXT length of 255:
            ' RagioneSociale and the Caricatore, Destinazione, Vettore and Committente versions. A
            ' value that fits one of them fits all the others.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RagioneSociale", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indirizzo", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' Cap is TEXT, so a value such as "00100" keeps all five characters. In a numeric
            ' column the same entry would read back as 100.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Cap", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Comune", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Provincia", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' PartitaIva and CodiceFiscale are plain TEXT 255. The column applies no format check,
            ' so any string up to that length is accepted.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PartitaIva", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceFiscale", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Stato", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' CodiceBanca and Banca form a code-plus-text pair. CodicePagamento with Pagamento,
            ' CodiceAgente with Agente and CodicePagamentoAcconto with PagamentoAcconto follow the
            ' same shape further down.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceBanca", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Banca", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Agenzia", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Iban", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Bic", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodicePagamento", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Pagamento", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' ScadenzeAutomatiche, ScadenzeManuali, BancaPropria and BancaCliente are INTEGER
            ' columns. BancaCliente is separate from the TEXT columns DescrizioneBancaCliente,
            ' AgenziaBancaCliente, IbanBancaCliente and BicBancaCliente added later.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScadenzeAutomatiche", "INTEGER", "")
            ' ScadenzeAutomatiche and ScadenzeManuali are two separate INTEGER columns. The table
            ' itself lets both hold non-zero values at once, so any rule that only one of them is
            ' set has to be kept by the code that writes them.
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScadenzeManuali", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "BancaPropria", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "BancaCliente", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' NoteDocumento is declared as MEMO with an empty length, unlike the TEXT columns,
            ' which all pass an explicit length. NoteDestinazione and AnnotazioniOFT are added the
            ' same way.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NoteDocumento", "MEMO", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TrasportoAMezzoDi", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' DataInizioTrasporto holds the date as DATE, while the matching time goes to the TEXT
            ' column OraInizioTrasporto. Putting the two together into one moment needs the text
            ' part converted first.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataInizioTrasporto", "DATE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' The start time of transport is stored as TEXT, not DATE. Its format is whatever the
            ' writing code puts in, and the database does not compare it as a time.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "OraInizioTrasporto", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Causale", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Aspetto", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Tipologia", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' Colli is DOUBLE rather than LONG, so a fractional value such as 2.5 is accepted
            ' here. A LONG column like NumeroDocumento would keep only the whole number.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Colli", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' Peso holds only a number. UMPeso, a TEXT column added much later in the base list,
            ' sits beside it on the same row, and the database does not tie the two together.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Peso", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataCompilazione", "DATE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "LuogoCarico", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "LuogoScarico", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Compilatore", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "LuogoCompilazione", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' DatiCaricatore is TEXT 255, not MEMO. It shares the same length cap as the short
            ' text columns rather than the open length of the note columns.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RagioneSocialeCaricatore", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DatiCaricatore", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' CodiceAutomezzo, DescrizioneAutomezzo, Modello, Targa and Proprietario are five TEXT
            ' columns on the document row itself. Unlike the Vettore and Committente groups, there
            ' is no Indice column for this group.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceAutomezzo", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DescrizioneAutomezzo", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Modello", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Targa", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Proprietario", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' The Destinazione group repeats the address columns of the base anagrafica with a
            ' suffix. It has no PartitaIva or CodiceFiscale, but it adds TelefonoDestinazione and
            ' NoteDestinazione, which the base group lacks.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RagioneSocialeDestinazione", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndirizzoDestinazione", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CapDestinazione", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ComuneDestinazione", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ProvinciaDestinazione", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "StatoDestinazione", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' TelefonoDestinazione is TEXT, so characters such as a leading plus sign, spaces or
            ' leading zeros are stored exactly as written.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TelefonoDestinazione", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NoteDestinazione", "MEMO", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' The Vettore group ends with PartitaIvaVettore and NumeroIscrizioneAlboVettore and
            ' has no CodiceFiscale column. The Committente group below ends with
            ' CodiceFiscaleCommittente instead, so the two groups are not column-for-column
            ' copies.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceVettore", "LONG", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceVettore", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RagioneSocialeVettore", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndirizzoVettore", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CapVettore", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ComuneVettore", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ProvinciaVettore", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PartitaIvaVettore", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' NumeroIscrizioneAlboVettore is a number-named column stored as TEXT. Unlike
            ' NumeroDocumento, it keeps any letters, separators or leading zeros that are part of
            ' the value.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroIscrizioneAlboVettore", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceCommittente", "LONG", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceCommittente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RagioneSocialeCommittente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndirizzoCommittente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CapCommittente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ComuneCommittente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ProvinciaCommittente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PartitaIvaCommittente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceFiscaleCommittente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' Each extra charge from here on is stored as a description and a DOUBLE amount. Spese
            ' and Bollo also get an Iva TEXT column and SpeseIncasso gets CodiceIvaSpeseIncasso,
            ' while Acconto and SottraiAggiungi have no such column.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DescrizioneSpese", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' Amounts and totals are DOUBLE, which is binary floating point. For example, 0.1 +
            ' 0.2 stored here reads back as 0.30000000000000004, so any rounding to cents has to
            ' happen outside the database.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ImportoSpese", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' IvaSpese is TEXT, as are IvaBollo and CodiceIvaSpeseIncasso further down. SQL
            ' arithmetic on these columns needs a conversion first.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IvaSpese", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DescrizioneAcconto", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ImportoAcconto", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DescrizioneBollo", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ImportoBollo", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IvaBollo", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DescrizioneSottraiAggiungi", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' ImportoSottraiAggiungi is a single DOUBLE. The related TipoSottraiAggiungi text and
            ' the AggiungiImportoVarie and SottraiImportoVarie integers are separate columns added
            ' later, and the database does not tie them to this amount.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ImportoSottraiAggiungi", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' AbilitaRitenuta, PercentualeRitenuta, TotaleRitenuta and the other withholding
            ' columns below are spread through the base list. TotaleImponibileRitenuta,
            ' PercentualeCalcoloRitenuta and RitenutaPagata come later.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AbilitaRitenuta", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' PercentualeRitenuta is DOUBLE with no range check. A rate can be stored as 20 or as
            ' 0.2, and which form the column holds depends entirely on the code that writes it.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PercentualeRitenuta", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' TotaleRitenuta is stored, not computed. No check links it to PercentualeRitenuta or
            ' to any imponibile column, so each keeps exactly what was last written.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleRitenuta", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleIva", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleImponibile", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' TotaleDocumento and NettoDaPagare are two separate stored DOUBLEs. The database does
            ' not enforce any relation between them, so the difference on a row is whatever the
            ' writing code put there.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleDocumento", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NettoDaPagare", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' RitenutaSpese and RitenutaSuSpese, added further down, are two separate INTEGER
            ' columns. Upgraded tables have both.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RitenutaSpese", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Fatturato", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NascondiScadenzeInStampa", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' TotaleImponibileRitenuta is a DOUBLE kept apart from TotaleImponibile, so the two
            ' values can differ on the same row.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleImponibileRitenuta", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "UMPeso", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Porto", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AggiungiImportoVarie", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "SottraiImportoVarie", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DescrizioneBancaCliente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            ' The customer bank details here are separate from Banca, Agenzia, Iban and Bic in the
            ' base list. Both sets are stored on the document.
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AgenziaBancaCliente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IbanBancaCliente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "BicBancaCliente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' CodiceAgente and Agente are text, and PercentualeProvvigioneAgente is a DOUBLE on
            ' the same row. None of the three is linked to another table by the database.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceAgente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Agente", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PercentualeProvvigioneAgente", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' CodicePagamentoAcconto and PagamentoAcconto are a second payment code-plus-text
            ' pair, separate from CodicePagamento and Pagamento, so a row can carry two different
            ' payment values at once.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodicePagamentoAcconto", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PagamentoAcconto", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' ModelloX is an INTEGER column separate from the TEXT column Modello in the Automezzo
            ' group. The two share no type.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ModelloX", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "OggettoOFT", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AnnotazioniOFT", "MEMO", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' The Assoluto totals here and the ConSegno totals further down are separate columns
            ' from TotaleImponibile, TotaleIva and TotaleDocumento. Each variant is its own stored
            ' value, not one computed by the database.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleImponibileAssoluto", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleIvaAssoluto", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleDocumentoAssoluto", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleDaVisualizzareInCercaDocumenti", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IvaInclusa", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' NumeroBollo is TEXT, unlike the DOUBLE ImportoBollo. Its value is kept character for
            ' character, leading zeros included.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroBollo", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' ProgressivoInvioFatturaPA is TEXT 255, while the later ProgressivoInvioFEInviato
            ' gets only 10. They are separate columns with different limits.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ProgressivoInvioFatturaPA", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "FatturaPA", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DescrizioneSpeseIncasso", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ImportoSpeseIncasso", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceIvaSpeseIncasso", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PercentualeCalcoloRitenuta", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "EsigibilitaIva", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' CodiceMagazzino is a code column with no Indice companion, unlike the Anagrafica,
            ' Vettore, Committente and Commessa groups.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceMagazzino", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "SplitPayment", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' DataLiquidazioneIva is a DATE column added inside the version block. Databases whose
            ' stored version is not older never get it from this method.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataLiquidazioneIva", "DATE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' RiBaPagamentoManuale is version-gated, while BonificoPagamentoManuale is added after
            ' End If and so runs on every call.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RiBaPagamentoManuale", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipoSottraiAggiungi", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceCommessa", "LONG", "")
            a_Command.CommandText = g_Comando
            ' IndiceCommessa is a LONG stored next to CodiceCommessa, in the same index-plus-code
            ' pattern as IndiceAnagrafica, IndiceVettore and IndiceCommittente.
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceCommessa", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' SegnoPerAnalisi is LONG, an integer, while the ConSegno totals that follow it are
            ' DOUBLE.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "SegnoPerAnalisi", "LONG", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleImponibileConSegno", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleDaVisualizzareInCercaDocumentiConSegno", "DOUBLE", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RitenutaSuSpese", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RitenutaPagata", "INTEGER", "")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

            ' This is the last column of the version-gated list. Everything after End If runs on
            ' every call.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Altro", "TEXT", "255")
            a_Command.CommandText = g_Comando
            a_Command.Connection = ConnessioneDB
            a_Command.ExecuteNonQuery()
            a_Command.Dispose()

        End If

        ' From here on the statements run on every call, whatever the stored version, and also
        ' right after a fresh create. Where a column already exists, its ADD fails and is skipped,
        ' so the method can run again without stopping. Columns that existing databases must also
        ' receive belong in this part, not inside the version block.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "BonificoPagamentoManuale", "INTEGER", "")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        ' For example, when the stored version equals the new one, the version check is false and
        ' this ADD is the first statement sent. On a table built by an earlier run that already
        ' has BonificoPagamentoManuale, it fails and is skipped. Otherwise the column is appended.
        a_Command.Dispose()

        ' A length or type given in any call here applies only when the column is first added.
        ' Changing it later has no effect on a database that already has the column, because the
        ' ADD fails and is skipped.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "SezionaleProgressivoFE", "TEXT", "50")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        ' The Enasarco group mirrors the withholding columns name by name. AbilitaEnasarco,
        ' PercentualeEnasarco, TotaleEnasarco, TotaleImponibileEnasarco,
        ' PercentualeCalcoloEnasarco and EnasarcoPagato match the Ritenuta columns with the same
        ' pattern. DataRiferimentoEnasarco has no Ritenuta counterpart.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AbilitaEnasarco", "INTEGER", "")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PercentualeEnasarco", "DOUBLE", "")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleEnasarco", "DOUBLE", "")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleImponibileEnasarco", "DOUBLE", "")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PercentualeCalcoloEnasarco", "DOUBLE", "")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "EnasarcoPagato", "INTEGER", "")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataRiferimentoEnasarco", "DATE", "")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceUfficio", "TEXT", "255")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PEC", "TEXT", "255")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        ' ProgressivoInvioFEInviato is declared with length 10, so values longer than 10
        ' characters do not fit in it. The same applies to the length-50 columns
        ' SezionaleProgressivoFE, TipoAnagrafica, CodiceDestinazione and TipoDato.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ProgressivoInvioFEInviato", "TEXT", "10")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ComboRiferimentoDocumento", "TEXT", "255")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        ' Cognome and Nome are added alongside RagioneSociale from the base list. All three exist
        ' on upgraded tables as separate TEXT columns.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Cognome", "TEXT", "255")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Nome", "TEXT", "255")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        ' TipoAnagrafica is limited to 50 characters, unlike the 255 used for most text columns in
        ' the base list.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipoAnagrafica", "TEXT", "50")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        ' NoteBancaCliente is TEXT 255, not MEMO like NoteDocumento, so it carries the same length
        ' cap as the short text columns.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NoteBancaCliente", "TEXT", "255")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        ' AbilitaScontoNettoDaPagare and PercentualeScontoNettoDaPagare follow the same
        ' INTEGER-plus-DOUBLE shape as AbilitaRitenuta with PercentualeRitenuta and
        ' AbilitaEnasarco with PercentualeEnasarco.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AbilitaScontoNettoDaPagare", "INTEGER", "")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PercentualeScontoNettoDaPagare", "DOUBLE", "")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceDestinazione", "TEXT", "50")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        ' CausaleFE is a separate column from Causale in the base list. Both are TEXT 255.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CausaleFE", "TEXT", "255")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipoDato", "TEXT", "50")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        ' RiferimentoTesto, RiferimentoNumero and RiferimentoData are different columns from
        ' Riferimento, NumeroRiferimento and DataRiferimento in the base list. Upgraded tables
        ' have both sets. The text widths differ: NumeroRiferimento is 255, while
        ' RiferimentoNumero is 100.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RiferimentoTesto", "TEXT", "100")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RiferimentoNumero", "TEXT", "100")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        a_Command.Dispose()

        ' RiferimentoData is the last column added. A new column that existing databases must
        ' receive goes after this one and before the line that ends the skip-on-error mode.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RiferimentoData", "DATE", "")
        a_Command.CommandText = g_Comando
        a_Command.Connection = ConnessioneDB
        a_Command.ExecuteNonQuery()
        ' On a freshly created table, the columns appear in the order of the statements above. On
        ' an older table, the missing ones are appended after the columns it already has, so
        ' column positions can differ from one database to another and only the names match.
        a_Command.Dispose()

        ' Ends the skip-on-error mode, so any line added after this raises its errors normally.
        On Error GoTo 0

    End Sub

End Class
