' Checks the version stored in the main and DBL databases and brings it up to date, and adds
' shared conversion and storage helpers. ControllaVersione compares TabellaVersione with
' g_Versione through ConvertiInNumero. A newer database blocks access. An older one either gets a
' full rebuild through F_CreazioneAggiornamentoDB or, for a from-to pair that
' ValorizzaVettoreDataseDaNonAggiornare lists and AggiornaDatabase matches, only a version rewrite
' through ScriviDatiSoftwareSuDB. The DBL check applies the same comparison on its shared
' connection, while some helpers expect the shared ConnessioneDB already open and others open
' their own connection from g_StringaConnessioneDB.
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.Cryptography
Imports System.Runtime.CompilerServices

Partial Module FunzioniGenerali

    ''' <summary>
    ''' Returns False when the database is newer than the program or when other connected users
    ''' block the update, and True otherwise. It opens a local connection of its own, separate from
    ''' the shared ConnessioneDB.
    ''' </summary>
    Public Function ControllaVersione() As Boolean
        Dim ConnessioneDB As OleDbConnection
        Dim Comando1, Comando2 As OleDbCommand
        Dim Rs, Rs1 As OleDbDataReader
        ' True here means a full rebuild is pending. It is set when the database is older, and
        ' cleared when the version pair is in the skip list or when other sessions block the
        ' update.
        Dim AggiornamentoNonRiuscito As Boolean = False
        ' Set when the version pair is in the skip list, so the program rewrites only the stored
        ' version and software data instead of running a rebuild.
        Dim AggiornatoBehaviourDB As Boolean = False
        Dim VersioneDB As String
        Dim AnnoArchivio As String
        Dim g_Comando As String
        ConnessioneDB = New OleDbConnection
        Comando1 = New OleDbCommand
        Comando2 = New OleDbCommand

        ' AggiornaDatabase reads the skip list further down, so the list must be filled first.
        ValorizzaVettoreDataseDaNonAggiornare()

        ConnessioneDB.ConnectionString = g_StringaConnessioneDB
        ConnessioneDB.Open()

        g_Comando = "Select * from TabellaVersione where indice > 0 "
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Rs = Comando1.ExecuteReader
        VersioneDB = ""
        ControllaVersione = True
        AnnoArchivio = TrovaAnnoArchivio()
        If Rs.HasRows = True Then
            Rs.Read()
            VersioneDB = Rs.Item("Versione")
            ' This global holds the pre-update version only while this call runs, because it is
            ' cleared again at the end.
            g_VersioneDatabasePrimaDellAggiornamento = Rs.Item("Versione")
            ' Versions are compared as numbers through ConvertiInNumero. A string such as "10.0.2"
            ' that direct conversion rejects goes through its digit loop, which drops the dots and
            ' yields 1002, so "10.0.4" (1004) counts as newer.
            If ConvertiInNumero(Rs!Versione) > ConvertiInNumero(g_Versione) Then
                F_VersioneDatabasePiuRecente.ShowDialog()
                ControllaVersione = False

            End If

            If ConvertiInNumero(Rs!Versione) < ConvertiInNumero(g_Versione) Then
                AggiornamentoNonRiuscito = True
            End If

            ' The reader and the local connection are closed here, before any of the update steps
            ' below, which do not use them.
            Rs.Close()
            ConnessioneDB.Close()

            If AggiornamentoNonRiuscito = True Then
                If ConvertiInNumero(VersioneDB) < ConvertiInNumero(g_Versione) Then

                    ' Returns False when the pair is in the skip list. For example, database
                    ' "10.0.2" with program "10.0.4" matches entry 8, so no rebuild runs and
                    ' AggiornatoBehaviourDB is set.
                    AggiornamentoNonRiuscito = AggiornaDatabase(VersioneDB, g_Versione)

                    If AggiornamentoNonRiuscito = False Then

                        AggiornatoBehaviourDB = True

                    End If

                End If
            End If

            If AggiornamentoNonRiuscito = True Then
                ' For a non-cloud archive, the update is refused while more than one user is
                ' connected. Clearing the flag skips the rebuild and leaves
                ' g_EseguitoAggiornamentoDatabase unset.
                If g_ArchivioinCloud = False Then

                    If NumeroUtentiCollegatiADBAccess() > 1 Then
                        MsgBox("Accesso negato! Per poter accedere a Sollerix ed aggiornare il database è necessario chiudere eventuali altre sesisoni di lavoro aperte e riavviare i pc." & vbLf & vbCr & vbLf & vbCr & "N.B. Se si utilizza il software da più pc l'aggiornamento dev'esser eseguito solo ed esclusivamente dalla postazione principale (dopo aver chiuso eventuali altre sessioni di lavoro aperte)", MsgBoxStyle.Exclamation)

                        AggiornamentoNonRiuscito = False

                        ControllaVersione = False
                    End If


                End If
            End If
            If AggiornamentoNonRiuscito = True Then
                ' The progress UI is changed only while the selection form is showing, and the bar
                ' starts at 0 against the fixed maximum set below.
                If F_SelezioneDatabase.Visible = True Then
                    'Mostro la barra del caricamento
                    F_SelezioneDatabase.GroupBoxBackupInCorso.Visible = False

                    F_SelezioneDatabase.CommandAccedi.Enabled = False
                    F_SelezioneDatabase.Esci.Enabled = False
                    If F_SelezioneDatabase.TipoDatabase.Text = "MS Access" Then
                        F_SelezioneDatabase.LabelAggiornamentoInCorso.Text = "Aggiornamento del database: """ & Path.GetFileNameWithoutExtension(g_DBNome) & """"
                    End If
                    If F_SelezioneDatabase.TipoDatabase.Text = "MS SQL Server" Then
                        F_SelezioneDatabase.LabelAggiornamentoInCorso.Text = "Aggiornamento del database SQL Server"
                    End If
                    If F_SelezioneDatabase.TipoDatabase.Text = "inCloud" Then
                        F_SelezioneDatabase.LabelAggiornamentoInCorso.Text = "Aggiornamento del database inCloud"
                    End If
                    F_SelezioneDatabase.PercentualeAvanzamento.Text = "0%"
                    F_SelezioneDatabase.PanelAggiornamentoInCorso.Visible = True
                    F_SelezioneDatabase.ProgressBarAggiornamento.Maximum = 171
                    F_SelezioneDatabase.ProgressBarAggiornamento.Value = 0
                    F_SelezioneDatabase.PanelAggiornamentoInCorso.Location = New Point(5, 177)
                    F_SelezioneDatabase.Refresh()

                End If


                'Aggiorno il database
                F_CreazioneAggiornamentoDB.CreaDatabase(g_DBPercorso + "\" + g_DBNome, "dbms.mdb", "Aggiornamento", False)
                ' Lets pending UI messages run after the rebuild and before the confirmation box
                ' appears.
                Application.DoEvents()


                MsgBox("Aggiornamento eseguito correttamente!", MsgBoxStyle.Information)

                If F_SelezioneDatabase.Visible = True Then
                    F_SelezioneDatabase.GroupBoxBackupInCorso.Visible = True

                    F_SelezioneDatabase.PanelAggiornamentoInCorso.Visible = False
                    F_SelezioneDatabase.Refresh()
                End If
            Else
                ' Skip-list case: the name, year and version rows are rewritten through the shared
                ' ConnessioneDB, not the local connection closed above, and ScriviDatiSoftwareSuDB
                ' writes nothing if that shared connection is closed.
                If AggiornatoBehaviourDB = True Then
                    ScriviDatiSoftwareSuDB()
                End If

            End If
        Else
            ' With no version row, the program version is inserted directly, so no update runs for
            ' such a database. A default software-name row is also added if the table has none.
            Rs.Close()
            'Se non ho righe non ho trovato il riferimento della versione del db
            g_Comando = "INSERT INTO TabellaVersione (Versione) VALUES ('" & g_Versione & "')"
            Comando1.CommandText = g_Comando
            Comando1.Connection = ConnessioneDB
            Comando1.ExecuteNonQuery()
            Comando1.Dispose()

            'Devo cotrollare se il nome software è stato definito, in caso contrario lo definisco
            g_Comando = "Select Indice from TabellaNomeSoftware where indice > 0 "
            Comando2.CommandText = g_Comando
            Comando2.Connection = ConnessioneDB
            Rs1 = Comando2.ExecuteReader
            If Rs1.HasRows = False Then
                Rs1.Close()
                g_Comando = "INSERT INTO TabellaNomeSoftware (NomeSoftware, AnnoSoftware) VALUES ('Sollerix','2015')"
                Comando1.CommandText = g_Comando
                Comando1.Connection = ConnessioneDB
                Comando1.ExecuteNonQuery()
                Comando1.Dispose()
            End If
            ConnessioneDB.Close()
        End If

        ' Either a full rebuild or a version rewrite marks the update as done for the rest of the
        ' program.
        If AggiornamentoNonRiuscito = True Or AggiornatoBehaviourDB = True Then
            g_EseguitoAggiornamentoDatabase = True
        End If

        g_VersioneDatabasePrimaDellAggiornamento = ""

    End Function

    ''' <summary>
    ''' Runs the same comparison for the DBL database on its shared connection, which is opened here
    ''' if it is closed and closed again before each normal exit.
    ''' </summary>
    Public Sub ControllaVersioneDatabaseDBL()
        'Controlla che sia stata aggiunta la versione del software all'interno del database di Sollerix
        Dim ComandoDBL1, ComandoDBL2 As OleDbCommand
        Dim Rs As OleDbDataReader
        Dim VersioneDatabase As String
        Dim AggiornatoBehaviourDB As Boolean
        Dim g_Comando As String
        Dim UnaVolta As Boolean = False
        ' Errors jump to NoFile, whose retry re-enters at SecondaVolta with new commands and the
        ' flag reset.
        On Error GoTo NoFile
SecondaVolta:
        AggiornatoBehaviourDB = False
        ComandoDBL1 = New OleDbCommand
        ComandoDBL2 = New OleDbCommand
        If ConnessioneDBLSollerix.State = ConnectionState.Closed Then
            ConnessioneDBLSollerix.Open()
        End If
        g_Comando = "Select * from TabellaVersione where indice > 0 "
        ComandoDBL1.CommandText = g_Comando
        ComandoDBL1.Connection = ConnessioneDBLSollerix
        Rs = ComandoDBL1.ExecuteReader
        VersioneDatabase = ""

        If Rs.HasRows = True Then
            Rs.Read()
            VersioneDatabase = Rs.Item("Versione")
            If ConvertiInNumero(Rs.Item("Versione")) < ConvertiInNumero(g_Versione) Then
                AggiornatoBehaviourDB = True
            End If
            Rs.Close()
            ConnessioneDBLSollerix.Close()
            ' An older DBL is rebuilt by F_CreazioneAggiornamentoDB. Its stored version is then
            ' overwritten with g_Versione by AggiornaVersioneDatabaseDBL, which reopens the
            ' connection closed above.
            If AggiornatoBehaviourDB = True Then
                If ConvertiInNumero(VersioneDatabase) < ConvertiInNumero(g_Versione) Then
                    F_CreazioneAggiornamentoDB.CreaDBLSollerix()
                End If
                AggiornaVersioneDatabaseDBL()
            End If
        Else
            Rs.Close()
            ' An empty TabellaVersione receives the current version, so no rebuild runs for it.
            g_Comando = "INSERT INTO TabellaVersione (Versione) VALUES ('" & g_Versione & "')"
            ComandoDBL1.CommandText = g_Comando
            ComandoDBL1.Connection = ConnessioneDBLSollerix
            ComandoDBL1.ExecuteNonQuery()
            ComandoDBL1.Dispose()
            ConnessioneDBLSollerix.Close()
        End If
        On Error GoTo 0
        Exit Sub
NoFile:
        ' Error 5 rebuilds the DBL file and retries from SecondaVolta. UnaVolta allows only one
        ' retry. Any other error number closes the reader and the connection and ends the sub.
        If Err.Number = 5 Then
            ConnessioneDBLSollerix.Close()
            F_CreazioneAggiornamentoDB.CreaDBLSollerix()
            If UnaVolta = True Then
                Exit Sub
            End If
            UnaVolta = True
            GoTo SecondaVolta
        Else
            If Rs IsNot Nothing Then
                Rs.Close()
            End If
            ConnessioneDBLSollerix.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the version only on the first row with Indice &gt; 0, with quotes doubled by
    ''' ConvertiInStringa. If no such row exists, nothing is written, and the SQL text goes through
    ''' the module-level g_Comando.
    ''' </summary>
    Public Sub AggiornaVersioneDatabaseDBL()

        Dim ComandoDBL1, ComandoDBL2 As OleDbCommand
        Dim Rs As OleDbDataReader

        ComandoDBL1 = New OleDbCommand
        ComandoDBL2 = New OleDbCommand

        If ConnessioneDBLSollerix.State = ConnectionState.Closed Then
            ConnessioneDBLSollerix.Open()
        End If

        g_Comando = "Select Indice from TabellaVersione where indice > 0 "
        ComandoDBL1.CommandText = g_Comando
        ComandoDBL1.Connection = ConnessioneDBLSollerix
        Rs = ComandoDBL1.ExecuteReader


        If Rs.HasRows = True Then
            Rs.Read()
            'Devo fare update
            g_Comando = "UPDATE TabellaVersione SET Versione = '" & ConvertiInStringa(g_Versione) & "' WHERE indice = " & Rs.Item("Indice")
            Rs.Close()
            ComandoDBL2.CommandText = g_Comando
            ComandoDBL2.Connection = ConnessioneDBLSollerix
            ComandoDBL2.ExecuteNonQuery()
            ComandoDBL2.Dispose()
        End If
        Rs.Close()
        ConnessioneDBLSollerix.Close()

    End Sub

    ''' <summary>
    ''' Returns True to allow the full rebuild, and False when "start-end" exactly matches one of
    ''' entries 1 to 100 of VVersioniDaNonAggiornare. The match uses the raw version strings, so
    ''' their format must agree with the list.
    ''' </summary>
    Public Function AggiornaDatabase(ByVal VersionePartenza As String, ByVal VersioneArrivo As String) As Boolean

        Dim AggiornamentoPermesso As Boolean

        AggiornamentoPermesso = True

        For v As Integer = 1 To 100

            If VVersioniDaNonAggiornare(v) = VersionePartenza & "-" & VersioneArrivo Then
                AggiornamentoPermesso = False
                Exit For
            End If

        Next

        Return AggiornamentoPermesso

    End Function


    ''' <summary>
    ''' Each entry is an exact "from-to" pair of version strings for which ControllaVersione
    ''' rewrites only the stored version instead of rebuilding. New pairs must sit within indices 1
    ''' to 100, the range AggiornaDatabase scans.
    ''' </summary>
    Public Sub ValorizzaVettoreDataseDaNonAggiornare()
        VVersioniDaNonAggiornare(1) = "9.9.6-9.9.7"
        VVersioniDaNonAggiornare(2) = "9.9.6-9.9.8"
        VVersioniDaNonAggiornare(3) = "9.9.7-9.9.8"
        VVersioniDaNonAggiornare(4) = "9.9.8-10.0.0"
        VVersioniDaNonAggiornare(5) = "9.9.8-10.0.2"
        VVersioniDaNonAggiornare(6) = "10.0.0-10.0.2"
        VVersioniDaNonAggiornare(7) = "10.0.0-10.0.4"
        VVersioniDaNonAggiornare(8) = "10.0.2-10.0.4"
        VVersioniDaNonAggiornare(9) = "10.0.2-10.0.6"
        VVersioniDaNonAggiornare(10) = "10.0.4-10.0.6"
        VVersioniDaNonAggiornare(11) = "10.0.4-10.0.8"
        VVersioniDaNonAggiornare(12) = "10.0.6-10.0.8"
        VVersioniDaNonAggiornare(13) = "10.0.4-10.1.0"
        VVersioniDaNonAggiornare(14) = "10.0.6-10.1.0"
        VVersioniDaNonAggiornare(15) = "10.0.8-10.1.0"
        VVersioniDaNonAggiornare(16) = "10.1.0-10.1.2"
        VVersioniDaNonAggiornare(17) = "10.1.0-10.1.4"
        VVersioniDaNonAggiornare(18) = "10.1.2-10.1.4"
        VVersioniDaNonAggiornare(19) = "10.1.0-10.1.6"
        VVersioniDaNonAggiornare(20) = "10.1.2-10.1.6"
        VVersioniDaNonAggiornare(21) = "10.1.4-10.1.6"
        VVersioniDaNonAggiornare(22) = "10.1.8-10.2.0"
        VVersioniDaNonAggiornare(23) = "10.2.0-10.2.2"
        VVersioniDaNonAggiornare(24) = "10.2.2-10.2.4"

        VVersioniDaNonAggiornare(25) = "10.2.0-10.2.4"

    End Sub


    ''' <summary>
    ''' Needs the shared ConnessioneDB already open; otherwise it returns without writing. The name
    ''' update has no WHERE, so every row of TabellaNomeSoftware gets the fixed values, and an empty
    ''' table gets one inserted row. The version is updated only on the first row found and is never
    ''' inserted here.
    ''' </summary>
    Public Sub ScriviDatiSoftwareSuDB()
        'scrive l'anno di creazione e il nome del software all'interno del database
        'la piattaforma Sw controlla nomesw e data sw.
        Dim Comando1, Comando2 As OleDbCommand
        Dim Rs1, Rs2 As OleDbDataReader

        Comando1 = New OleDbCommand
        Comando2 = New OleDbCommand

        If ConnessioneDB.State = ConnectionState.Closed Then
            Exit Sub
        End If


        g_Comando = "Select Indice from TabellaNomeSoftware where indice > 0 "
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Rs1 = Comando1.ExecuteReader
        If Rs1.HasRows = True Then
            Rs1.Read()
            'Devo fare update
            g_Comando = "UPDATE TabellaNomeSoftware SET NomeSoftware = 'Sollerix', AnnoSoftware = '2015'"
        Else
            g_Comando = "INSERT INTO TabellaNomeSoftware (NomeSoftware, AnnoSoftware) VALUES ('Sollerix','2015')"
        End If
        Rs1.Close()
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Comando1.ExecuteNonQuery()
        Comando1.Dispose()

        g_Comando = "Select Indice from TabellaVersione where indice > 0 "
        Comando2.CommandText = g_Comando
        Comando2.Connection = ConnessioneDB
        Rs2 = Comando2.ExecuteReader
        If Rs2.HasRows = True Then
            Rs2.Read()
            'Devo fare update
            g_Comando = "UPDATE TabellaVersione SET Versione = '" & ConvertiInStringa(g_Versione) & "' WHERE indice = " & Rs2.Item("Indice")
            Rs2.Close()
            Comando2.CommandText = g_Comando
            Comando2.Connection = ConnessioneDB
            Comando2.ExecuteNonQuery()
            Comando2.Dispose()
        End If


    End Sub

    ''' <summary>
    ''' Opens its own connection and returns AnnoSoftware from the first row with Indice &gt; 0. It
    ''' returns an empty string when no such row exists.
    ''' </summary>
    Public Function TrovaAnnoArchivio() As String
        Dim ConnessioneDB As OleDbConnection
        Dim Comando As OleDbCommand
        Dim Rs, Rs1 As OleDbDataReader
        Dim MySql As String
        TrovaAnnoArchivio = ""
        ConnessioneDB = New OleDbConnection
        Comando = New OleDbCommand
        ConnessioneDB.ConnectionString = g_StringaConnessioneDB
        ConnessioneDB.Open()
        MySql = "Select AnnoSoftware FROM TabellaNomeSoftware where Indice > 0 "
        Comando.CommandText = MySql
        Comando.Connection = ConnessioneDB
        Rs1 = Comando.ExecuteReader
        If Rs1.HasRows = True Then
            Rs1.Read()
            TrovaAnnoArchivio = Rs1.Item("AnnoSoftware")
        End If
        Rs1.Close()
        ConnessioneDB.Close()
    End Function

    ''' <summary>
    ''' Deletes only the files directly inside the folder and leaves subfolders untouched. Any
    ''' error, such as a missing folder or a locked file, ends the sub silently and leaves the
    ''' remaining files.
    ''' </summary>
    Public Sub CancellaContenutoCartella(ByVal CartellaTMP As String)
        On Error GoTo NoDirectory
        Dim dir As DirectoryInfo
        dir = New DirectoryInfo(CartellaTMP)

        For Each fi As FileInfo In dir.GetFiles

            fi.Delete()

        Next
        On Error GoTo 0
        Exit Sub
NoDirectory:
    End Sub

    ''' <summary>
    ''' Needs the shared ConnessioneDB open. OLE DB matches "?" placeholders by position, not by
    ''' parameter name. With no WHERE clause, every configuration row gets the trimmed
    ''' g_PartitaIvaCloud.
    ''' </summary>
    Public Sub ImpostaPartitaIvaConfigurazioniCloud()

        Dim Comando3 As OleDbCommand
        Dim g_Comando As String
        Comando3 = New OleDbCommand
        g_Comando = "UPDATE TabellaConfigurazioni SET PIva = ?"
        Comando3.CommandText = g_Comando
        Comando3.Parameters.AddWithValue("PIva", Trim(g_PartitaIvaCloud))
        Comando3.Connection = ConnessioneDB
        Comando3.ExecuteNonQuery()
        Comando3.Dispose()
    End Sub

    ''' <summary>
    ''' Needs the shared ConnessioneDB open. Removes every licence row with Indice &gt; 0, then
    ''' clears CodiceRimozionePubblicita, its expiry date and CodiceControllo on configuration row 1
    ''' only.
    ''' </summary>
    Public Sub CancellaTutteLeLicenze()
        Dim Comando3 As OleDbCommand
        Comando3 = New OleDbCommand
        g_Comando = "DELETE from TabellaLicenza where Indice > 0 "
        Comando3.CommandText = g_Comando
        Comando3.Connection = ConnessioneDB
        Comando3.ExecuteNonQuery()
        Comando3.Dispose()

        g_Comando = "UPDATE TabellaConfigurazioni SET "
        g_Comando = g_Comando & "CodiceRimozionePubblicita = '', "
        g_Comando = g_Comando & "DataScadenzaCodiceDiRimozionePubblicita = null, "
        g_Comando = g_Comando & "CodiceControllo = '' "
        g_Comando = g_Comando & "Where Indice = 1 "
        Comando3.CommandText = g_Comando
        Comando3.Connection = ConnessioneDB
        Comando3.ExecuteNonQuery()
        Comando3.Dispose()

    End Sub

    ''' <summary>
    ''' When IsDateCris rejects the input, a 6- or 8-character string is split into characters 1-2,
    ''' 3-4 and the rest, joined with slashes. The result is DateValue's date turned back into a
    ''' string in the current culture's format, or an empty string when it is still not a date, with
    ''' no message shown.
    ''' </summary>
    Public Function ConvertiInDataSenzaMsgbox(ByVal DataDaConvertire As String) As String

        ConvertiInDataSenzaMsgbox = ""

        If IsDateCris(DataDaConvertire) = False Then
            If Len(DataDaConvertire) = 6 Then
                DataDaConvertire = Left(DataDaConvertire, 2) & "/" _
                            & Mid(DataDaConvertire, 3, 2) & "/" _
                            & Right(DataDaConvertire, 2)
            Else
                If Len(DataDaConvertire) = 8 Then
                    DataDaConvertire = Left(DataDaConvertire, 2) & "/" _
                            & Mid(DataDaConvertire, 3, 2) & "/" _
                            & Right(DataDaConvertire, 4)
                End If
            End If
        End If

        If IsDateCris(DataDaConvertire) = True Then
            DataDaConvertire = DateValue(DataDaConvertire)
        Else
            DataDaConvertire = ""
        End If

        ConvertiInDataSenzaMsgbox = DataDaConvertire

    End Function

    ''' <summary>
    ''' Reshapes the input the same way as ConvertiInDataSenzaMsgbox. An invalid non-empty input
    ''' shows an error box and is returned as it stands after reshaping, not as an empty string, and
    ''' an empty string raises no box.
    ''' </summary>
    Public Function ConvertiInData(ByVal DataDaConvertire As String) As String

        ConvertiInData = ""

        If IsDateCris(DataDaConvertire) = False Then
            If Len(DataDaConvertire) = 6 Then
                DataDaConvertire = Left(DataDaConvertire, 2) & "/" _
                            & Mid(DataDaConvertire, 3, 2) & "/" _
                            & Right(DataDaConvertire, 2)
            Else
                If Len(DataDaConvertire) = 8 Then
                    DataDaConvertire = Left(DataDaConvertire, 2) & "/" _
                            & Mid(DataDaConvertire, 3, 2) & "/" _
                            & Right(DataDaConvertire, 4)
                End If
            End If
        End If

        If IsDateCris(DataDaConvertire) = False Then
            If DataDaConvertire <> "" Then
                MsgBox("Attenzione, la data non è corretta!", MsgBoxStyle.Critical)
            End If
        Else
            DataDaConvertire = DateValue(DataDaConvertire)
        End If


        ConvertiInData = DataDaConvertire

    End Function

    ''' <summary>
    ''' Returns the Double for IsNumeric input, and 0 for anything else or any conversion error. It
    ''' has none of the character-scanning fallback of ConvertiInNumero.
    ''' </summary>
    Public Function ConvertiInNumeroPerDB(ByVal dato) As Double
        On Error GoTo ErrorConvert
        If IsNumeric(dato) = True Then
            Return CDbl(dato)
        End If
        Return 0
