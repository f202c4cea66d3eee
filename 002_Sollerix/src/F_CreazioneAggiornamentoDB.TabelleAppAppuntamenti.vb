' Builds or extends six database tables over the shared OleDb connection, one public Sub per
' table, each sending a CREATE TABLE and then ALTER TABLE ... ADD statements one at a time. Every
' Sub turns on On Error Resume Next, so a statement that fails, such as creating a table that
' already exists or adding a column already present, is skipped and the next one still runs. Five
' Subs do their create-and-add block only when the pre-update version, converted by
' FunzioniGenerali.ConvertiInNumero, is below VersioneNEWDatabase, and some add columns outside
' that check on every call. TabellaMassimaliEnasarco has no version check at all. TipoDB picks
' between two forms of the key column, and CampoDB builds each column clause that follows ADD.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates TabellaApp with Indice and Versione when the version check passes, then tries to add
    ''' TokenNotifiche on every call.
    ''' </summary>
    Public Sub TabellaApp()
        ' From here any runtime error moves on to the next statement without notice, which lets
        ' repeated runs skip tables and columns already present; it also means a closed
        ' ConnessioneDB makes every statement fail silently and leaves the schema unchanged.
        On Error Resume Next

        ' One command object is filled with each statement in turn, and ConnessioneDB must already
        ' be open for any statement to take effect.
        Dim Cmd As New OleDb.OleDbCommand
        ' Tabella is the name used in every statement below, so renaming the table means changing
        ' only this value.
        Dim Tabella As String = "TabellaApp"

        'Creo la tabella se non esiste
        If FunzioniGenerali.ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < FunzioniGenerali.ConvertiInNumero(VersioneNEWDatabase) Then
            ' The surrounding check compares the two versions as numbers: if the pre-update value
            ' converts to 5 and the new one to 6, then 5 < 6 and the whole block runs; if both
            ' convert to 6, only the statements after End If are tried. For Access the table is
            ' created with no column list, while any other TipoDB gets Indice as an identity
            ' starting at 1 and stepping by 1 inside the CREATE itself.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & Tabella & " "
            Else
                g_Comando = "CREATE TABLE " & Tabella & " " & "(Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            ' Must run before the ALTER statements below, since they all target this table.
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            If TipoDB = "Access" Then
                ' For Access the key column comes only from this ALTER, run straight after the
                ' bare CREATE so that Indice is the first column; CampoDB gets an empty length, as
                ' for every type passed without a size here.
                g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Cmd.CommandText = g_Comando
                Cmd.Connection = ConnessioneDB
                Cmd.ExecuteNonQuery()
                Cmd.Dispose()
            End If

            ' Versione is added only inside the version-checked block, together with the table.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Versione", "TEXT", "255")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        ' This is outside the version check, so it is tried on every call: a TabellaApp built
        ' before this column existed gains it, and where the column already exists the failed
        ' ALTER is ignored.
        g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "TokenNotifiche", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        ' Restores normal error raising before returning.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Creates TabellaAppuntamenti with its date, reference, contact and note columns under the
    ''' version check, then tries three more columns on every call.
    ''' </summary>
    Public Sub TabellaAppuntamenti()
        On Error Resume Next

        Dim Cmd As New OleDb.OleDbCommand
        Dim Tabella As String = "TabellaAppuntamenti"

        'Creo la tabella se non esiste
        If FunzioniGenerali.ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < FunzioniGenerali.ConvertiInNumero(VersioneNEWDatabase) Then
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & Tabella & " "
            Else
                g_Comando = "CREATE TABLE " & Tabella & " " & "(Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            If TipoDB = "Access" Then
                ' Same key setup as in TabellaApp: under Access the auto-numbering primary key
                ' exists only after this statement.
                g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Cmd.CommandText = g_Comando
                Cmd.Connection = ConnessioneDB
                Cmd.ExecuteNonQuery()
                Cmd.Dispose()
            End If

            ' Date and time are kept in three separate DATE columns, DataCompleta, Data and Ora,
            ' all passed to CampoDB with the same generic type.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "DataCompleta", "DATE", "")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Data", "DATE", "")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Ora", "DATE", "")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' Durata is stored as text of length 50, not as a number or a date.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Durata", "TEXT", "50")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Riferimento", "TEXT", "50")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Tipologia", "TEXT", "50")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Gruppo", "TEXT", "50")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' IndiceAnagrafica is numeric and uses the same LONG type as IndiceIntervento further
            ' down.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "IndiceAnagrafica", "LONG", "")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' Codice through Email are all TEXT with length 255.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "RagioneSociale", "TEXT", "255")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "TelefonoCasa", "TEXT", "255")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "TelefonoUfficio", "TEXT", "255")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "CellularePrivato", "TEXT", "255")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "CellulareUfficio", "TEXT", "255")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Email", "TEXT", "255")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' Descrizione and Annotazioni use MEMO instead of a sized TEXT, so CampoDB receives no
            ' length for them.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Descrizione", "MEMO", "")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Annotazioni", "MEMO", "")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        ' Tipo, IndiceIntervento and ZonaDestinazione are outside the version check and are tried
        ' on every call; an existing column makes the ALTER fail, the error is ignored, and
        ' repeated runs leave the table as it is.
        g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Tipo", "TEXT", "50")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "IndiceIntervento", "LONG", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "ZonaDestinazione", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Creates TabellaDatiCombo with NumeroRiga, RiferimentoCombo and Descrizione, all inside the
    ''' version check; nothing is tried outside it, so on a database already at the new version this
    ''' Sub sends no statement.
    ''' </summary>
    Public Sub TabellaDatiCombo()
        On Error Resume Next

        Dim Cmd As New OleDb.OleDbCommand
        Dim Tabella As String = "TabellaDatiCombo"

        'Creo la tabella se non esiste
        If FunzioniGenerali.ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < FunzioniGenerali.ConvertiInNumero(VersioneNEWDatabase) Then
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & Tabella & " "
            Else
                g_Comando = "CREATE TABLE " & Tabella & " " & "(Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Cmd.CommandText = g_Comando
                Cmd.Connection = ConnessioneDB
                Cmd.ExecuteNonQuery()
                Cmd.Dispose()
            End If

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "NumeroRiga", "LONG", "")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' Both text columns in this table are limited to 100, unlike the 255 and 50 used in
            ' the other tables.
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "RiferimentoCombo", "TEXT", "100")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Descrizione", "TEXT", "100")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Creates TabellaCondizioniAllegate with a Nome text column of length 255 and a MEMO Corpo
    ''' column, only when the version check passes.
    ''' </summary>
    Public Sub TabellaCondizioniAllegate()
        On Error Resume Next

        Dim Cmd As New OleDb.OleDbCommand
        Dim Tabella As String = "TabellaCondizioniAllegate"

        'Creo la tabella se non esiste
        If FunzioniGenerali.ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < FunzioniGenerali.ConvertiInNumero(VersioneNEWDatabase) Then
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & Tabella & " "
            Else
                g_Comando = "CREATE TABLE " & Tabella & " " & "(Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Cmd.CommandText = g_Comando
                Cmd.Connection = ConnessioneDB
                Cmd.ExecuteNonQuery()
                Cmd.Dispose()
            End If

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Nome", "TEXT", "255")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Corpo", "MEMO", "")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Creates TabellaFattureElettroniche with IdSdi and Stato, each TEXT of length 50, only when
    ''' the version check passes.
    ''' </summary>
    Public Sub TabellaFattureElettroniche()
        On Error Resume Next

        Dim Cmd As New OleDb.OleDbCommand
        Dim Tabella As String = "TabellaFattureElettroniche"

        'Creo la tabella se non esiste
        If FunzioniGenerali.ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < FunzioniGenerali.ConvertiInNumero(VersioneNEWDatabase) Then
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & Tabella & " "
            Else
                g_Comando = "CREATE TABLE " & Tabella & " " & "(Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Cmd.CommandText = g_Comando
                Cmd.Connection = ConnessioneDB
                Cmd.ExecuteNonQuery()
                Cmd.Dispose()
            End If

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "IdSdi", "TEXT", "50")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Stato", "TEXT", "50")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Unlike the other Subs, this one has no version check: every call tries to create the table
    ''' and add its four columns, relying on On Error Resume Next to skip whatever already exists.
    ''' </summary>
    Public Sub TabellaMassimaliEnasarco()
        On Error Resume Next

        Dim Cmd As New OleDb.OleDbCommand
        Dim Tabella As String = "TabellaMassimaliEnasarco"

        'Creo la tabella se non esiste
        If TipoDB = "Access" Then
            g_Comando = "CREATE TABLE " & Tabella & " "
        Else
            g_Comando = "CREATE TABLE " & Tabella & " " & "(Indice INT IDENTITY (1,1) PRIMARY KEY)"
        End If
        ' With no version check, this CREATE runs on every call, and once the table exists it
        ' fails and is skipped.
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        If TipoDB = "Access" Then
            g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        ' AnnoEnasarco is an INTEGER, while the three amounts below are DOUBLE.
        g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "AnnoEnasarco", "INTEGER", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "EnasarcoProposto", "DOUBLE", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "PercentualeCalcoloEnasarcoProposto", "DOUBLE", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        g_Comando = "ALTER TABLE " & Tabella & " ADD " & CampoDB(TipoDB, "MassimaleEnasarco", "DOUBLE", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        ' Restores normal error raising, so errors after this Sub returns are no longer silently
        ' skipped here.
        On Error GoTo 0
    End Sub

End Class
