' Creates and extends six database tables through the form's OleDb connection, one public method
' per table, each running a CREATE TABLE and then one ALTER TABLE ... ADD per column. Every method
' first compares the database version recorded before the update with the new target version, and
' runs its schema statements only when the old one is lower; TabellaScadenze also adds four
' columns after that check, on every call. TipoDB picks the dialect: for "Access" the table is
' created with no column list and the Indice key is added afterwards as a COUNTER, while other
' engines declare Indice as an INT IDENTITY key inside CREATE TABLE. Each SQL string is built in
' the shared g_Comando field, and the column definitions come from CampoDB. All methods run under
' On Error Resume Next, so a failing statement, such as adding a column that already exists, is
' skipped and the next one still runs.
Partial Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

#Region "ATTRIBUTI"

#End Region

#Region "TABELLA VARIABILI"
    ''' <summary>
    ''' Adds to TabellaVariabili a 255-character NomeVariabile text column and five value columns
    ''' typed BOOLEAN, INTEGER, LONG, DOUBLE and TEXT 255, on top of the Indice key. Nothing is
    ''' returned, and no error reaches the caller.
    ''' </summary>
    Public Sub TabellaVariabili()
        ' With Resume Next, any failing ExecuteNonQuery is skipped silently. If the table already
        ' exists, CREATE fails but the ALTER statements still run, so a column missing from an
        ' older table gets added and an existing one only raises an ignored error.
        On Error Resume Next
        ' One command object serves every statement in this method, and CommandText and Connection
        ' are assigned again before each execution.
        Dim Comando_1 As New OleDb.OleDbCommand
        Dim NomeTabella As String = "TabellaVariabili"

        ' Schema work runs only when the pre-update version is numerically lower than the target.
        ' For example, if ConvertiInNumero gives 7 for the old version and 8 for the new one, 7 <
        ' 8 and the table is built. Values of 8 and 8 skip the whole block and leave the table
        ' untouched.
        If (ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase)) Then

            'CREAZIONE TABELLA
            If (TipoDB = "Access") Then
                ' The Access statement has no column list; the key is added by the Access-only
                ' ALTER below, so removing that step would leave the Access table without Indice.
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                ' Outside Access the key is declared here as an identity that starts at 1 and
                ' steps by 1. That is why the separate Indice ALTER runs only for Access.
                g_Comando = "CREATE TABLE " & NomeTabella & " " & _
                            "(" & _
                            "Indice INT IDENTITY (1,1) PRIMARY KEY" & _
                            ")"
            End If
            ' ExecuteNonQuery needs ConnessioneDB to be open already, since nothing in this method
            ' opens it. Under Resume Next, a closed connection would make every statement fail
            ' without any visible error.
            Comando_1.CommandText = g_Comando
            Comando_1.Connection = Me.ConnessioneDB
            Comando_1.ExecuteNonQuery()
            ' Dispose runs after every execution, and the same object is then set up again with
            ' new text and the connection for the next statement.
            Comando_1.Dispose()

            'AGGIUNTA CAMPO 
            If (TipoDB = "Access") Then
                ' In Access SQL, COUNTER PRIMARY KEY gives an auto-numbered key, matching the
                ' identity column that the other branch declares at creation.
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando_1.CommandText = g_Comando
                Comando_1.Connection = Me.ConnessioneDB
                Comando_1.ExecuteNonQuery()
                Comando_1.Dispose()
            End If

            'AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "NomeVariabile", "TEXT", "255")
            ' Text columns pass "255" as the size argument to CampoDB, while boolean, numeric and
            ' date types pass an empty string.
            Comando_1.CommandText = g_Comando
            Comando_1.Connection = Me.ConnessioneDB
            Comando_1.ExecuteNonQuery()
            Comando_1.Dispose()

            'AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "ValoreBoolean", "BOOLEAN", "")
            ' Each ADD appends a single column, so the column order in the table follows the order
            ' of these ALTER statements.
            Comando_1.CommandText = g_Comando
            Comando_1.Connection = Me.ConnessioneDB
            Comando_1.ExecuteNonQuery()
            Comando_1.Dispose()

            'AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "ValoreInteger", "INTEGER", "")
            Comando_1.CommandText = g_Comando
            Comando_1.Connection = Me.ConnessioneDB
            Comando_1.ExecuteNonQuery()
            Comando_1.Dispose()

            'AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "ValoreLong", "LONG", "")
            ' ValoreInteger and ValoreLong are separate columns, both with an empty size argument,
            ' passed to CampoDB as INTEGER and LONG respectively.
            Comando_1.CommandText = g_Comando
            Comando_1.Connection = Me.ConnessioneDB
            Comando_1.ExecuteNonQuery()
            Comando_1.Dispose()

            'AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "ValoreDouble", "DOUBLE", "")
            Comando_1.CommandText = g_Comando
            Comando_1.Connection = Me.ConnessioneDB
            Comando_1.ExecuteNonQuery()
            Comando_1.Dispose()

            'AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "ValoreString", "TEXT", "255")
            ' ValoreString is the last column added to this table and, like NomeVariabile, is TEXT
            ' with a size of 255.
            Comando_1.CommandText = g_Comando
            Comando_1.Connection = Me.ConnessioneDB
            Comando_1.ExecuteNonQuery()
            Comando_1.Dispose()

        End If
        ' Reached whether or not the version check passed, this turns off Resume Next before the
        ' method ends.
        On Error GoTo 0
    End Sub
#End Region

#Region "TABELLA NOME SOFTWARE "
    ''' <summary>
    ''' Builds TabellaNomeSoftware with the Indice key and two 255-character text columns,
    ''' NomeSoftware and AnnoSoftware. It uses the same version gate, dialect branch and silent
    ''' error handling as the other table methods.
    ''' </summary>
    Public Sub TabellaNomeSoftware()
        On Error Resume Next
        Dim Comando_2 As New OleDb.OleDbCommand
        Dim NomeTabella As String = "TabellaNomeSoftware"

        ' Once the pre-update version is no longer lower than the target, a repeat call does
        ' nothing here.
        If (ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase)) Then

            ' INIZIO CREAZIONE TABELLA 
            If (TipoDB = "Access") Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " " & _
                            "(" & _
                            "Indice INT IDENTITY (1,1) PRIMARY KEY" & _
                            ")"
            End If
            Comando_2.CommandText = g_Comando
            Comando_2.Connection = Me.ConnessioneDB
            Comando_2.ExecuteNonQuery()
            Comando_2.Dispose()

            ' AGGIUNTA CAMPO 
            If (TipoDB = "Access") Then
                ' Only Access reaches this ALTER. For other engines, Indice already exists from
                ' the CREATE statement.
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando_2.CommandText = g_Comando
                Comando_2.Connection = Me.ConnessioneDB
                Comando_2.ExecuteNonQuery()
                Comando_2.Dispose()
            End If

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "NomeSoftware", "TEXT", "255")
            Comando_2.CommandText = g_Comando
            Comando_2.Connection = Me.ConnessioneDB
            Comando_2.ExecuteNonQuery()
            Comando_2.Dispose()


            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "AnnoSoftware", "TEXT", "255")
            ' AnnoSoftware is stored as text rather than as a number, so any sorting or comparison
            ' on it in the database is textual.
            Comando_2.CommandText = g_Comando
            Comando_2.Connection = Me.ConnessioneDB
            Comando_2.ExecuteNonQuery()
            Comando_2.Dispose()

        End If
        On Error GoTo 0
    End Sub