ErrorConvert:
        On Error GoTo 0
        Return 0

    End Function

    ''' <summary>
    ''' An empty string gives 0. Otherwise the direct conversion to Double is tried, and if that
    ''' raises an error, the characters are scanned below instead.
    ''' </summary>
    Public Function ConvertiInNumero(ByVal dato) As Double
        On Error GoTo NoNumero
        If dato = "" Then
            Return 0
        End If
        Return dato
NoNumero:
        ' From here on errors are no longer trapped and reach the caller.
        On Error GoTo 0
        Dim aChar As Object
        Dim WIndex As Integer
        Dim WmyString As String
        Dim WNumero As String
        Dim segno As Integer = 1
        Dim ContaVirgole As Integer
        WNumero = ""
        WmyString = dato

        ' Keeps digits and only the first comma, drops everything else, and flips the sign for
        ' each minus found anywhere. For example, "x-12" gives -12 and "--5" gives 5.
        For WIndex = 1 To Len(WmyString)
            aChar = Mid(WmyString, WIndex, 1)
            If aChar = "," Then
                ContaVirgole = ContaVirgole + 1
                If ContaVirgole > 1 Then
                    Continue For
                End If
            End If
            If aChar = "-" Then segno = 0 - segno

            If (aChar <> ",") And (aChar < "0" Or aChar > "9") Then Continue For

            WNumero = WNumero + aChar

        Next WIndex

        ' A lone comma, or no digits at all, gives 0.
        If (WNumero <> "") And (WNumero <> ",") And (WNumero <> "-") Then
            Return (segno * WNumero)
        Else
            Return 0
        End If


    End Function

    ''' <summary>
    ''' Doubles single quotes so the text can sit inside a quoted SQL literal, so "l'anno" becomes
    ''' "l''anno".
    ''' </summary>
    Public Function ConvertiInStringa(ByVal StringaIn As String) As String
        ConvertiInStringa = Replace(StringaIn, "'", "''")
    End Function

    ''' <summary>
    ''' Doubles every ampersand, so "A&amp;B" becomes "A&amp;&amp;B". Because the scan runs from the
    ''' end, each inserted character lies after the current index and is never checked again.
    ''' </summary>
    Public Function ConvertiInStringa2(ByVal StringaIn As String) As String
        Dim Ind As Long
        ConvertiInStringa2 = StringaIn
        For Ind = Len(ConvertiInStringa2) To 1 Step -1
            If Mid(ConvertiInStringa2, Ind, 1) = "&" Then
                ConvertiInStringa2 = Mid(ConvertiInStringa2, 1, Ind) & Mid(ConvertiInStringa2, Ind, Len(ConvertiInStringa2))
            End If

        Next

    End Function

    ''' <summary>
    ''' The month goes through Val, so text such as "02" works and anything outside 1 to 12 gives 0.
    ''' February is the day before 1 March of the given year, giving 29 in leap years and 28
    ''' otherwise; this relies on DateValue reading "1/3/year" day first in the current culture.
    ''' </summary>
    Public Function GiorniMese(ByVal mese, ByVal anno) As Integer

        Select Case Val(mese)

            Case 1
                GiorniMese = 31
            Case 2


                Dim m_UltimoDelmese As Date = DateValue("1/3/" & anno).AddDays(-1)

                GiorniMese = m_UltimoDelmese.Day


            Case 3
                GiorniMese = 31
            Case 4
                GiorniMese = 30
            Case 5
                GiorniMese = 31
            Case 6
                GiorniMese = 30
            Case 7
                GiorniMese = 31
            Case 8
                GiorniMese = 31
            Case 9
                GiorniMese = 30
            Case 10
                GiorniMese = 31
            Case 11
                GiorniMese = 30
            Case 12
                GiorniMese = 31
            Case Else
                GiorniMese = 0
        End Select

    End Function

    ''' <summary>
    ''' Connects to the named catalogue on the configured SQL Server using IPServerSQL,
    ''' UserServerSQL and PasswordServerSQL, then reads TabellaVersione. Error 5 makes it return
    ''' False. Any other error resumes at the next statement, so the function still returns True.
    ''' </summary>
    Public Function ControllaEsistenzaDataBaseSQL(ByVal NomeDBSQLTMP As String) As Boolean

        On Error GoTo NoDatabase

        Dim ConnessioneDBSQLTMP As OleDbConnection
        Dim Comando As OleDbCommand
        Dim Rs As OleDbDataReader
        Dim MySql As String
        ConnessioneDBSQLTMP = New OleDbConnection
        Comando = New OleDbCommand
        ControllaEsistenzaDataBaseSQL = True

        ConnessioneDBSQLTMP.ConnectionString = "provider=sqloledb;Data Source=" & IPServerSQL _
                                       & ";Initial Catalog=" & NomeDBSQLTMP _
                                       & ";User Id=" & UserServerSQL _
                                       & ";Password=" + PasswordServerSQL + ";"
        ConnessioneDBSQLTMP.Open()

        MySql = "Select Indice from TabellaVersione Where Indice > 0 "
        Comando.CommandText = MySql
        Comando.Connection = ConnessioneDBSQLTMP
        Rs = Comando.ExecuteReader
        If Rs.HasRows = True Then
            Rs.Read()
        End If
        Rs.Close()
        ConnessioneDBSQLTMP.Close()

        On Error GoTo 0
        Exit Function
