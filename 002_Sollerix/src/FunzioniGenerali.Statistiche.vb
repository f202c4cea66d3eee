' Gathers usage figures from the application's own database and writes them as one row per
' installation into a Statistiche table in a separate SQL Server catalog. InviaStatistiche first
' looks up the remote row whose ID is derived from the configured VAT number. It stops if that row
' was inserted or updated today, so a given ID is sent at most once a day. Otherwise it reuses a
' single OleDbCommand against the global ConnessioneDB for a series of count and existence
' queries, then builds either an INSERT or an UPDATE by string concatenation and runs it on the
' remote connection. Any runtime error jumps to a handler that closes the reader and the remote
' connection and drops the send.
#Region "Imports"
Imports System.Data.OleDb
#End Region

Partial Module FunzioniGenerali

#Region "Routines"

#Region "Manutenzione"

    '''<summary> 
    ''' Inserisce i dati nel database delle statistiche
    ''' </summary> 
    ''' <remarks></remarks>
    Public Sub InviaStatistiche()
        ' From here on, every failure (an unreachable server, a bad query, a failed conversion)
        ' transfers to Err_, which closes what is open and leaves without recording a send; the
        ' caller never sees the error.
        On Error GoTo Err_
        'Definizione Variabili
        Dim Comando As New OleDbCommand
        Dim Stato As String
        Dim RisoSchermo, IDComputer, SO, StatoLicenza As String
        ' The counters are Long and start at 0, so a count query that returns no row leaves its
        ' figure at 0 rather than failing.
        Dim NroClienti, NroFornitori, NroDipendenti, NroArticoli, NroInventari, NroRiba, NroAgenti, NroDistintaBase As Long
        Dim NroProd, NroLotti, NroCommesse, NroAutoAziendali, NroSollecitiInviati, NroAppuntamenti, NroInterventi, NroRiparazioni, NroPulsantiBanco, NroMagazzini, NroUtenti As Long
        Dim CodiceDocumenti, DataUltimoDocumento, AbilitaEnasarco, AbilitaLibProfessionisti, AbilitaRitenuta As String
        Dim NumeroDocumenti As Long
        Dim Connessione As OleDbConnection
        Dim StringaComando As String
        Dim Query As String = ""

        'Apertura connessione
        Connessione = New OleDbConnection
        ' Stato drives the whole routine: "NonInserire" stops early, "Inserisci" builds an INSERT
        ' and "Aggiorna" builds an UPDATE.
        Stato = ""

        ' Returns before any connection is opened in three cases: when running from the fixed
        ' development folder (compared case-insensitively through LCase), when the configured VAT
        ' number equals a fixed value, or when ControllaPIVA rejects it. So an ID is only built
        ' from a VAT number that passes ControllaPIVA.
        If LCase(Application.StartupPath) = LCase("F:\SVILUPPO\Sollerix\Progetto\bin\Debug") Or g_PartitaIvaInseritaInConfigurazioni = "00000000000" Or ControllaPIVA(g_PartitaIvaInseritaInConfigurazioni) = False Then
            Exit Sub
        End If

        'Imposto stringa di attivazione
        IDComputer = "UT" & Format(Val(g_PartitaIvaInseritaInConfigurazioni) + 123456789012.0, "000000000000")
        ' Points at the DBStatistiche catalog on the server named by IPServerPrincipaleSQL, which
        ' is separate from ConnessioneDB, where the application's own data lives. Despite its g_
        ' prefix, this string is a local variable.
        Dim g_ConnessioneDBSituazione As String = "provider=sqloledb;Data Source=" & IPServerPrincipaleSQL & ";Initial Catalog=DBStatistiche;User Id=YOUR_USER_ID;Password=YOUR_PASSWORD;"
        Connessione.ConnectionString = g_ConnessioneDBSituazione

        ' If Open throws, control reaches Err_ while RS is still Nothing, which is why the handler
        ' tests RS before closing it.
        Connessione.Open()

        ' The lookup by IDU decides between insert and update; IDComputer passes through
        ' ConvertiInStringa before it goes inside the quoted literal.
        g_Comando = "Select * FROM Statistiche WHERE IDU = '" & ConvertiInStringa(IDComputer) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = Connessione
        Dim RS As OleDbDataReader = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            ' Only the first matching row is read. DateValue drops the time part, so a row touched
            ' at any time today counts as done. For example, a DataAggiornamento of today at 09:15
            ' sets NonInserire, and nothing is sent again until tomorrow.
            If DateValue(RS.Item("DataInserimento")) = DateValue(Now.Date) Or DateValue(RS.Item("DataAggiornamento")) = DateValue(Now.Date) Then
                Stato = "NonInserire"
            Else
                Stato = "Aggiorna"
            End If
        Else
            Stato = "Inserisci"
        End If
        ' The reader must be closed before Comando runs another statement, because the same
        ' command object is reused for every query below.
        RS.Close()
        ' Nothing is collected when today's data is already present. The remote connection is
        ' closed here explicitly because this exit does not pass through Err_.
        If Stato = "NonInserire" Then
            Connessione.Close()
            Exit Sub
        End If

        'Codici Documenti Inseriti
        StringaComando = "Select CodiceDocumento FROM TabellaDocumenti GROUP BY CodiceDocumento "
        Comando.CommandText = StringaComando
        ' From here the command is pointed at ConnessioneDB, the application's database; it is
        ' switched back to the remote Connessione only for the final write.
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        ' Builds a semicolon-separated list of the distinct document codes in the order the reader
        ' returns them. Codes A, B and C give "A;B;C"; no documents give an empty string.
        CodiceDocumenti = ""
        If RS.HasRows = True Then
            Do While RS.Read()
                If CodiceDocumenti = "" Then
                    CodiceDocumenti = RS.Item("CodiceDocumento")
                Else
                    CodiceDocumenti = CodiceDocumenti & ";" & RS.Item("CodiceDocumento")
                End If
            Loop
        End If
        RS.Close()

        'Nro documenti Inseriti
        StringaComando = "Select Count(Indice) as Somma FROM TabellaDocumenti "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            ' Stays 0 if no row comes back, as with every count query that follows.
            NumeroDocumenti = RS.Item("Somma")
        End If
        RS.Close()

        'Data ultimo documento inserito
        StringaComando = "Select DataDocumento from TabellaDocumenti WHERE Indice > 0 Order By DataDocumento DESC "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        ' An empty string here makes the write step send Null for DataUltimoDocumento.
        DataUltimoDocumento = ""
        If RS.HasRows = True Then
            RS.Read()
            DataUltimoDocumento = RS.Item("DataDocumento")
        End If
        RS.Close()

        'Abilitazione Enasarco
        StringaComando = "Select AbilitaEnasarco FROM TabellaDocumenti Where AbilitaEnasarco = 1 "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        AbilitaEnasarco = ""
        If RS.HasRows = True Then
            AbilitaEnasarco = "SI"
        Else
            AbilitaEnasarco = "NO"
        End If
        RS.Close()

        'Abilitazione Liberi Professionisti
        StringaComando = "Select Codice FROM TabellaRighe Where Codice = '#CC' or Codice = 'RI' "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        AbilitaLibProfessionisti = ""
        If RS.HasRows = True Then
            AbilitaLibProfessionisti = "SI"
        Else
            AbilitaLibProfessionisti = "NO"
        End If
        RS.Close()

        'Abilitazione Ritenuta Acconto
        StringaComando = "Select AbilitaRitenuta FROM TabellaDocumenti Where AbilitaRitenuta = 1 "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        AbilitaRitenuta = ""
        If RS.HasRows = True Then
            AbilitaRitenuta = "SI"
        Else
            AbilitaRitenuta = "NO"
        End If
        RS.Close()

        'Clienti inseriti
        StringaComando = "Select Count(Indice) as Somma FROM TabellaAnagrafiche Where Cliente = 1 "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroClienti = RS.Item("Somma")
        End If
        RS.Close()

        'Fornitori inseriti
        StringaComando = "Select Count(Indice) as Somma FROM TabellaAnagrafiche Where Fornitore = 1 "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroFornitori = RS.Item("Somma")
        End If
        RS.Close()

        'Dipendenti inseriti
        StringaComando = "Select Count(Indice) as Somma FROM TabellaAnagrafiche Where Dipendente = 1 "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroDipendenti = RS.Item("Somma")
        End If
        RS.Close()

        'Articoli inseriti
        StringaComando = "Select Count(Indice) as Somma FROM TabellaArticoli Where Codice <> 'ARTGEN' "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroArticoli = RS.Item("Somma")
        End If
        RS.Close()

        'Inventari inseriti
        StringaComando = "Select Count(Indice) as Somma FROM TabellaInventario "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroInventari = RS.Item("Somma")
        End If
        RS.Close()

        'Ri.Ba. rilasciate
        StringaComando = "Select Count(Indice) as Somma FROM TabellaRiba "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroRiba = RS.Item("Somma")
        End If
        RS.Close()

        'Nro agenti
        StringaComando = "Select Count(Indice) as Somma FROM TabellaAgenti "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroAgenti = RS.Item("Somma")
        End If
        RS.Close()

        'Nro Distinta Base
        StringaComando = "Select Count(Indice) as Somma FROM TabellaDistintaBase "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroDistintaBase = RS.Item("Somma")
        End If
        RS.Close()

        'Nro Produzioni
        StringaComando = "Select Count(Indice) as Somma FROM TabellaSchedaProduzione "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroProd = RS.Item("Somma")
        End If
        RS.Close()

        'Nro lotti
        StringaComando = "Select Count(Indice) as Somma FROM TabellaLotti "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroLotti = RS.Item("Somma")
        End If
        RS.Close()

        'Commesse
        StringaComando = "Select Count(Indice) as Somma FROM TabellaCommesse "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroCommesse = RS.Item("Somma")
        End If
        RS.Close()

        'Automezzi Aziendali
        StringaComando = "Select Count(Indice) as Somma FROM TabellaAutomezziAziendali "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroAutoAziendali = RS.Item("Somma")
        End If
        RS.Close()

        'Solleciti Pagamenti Inviati
        StringaComando = "Select Count(Indice) as Somma FROM TabellaSollecitiPagamenti "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroSollecitiInviati = RS.Item("Somma")
        End If
        RS.Close()

        'Appuntamenti inseriti
        StringaComando = "Select Count(Indice) as Somma FROM TabellaAppuntamenti Where Tipo = 'Appuntamento' "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroAppuntamenti = RS.Item("Somma")
        End If
        RS.Close()

        'Interventi inseriti
        StringaComando = "Select Count(Indice) as Somma FROM TabellaSchedaAssistenza Where CodiceSchedaAssistenza = 'INT' "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroInterventi = RS.Item("Somma")
        End If
        RS.Close()

        'Riparazioni inserite
        StringaComando = "Select Count(Indice) as Somma FROM TabellaSchedaAssistenza Where CodiceSchedaAssistenza = 'RIP' "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroRiparazioni = RS.Item("Somma")
        End If
        RS.Close()

        'Pulsanti di banco inseriti
        StringaComando = "Select Count(Indice) as Somma FROM TabellaPulsantiBanco Where Codice <> 'ARTGEN' "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroPulsantiBanco = RS.Item("Somma")
        End If
        RS.Close()

        'Magazzini inseriti
        StringaComando = "Select Count(Indice) as Somma FROM TabellaMagazzini "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroMagazzini = RS.Item("Somma")
        End If
        RS.Close()

        'Utenti inseriti
        StringaComando = "Select Count(Indice) as Somma FROM TabellaUtenti "
        Comando.CommandText = StringaComando
        Comando.Connection = ConnessioneDB
        RS = Comando.ExecuteReader()
        If RS.HasRows = True Then
            RS.Read()
            NroUtenti = RS.Item("Somma")
        End If
        RS.Close()

        'Estrapolazione Variabili
        RisoSchermo = My.Computer.Screen.Bounds.Width & "x" & My.Computer.Screen.Bounds.Height
        SO = My.Computer.Info.OSFullName

        ' The licence state is reported as "Attiva" when g_Attivato is set and as "Demo"
        ' otherwise.
        If g_Attivato = True Then
            StatoLicenza = "Attiva"
        Else
            StatoLicenza = "Demo"
        End If

        ' By this point Stato can only be "Inserisci" or "Aggiorna", since "NonInserire" has
        ' already returned; Case Else would leave Query empty.
        Select Case Stato
            Case "Inserisci"
                'AZIONI DI INSERIMENTO
                Query = "INSERT INTO Statistiche (DataInserimento, DataAggiornamento, NomeSoftware, Versione, IDU, Provincia, SO, Risoluzione, SHD, TipoDatabase, DimensioneDatabase, CodiciDocumenti, NroDocumenti, DataUltimoDocumento, AgenteDiCommercio, LiberoProfessionista, DocumentiConRitenuta, NroClienti, NroFornitori, NroDipendenti, NroArticoli, NroInventari, NroRiBa, NroAgenti, NroDistintaBase, NroProduzioni, NroLotti, NroCommesse, NroAutomezziAziendali, NroSollecitiInviati, NroAppuntamenti, NroInterventi, NroRiparazioni, NroPulsantiBanco, NroMagazzini, NroUtenti, StatoLicenza, ScadenzaLicenza) VALUES ( "
                ' Now is concatenated as text, so its format follows the current culture; on a
                ' first insert, DataInserimento and DataAggiornamento get the same moment.
                Query = Query & "'" & Now & "',"
                Query = Query & "'" & Now & "',"
                Query += "'Sollerix',"
                Query = Query & "'" & g_Versione & "',"
                Query = Query & "'" & ConvertiInStringa(IDComputer) & "',"
                Query = Query & "'" & ConvertiInStringa(g_ProvinciaInseritaInConfigurazioni) & "',"
                Query = Query & "'" & ConvertiInStringa(SO) & "',"
                Query = Query & "'" & ConvertiInStringa(RisoSchermo) & "',"
                ' SHD holds whatever text ShowDriveInfo returns for drive C.
                Query = Query & "'" & ConvertiInStringa(ShowDriveInfo("c:\")) & "',"
                Query = Query & "'" & g_TipoDatabaseUtilizzato & "',"
                ' Only an Access database has its file size measured, through DimensioneFile on
                ' the configured path and name; any other type sends 0. Str writes the number with
                ' a period as the decimal separator and a leading space for positive values, which
                ' SQL accepts.
                If g_TipoDatabaseUtilizzato = "Access" Then
                    Query = Query & "" & Str(DimensioneFile(g_DBPercorso & "\" & g_DBNome, "dbms.mdb")) & ","
                Else
                    Query += "0,"
                End If
                Query = Query & "'" & ConvertiInStringa(CodiceDocumenti) & "',"
                Query = Query & "" & NumeroDocumenti & ","
                ' DateValue keeps only the date part of the latest document date; with no
                ' documents the column gets Null.
                If DataUltimoDocumento <> "" Then
                    Query = Query & "'" & DateValue(DataUltimoDocumento) & "',"
                Else
                    Query += "Null,"
                End If
                Query = Query & "'" & ConvertiInStringa(AbilitaEnasarco) & "',"
                Query = Query & "'" & ConvertiInStringa(AbilitaLibProfessionisti) & "',"
                Query = Query & "'" & ConvertiInStringa(AbilitaRitenuta) & "',"
                Query = Query & "" & NroClienti & ","
                Query = Query & "" & NroFornitori & ","
                Query = Query & "" & NroDipendenti & ","
                Query = Query & "" & NroArticoli & ","
                Query = Query & "" & NroInventari & ","
                Query = Query & "" & NroRiba & ","
                Query = Query & "" & NroAgenti & ","
                Query = Query & "" & NroDistintaBase & ","
                Query = Query & "" & NroProd & ","
                Query = Query & "" & NroLotti & ","
                Query = Query & "" & NroCommesse & ","
                Query = Query & "" & NroAutoAziendali & ","
                Query = Query & "" & NroSollecitiInviati & ","
                Query = Query & "" & NroAppuntamenti & ","
                Query = Query & "" & NroInterventi & ","
                Query = Query & "" & NroRiparazioni & ","
                Query = Query & "" & NroPulsantiBanco & ","
                Query = Query & "" & NroMagazzini & ","
                Query = Query & "" & NroUtenti & ","
                Query = Query & "'" & ConvertiInStringa(StatoLicenza) & "',"
                ' The expiry date is sent only when IsDateCris accepts g_DataScadenzaLicenzaInDB;
                ' anything else becomes Null, so the statement stays valid.
                If IsDateCris(g_DataScadenzaLicenzaInDB) = True Then
                    Query = Query & "'" & DateValue(g_DataScadenzaLicenzaInDB) & "'"
                Else
                    Query += "Null"
                End If
                ' Closes the VALUES list. No stray comma comes before it, because the last value
                ' is appended without one.
                Query += ")"
                'Fine Stringa di comando per inserimento

            Case "Aggiorna"
                ' The update leaves DataInserimento untouched, so the row keeps the date of its
                ' first insert. DataAggiornamento moves to now, and that is one of the two dates
                ' the daily check at the top compares.
                Query = "UPDATE Statistiche SET "
                Query = Query & "DataAggiornamento = '" & Now & "',"
                Query += "NomeSoftware = 'Sollerix',"
                Query = Query & "Versione = '" & g_Versione & "',"
                ' IDU is rewritten with the same value it is matched on in the WHERE clause, so
                ' the key does not change.
                Query = Query & "IDU = '" & ConvertiInStringa(IDComputer) & "',"
                Query = Query & "Provincia = '" & ConvertiInStringa(g_ProvinciaInseritaInConfigurazioni) & "',"
                Query = Query & "SO = '" & ConvertiInStringa(SO) & "',"
                Query = Query & "Risoluzione = '" & ConvertiInStringa(RisoSchermo) & "',"
                Query = Query & "SHD = '" & ConvertiInStringa(ShowDriveInfo("c:\")) & "',"
                Query = Query & "TipoDatabase = '" & g_TipoDatabaseUtilizzato & "',"
                If g_TipoDatabaseUtilizzato = "Access" Then
                    Query = Query & "DimensioneDatabase = " & Str(DimensioneFile(g_DBPercorso & "\" & g_DBNome, "dbms.mdb")) & ","
                Else
                    Query += "DimensioneDatabase =0,"
                End If
                Query = Query & "CodiciDocumenti = '" & ConvertiInStringa(CodiceDocumenti) & "',"
                Query = Query & "NroDocumenti = " & NumeroDocumenti & ","
                If DataUltimoDocumento <> "" Then
                    Query = Query & "DataUltimoDocumento = '" & DateValue(DataUltimoDocumento) & "',"
                Else
                    Query += "DataUltimoDocumento = Null,"
                End If
                Query = Query & "AgenteDiCommercio = '" & ConvertiInStringa(AbilitaEnasarco) & "',"
                Query = Query & "LiberoProfessionista = '" & ConvertiInStringa(AbilitaLibProfessionisti) & "',"
                Query = Query & "DocumentiConRitenuta = '" & ConvertiInStringa(AbilitaRitenuta) & "',"
                Query = Query & "NroClienti = " & NroClienti & ","
                Query = Query & "NroFornitori = " & NroFornitori & ","
                Query = Query & "NroDipendenti = " & NroDipendenti & ","
                Query = Query & "NroArticoli = " & NroArticoli & ","
                Query = Query & "NroInventari = " & NroInventari & ","
                Query = Query & "NroRiBa = " & NroRiba & ","
                Query = Query & "NroAgenti = " & NroAgenti & ","
                Query = Query & "NroDistintaBase = " & NroDistintaBase & ","
                Query = Query & "NroProduzioni = " & NroProd & ","
                Query = Query & "NroLotti = " & NroLotti & ","
                Query = Query & "NroCommesse = " & NroCommesse & ","
                Query = Query & "NroAutomezziAziendali = " & NroAutoAziendali & ","
                Query = Query & "NroSollecitiInviati = " & NroSollecitiInviati & ","
                Query = Query & "NroAppuntamenti = " & NroAppuntamenti & ","
                Query = Query & "NroInterventi = " & NroInterventi & ","
                Query = Query & "NroRiparazioni = " & NroRiparazioni & ","
                Query = Query & "NroPulsantiBanco = " & NroPulsantiBanco & ", "
                Query = Query & "NroMagazzini = " & NroMagazzini & ", "
                Query = Query & "NroUtenti = " & NroUtenti & ", "
                Query = Query & "StatoLicenza = '" & ConvertiInStringa(StatoLicenza) & "',"
                If IsDateCris(g_DataScadenzaLicenzaInDB) = True Then
                    Query = Query & "ScadenzaLicenza = '" & DateValue(g_DataScadenzaLicenzaInDB) & "'"
                Else
                    Query += "ScadenzaLicenza = Null"
                End If
                ' The WHERE clause limits the update to this installation's row; the leading space
                ' keeps it apart from the last SET item.
                Query = Query & " WHERE IDU = '" & ConvertiInStringa(IDComputer) & "' "
            Case Else
        End Select

        ' The command goes back to the remote connection for the write. A failing statement makes
        ' ExecuteNonQuery throw, which sends control to Err_ and skips the date registration
        ' below.
        Comando.CommandText = Query
        Comando.Connection = Connessione
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        'Registrazione invio statistiche
        ScriviVarString("F_InvioStatistiche", CStr(DateValue(Now.Date)))

        'Chiusura connessione
        Connessione.Close()
        ' Switches the error handler off before the normal exit. This path is reached only after
        ' the statistics row was written, today's date was passed to ScriviVarString under
        ' F_InvioStatistiche, and the remote connection was closed.
        On Error GoTo 0
        Exit Sub
Err_:
        ' Closes the reader only if one exists and is still open, since the error can arise before
        ' the first ExecuteReader or between queries. The remote connection is closed as well,
        ' while ConnessioneDB is not touched here.
        If Not RS Is Nothing AndAlso Not RS.IsClosed Then RS.Close()
        Connessione.Close()
    End Sub

#End Region
#End Region

End Module
