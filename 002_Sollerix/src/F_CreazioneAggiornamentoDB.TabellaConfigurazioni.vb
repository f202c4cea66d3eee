' Creates the configuration table and adds its columns one ALTER TABLE statement at a time,
' through a single OleDbCommand on the shared connection ConnessioneDB. When the database version
' recorded before the update is numerically lower than the new version, the table is created with
' a key column written in the dialect chosen by TipoDB, and a long list of base columns follows. A
' further group of columns after that block is attempted on every call, whatever the versions.
' Each statement is composed into the shared g_Comando, with CampoDB supplying the column
' definition, and errors are skipped one statement at a time, so a failed CREATE or ADD does not
' stop the statements after it.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. It reads TipoDB, ConnessioneDB,
    ''' g_VersioneDatabasePrimaDellAggiornamento and VersioneNEWDatabase, none of which is declared
    ''' here, so the caller must have them set first. ExecuteNonQuery needs an open OleDb
    ''' connection, and with the error handling below a closed connection would make every statement
    ''' fail without any sign to the caller.
    ''' </summary>
    Sub TabellaConfigurazioni()

        ' From here on, any runtime error, including one returned by the database for a single
        ' statement, moves execution to the next statement. The method therefore does not throw
        ' back to its caller, and it does not report which statements failed.
        On Error Resume Next

        ' One command object carries every statement in turn. Before each ExecuteNonQuery, its
        ' CommandText and Connection are assigned again.
        Dim Rs As OleDb.OleDbCommand = New OleDb.OleDbCommand

        Dim s_Tabella As String

        ' Every CREATE and ALTER below builds its text from this variable, so changing the name
        ' here retargets all of them together.
        s_Tabella = "TabellaConfigurazioni"

        ' Both versions pass through ConvertiInNumero before they are compared, so the comparison
        ' is numeric rather than textual. For example, if the older value converts to 3 and the
        ' new one to 4, then 3 < 4 and the table is created with all base columns. If both convert
        ' to 4, this block is skipped and only the statements after its End If run.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' The choice between the two CREATE forms, and whether Indice needs a separate ALTER,
            ' depends only on whether TipoDB equals "Access". Any other value takes the second
            ' branch.
            If TipoDB = "Access" Then

                ' On this branch the table is created with no column list at all, and its key
                ' column is added by the Access-only ALTER further down. The trailing space is
                ' simply the end of the string.
                g_Comando = "CREATE TABLE " & s_Tabella & " "

            Else

                ' On the non-Access branch, the key column is declared inline. IDENTITY (1,1)
                ' starts numbering at 1 and adds 1 for each new row, so the first three rows
                ' receive 1, 2 and 3. No separate ALTER for Indice is needed here.
                g_Comando = "CREATE TABLE " & s_Tabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"

            End If

            ' This step runs the CREATE statement. If the database rejects it, for example because
            ' the table already exists, the error is skipped and the ALTER statements below still
            ' run against whatever table carries this name.
            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            ' Only the Access branch reaches this ALTER. After it, both branches have an Indice
            ' primary key column before any other column is added.
            If TipoDB = "Access" Then

                ' COUNTER is passed to CampoDB as the type for Indice together with PRIMARY KEY,
                ' with an empty size. The result makes Indice the auto-numbered key of the Access
                ' table. This statement has to follow the CREATE, because it alters the table that
                ' statement made.
                g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")

                Rs.CommandText = g_Comando
                Rs.Connection = ConnessioneDB
                Rs.ExecuteNonQuery()
                Rs.Dispose()

            End If

            ' Each base column follows the same pattern: CampoDB receives TipoDB, the column name,
            ' a generic type and a size, and its result is appended after ADD. Types without a
            ' length, such as INTEGER, DATE, LONG, DOUBLE and MEMO, are passed an empty size.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "RagioneSociale", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "Indirizzo", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "Cap", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "Comune", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "Provincia", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PIva", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "CodiceFiscale", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "Nazione", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "Riga1", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "Riga2", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "Riga3", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' PasswordProgramma is given a declared length of 50, narrower than the 255 used by
            ' the address columns above it.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PasswordProgramma", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' VisualizzaIntestazioneInStampa is the first of many INTEGER columns with an empty
            ' size argument. The two Visualizza columns that follow use the same form.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "VisualizzaIntestazioneInStampa", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "VisualizzaLogoInStampa", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "VisualizzaLogoInDocumenti", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' NomeCampo1 through NomeCampo9 are nine consecutive TEXT columns of length 50. Their
            ' names differ only in the trailing digit, so each one needs its own ALTER statement.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCampo1", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCampo2", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCampo3", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCampo4", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCampo5", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCampo6", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCampo7", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCampo8", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCampo9", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' Licenza returns to the TEXT 255 form. The Smtp, NomeUtenteEmail and PasswordEmail
            ' columns that follow use the same type and length.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "Licenza", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "Smtp", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeUtenteEmail", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PasswordEmail", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' PortaEmail uses the LONG type with no size, which is different from the INTEGER type
            ' used by the flag columns.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PortaEmail", "LONG", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "LabelCampoExtra", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "AbilitaCreazioneAutomaticaScadenzeDaiDocumenti", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' DecimaliPrezzo and DecimaliQta are separate INTEGER columns. A third column,
            ' DecimaliValuta, is added further down.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DecimaliPrezzo", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DecimaliQta", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' NomeCampo1Articoli through NomeCampo4Articoli repeat the TEXT 50 pattern of the
            ' NomeCampo columns, as a separate set of four.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCampo1Articoli", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCampo2Articoli", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCampo3Articoli", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCampo4Articoli", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' ColoreLineaIntestazioneR, G and B are three INTEGER columns that store one colour as
            ' separate components. All three are needed for the full value.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ColoreLineaIntestazioneR", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ColoreLineaIntestazioneG", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ColoreLineaIntestazioneB", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' RitenutaAccontoProposta is added with the DOUBLE type, so it can hold a fractional
            ' number, unlike the INTEGER columns around it.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "RitenutaAccontoProposta", "DOUBLE", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "VisualizzaLineaInStampa", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' DimensioneCarattereRagioneSocialeInStampa is a plain INTEGER column. Further down,
            ' DimensioneCarattereRigheInStampa and three other DimensioneCarattere columns are
            ' added in the same way.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DimensioneCarattereRagioneSocialeInStampa", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NumeroCopieStampaDocumento", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' TestoPredefinitoEmail uses the MEMO type with an empty size, which makes it the
            ' first column here whose length is not declared as TEXT.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "TestoPredefinitoEmail", "MEMO", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "StampantePredefinita", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' RagioneSocialeInCorsivo starts a run of INTEGER and TEXT columns for styling the
            ' RagioneSociale and Righe text. Grassetto, Font and colour columns are each added
            ' separately for the two of them.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "RagioneSocialeInCorsivo", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "RigheInCorsivo", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DimensioneCarattereRigheInStampa", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "RigheGrassetto", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "RagioneSocialeGrassetto", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' FontRagioneSociale and FontRighe are TEXT 255 columns, unlike the INTEGER flags
            ' added just before them.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "FontRagioneSociale", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "FontRighe", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            ' ColoreRagioneSocialeR, G and B, and after them ColoreRigheR, G and B, repeat the
            ' three-component INTEGER colour layout that ColoreLineaIntestazione uses.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ColoreRagioneSocialeR", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ColoreRagioneSocialeG", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ColoreRagioneSocialeB", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ColoreRigheR", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ColoreRigheG", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ColoreRigheB", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "VisualizzaImmagineFinePaginaInDocumenti", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            ' SuperataDemo is an INTEGER column created the same way as the other flags.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "SuperataDemo", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DecimaliValuta", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            ' DataCreazioneDatabase is the first DATE column. Later, DataIDU,
            ' DataUltimaConnessioneInternet, DataInizioPrimaNota, DataUltimoAccessoCloud,
            ' DataScadenzaCodiceDiRimozionePubblicita and DataCerta are added with the same type
            ' and an empty size.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DataCreazioneDatabase", "DATE", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            ' DomandaRecuperoPassword, RispostaRecuperoPassword and SuggerimentoRecuperoPassword
            ' are three TEXT 255 columns added one after another.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DomandaRecuperoPassword", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "RispostaRecuperoPassword", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "SuggerimentoRecuperoPassword", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            ' FormatoNumerazioneDocumenti is a TEXT 255 column.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "FormatoNumerazioneDocumenti", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            ' The INTEGER column IT is added in the same way as the other integer columns.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "IT", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            ' NomeCodiceIdentificativoArticolo uses TEXT with a length of 50, like the NomeCampo
            ' columns.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NomeCodiceIdentificativoArticolo", "TEXT", "50")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DataIDU", "DATE", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DataUltimaConnessioneInternet", "DATE", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' ContatoreAvvisoAggiornamento is an INTEGER column. CodiceIdentificativoDB, which
            ' follows, is a TEXT 255 column.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ContatoreAvvisoAggiornamento", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "CodiceIdentificativoDB", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DataInizioPrimaNota", "DATE", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ClientDiPostaPredefinito", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' Ten INTEGER columns start here, and they come in pairs: PredefinitoAcquisto with
            ' PredefinitoAcquistoIvato, then PredefinitoVendita1 to PredefinitoVendita5, each
            ' followed by its Ivato counterpart.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PredefinitoAcquisto", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PredefinitoAcquistoIvato", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita1", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita1Ivato", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita2", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita2Ivato", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita3", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita3Ivato", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita4", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita4Ivato", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita5", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita5Ivato", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' The three DimensioneCarattere columns for the document rows and the simplified model
            ' are all INTEGER with no size.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DimensioneCarattereRigheDocumento", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DimensioneCarattereOggettoModelloSemplificato", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DimensioneCarattereDescrizioneModelloSemplificato", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DataUltimoAccessoCloud", "DATE", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "SezioneTotaliInMinuscolo", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' PercentualeCalcoloRitenutaProposta and ImportoMinimoLiquidazioneIva are DOUBLE
            ' columns. IvaPerCassa, after them, is an INTEGER column.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PercentualeCalcoloRitenutaProposta", "DOUBLE", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ImportoMinimoLiquidazioneIva", "DOUBLE", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "IvaPerCassa", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' CodiceRimozionePubblicita is TEXT 255, and the DATE column after it is the only
            ' other column added with that name.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "CodiceRimozionePubblicita", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DataScadenzaCodiceDiRimozionePubblicita", "DATE", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DataCerta", "DATE", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' IndiceLogoAziendale is LONG, the second column of that type after PortaEmail.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "IndiceLogoAziendale", "LONG", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' PercentualeRivalsaINPS and PercentualeContributoCassaPrevidenziale are DOUBLE
            ' columns. The next two TEXT 255 columns, CodiceRigaRivalsaINPS and
            ' CodiceRigaContributoCassaPrevidenziale, repeat the same two names as codes.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PercentualeRivalsaINPS", "DOUBLE", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PercentualeContributoCassaPrevidenziale", "DOUBLE", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "CodiceRigaRivalsaINPS", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "CodiceRigaContributoCassaPrevidenziale", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "TipoCassaFatturaPA", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' AbilitaMacro through ApplicaRitenutaATutteLeRigheMacro are six INTEGER columns whose
            ' names all end in Macro, added one after another.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "AbilitaMacro", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "InserisciCassaMacro", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "AbilitaRitenutaCassaMacro", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "InserisciINPSMacro", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "AbilitaRitenutaMacroINPS", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ApplicaRitenutaATutteLeRigheMacro", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' NumeroAnnunciInseriti and DisattivaeSollerix are INTEGER columns. TipoAttivita,
            ' TipoVendita and PIvaUltimaAttivazione, which follow, are TEXT 255.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "NumeroAnnunciInseriti", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DisattivaeSollerix", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "TipoAttivita", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "TipoVendita", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PIvaUltimaAttivazione", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' CodiceControllo uses the MEMO type, like TestoPredefinitoEmail, so its length is not
            ' declared here.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "CodiceControllo", "MEMO", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "AggiornaAutomaticamentePrezziArticoliComposti", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' PEC, CodiceUfficio and CodiceRivenditore are TEXT 255 columns.
            ' AccettazionePrivacyPolicy, after them, is an INTEGER column.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PEC", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "CodiceUfficio", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "CodiceRivenditore", "TEXT", "255")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "AccettazionePrivacyPolicy", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            ' DecimaliPrezzoIngresso and DecimaliQtaIngresso are the last columns inside the
            ' version check. They are INTEGER columns, like DecimaliPrezzo and DecimaliQta above.
            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DecimaliPrezzoIngresso", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()

            g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "DecimaliQtaIngresso", "INTEGER", "")

            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            Rs.ExecuteNonQuery()
            Rs.Dispose()


        End If


        ' From here to the end, the ALTER statements are outside the version check and run on
        ' every call. When a column already exists, the database rejects the ADD, the error
        ' handler skips it, and execution moves on to the next statement. Because of this, a
        ' column added below reaches a database even when its version comparison skipped the block
        ' above.
        g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "AbilitaGestioneEnasarco", "INTEGER", "")

        Rs.CommandText = g_Comando
        Rs.Connection = ConnessioneDB
        Rs.ExecuteNonQuery()
        Rs.Dispose()

        ' MetodoDiCompressioneFile is TEXT with a length of 50.
        g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "MetodoDiCompressioneFile", "TEXT", "50")

        Rs.CommandText = g_Comando
        Rs.Connection = ConnessioneDB
        Rs.ExecuteNonQuery()
        Rs.Dispose()

        ' PercorsoAlternativoClientDiPosta is TEXT 255. LogoFull, after it, is an INTEGER column.
        g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PercorsoAlternativoClientDiPosta", "TEXT", "255")

        Rs.CommandText = g_Comando
        Rs.Connection = ConnessioneDB
        Rs.ExecuteNonQuery()
        Rs.Dispose()

        g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "LogoFull", "INTEGER", "")

        Rs.CommandText = g_Comando
        Rs.Connection = ConnessioneDB
        Rs.ExecuteNonQuery()
        Rs.Dispose()

        ' UtenteFE is TEXT 50, while PasswordFE below is declared with a length of 100. That is
        ' the first use of 100 as a size in this method.
        g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "UtenteFE", "TEXT", "50")

        Rs.CommandText = g_Comando
        Rs.Connection = ConnessioneDB
        Rs.ExecuteNonQuery()
        Rs.Dispose()

        g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PasswordFE", "TEXT", "100")

        Rs.CommandText = g_Comando
        Rs.Connection = ConnessioneDB
        Rs.ExecuteNonQuery()
        Rs.Dispose()

        ' ClausoleRiparazioni and ClausoleInterventi both use the MEMO type. The two INTEGER
        ' columns for repairs are added between them.
        g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ClausoleRiparazioni", "MEMO", "")

        Rs.CommandText = g_Comando
        Rs.Connection = ConnessioneDB
        Rs.ExecuteNonQuery()
        Rs.Dispose()

        g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "InviaMailAClienteRiparazioni", "INTEGER", "")

        Rs.CommandText = g_Comando
        Rs.Connection = ConnessioneDB
        Rs.ExecuteNonQuery()
        Rs.Dispose()

        g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "PubblicaStatoRiparazione", "INTEGER", "")

        Rs.CommandText = g_Comando
        Rs.Connection = ConnessioneDB
        Rs.ExecuteNonQuery()
        Rs.Dispose()

        g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "ClausoleInterventi", "MEMO", "")

        Rs.CommandText = g_Comando
        Rs.Connection = ConnessioneDB
        Rs.ExecuteNonQuery()
        Rs.Dispose()

        ' EmailAziendaleRicevuteInterventi is TEXT 100 and is the last column this method attempts
        ' to add.
        g_Comando = "ALTER TABLE " & s_Tabella & " ADD " & CampoDB(TipoDB, "EmailAziendaleRicevuteInterventi", "TEXT", "100")

        Rs.CommandText = g_Comando
        Rs.Connection = ConnessioneDB
        Rs.ExecuteNonQuery()
        Rs.Dispose()


        ' This line switches off the Resume Next handling set at the start of the method, just
        ' before it returns.
        On Error GoTo 0

    End Sub


End Class