NoDatabase:
        If Err.Number = 5 Then
            ConnessioneDBSQLTMP.Close()
            ControllaEsistenzaDataBaseSQL = False
            Exit Function
        Else
            Resume Next
        End If

    End Function

    ''' <summary>
    ''' Each type has its own ini file and fixed section, so a name written with ScriviVarInteger is
    ''' read back only by LeggiVarInteger.
    ''' </summary>
    Public Sub ScriviVarInteger(ByVal NomeVariabile As String, ByVal Valore As Integer)
        ScriviSuIni(g_PercorsoFileIniVariabiliInteger, "VarInteger", NomeVariabile, Valore, False)
    End Sub

    Public Sub ScriviVarString(ByVal NomeVariabile As String, ByVal Valore As String)
        ScriviSuIni(g_PercorsoFileIniVariabiliString, "VarString", NomeVariabile, Valore, False)
    End Sub

    Public Sub ScriviVarDouble(ByVal NomeVariabile As String, ByVal Valore As Double)
        ScriviSuIni(g_PercorsoFileIniVariabiliDouble, "VarDouble", NomeVariabile, Valore, False)
    End Sub

    ''' <summary>
    ''' A missing key comes back as the empty default, which Val turns into 0.
    ''' </summary>
    Public Function LeggiVarInteger(ByVal NomeVariabile As String) As Integer
        Return Val(LeggiSuIni(g_PercorsoFileIniVariabiliInteger, "VarInteger", NomeVariabile, "", False))
    End Function

    Public Function LeggiVarString(ByVal NomeVariabile As String) As String
        Return LeggiSuIni(g_PercorsoFileIniVariabiliString, "VarString", NomeVariabile, "", False)
    End Function

    ''' <summary>
    ''' A missing key comes back as the empty default, which ConvertiInNumero turns into 0.
    ''' </summary>
    Public Function LeggiVarDouble(ByVal NomeVariabile As String) As Double
        Return ConvertiInNumero(LeggiSuIni(g_PercorsoFileIniVariabiliDouble, "VarDouble", NomeVariabile, "", False))
    End Function

End Module