#End Region

#Region "TABELLA DATI LICENZA  "
    ''' <summary>
    ''' Builds TabellaLicenza, which repeats the NomeSoftware and AnnoSoftware columns of
    ''' TabellaNomeSoftware and adds RagioneSociale, PIva, CodiceAttivazione and CodiceControllo,
    ''' all TEXT 255.
    ''' </summary>
    Public Sub TabellaLicenza()
        On Error Resume Next
        ' The command variable is local, but the SQL text still passes through the shared
        ' g_Comando field. After this method returns, g_Comando holds the last statement built
        ' here, or the value it had before if the version check failed.
        Dim Comando_2_b As New OleDb.OleDbCommand
        Dim NomeTabella As String = "TabellaLicenza"

        ' Each table method repeats this comparison itself, so any one of them can be called alone
        ' without relying on another having checked the version.
        If (ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase)) Then

            ' INIZIO CREAZIONE TABELLA 
            If (TipoDB = "Access") Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " " & _
                            "(" & _
                            "Indice INT IDENTITY (1,1) PRIMARY KEY" & _
                            ")"
            End If
            ' If CREATE TABLE fails, for example because TabellaLicenza already exists, the error
            ' is ignored and execution continues with the ALTER steps.
            Comando_2_b.CommandText = g_Comando
            Comando_2_b.Connection = Me.ConnessioneDB
            Comando_2_b.ExecuteNonQuery()
            Comando_2_b.Dispose()

            ' AGGIUNTA CAMPO 
            If (TipoDB = "Access") Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando_2_b.CommandText = g_Comando
                Comando_2_b.Connection = Me.ConnessioneDB
                Comando_2_b.ExecuteNonQuery()
                Comando_2_b.Dispose()
            End If

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                         CampoDB(TipoDB, "NomeSoftware", "TEXT", "255")
            ' Every ALTER adds exactly one column, so a failure on one column does not prevent the
            ' ones after it from being added.
            Comando_2_b.CommandText = g_Comando
            Comando_2_b.Connection = Me.ConnessioneDB
            Comando_2_b.ExecuteNonQuery()
            Comando_2_b.Dispose()


            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "AnnoSoftware", "TEXT", "255")
            Comando_2_b.CommandText = g_Comando
            Comando_2_b.Connection = Me.ConnessioneDB
            Comando_2_b.ExecuteNonQuery()
            Comando_2_b.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "RagioneSociale", "TEXT", "255")
            Comando_2_b.CommandText = g_Comando
            Comando_2_b.Connection = Me.ConnessioneDB
            Comando_2_b.ExecuteNonQuery()
            Comando_2_b.Dispose()


            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "PIva", "TEXT", "255")
            Comando_2_b.CommandText = g_Comando
            Comando_2_b.Connection = Me.ConnessioneDB
            Comando_2_b.ExecuteNonQuery()
            Comando_2_b.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "CodiceAttivazione", "TEXT", "255")
            Comando_2_b.CommandText = g_Comando
            Comando_2_b.Connection = Me.ConnessioneDB
            Comando_2_b.ExecuteNonQuery()
            Comando_2_b.Dispose()


            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "CodiceControllo", "TEXT", "255")
            ' CodiceControllo is the last column. A new column for this table must go before End
            ' If to stay behind the version gate.
            Comando_2_b.CommandText = g_Comando
            Comando_2_b.Connection = Me.ConnessioneDB
            Comando_2_b.ExecuteNonQuery()
            Comando_2_b.Dispose()

        End If
        On Error GoTo 0
    End Sub
#End Region

#Region "TABELLA PER LA REPORT DEL PROGETTO "
    ''' <summary>
    ''' Builds TabellaStampa with the Indice key, a 255-character Descrizione text column and an
    ''' integer Grassetto column, in that order.
    ''' </summary>
    Public Sub TabellaStampa()
        On Error Resume Next
        Dim Comando_3 As New OleDb.OleDbCommand
        Dim NomeTabella As String = "TabellaStampa"

        If (ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase)) Then

            ' CREAZIONE TABELLA 
            If (TipoDB = "Access") Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " " & _
                                    "(" & _
                                    "Indice INT IDENTITY (1,1) PRIMARY KEY" & _
                                    ")"
            End If
            Comando_3.CommandText = g_Comando
            Comando_3.Connection = Me.ConnessioneDB
            Comando_3.ExecuteNonQuery()
            Comando_3.Dispose()

            ' AGGIUNTA CAMPO 
            If (TipoDB = "Access") Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                                CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando_3.CommandText = g_Comando
                Comando_3.Connection = Me.ConnessioneDB
                Comando_3.ExecuteNonQuery()
                Comando_3.Dispose()
            End If

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Descrizione", "TEXT", "255")
            Comando_3.CommandText = g_Comando
            Comando_3.Connection = Me.ConnessioneDB
            Comando_3.ExecuteNonQuery()
            Comando_3.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Grassetto", "INTEGER", "")
            ' Grassetto is declared INTEGER rather than the BOOLEAN type used by ValoreBoolean in
            ' TabellaVariabili, so code reading it gets a numeric value.
            Comando_3.CommandText = g_Comando
            Comando_3.Connection = Me.ConnessioneDB
            Comando_3.ExecuteNonQuery()
            Comando_3.Dispose()
        End If
        On Error GoTo 0
    End Sub
#End Region

#Region "TABELLA SCADENZE"
    ''' <summary>
    ''' Builds TabellaScadenze, the widest table here. It holds document-link columns (index, code,
    ''' number), a date, a party index and name, four DOUBLE amounts, five integer status columns,
    ''' and bank, payment, agent, VAT register and job fields. Unlike the other methods, its last
    ''' four columns are added after the version check, so they are attempted on every call.
    ''' </summary>
    Public Sub TabellaScadenze()
        On Error Resume Next
        Dim Comando_4 As New OleDb.OleDbCommand
        Dim NomeTabella As String = "TabellaScadenze"

        ' When this check fails, only the CREATE and the columns inside the block are skipped.
        ' Execution jumps to the four ALTER statements after End If.
        If (ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase)) Then

            ' INIZIO CREAZIONE TABELLA 
            If (TipoDB = "Access") Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " " & _
                                    "(" & _
                                    "Indice INT IDENTITY (1,1) PRIMARY KEY" & _
                                    ")"
            End If
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            If (TipoDB = "Access") Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                                CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando_4.CommandText = g_Comando
                Comando_4.Connection = Me.ConnessioneDB
                Comando_4.ExecuteNonQuery()
                Comando_4.Dispose()
            End If

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "IndiceDocumentoAssociato", "LONG", "")
            ' The index and number columns here and IndiceAnagrafica and IndiceCommessa are passed
            ' as LONG with an empty size. The matching code and name columns are TEXT 255.
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "CodiceDocumentoAssociato", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "NumeroDocumentoAssociato", "LONG", "")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "Data", "DATE", "")
            ' Data is the only DATE column in this code, and like the other non-text types its
            ' size argument is empty.
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "IndiceAnagrafica", "LONG", "")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Anagrafica", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Descrizione", "MEMO", "")
            ' Descrizione here is MEMO, unlike the TEXT 255 Descrizione of TabellaStampa. A
            ' separate Descrizione255 text column is added further down in this same table.
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Riferimento", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Dare", "DOUBLE", "")
            ' Dare, Avere, ResiduoDaPagare and TotaleImportoPagato are independent DOUBLE columns,
            ' and the schema adds no constraint relating one to another.
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Avere", "DOUBLE", "")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "ResiduoDaPagare", "DOUBLE", "")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "TotaleImportoPagato", "DOUBLE", "")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Campo1", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Campo2", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Aperta", "INTEGER", "")
            ' Aperta, Saldata, Insoluta, Visibile and Nascosta are separate INTEGER columns with
            ' no default or check. The table itself therefore does not stop a row from carrying,
            ' for example, both Aperta and Saldata.
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Saldata", "INTEGER", "")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Insoluta", "INTEGER", "")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Visibile", "INTEGER", "")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Nascosta", "INTEGER", "")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "CodiceBanca", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Banca", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                                      CampoDB(TipoDB, "CodicePagamento", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                                     CampoDB(TipoDB, "Pagamento", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "RiferimentoDocumentoInterno", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "RiferimentoDocumentoFornitore", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "CodiceAgente", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Agente", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "NoteInterneScadenza", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "EsigibilitaIva", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Descrizione255", "TEXT", "255")
            ' Descrizione255 gives a 255-character text next to the MEMO Descrizione column added
            ' earlier, so the table has both forms.
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "RegistroIva", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()


            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "MetodoDiPagamento", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "IndiceCommessa", "LONG", "")
            ' IndiceCommessa and CodiceCommessa are the last columns behind the version gate;
            ' anything added after End If runs regardless of version.
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "CodiceCommessa", "TEXT", "255")
            Comando_4.CommandText = g_Comando
            Comando_4.Connection = Me.ConnessioneDB
            Comando_4.ExecuteNonQuery()
            Comando_4.Dispose()

        End If

        ' AGGIUNTA CAMPO 
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "RiBaPagamentoManuale", "INTEGER", "")
        ' These four statements sit outside the version check and run on every call of
        ' TabellaScadenze. Where the columns already exist, each ALTER fails and Resume Next
        ' swallows the error, so repeated calls leave the table unchanged. If the table itself is
        ' missing, these fail as well, because nothing on this path creates it.
        Comando_4.CommandText = g_Comando
        Comando_4.Connection = Me.ConnessioneDB
        Comando_4.ExecuteNonQuery()
        Comando_4.Dispose()

        ' AGGIUNTA CAMPO 
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "BonificoPagamentoManuale", "INTEGER", "")
        ' RiBaPagamentoManuale and BonificoPagamentoManuale are INTEGER with an empty size, like
        ' the status columns inside the gated block.
        Comando_4.CommandText = g_Comando
        Comando_4.Connection = Me.ConnessioneDB
        Comando_4.ExecuteNonQuery()
        Comando_4.Dispose()

        ' AGGIUNTA CAMPO 
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "BancaFornitore", "TEXT", "255")
        Comando_4.CommandText = g_Comando
        Comando_4.Connection = Me.ConnessioneDB
        Comando_4.ExecuteNonQuery()
        Comando_4.Dispose()

        ' AGGIUNTA CAMPO 
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "IBANFornitore", "TEXT", "50")
        ' IBANFornitore is the only text column in this code sized 50 instead of 255.
        Comando_4.CommandText = g_Comando
        Comando_4.Connection = Me.ConnessioneDB
        Comando_4.ExecuteNonQuery()
        Comando_4.Dispose()

        ' Normal error handling resumes here, and nothing tells the caller whether any of the
        ' statements above succeeded.
        On Error GoTo 0
    End Sub
#End Region

#Region "TABELLA ORDINAMENTO GRILLE"
    ''' <summary>
    ''' Builds TabellaOrdinamentoGriglia with the Indice key, text Form and Griglia columns, an
    ''' integer Colonna, a text NomeColonnaDB and an integer Ordinamento, in that order.
    ''' </summary>
    Public Sub TabellaOrdinamentoGriglia()
        On Error Resume Next
        Dim Comando_6 As New OleDb.OleDbCommand
        Dim NomeTabella As String = "TabellaOrdinamentoGriglia"

        ' If the old version converts to a value equal to or above the new one, no statement runs
        ' and the method goes straight to On Error GoTo 0.
        If (ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase)) Then


            ' CREAZIONE TABELLA 
            If (TipoDB = "Access") Then
                ' As in the other methods, the Access table starts with no columns until the
                ' Indice ALTER below runs.
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " " & _
                        "(" & _
                        "Indice INT IDENTITY (1,1) PRIMARY KEY" & _
                        ")"
            End If
            Comando_6.CommandText = g_Comando
            Comando_6.Connection = Me.ConnessioneDB
            Comando_6.ExecuteNonQuery()
            Comando_6.Dispose()

            ' AGGIUNTA CAMPO 
            If (TipoDB = "Access") Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando_6.CommandText = g_Comando
                Comando_6.Connection = Me.ConnessioneDB
                Comando_6.ExecuteNonQuery()
                Comando_6.Dispose()
            End If

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "Form", "TEXT", "255")
            Comando_6.CommandText = g_Comando
            Comando_6.Connection = Me.ConnessioneDB
            Comando_6.ExecuteNonQuery()
            Comando_6.Dispose()

            ' AGGIUNTA CAMPO
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "Griglia", "TEXT", "255")
            Comando_6.CommandText = g_Comando
            Comando_6.Connection = Me.ConnessioneDB
            Comando_6.ExecuteNonQuery()
            Comando_6.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "Colonna", "INTEGER", "")
            ' Colonna and Ordinamento pass INTEGER with an empty size, while the name columns
            ' around them are TEXT 255.
            Comando_6.CommandText = g_Comando
            Comando_6.Connection = Me.ConnessioneDB
            Comando_6.ExecuteNonQuery()
            Comando_6.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "NomeColonnaDB", "TEXT", "255")
            Comando_6.CommandText = g_Comando
            Comando_6.Connection = Me.ConnessioneDB
            Comando_6.ExecuteNonQuery()
            Comando_6.Dispose()

            ' AGGIUNTA CAMPO 
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                        CampoDB(TipoDB, "Ordinamento", "INTEGER", "")
            Comando_6.CommandText = g_Comando
            Comando_6.Connection = Me.ConnessioneDB
            Comando_6.ExecuteNonQuery()
            Comando_6.Dispose()

        End If

        ' Reached on both paths of the version check, this turns off Resume Next before the method
        ' ends.
        On Error GoTo 0
    End Sub

#End Region


End Class
