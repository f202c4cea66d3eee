' Builds or extends the TabellaAnagrafiche table with a chain of DDL statements, all sent over the
' shared ConnessioneDB connection through one reused OleDbCommand. A version check decides whether
' the table is created and most of its columns are added; a final group of ADD statements runs on
' every call. Each statement's text is built in the shared g_Comando field, and the column
' definition comes from CampoDB, given TipoDB, a column name, a type word and a length. Errors
' from any statement are skipped, so a table or column that is already present does not stop the
' statements after it. ConnessioneDB must be open before the call.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns nothing and reports no failure, because every error inside is skipped; a caller
    ''' cannot tell from this method which statements took effect. Running it again on the same
    ''' database is how later columns reach an existing table: statements for objects that are
    ''' present fail quietly, and only the missing columns get added.
    ''' </summary>
    Sub TabellaAnagrafiche()

        'Versione 8.8.9

        On Error Resume Next

        ' One command object serves every statement below. Each block sets its CommandText and
        ' Connection again, executes it and calls Dispose, and the next block then reuses the same
        ' object. With On Error Resume Next active from just above, a failing ExecuteNonQuery
        ' simply moves on to the next assignment.
        Dim DBCmd As New OleDb.OleDbCommand
        Dim temp As String

        ' temp holds the table name that is joined into every statement, so renaming the table
        ' needs only this assignment; for example, the non-Access branch yields CREATE TABLE
        ' TabellaAnagrafiche (Indice INT IDENTITY (1,1) PRIMARY KEY).
        temp = "TabellaAnagrafiche"

        ' When the value converted from the version recorded before the update is lower than the
        ' converted new version, the table is created and every column up to Altro is attempted.
        ' When it is equal or higher, this whole block is skipped and only the statements after
        ' End If run. Those later statements expect the table to exist; if it does not, each ALTER
        ' fails and is skipped.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


            ' TipoDB selects the DDL form; any value other than Access takes the IDENTITY branch.
            If TipoDB = "Access" Then
                ' On the Access path the table is created with no column list, and its key column
                ' is added by a separate ALTER step below.
                g_Comando = "CREATE TABLE " & temp & " "
            Else
                ' Here the key is declared at creation: IDENTITY (1,1) starts Indice at 1 and
                ' steps by 1, so the first three inserted rows get 1, 2 and 3.
                g_Comando = "CREATE TABLE " & temp & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"

            End If

            ' If the table already exists, this CREATE fails and the error is skipped. The ALTER
            ' statements that follow still run against the existing table, and each one adds its
            ' column only when that column is not yet there.
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            ' ExecuteNonQuery needs ConnessioneDB to be open; if the connection is closed or
            ' missing, every statement in this method fails and is skipped, and the schema is left
            ' unchanged.
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            If TipoDB = "Access" Then       'Solo per ACCESS imposta la chiave primaria sull'INDICE
                ' Adding Indice first places it ahead of every other column, which matches the
                ' other branch, where it is the only column at creation. CampoDB receives COUNTER
                ' PRIMARY KEY as the type word and an empty length.
                g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                DBCmd.CommandText = g_Comando
                DBCmd.Connection = ConnessioneDB
                DBCmd.ExecuteNonQuery()
                DBCmd.Dispose()
            End If

            ' Each ADD below has the same shape: ALTER TABLE TabellaAnagrafiche ADD followed by
            ' whatever CampoDB returns for TipoDB, the column name, a type word and a length. The
            ' length argument is filled only for TEXT columns and is empty for INTEGER, DOUBLE,
            ' LONG, DATE and MEMO.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Attiva", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' Cliente, Fornitore and Vettore are three separate INTEGER columns rather than one
            ' code column, so a single row can hold values in any combination of them.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Cliente", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Fornitore", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Vettore", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' Text columns in this table use a length of 255 throughout, except ScontoTEXT further
            ' down, which uses 50.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()


            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "RagioneSociale", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Cognome", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Nome", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Indirizzo", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Cap", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Comune", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Provincia", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Stato", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "PartitaIva", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "CodiceFiscale", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "NumeroIscrizioneAlbo", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "NumeroRea", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' DataNascita is the only DATE column here. Its type word goes to CampoDB together
            ' with TipoDB, like every other column, so the type name sent to the engine depends on
            ' what CampoDB returns.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "DataNascita", "DATE", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()


            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "LuogoNascita", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "StatoNascita", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "RiferimentoPersona", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "TelefonoCasa", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()


            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "TelefonoUfficio", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "CellularePrivato", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "CellulareUfficio", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Fax", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Email1", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' Each e-mail and web-site column is followed by its own INTEGER Predefinito column,
            ' which gives two such pairs for e-mail and two for web sites.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "PredefinitoEmail1", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Email2", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "PredefinitoEmail2", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "SitoWeb1", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "PredefinitoSitoWeb1", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "SitoWeb2", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "PredefinitoSitoWeb2", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' Note is the only MEMO column, and the only text-holding column added without a
            ' length argument.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Note", "MEMO", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' Maschio and Femmina are two independent INTEGER columns; nothing in this method
            ' links their values.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Maschio", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Femmina", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "ImmagineAnagrafica", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' Campo1 through Campo9 are nine generic TEXT 255 columns, added in numeric order.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Campo1", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Campo2", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Campo3", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Campo4", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Campo5", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Campo6", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Campo7", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Campo8", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Campo9", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' The bank group, from Banca to CodiceBancaAssociata, is six TEXT 255 columns added
            ' one after another.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Banca", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Agenzia", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Iban", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Bic", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "NoteBanca", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "CodiceBancaAssociata", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "CodicePagamento", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Pagamento", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Listino", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' Sconto1 and Sconto2 are DOUBLE columns. ScontoTEXT, added after the version block,
            ' is a separate 50-character text column beside them.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Sconto1", "DOUBLE", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Sconto2", "DOUBLE", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "CodiceIva", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "CodiceAgente", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Agente", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' OrdinamentoNumerico is the only column given the LONG type word; every other
            ' whole-number column here uses INTEGER.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "OrdinamentoNumerico", "LONG", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' ImportoFido is a DOUBLE. NoteFido and the two BloccaSuperamentoFido columns follow
            ' it inside the version block, while AvvisaSuperamentoFidoInTuttiIDocumenti is added
            ' later, outside the version check.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "ImportoFido", "DOUBLE", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "NoteFido", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "BloccaSuperamentoFido", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "BloccaSuperamentoFidoSoloSeAmministratore", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' InviataEmailContribuisci is TEXT 255, not INTEGER like the two columns just before
            ' it.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "InviataEmailContribuisci", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()
            'FINE cose della 8.8.8

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Dipendente", "INTEGER", "")
            ' Columns from here down to Altro sit inside the version check, so they are attempted
            ' only when the stored version is below the new one; a database already at the new
            ' version never receives them from this block.
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "PubblicaAmministrazione", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "AziendaPrivata", "INTEGER", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "CodiceUfficio", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "PEC", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' The four StabileOrganizzazione columns follow the pattern of Indirizzo, Cap and
            ' Comune in the main address, but the last one is named Nazione rather than Stato.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "IndirizzoStabileOrganizzazione", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "CapStabileOrganizzazione", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "ComuneStabileOrganizzazione", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "NazioneStabileOrganizzazione", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "DescrizioneSpese", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "IvaSpese", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' ImportoSpese is the only DOUBLE in the Spese group; DescrizioneSpese and IvaSpese
            ' are TEXT 255.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "ImportoSpese", "DOUBLE", "")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

            ' Altro is the last column inside the version-gated block; any column placed after it
            ' but before End If would likewise reach only databases that pass the version check.
            g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "Altro", "TEXT", "255")
            DBCmd.CommandText = g_Comando
            DBCmd.Connection = ConnessioneDB
            DBCmd.ExecuteNonQuery()
            DBCmd.Dispose()

        End If

        ' From here on the statements run on every call, whatever the version. On a table that
        ' already has the column, the ADD fails and is skipped, so this group is where a column
        ' goes if it must also reach tables created by any earlier run.
        g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "DicituraIva", "TEXT", "255")
        DBCmd.CommandText = g_Comando
        DBCmd.Connection = ConnessioneDB
        DBCmd.ExecuteNonQuery()
        DBCmd.Dispose()

        ' UtentePrivato is an INTEGER column, like AziendaPrivata and PubblicaAmministrazione
        ' inside the version block.
        g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "UtentePrivato", "INTEGER", "")
        DBCmd.CommandText = g_Comando
        DBCmd.Connection = ConnessioneDB
        DBCmd.ExecuteNonQuery()
        DBCmd.Dispose()

        g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "AvvisaSuperamentoFidoInTuttiIDocumenti", "INTEGER", "")
        DBCmd.CommandText = g_Comando
        DBCmd.Connection = ConnessioneDB
        DBCmd.ExecuteNonQuery()
        DBCmd.Dispose()

        g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "SplitPayment", "INTEGER", "")
        DBCmd.CommandText = g_Comando
        DBCmd.Connection = ConnessioneDB
        DBCmd.ExecuteNonQuery()
        DBCmd.Dispose()

        ' RitenutaAcconto and PercentualeCalcoloRitenuta are DOUBLE columns, and
        ' ApplicaRitenutaATutteLeRighe after them is INTEGER.
        g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "RitenutaAcconto", "DOUBLE", "")
        DBCmd.CommandText = g_Comando
        DBCmd.Connection = ConnessioneDB
        DBCmd.ExecuteNonQuery()
        DBCmd.Dispose()

        g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "PercentualeCalcoloRitenuta", "DOUBLE", "")
        DBCmd.CommandText = g_Comando
        DBCmd.Connection = ConnessioneDB
        DBCmd.ExecuteNonQuery()
        DBCmd.Dispose()

        g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "ApplicaRitenutaATutteLeRighe", "INTEGER", "")
        DBCmd.CommandText = g_Comando
        DBCmd.Connection = ConnessioneDB
        DBCmd.ExecuteNonQuery()
        DBCmd.Dispose()

        ' ScontoTEXT is the only column given a length of 50 instead of 255. Because this is an
        ' ADD, a ScontoTEXT column that already exists with a different length is left unchanged;
        ' the statement just fails and is skipped.
        g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "ScontoTEXT", "TEXT", "50")
        DBCmd.CommandText = g_Comando
        DBCmd.Connection = ConnessioneDB
        DBCmd.ExecuteNonQuery()
        DBCmd.Dispose()

        ' CreazioneMultiplaDocumenti is the last column added. Any new unconditional column
        ' belongs below it but above On Error GoTo 0; otherwise, on a table where that column
        ' exists, the failure would raise an error to the caller.
        g_Comando = "ALTER TABLE " & temp & " ADD " & CampoDB(TipoDB, "CreazioneMultiplaDocumenti", "INTEGER", "")
        DBCmd.CommandText = g_Comando
        DBCmd.Connection = ConnessioneDB
        DBCmd.ExecuteNonQuery()
        DBCmd.Dispose()

        ' Switching error trapping off here changes nothing for the statements above; whatever
        ' failed there has already been skipped without any report.
        On Error GoTo 0

    End Sub
End Class
