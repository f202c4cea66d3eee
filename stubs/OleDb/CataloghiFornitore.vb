' Stand-in for the vendor's own SQL Server catalogues (at IPServerPrincipaleSQL) that the program
' reaches through sqloledb: users and licences (DBUtenti), usage statistics (DBStatistiche),
' suggestions (DBSuggerimenti), published repair status (DBGestioneInterventi) and ads (eSollerix).
' When a connection opens one of them, its local file (JetSql.vb) gets each table it lacks, with
' only the columns the program reads and writes. They start empty, so the licence server knows no
' code, no packages and no Cloud Code; eSollerix alone gets the configuration row of a server
' whose ads service is on (no user is banned).

Namespace OleDb

    Friend Module CataloghiFornitore

        Private ReadOnly Tabelle As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase) From {
            {"DBUtenti", {
                "Licenze (Licenza nvarchar(50), RagioneSociale nvarchar(255), PartitaIva nvarchar(20), DataFattura datetime)",
                "PacchettiFE (Indice int IDENTITY(1,1) PRIMARY KEY, IDOrdineAssociato nvarchar(50), PartitaIva nvarchar(20), CodiceLicenza nvarchar(50), DataAcquisto datetime, " &
                    "TipoAcquisto nvarchar(50), DataInizioLicenza datetime, DataFineLicenza datetime, DocumentiAcquistati int, Attivo int)",
                "Attivazioni (WF_Login nvarchar(50), CloudCode nvarchar(50), Password nvarchar(100), IP nvarchar(50), NomeDB nvarchar(50), Scadenza nvarchar(20), Email nvarchar(255))",
                "Server (IP nvarchar(50), InManutenzione int)",
                "UtentiBloccati (WF_Login nvarchar(50), CausaBlocco nvarchar(255))",
                "Parametri (Indice int IDENTITY(1,1) PRIMARY KEY, TitoloMessaggio nvarchar(255), LinkTitoloMessaggio nvarchar(255), Messaggio nvarchar(max))",
                "PrivacyPolicy (PartitaIva nvarchar(20), CloudCode nvarchar(50), NomeDatabase nvarchar(255), AccettazionePrivacyPolicy int, AccettazioneTerminiECondizioni int, " &
                    "AccettazioneNominaResponsabile int, DataEOraAccettazionePrivacyPolicy nvarchar(30), DataEOraAccettazioneTerminiECondizioni nvarchar(30), DataEOraAccettazioneNominaResponsabile nvarchar(30))"}},
            {"DBStatistiche", {
                "Statistiche (DataInserimento datetime, DataAggiornamento datetime, NomeSoftware nvarchar(50), Versione nvarchar(50), IDU nvarchar(50), Provincia nvarchar(10), " &
                    "SO nvarchar(255), Risoluzione nvarchar(50), SHD nvarchar(255), TipoDatabase nvarchar(50), DimensioneDatabase float, CodiciDocumenti nvarchar(max), NroDocumenti int, " &
                    "DataUltimoDocumento datetime, AgenteDiCommercio nvarchar(10), LiberoProfessionista nvarchar(10), DocumentiConRitenuta nvarchar(10), NroClienti int, NroFornitori int, " &
                    "NroDipendenti int, NroArticoli int, NroInventari int, NroRiBa int, NroAgenti int, NroDistintaBase int, NroProduzioni int, NroLotti int, NroCommesse int, " &
                    "NroAutomezziAziendali int, NroSollecitiInviati int, NroAppuntamenti int, NroInterventi int, NroRiparazioni int, NroPulsantiBanco int, NroMagazzini int, NroUtenti int, " &
                    "StatoLicenza nvarchar(20), ScadenzaLicenza datetime)"}},
            {"DBSuggerimenti", {
                "Suggerimenti (Data nvarchar(20), RagioneSociale nvarchar(255), Provincia nvarchar(10), PartitaIva nvarchar(20), Tipo nvarchar(50), Suggerimento nvarchar(max))"}},
            {"DBGestioneInterventi", {
                "TabellaRiparazioni (DataPubblicazione datetime, DataAggiornamento datetime, CodiceLicenza nvarchar(50), PartitaIva nvarchar(20), IdWeb nvarchar(50), IndiceSchedaRiparazione int, " &
                    "DescrizioneArticolo nvarchar(255), RiparazioneEffettuata nvarchar(max), StatoRiparazione nvarchar(100), RagioneSociale nvarchar(255), Indirizzo nvarchar(255), Cap nvarchar(10), " &
                    "Comune nvarchar(100), Provincia nvarchar(10), Riga1 nvarchar(255), Riga2 nvarchar(255), Riga3 nvarchar(255), Email nvarchar(255), InviaEmail int, ColoraStatoVerde int, NomeDatabase nvarchar(255))"}},
            {"eSollerix", {
                "Inserzioni (Indice int IDENTITY(1,1) PRIMARY KEY, DataInserimento datetime, DataModifica datetime, Stato nvarchar(20), Offerta int, " &
                    "Condizioni nvarchar(100), RagioneSociale nvarchar(255), Indirizzo nvarchar(255), Cap nvarchar(10), Comune nvarchar(100), Provincia nvarchar(10), Regione nvarchar(50), " &
                    "PartitaIva nvarchar(20), TramiteTelefono int, TramiteEmail int, Telefono nvarchar(50), Web nvarchar(255), Email nvarchar(255), Categoria nvarchar(100), " &
                    "CodiceArticolo nvarchar(50), DescrizioneArticolo255 nvarchar(255), SpecificheArticolo nvarchar(max), NomeFileImmagine nvarchar(255), Imponibile int, Ivato int, " &
                    "PrezzoImponibile float, PrezzoIvato float, Prezzo float, CodiceIva nvarchar(20), ValoreIva float, TipoAttivita nvarchar(100), TipoVendita nvarchar(100), " &
                    "Facebook nvarchar(255), NomeFileImmagine2 nvarchar(255), NomeFileImmagine3 nvarchar(255), NomeFileImmagine4 nvarchar(255), NomeFileImmagine5 nvarchar(255), Click int)",
                "ConfigurazionieSollerix (Indice int IDENTITY(1,1) PRIMARY KEY, ServizioeSollerixAbilitato int, NumeroAnnunciInseriti int, DataUltimoAnnuncioInserito datetime)",
                "UtentiBannati (Indice int IDENTITY(1,1) PRIMARY KEY, PartitaIva nvarchar(20))"}}}

        ' The rows a table gets when it is made.
        Private ReadOnly Righe As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"ConfigurazionieSollerix", "INSERT INTO ConfigurazionieSollerix (ServizioeSollerixAbilitato, NumeroAnnunciInseriti) VALUES (1, 0)"}}

        ''' <summary>Called once the connection is open; does nothing for other catalogues or when the tables exist.</summary>
        Friend Sub Prepara(c As OleDbConnection)
            Dim Elenco As String() = Nothing
            ' Any other catalogue is left as it is: SQL Server would refuse to open a database it
            ' does not hold, but the connection here has already made an empty file for that name.
            If Not Tabelle.TryGetValue(c.Catalog, Elenco) Then Return
            For Each Tabella As String In Elenco
                Dim Nome As String = Tabella.Substring(0, Tabella.IndexOf(" "c))
                If JetSql.TableExists(c, Nome) Then Continue For
                Call New Global.OleDbCommand("CREATE TABLE " & Tabella, c).ExecuteNonQuery()
                Dim Riga As String = Nothing
                If Righe.TryGetValue(Nome, Riga) Then Call New Global.OleDbCommand(Riga, c).ExecuteNonQuery()
            Next
        End Sub

    End Module

End Namespace
