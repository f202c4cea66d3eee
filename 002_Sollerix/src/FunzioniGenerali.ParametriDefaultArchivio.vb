Partial Module FunzioniGenerali

    ''' <summary>
    ''' Fills an archive with default rows, one group of tables per section. ParametriDaInserire
    ''' names the section. The accepted names are "Documenti", "Configurazioni",
    ''' "DicitureDocumenti", "Conti", "UM", "Variabili", "Aliquote", "Pagamenti", "Magazzini",
    ''' "TabellaConfigurazioniMF", "TipologieDiarioPresenze" and "ConfigurazioniStampaEtichette".
    ''' "Tutti" runs all of them and then the final ordering of document types. Any other text only
    ''' opens and closes the connection. PercorsoArchivio is read only for an Access archive.
    ''' ConnessioneDaUsare "Generale" runs every statement on ConnessioneDB, which must already be
    ''' open. NonInserireConfigurazioni True skips the configuration row even under "Tutti".
    ''' </summary>
    Public Sub InserisciParametriDefaultArchivio(ByVal ParametriDaInserire As String, ByVal PercorsoArchivio As String, ByVal ConnessioneDaUsare As String, ByVal NonInserireConfigurazioni As Boolean)
        '-----------------------------------------------------------------------------------------
        ' ifnserisce i parametri di default nell'archivio messo in uso (per cominciare ad usare 
        ' l'archivio stesso senza generare errori di archivio incompleto) 
        '-----------------------------------------------------------------------------------------
        On Error GoTo Errore
        ' Cn is the connection this routine owns. It is opened once below and closed on each way
        ' out: the early return when document types already exist, the normal end, and the Errore
        ' block. Statements reach it only when ConnessioneDaUsare is not "Generale". Otherwise it
        ' is opened and closed without carrying any statement, and serves only to prove that the
        ' archive can be reached.
        Dim Cn As New OleDb.OleDbConnection
        ' One command object carries every statement of the routine: the two existence checks, all
        ' the INSERTs and the UPDATEs of the ordering step. Because it holds only one statement at
        ' a time, the ordering step reads its rows through CmdSecondaryCheck while this object
        ' issues the UPDATEs. A new section added anywhere can reuse it, as long as it sets both
        ' the text and the connection before executing.
        Dim Cmd As New OleDb.OleDbCommand
        ' Used only by the final ordering step, to hold the reader while Cmd issues the UPDATEs.
        Dim CmdSecondaryCheck As New OleDb.OleDbCommand
        ' Counter for the Ordinamento values assigned in the final step.
        Dim Indice As Integer
        ' rsAlias holds the rows of the ordering step: the Indice of each document type whose
        ' Ordinamento is still Null, read in Codice order. It is opened on CmdSecondaryCheck,
        ' stays open for the whole loop while Cmd writes the UPDATEs, and is closed once after the
        ' loop.
        Dim rsAlias As OleDb.OleDbDataReader
        ' Rs_Check serves the two existence checks, on TabellaTipiDiDocumenti and on
        ' TabellaConfigurazioni. Only HasRows is consulted and no row is ever fetched. Each check
        ' closes the reader on both branches before the connection carries another statement,
        ' because an open reader keeps that connection busy.
        Dim Rs_Check As OleDb.OleDbDataReader

        ' inizializza il generatore random
        Dim Randomico As New Random
        Randomize()
        ' Random() is seeded from the clock and used once, for the suffix of
        ' CodiceIdentificativoDB. Next(10000, 99999) excludes its upper bound, so the suffix runs
        ' from 10000 to 99998 and always has five digits.
        Randomico = New Random()

        ' Only these three values set a connection string. "Access" builds it from
        ' PercorsoArchivio; both SQL Server cases reuse g_StringaConnessioneDB and ignore
        ' PercorsoArchivio. Any other value leaves ConnectionString empty, so Open fails and the
        ' routine leaves through Errore before writing anything.
        Select Case g_TipoDatabaseUtilizzato

            Case "Access"
                ' The Jet 4.0 OLE DB provider exists only in 32-bit form, so the Access case works
                ' only in a 32-bit process. The archive is opened with a database password, and a
                ' file with a different password fails at Open.
                Cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & PercorsoArchivio & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER"
            ' The local SQL Server case reads g_StringaConnessioneDB at this moment. That global
            ' must already point at the archive to be filled when the routine is called, since
            ' PercorsoArchivio plays no part here.
            Case "SQLServerLocale"
                Cn.ConnectionString = g_StringaConnessioneDB
            ' The cloud case uses the same string as the local server. The SQL dialect is decided
            ' separately: only the ordering step at the end tests g_ArchivioinCloud and rewrites
            ' its query. Every other statement goes out exactly as written.
            Case "inCloud"
                Cn.ConnectionString = g_StringaConnessioneDB
        End Select

        ' Cn is opened in every case, even when ConnessioneDaUsare is "Generale" and no statement
        ' runs on it, so the archive must be reachable either way. A failure here ends the routine
        ' before anything is written.
        Cn.Open()

        ' documenti
        If ParametriDaInserire = "Documenti" Or ParametriDaInserire = "Tutti" Then
            ' Each section declares its own L_Comando inside its If block. The variable lives only
            ' within that section, so a later section always starts from a fresh string and cannot
            ' pick up a leftover statement.
            Dim L_Comando As String
            ' Only existence matters, so the query selects the key column alone, and rows with
            ' Indice 0 or below are ignored. Example: a table holding a single row with Indice 0
            ' returns no rows, HasRows is False, and the routine goes on to insert the defaults as
            ' if the table were empty.
            L_Comando = "Select Indice from TabellaTipiDiDocumenti where indice > 0 "
            Cmd.CommandText = L_Comando
            ' "Generale" sends the statement to the shared ConnessioneDB, which this routine never
            ' opens or closes; any other value sends it to Cn. The same test is repeated before
            ' every statement, so a change to this rule has to be made at each of them.
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            ' ExecuteReader runs the check on whichever connection was just chosen. The reader
            ' keeps that connection busy until it is closed, which is why both branches below
            ' close it before anything else runs.
            Rs_Check = Cmd.ExecuteReader
            ' Any document type with Indice above 0 means the archive is already set up, and the
            ' routine returns here rather than skipping only this section. Under "Tutti" this is
            ' the first check, so such an archive also gets no configuration row, VAT rates,
            ' payments or anything else. Only Cn is closed; ConnessioneDB, when in use, is left
            ' open for its owner.
            If Rs_Check.HasRows = True Then
                Rs_Check.Close()
                Cn.Close()
                ' Under "Documenti" or "Tutti" nothing after this point runs when document types
                ' already exist.
                Exit Sub
            End If
            ' With no document types present, the reader is closed and execution falls through.
            ' The document rows themselves are written much later, after DicitureDocumenti, Conti
            ' and UM. Under "Tutti", a failure in any of those three sections therefore leaves the
            ' archive without document types, and the next call passes this check again.
            Rs_Check.Close()
        End If

        ' configurazioni visto che sicuramente c'è tabellaconfigurazioni ma non è popolata
        If NonInserireConfigurazioni = False And (ParametriDaInserire = "Configurazioni" Or ParametriDaInserire = "Tutti") Then

            ' Local to this section, like the L_Comando of every other section.
            Dim L_Comando As String
            ' TabellaConfigurazioni must already exist; this section only adds its single row. It
            ' does so only when no row with Indice above 0 is present, so unlike the sections
            ' after it this one can run twice without adding a second row.
            L_Comando = "Select * from TabellaConfigurazioni where indice > 0 "
            ' The check uses Select * because only HasRows is read afterwards. The column list is
            ' never looked at, so adding columns to TabellaConfigurazioni does not affect this
            ' test.
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            ' The reader is opened on the same connection that the INSERT below will use, so the
            ' check and the insert always look at the same archive.
            Rs_Check = Cmd.ExecuteReader

            ' HasRows True means some row with Indice above 0 already exists. The branch only
            ' closes the reader and writes nothing, so existing configuration values are never
            ' overwritten by the defaults.
            If Rs_Check.HasRows = True Then
                Rs_Check.Close()
            Else
                ' The reader must be closed here, before the INSERT below runs on the same
                ' connection.
                Rs_Check.Close()
                ' The values are positional and must match the 94 columns above in order and
                ' number. The email text doubles its apostrophe ('') so it stays inside the SQL
                ' literal. The company fields start as visible prompts ending in '...'. This
                ' literal ends with DecimaliValuta = 2 followed by an opening quote. That quote
                ' belongs to DataCreazioneDatabase, whose value and closing quote come from the
                ' next statement.
                L_Comando = "INSERT INTO TabellaConfigurazioni (RagioneSociale, Indirizzo, Cap, Comune, Provincia, PIva, CodiceFiscale, Nazione, Riga1, Riga2, Riga3, PasswordProgramma, VisualizzaIntestazioneInStampa, VisualizzaLogoInStampa, VisualizzaLogoInDocumenti, NomeCampo1, NomeCampo2, NomeCampo3, NomeCampo4, NomeCampo5, NomeCampo6, NomeCampo7, NomeCampo8, NomeCampo9, NomeCampo1Articoli, NomeCampo2Articoli, NomeCampo3Articoli, NomeCampo4Articoli, DecimaliPrezzo, DecimaliQta, ColoreLineaIntestazioneR, ColoreLineaIntestazioneG, ColoreLineaIntestazioneB, RitenutaAccontoProposta, VisualizzaLineaInStampa, DimensioneCarattereRagioneSocialeInStampa, NumeroCopieStampaDocumento, [TestoPredefinitoEmail], StampantePredefinita, RagioneSocialeInCorsivo, RigheInCorsivo, DimensioneCarattereRigheInStampa, RigheGrassetto, RagioneSocialeGrassetto, FontRagioneSociale, FontRighe, ColoreRagioneSocialeR, ColoreRagioneSocialeG, ColoreRagioneSocialeB, ColoreRigheR, ColoreRigheG, ColoreRigheB, VisualizzaImmagineFinePaginaInDocumenti, SuperataDemo, DecimaliValuta, DataCreazioneDatabase, DomandaRecuperoPassword, RispostaRecuperoPassword, SuggerimentoRecuperoPassword, FormatoNumerazioneDocumenti, NomeCodiceIdentificativoArticolo, DataIDU, DataUltimaConnessioneInternet, ContatoreAvvisoAggiornamento, CodiceIdentificativoDB, DataInizioPrimaNota, PredefinitoAcquisto, PredefinitoAcquistoIvato, PredefinitoVendita1, PredefinitoVendita1Ivato, PredefinitoVendita2, PredefinitoVendita2Ivato, PredefinitoVendita3, PredefinitoVendita3Ivato, PredefinitoVendita4, PredefinitoVendita4Ivato, PredefinitoVendita5, PredefinitoVendita5Ivato, DimensioneCarattereRigheDocumento, DimensioneCarattereOggettoModelloSemplificato, DimensioneCarattereDescrizioneModelloSemplificato, SezioneTotaliInMinuscolo, PercentualeCalcoloRitenutaProposta, ImportoMinimoLiquidazioneIva, IvaPerCassa, PercentualeRivalsaINPS, PercentualeContributoCassaPrevidenziale, CodiceRigaRivalsaINPS, CodiceRigaContributoCassaPrevidenziale,TipoCassaFatturaPA, AggiornaAutomaticamentePrezziArticoliComposti, DecimaliPrezzoIngresso, DecimaliQtaIngresso, AbilitaGestioneEnasarco) VALUES ('Ragione Sociale...', 'Indirizzo...', 'Cap...', 'Comune...', '', 'P.Iva...', 'Cod.Fisc...', 'Italia', 'Telefono ...', 'Web ...', 'Email ...', '', '0', '0', '0', 'Campo 1:', 'Campo 2:', 'Campo 3:', 'Campo 4:', 'Campo 5:', 'Campo 6:', 'Campo 7:', 'Campo 8:', 'Campo 9:','Campo 1:', 'Campo 2:', 'Campo 3:', 'Campo 4:', 2, 2, 0, 0, 192, 4, 1, 16, 1, '(Testo predefinito dell''email configurabile in File -> Configurazioni...)', '', 0, 0, 9, 0, 1, 'Arial', 'Arial',0,0,0,0,0,0,0,0,2,'"
                ' DateValue drops the time, so concatenating it gives only the date, written in
                ' the current culture's short format: day first under Italian settings, month
                ' first under US settings. The database must read the text in the same order or
                ' the insert fails and the routine ends through Errore. The two fixed dates, for
                ' DataIDU and DataUltimaConnessioneInternet, have equal day and month, so they
                ' parse to the same day under either order. CodiceIdentificativoDB is the text
                ' ShowDriveInfo returns for drive c:, regardless of where PercorsoArchivio points,
                ' then "W", then the five-digit random number. The date after it is
                ' DataInizioPrimaNota, the day the archive is created.
                L_Comando = L_Comando & DateValue(Now.Date) & "','','','','N.ro', 'Seriale', '" _
                    & DateValue("01/01/2013") & "', '" _
                    & DateValue("01/01/2013") & "',1, '" _
                    & ShowDriveInfo("c:\") & "W" & Randomico.Next(10000, 99999) & "','" _
                    & DateValue(Now.Date) & "',1,0,1,0,1,0,1,0,1,0,1,0,9,9,9,1,100,25.82,0,4,4,'#RI','#CC','',0,6,6,0)"

                ' How the tail of the statement maps to columns. The six 1,0 pairs are
                ' PredefinitoAcquisto and PredefinitoVendita1 to 5, each with its Ivato flag at 0.
                ' The three 9s are the document and simplified-model font sizes, 1 is
                ' SezioneTotaliInMinuscolo and 100 is PercentualeCalcoloRitenutaProposta. 25.82 is
                ' ImportoMinimoLiquidazioneIva; it is written with a dot inside the SQL text, not
                ' formatted from a number, so the system decimal separator cannot change it. 4 and
                ' 4 are the INPS and cassa percentages, followed by their row codes '#RI' and
                ' '#CC'. Incoming documents get 6 price and quantity decimals against 2 for
                ' outgoing ones.
                Cmd.CommandText = L_Comando
                ' The INSERT goes to the same connection as the check above, so a "Generale" call
                ' checks and writes ConnessioneDB, and any other call checks and writes Cn.
                If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
                ' The whole configuration row is written by this one statement. If it fails, for
                ' instance because the database reads the date text in a different order,
                ' TabellaConfigurazioni stays empty and the routine leaves through Errore. A later
                ' call then finds no row and tries the insert again from the start.
                Cmd.ExecuteNonQuery()
                ' Every statement in this routine sets CommandText and Connection again before it
                ' runs, so nothing carries over from one statement to the next on the shared Cmd.
                Cmd.Dispose()

            End If

        End If

        ' dicituredocumenti
        If ParametriDaInserire = "DicitureDocumenti" Or ParametriDaInserire = "Tutti" Then
            ' Local to the wording section.
            Dim L_Comando As String
            ' This section and every section after it inserts without looking for existing rows.
            ' Run a second time, a section adds the same rows again. Where a table rejects the
            ' duplicate, the first rejected insert ends the routine through Errore and every later
            ' section is skipped.
            L_Comando = "INSERT INTO TabellaDicitureDocumenti (Codice, Dicitura, Attiva) VALUES ('ED','Iva ad esigibilità differita ex art. 7, D.L. 185/2008',1)"
            ' Four wordings are written, with Codice ED, CM, RC and SPL. All are inserted with
            ' Attiva 1, so each is available as soon as the archive is set up. Codice is the short
            ' key, and Dicitura is the full sentence meant for printing.
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' The apostrophes in dell’articolo and in the wordings below are the typographic ’,
            ' not ', so they need no doubling. A plain apostrophe typed here would end the SQL
            ' literal early and break the statement.
            L_Comando = "INSERT INTO TabellaDicitureDocumenti (Codice, Dicitura, Attiva) VALUES ('CM','Operazione effettuata ai sensi dell’articolo 1, comma 100, della legge finanziaria per il 2008',1)"
            ' CM quotes article 1, comma 100 of the 2008 finance law. The text is stored whole,
            ' including the typographic apostrophe, so the printed wording matches the literal
            ' exactly.
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' RC carries the reverse-charge wording citing art. 17 comma 6 of D.P.R. 633/1972. The
            ' IVA code E17 inserted later cites the same article in its DicituraInStampa, but no
            ' key in this routine links the two rows.
            L_Comando = "INSERT INTO TabellaDicitureDocumenti (Codice, Dicitura, Attiva) VALUES ('RC','Operazione senza addebito d’imposta soggetto a regime reverse charge ai sensi dell’art.17 comma 6 D.P.R. 633/1972',1)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' SPL cites art. 17-ter of D.P.R. 633/1972 and is the last of the four wordings. Each
            ' statement is sent separately, so a failure here leaves ED, CM and RC already
            ' written.
            L_Comando = "INSERT INTO TabellaDicitureDocumenti (Codice, Dicitura, Attiva) VALUES ('SPL','Iva da versare a cura del cessionario o committente ai sensi dell’art. 17-ter del D.P.R. n. 633/1972',1)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        ' conti
        If ParametriDaInserire = "Conti" Or ParametriDaInserire = "Tutti" Then
            ' Local to the account section.
            Dim L_Comando As String
            ' The account names act as the link: every TabellaPagamenti row below names its
            ' account by the text 'Banca' or 'Cassa' in Conto. Renaming an account here means
            ' changing those rows too. No payment row uses 'Fuori Cassa'. SaldoIniziale and
            ' DataSaldo start as Null, not as zero.
            L_Comando = "INSERT INTO TabellaContiPrimaNota (Conto, SaldoIniziale, DataSaldo) VALUES ('Cassa', Null, Null)"
            ' Three accounts are written, in the order Cassa, Banca, Fuori Cassa. Each statement
            ' names only Conto, SaldoIniziale and DataSaldo. No other column of
            ' TabellaContiPrimaNota is given a value here.
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' 'Banca' is the Conto named by every bank-transfer and Ri.Ba. payment inserted later:
            ' codes '01' to '29' and '33'. Codes '30' to '32' name 'Cassa'.
            L_Comando = "INSERT INTO TabellaContiPrimaNota (Conto, SaldoIniziale, DataSaldo) VALUES ('Banca', Null, Null)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' 'Fuori Cassa' contains a space. Any lookup by account name has to use the same
            ' spelling and spacing.
            L_Comando = "INSERT INTO TabellaContiPrimaNota (Conto, SaldoIniziale, DataSaldo) VALUES ('Fuori Cassa', Null, Null)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        ' um
        If ParametriDaInserire = "UM" Or ParametriDaInserire = "Tutti" Then
            ' Local to the unit-of-measure section.
            Dim L_Comando As String
            ' Codice is two-digit text, so '01' to '09' sort in numeric order only because of the
            ' leading zero; a tenth unit needs '10'.
            L_Comando = "INSERT INTO TabellaUM (Codice, UM, Annotazioni, Attiva) VALUES ('01','pz','Pezzi',1)"
            ' Nine units are inserted, '01' to '09', all with Attiva 1. UM holds the short symbol
            ' and Annotazioni the full name; for '01' these are 'pz' and 'Pezzi'.
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' 'nr' (Numero) is a second counting unit beside 'pz', under its own code. The two are
            ' separate rows with no link between them.
            L_Comando = "INSERT INTO TabellaUM (Codice, UM, Annotazioni, Attiva) VALUES ('02','nr','Numero',1)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' '03' is 'ore', a time unit. The list mixes counts, time, mass, length, area and
            ' volume, each as an independent row.
            L_Comando = "INSERT INTO TabellaUM (Codice, UM, Annotazioni, Attiva) VALUES ('03','ore','Ore',1)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' Mass comes in two units, '04' kg and '05' g. No conversion factor is stored, so each
            ' unit stands alone.
            L_Comando = "INSERT INTO TabellaUM (Codice, UM, Annotazioni, Attiva) VALUES ('04','kg','Chilogrammi',1)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            L_Comando = "INSERT INTO TabellaUM (Codice, UM, Annotazioni, Attiva) VALUES ('05','g','Grammi',1)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' Length and area follow: '06' m, '07' mq and '08' cm. As with mass, the table holds
            ' no relation between metres and centimetres.
            L_Comando = "INSERT INTO TabellaUM (Codice, UM, Annotazioni, Attiva) VALUES ('06','m','Metri',1)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            L_Comando = "INSERT INTO TabellaUM (Codice, UM, Annotazioni, Attiva) VALUES ('07','mq','Metri quadri',1)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            L_Comando = "INSERT INTO TabellaUM (Codice, UM, Annotazioni, Attiva) VALUES ('08','cm','Centimetri',1)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' '09' l (Litri) is the last unit written.
            L_Comando = "INSERT INTO TabellaUM (Codice, UM, Annotazioni, Attiva) VALUES ('09','l','Litri',1)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        ' documenti
        If ParametriDaInserire = "Documenti" Or ParametriDaInserire = "Tutti" Then
            ' Local to the document section. The same variable holds each INSERT in turn. Every
            ' statement starts with a plain assignment rather than a concatenation, so nothing of
            ' the previous statement survives into the next.
            Dim L_Comando As String

            ' Each document type is written as a pair: a TabellaTipiDiDocumenti row keyed by
            ' Codice, then a TabellaParametriDocumenti row whose CodiceDocumentoAssociato repeats
            ' the same code. The F_Documenti_ListinoInUso variables further down also carry some
            ' codes in their names, so a code change has to be made in all of these places.
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            ' VALUES follows the closing parenthesis of the column list with no space between
            ' them. The parenthesis already ends the token, so the statement parses the same way.
            ' Every TabellaTipiDiDocumenti insert below joins the two parts this way.
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'FA' is the key that the TabellaParametriDocumenti row below repeats in
            ' CodiceDocumentoAssociato.
            L_Comando = L_Comando & "'FA',"
            ' Documento is the readable name, and it is not unique. FA and FA-DDT are both
            ' 'Fattura', and each B copy repeats the name of its main type.
            L_Comando = L_Comando & "'Fattura',"
            ' Serie is '' for every main series. Only FA/B, FAA/B and NC/B use '/ B'.
            L_Comando = L_Comando & "'',"
            ' Gruppo 'Fatturazione' is shared by FA, FA-DDT, FAA, NC, FAS and NCS. The B copies
            ' use 'Fatturazione/B', and FAF and FAF-DDT use 'Fattura Fornitore'.
            L_Comando = L_Comando & "'Fatturazione',"
            ' ModelloDocumento 'Standard', the value used on every type here except OFT.
            L_Comando = L_Comando & "'Standard',"
            ' Attivo 1. Among the types this routine inserts, only the three B copies pass 0.
            L_Comando = L_Comando & "1,"
            ' FA is the only type inserted with Predefinito 1; every other type passes 0.
            L_Comando = L_Comando & "1,"
            ' FormatoStampa is 'A4 - Completo' on every type this routine inserts, sale and
            ' purchase alike.
            L_Comando = L_Comando & "'A4 - Completo',"
            ' RegistroIva 'Vendite' puts FA on the sales register. FAF, FAF-DDT and NCF use
            ' 'Acquisti', BA uses 'Corrispettivi', and every other type passes ''.
            L_Comando = L_Comando & "'Vendite',"
            ' The electronic-invoice type is stored as code and label in one string. FAA and the B
            ' copies also use 'TD01 - Fattura'; FA-DDT uses TD24, NC TD04, FAS TD07 and NCS TD08.
            ' Every type not on the 'Vendite' register leaves this field ''.
            L_Comando = L_Comando & "'TD01 - Fattura',"
            ' Ordinamento 1, the lowest value given to any sale type. The values passed for the
            ' others are: FA-DDT 2, FA/B 2, FAA 4, FAA/B 5, NC 7, NC/B 8, FAP 10, BA 12, PR 13,
            ' OFT 14, DDT 15, OC 16, OF 17, DC 18, DS 19, FAS 40 and NCS 41.
            L_Comando = L_Comando & "1"
            ' Closes the VALUES list: eleven values for the eleven columns named above.
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            ' The type row is written before its parameter row. If this insert fails, the routine
            ' ends through Errore before the parameter row is attempted, so no parameter row
            ' exists without its type.
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' The values below follow this column list one for one. First comes the code, then the
            ' fourteen numeric flags: DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi,
            ' CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino,
            ' OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori,
            ' Destinazione, Evaso, and the string Tipologia. Next come Annotazioni, the end
            ' message and its flag, the signature wording and its flag, the six Aggiorna flags,
            ' the six markup percentages and the six markup prices. After those come
            ' VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo and the
            ' string SezioneTotaliInStampa. The last four are EsportazioneXML, Lotti,
            ' CreaAutomaticamenteLotto and InserisciCodiceArticoloFornitore. Every document type
            ' repeats this layout, so a new column needs one value at the same position in each of
            ' them.
            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'FA' again, now as CodiceDocumentoAssociato. This text must match the Codice written
            ' in the type row above for the two rows to belong together.
            L_Comando = L_Comando & "'FA', "
            ' DocumentoACliente 1, with DocumentoAFornitore 0 and DocumentoDaTerzi 0 on the next
            ' two lines, marks FA as addressed to a customer.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' CaricaMagazzino 0. The stock effect of FA comes only from ScaricaMagazzino after it.
            L_Comando = L_Comando & "0, "
            ' ScaricaMagazzino 1: the invoice itself takes goods out of stock, which is the case
            ' FA-DDT exists to avoid.
            L_Comando = L_Comando & "1, "
            ' ImpegnaMagazzino 0, followed by OrdinaDaClienteMagazzino 0 and
            ' OrdinaAFornitoreMagazzino 0. ImpegnaMagazzino is 0 on every type this routine
            ' inserts.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' CreaDebito 0. FA opens a credit rather than a debt, as the value after it shows.
            L_Comando = L_Comando & "0, "
            ' CreaCredito 1. The customer credit notes NC and NCS swap it for CreaDebito, and
            ' ScaricaMagazzino for CaricaMagazzino.
            L_Comando = L_Comando & "1, "
            ' DatiAccompagnatori 0, so FA carries no transport data block.
            L_Comando = L_Comando & "0, "
            ' Destinazione 1. Among the types inserted here, only FAF-DDT, DC, FAF, DDTF, DS and
            ' BA pass 0.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            ' 'Fattura' is also the Tipologia of FA-DDT, FA/B, FAA, FAA/B, NC, NC/B, FAS, NCS, BA
            ' and the supplier invoices and credit note. The value alone does not identify FA;
            ' only the code does.
            L_Comando = L_Comando & "'Fattura', "
            ' Annotazioni ''. Only FA-DDT and FAF-DDT fill this field, each with a note on how it
            ' differs from FA or FAF.
            L_Comando = L_Comando & "'', "
            ' MessaggioFineDocumento '', and AbilitaMessaggioFineDocumento 0 on the next line.
            ' Every type this routine inserts leaves the end message empty and disabled.
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            ' DicituraFirmaFineDocumento '' with AbilitaFirmaFineDocumento 0, so FA prints no
            ' signature line. Among the types inserted here, only PR, OC and OFT enable one.
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            ' AggiornaAcquisto opens a run of eighteen zeros that ends at PrezzoRicaricoVendita5.
            ' The run holds six Aggiorna flags, six PercentualeRicarico values and six
            ' PrezzoRicarico values, so FA updates no price and applies no markup.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' PercentualeRicaricoAcquisto, the first of the six markup percentages. All six are 0
            ' on every type this routine inserts.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' PrezzoRicaricoAcquisto, the first of the six markup prices. These are also 0 on
            ' every type here.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' VenditaAlBanco 0.
            L_Comando = L_Comando & "0, "
            ' Agente 1. Among the types inserted here, the ones that set it are FA, FA-DDT, FA/B,
            ' FAA, FAA/B, NC, NC/B and NCS. FAS and every other type pass 0.
            L_Comando = L_Comando & "1, "
            ' Seriali 1. Among the types inserted here, FAP, FA-DDT, FAF-DDT, PR, OC, OF and OFT
            ' pass 0 instead.
            L_Comando = L_Comando & "1, "
            ' CreaAutomaticamenteAnagraficaArticolo 0, the value used on every type this routine
            ' inserts.
            L_Comando = L_Comando & "0, "
            ' SezioneTotaliInStampa 'Standard'. OFT, FAS and NCS use 'Semplificato'.
            L_Comando = L_Comando & "'Standard', "
            ' EsportazioneXML 1. Among the sale types inserted here, FA, FA-DDT, FAA, NC, FAS and
            ' NCS set it. The B copies FA/B, FAA/B and NC/B leave it at 0.
            L_Comando = L_Comando & "1, "
            ' Lotti 0, then CreaAutomaticamenteLotto 0. Both are 0 on every type inserted here.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' InserisciCodiceArticoloFornitore 0, the last of the 47 values.
            L_Comando = L_Comando & "0 "
            ' Closes the parameter row. A missing or extra value anywhere in the list breaks the
            ' match with the 47 columns, so the INSERT fails and the routine ends through Errore
            ' with FA's type row already written.
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            'Preventivo
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' FAP leaves Gruppo, RegistroIva and TipoDocumentoFatturaElettronica empty, unlike FA,
            ' so it sits outside the sales register. Its Ordinamento is 10.
            L_Comando = L_Comando & "'FAP',"
            ' Documento 'Fattura Proforma'.
            L_Comando = L_Comando & "'Fattura Proforma',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            ' Predefinito 0, as on every type after FA.
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "10"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'FAP' links this parameter row to the type row just written.
            L_Comando = L_Comando & "'FAP', "
            ' DocumentoACliente 1. Like FA, the proforma is addressed to a customer.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Every stock and credit flag of FAP is 0 and its Tipologia is 'Preventivo'. A
            ' proforma moves no goods and opens no credit, even though its code starts like FA.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Destinazione 1, the same as FA.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            ' Tipologia 'Preventivo', which FAP shares with PR and OFT. Those three types have the
            ' same Tipologia even though their codes and names differ.
            L_Comando = L_Comando & "'Preventivo', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            ' AbilitaFirmaFineDocumento 0. PR and OFT, the other 'Preventivo' types, both enable
            ' their signature line.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Agente 0, and Seriali 0 on the next line. On these two FAP differs from FA, which
            ' sets both.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            ' EsportazioneXML 0, so FAP is left out of the types that FA belongs to for this flag.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            'DDT
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Documento is 'Fattura', the same text as FA. The two rows differ in Codice, in
            ' TipoDocumentoFatturaElettronica (TD24 here) and in the stock flag of the parameter
            ' row.
            L_Comando = L_Comando & "'FA-DDT',"
            ' Same Documento text as FA, so anything that picks a type by this name would find two
            ' rows.
            L_Comando = L_Comando & "'Fattura',"
            L_Comando = L_Comando & "'',"
            ' Gruppo 'Fatturazione', the same group as FA.
            L_Comando = L_Comando & "'Fatturazione',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            ' Predefinito 0.
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'Vendite',"
            ' The TD24 label cites art. 21, c.4, lett. a), the deferred invoice. Code and
            ' description are kept in one string, the same form used by TD01, TD04, TD07 and TD08.
            L_Comando = L_Comando & "'TD24 - Fattura differita art. 21, c.4, lett. a)',"
            ' Ordinamento 2, the same value that FA/B passes further down.
            L_Comando = L_Comando & "2"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'FA-DDT' links this parameter row to its type row. The hyphen is part of the key
            ' text.
            L_Comando = L_Comando & "'FA-DDT', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' ScaricaMagazzino 0 is the one flag that separates FA-DDT from FA. As the Annotazioni
            ' below says, the D.D.T. being invoiced already took the goods out of stock (DDT sets
            ' ScaricaMagazzino 1), so unloading again would count them twice.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' CreaCredito 1. The deferred invoice still opens the customer credit. In the flags
            ' only ScaricaMagazzino separates it from FA.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Fattura', "
            ' Annotazioni holds the explanation in Italian. The text contains no plain apostrophe,
            ' so nothing in it needs doubling to stay inside the SQL literal.
            L_Comando = L_Comando & "'Come fattura (FA) solo che non scarica il magazzino, da utilizzare ad esempio quando si trasforma un D.D.T. in Fattura (avendo già scaricato il magazzino il D.D.T.)', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Agente 1, then Seriali 0. Here FA-DDT departs from FA, which passes Seriali 1.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            ' Fatture da Fornitore
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, OrdinamentoIngresso)"
            ' This row fills OrdinamentoIngresso, not Ordinamento, as do FAF, DDTF and NCF further
            ' down. Their Ordinamento stays Null here and gets a value only from the ordering step
            ' at the end of the routine, which runs under "Tutti" alone.
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'FAF-DDT'. The same text, hyphen included, ends the variable name
            ' F_Documenti_ListinoInUsoFAF-DDT inserted later.
            L_Comando = L_Comando & "'FAF-DDT',"
            ' Documento 'Fattura da Fornitore', the same name FAF uses.
            L_Comando = L_Comando & "'Fattura da Fornitore',"
            L_Comando = L_Comando & "'',"
            ' Gruppo 'Fattura Fornitore'. Only FAF-DDT and FAF are in it.
            L_Comando = L_Comando & "'Fattura Fornitore',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            ' RegistroIva 'Acquisti', shared with FAF and NCF.
            L_Comando = L_Comando & "'Acquisti',"
            ' TipoDocumentoFatturaElettronica is '' here and on every other type not on the
            ' 'Vendite' register.
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "2"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'FAF-DDT' links this parameter row to its type row.
            L_Comando = L_Comando & "'FAF-DDT', "
            ' DocumentoACliente 0, with DocumentoAFornitore 1 and DocumentoDaTerzi 1 on the next
            ' two lines. Among the types inserted here, DocumentoDaTerzi is 1 only on FAF-DDT,
            ' FAF, DDTF and NCF.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            ' CaricaMagazzino 0. As the Annotazioni below says, the supplier D.D.T. entered
            ' earlier already loaded the goods; DDTF sets CaricaMagazzino 1 for that step. FAF,
            ' for invoices with no prior D.D.T., sets it to 1.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' CreaDebito 1: a supplier invoice is the mirror of CreaCredito on the sale invoices.
            L_Comando = L_Comando & "1, "
            ' CreaCredito 0, with DatiAccompagnatori, Destinazione and Evaso after it also 0.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Fattura', "
            ' The Annotazioni text contains an accented è but no plain apostrophe, so the literal
            ' needs no escaping.
            L_Comando = L_Comando & "'Come fattura da fornitore (FAF) solo che non carica il magazzino, da utilizzare ad esempio quando si carica una fattura da fornitore ma in precedenza è già stato creato il DDT da fornitore che ha caricato il magazzino', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            ' AggiornaAcquisto 1 is set only on the supplier invoices FAF-DDT and FAF among the
            ' types inserted here. Every markup percentage and price after it is 0.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Agente 0, then Seriali 0. FAF, which loads stock itself, passes Seriali 1 in the
            ' same position.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            ' EsportazioneXML 0, the value used on every purchase-side type.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            ' Fatture B
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'FA/B'. The slash is part of the key, and the parameter row below repeats it
            ' exactly.
            L_Comando = L_Comando & "'FA/B',"
            ' Documento 'Fattura', the same as FA. Within this row, Serie and Gruppo are what tell
            ' the two apart.
            L_Comando = L_Comando & "'Fattura',"
            ' Serie '/ B' and Gruppo 'Fatturazione/B' keep this second series apart from FA. The
            ' row is inserted with Attivo 0, so the series exists but stays off until it is
            ' enabled. FAA/B and NC/B follow the same pattern.
            L_Comando = L_Comando & "'/ B',"
            L_Comando = L_Comando & "'Fatturazione/B',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'Vendite',"
            ' The same TD01 code as FA.
            L_Comando = L_Comando & "'TD01 - Fattura',"
            ' Ordinamento 2.
            L_Comando = L_Comando & "2"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'FA/B' links this parameter row to its type row.
            L_Comando = L_Comando & "'FA/B', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' ScaricaMagazzino 1, and CreaCredito 1 five values later. These are the same stock
            ' and credit flags as FA.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Fattura', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Agente 1, then Seriali 1, as on FA.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            ' EsportazioneXML 0. This is the only value in the parameter row where FA/B differs
            ' from FA.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            'Fatture Accompagnatorie
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'FAA'.
            L_Comando = L_Comando & "'FAA',"
            ' Documento 'Fattura Accompagnatoria', repeated by FAA/B.
            L_Comando = L_Comando & "'Fattura Accompagnatoria',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'Fatturazione',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'Vendite',"
            L_Comando = L_Comando & "'TD01 - Fattura',"
            ' Ordinamento 4.
            L_Comando = L_Comando & "4"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'FAA' links this parameter row to its type row.
            L_Comando = L_Comando & "'FAA', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' ScaricaMagazzino 1. Like FA, the accompanying invoice takes the goods out of stock
            ' itself.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            ' DatiAccompagnatori 1 is what sets FAA apart from FA in this row. Among the types
            ' inserted here, only FAA/B and DDT share it.
            L_Comando = L_Comando & "1, "
            ' Destinazione 1.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Fattura', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Agente 1, then Seriali 1, as on FA.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            ' EsportazioneXML 1, as on FA.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            'Fatture Accompagnatorie B
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'FAA/B'.
            L_Comando = L_Comando & "'FAA/B',"
            L_Comando = L_Comando & "'Fattura Accompagnatoria',"
            L_Comando = L_Comando & "'/ B',"
            L_Comando = L_Comando & "'Fatturazione/B',"
            L_Comando = L_Comando & "'Standard',"
            ' Attivo 0, as on the other B copies.
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'Vendite',"
            L_Comando = L_Comando & "'TD01 - Fattura',"
            ' Ordinamento 5, directly after FAA's 4.
            L_Comando = L_Comando & "5"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'FAA/B' links this parameter row to its type row.
            L_Comando = L_Comando & "'FAA/B', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            ' The flag list of FAA/B matches FAA value for value. The one difference in the whole
            ' row is EsportazioneXML further down.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Fattura', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            ' EsportazioneXML 0. FAA, its main series, passes 1.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            'Note di Credito
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'NC'.
            L_Comando = L_Comando & "'NC',"
            ' Documento 'Nota di Credito', repeated by NC/B.
            L_Comando = L_Comando & "'Nota di Credito',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'Fatturazione',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'Vendite',"
            ' TD04, the credit-note code, which NC/B also uses.
            L_Comando = L_Comando & "'TD04 - Nota di credito',"
            ' Ordinamento 7.
            L_Comando = L_Comando & "7"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'NC' links this parameter row to its type row.
            L_Comando = L_Comando & "'NC', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' CaricaMagazzino 1 here, and CreaDebito 1 further on. The customer credit note
            ' reverses FA: goods come back into stock, and a debt offsets the credit FA opened.
            ' NC/B and NCS carry the same flags.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Destinazione 1, as on FA.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Fattura', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Agente 1, then Seriali 1, the same as FA.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            ' EsportazioneXML 1.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            'Note di Credito B
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'NC/B'.
            L_Comando = L_Comando & "'NC/B',"
            L_Comando = L_Comando & "'Nota di Credito',"
            L_Comando = L_Comando & "'/ B',"
            L_Comando = L_Comando & "'Fatturazione/B',"
            L_Comando = L_Comando & "'Standard',"
            ' Attivo 0.
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'Vendite',"
            L_Comando = L_Comando & "'TD04 - Nota di credito',"
            ' Ordinamento 8.
            L_Comando = L_Comando & "8"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'NC/B' links this parameter row to its type row.
            L_Comando = L_Comando & "'NC/B', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' CaricaMagazzino 1. The flag list of NC/B matches NC value for value.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Fattura', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            ' EsportazioneXML 0. This is the only value where NC/B differs from NC.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            'Preventivi
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'PR'.
            L_Comando = L_Comando & "'PR',"
            ' Documento 'Preventivo', the same text as the Tipologia used below.
            L_Comando = L_Comando & "'Preventivo',"
            L_Comando = L_Comando & "'',"
            ' Gruppo '', like every type not in an invoicing group.
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            ' RegistroIva '', so PR is kept off every VAT register.
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            ' Ordinamento 13.
            L_Comando = L_Comando & "13"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'PR' links this parameter row to its type row.
            L_Comando = L_Comando & "'PR', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' ScaricaMagazzino 0. With CreaDebito and CreaCredito also 0 a few values later, a
            ' quote moves no stock and opens no debt or credit.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Destinazione 1.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            ' Tipologia 'Preventivo', shared with FAP and OFT.
            L_Comando = L_Comando & "'Preventivo', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            ' DicituraFirmaFineDocumento, enabled by the next value. PR and OFT print 'Firma per
            ' Accettazione', and OC prints 'Firma'.
            L_Comando = L_Comando & "'Firma per Accettazione', "
            ' AbilitaFirmaFineDocumento 1 turns on the signature wording set just above it.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Agente 0, then Seriali 0.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            ' D.D.T.
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'DDT'.
            L_Comando = L_Comando & "'DDT',"
            ' Documento 'DDT' without dots. The Tipologia in the parameter row is 'D.D.T.', so the
            ' two spellings must not be mixed up when comparing.
            L_Comando = L_Comando & "'DDT',"
            L_Comando = L_Comando & "'',"
            ' Gruppo '', outside the invoicing groups.
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            ' RegistroIva '', because a D.D.T. is not posted to a VAT register.
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            ' Ordinamento 15.
            L_Comando = L_Comando & "15"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'DDT' links this parameter row to its type row.
            L_Comando = L_Comando & "'DDT', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' ScaricaMagazzino 1: goods leave stock when the D.D.T. is issued. The invoice later
            ' made from it uses FA-DDT, which leaves ScaricaMagazzino at 0 for that reason.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' CreaCredito 0. The D.D.T. moves goods but opens no credit. The credit comes with the
            ' invoice made from it, which under FA-DDT has CreaCredito 1.
            L_Comando = L_Comando & "0, "
            ' DatiAccompagnatori 1, then Destinazione 1, so the D.D.T. carries transport data and
            ' a destination.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            ' Tipologia 'D.D.T.', written with dots, as DDTF also uses.
            L_Comando = L_Comando & "'D.D.T.', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Seriali 1, with Agente 0 just before it.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            '------------------------------------------------------------------------------------
            ' Ordine da Cliente
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'OC'.
            L_Comando = L_Comando & "'OC',"
            ' Documento 'Ordine da Cliente'.
            L_Comando = L_Comando & "'Ordine da Cliente',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            ' Ordinamento 16.
            L_Comando = L_Comando & "16"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'OC' links this parameter row to its type row.
            L_Comando = L_Comando & "'OC', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' OrdinaDaClienteMagazzino 1, with both CaricaMagazzino and ScaricaMagazzino at 0. The
            ' customer order records ordered quantities without moving stock; OF does the same
            ' with OrdinaAFornitoreMagazzino.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' DatiAccompagnatori 0, then Destinazione 1.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            ' Evaso 1 is set only on the order types OC and OF among the rows inserted here.
            L_Comando = L_Comando & "1, "
            ' Tipologia 'Ordine'. OC and OF are the only types with this value.
            L_Comando = L_Comando & "'Ordine', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            ' The signature wording 'Firma', enabled by the 1 that follows it.
            L_Comando = L_Comando & "'Firma', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            ' Ordine a Fornitore
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'OF'.
            L_Comando = L_Comando & "'OF',"
            ' Documento 'Ordine a Fornitore'.
            L_Comando = L_Comando & "'Ordine a Fornitore',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            ' Ordinamento 17. OF goes to a supplier but is written with Ordinamento rather than
            ' OrdinamentoIngresso, so the ordering step at the end does not renumber it.
            L_Comando = L_Comando & "17"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'OF' links this parameter row to its type row.
            L_Comando = L_Comando & "'OF', "
            ' DocumentoACliente 0, DocumentoAFornitore 1 and DocumentoDaTerzi 0. OF goes to a
            ' supplier, but unlike FAF and DDTF it is not a document received from a third party.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' OrdinaAFornitoreMagazzino 1 is the supplier-side counterpart of
            ' OrdinaDaClienteMagazzino on OC.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Destinazione 1.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "'Ordine', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            ' DicituraFirmaFineDocumento '' with its flag 0. Unlike OC, the supplier order prints
            ' no signature line.
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' InserisciCodiceArticoloFornitore 1 is set only on OF among the types inserted here.
            L_Comando = L_Comando & "1 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            ' Documento di Carico
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'DC'.
            L_Comando = L_Comando & "'DC',"
            ' Documento 'Documento di Carico'.
            L_Comando = L_Comando & "'Documento di Carico',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            ' Ordinamento 18. Like OF, DC is addressed to a supplier but sits in the Ordinamento
            ' sequence, out of reach of the final renumbering.
            L_Comando = L_Comando & "18"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'DC' links this parameter row to its type row.
            L_Comando = L_Comando & "'DC', "
            L_Comando = L_Comando & "0, "
            ' DocumentoAFornitore 1, with DocumentoACliente 0 before it and DocumentoDaTerzi 0
            ' after it.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            ' CaricaMagazzino 1 with both credit flags at 0 makes DC a plain stock load with no
            ' money side. Its Tipologia is left empty, as on DS.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Destinazione 0. Every flag from ImpegnaMagazzino through Evaso is 0 on DC.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Seriali 1, with Agente 0 before it.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            ' Fatture da Fornitore con Ciclo di Acquisto
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, OrdinamentoIngresso)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'FAF'.
            L_Comando = L_Comando & "'FAF',"
            ' Documento 'Fattura da Fornitore', the same as FAF-DDT.
            L_Comando = L_Comando & "'Fattura da Fornitore',"
            L_Comando = L_Comando & "'',"
            ' Gruppo 'Fattura Fornitore', shared only with FAF-DDT.
            L_Comando = L_Comando & "'Fattura Fornitore',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            ' RegistroIva 'Acquisti'.
            L_Comando = L_Comando & "'Acquisti',"
            L_Comando = L_Comando & "'',"
            ' OrdinamentoIngresso across the supplier types: FAF 1, FAF-DDT 2, NCF 3, DDTF 4. The
            ' sale types use Ordinamento, so the two sequences are independent.
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'FAF' links this parameter row to its type row.
            L_Comando = L_Comando & "'FAF', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            ' CaricaMagazzino 1. Compared with FAF-DDT, FAF differs only in this flag, in its
            ' empty Annotazioni and in Seriali further down.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' CreaDebito 1, the same as FAF-DDT.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Fattura', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Seriali 1, which FAF-DDT leaves at 0.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            ' DDT da Fornitore con Ciclo di Acquisto
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, OrdinamentoIngresso)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'DDTF'.
            L_Comando = L_Comando & "'DDTF',"
            ' Documento 'DDT da Fornitore'.
            L_Comando = L_Comando & "'DDT da Fornitore',"
            L_Comando = L_Comando & "'',"
            ' Gruppo ''. The supplier D.D.T. is not in the 'Fattura Fornitore' group.
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            ' RegistroIva ''. Unlike the supplier invoices and NCF, DDTF is not on 'Acquisti'.
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            ' OrdinamentoIngresso 4, the last value of the supplier sequence.
            L_Comando = L_Comando & "4"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'DDTF' links this parameter row to its type row.
            L_Comando = L_Comando & "'DDTF', "
            ' DocumentoACliente 0, then DocumentoAFornitore 1 and DocumentoDaTerzi 1.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            ' CaricaMagazzino 1: the supplier D.D.T. loads the goods. This is the earlier step
            ' that FAF-DDT's Annotazioni refers to.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' CreaDebito 0. The supplier D.D.T. only loads stock; the debt comes with the invoice
            ' entered later under FAF-DDT.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Tipologia 'D.D.T.', the same spelling as DDT.
            L_Comando = L_Comando & "'D.D.T.', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Seriali 1.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            ' Documento di Scarico
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'DS'.
            L_Comando = L_Comando & "'DS',"
            ' Documento 'Documento di Scarico'.
            L_Comando = L_Comando & "'Documento di Scarico',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            ' Ordinamento 19.
            L_Comando = L_Comando & "19"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'DS' links this parameter row to its type row.
            L_Comando = L_Comando & "'DS', "
            ' DocumentoACliente 1, where DC passes DocumentoAFornitore 1. Apart from this and the
            ' direction of the stock flag, the two rows match.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' ScaricaMagazzino 1 with no credit flag makes DS the mirror of DC.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Tipologia '', as on DC.
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Seriali 1, as on DC.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            ' Banco
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'BA'.
            L_Comando = L_Comando & "'BA',"
            ' Documento 'Banco'.
            L_Comando = L_Comando & "'Banco',"
            L_Comando = L_Comando & "'',"
            ' Gruppo 'Vendita al Banco' and RegistroIva 'Corrispettivi' set BA apart from the
            ' invoices, which use 'Vendite'. TipoDocumentoFatturaElettronica is left empty.
            L_Comando = L_Comando & "'Vendita al Banco',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            ' RegistroIva 'Corrispettivi'. BA is the only type inserted here with this register.
            L_Comando = L_Comando & "'Corrispettivi',"
            L_Comando = L_Comando & "'',"
            ' Ordinamento 12.
            L_Comando = L_Comando & "12"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'BA' links this parameter row to its type row.
            L_Comando = L_Comando & "'BA', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' ScaricaMagazzino 1, and CreaCredito 1 five values later. Like FA, the counter sale
            ' unloads stock and opens a credit.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            ' Destinazione 0, then Evaso 0. BA has no destination, which FA does have.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Tipologia 'Fattura'.
            L_Comando = L_Comando & "'Fattura', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' VenditaAlBanco 1: BA is the only type inserted here with this flag.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            ' Seriali 1, after Agente 0.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            ' EsportazioneXML 0.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            ' Offerta
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'OFT'.
            L_Comando = L_Comando & "'OFT',"
            ' Documento 'Offerta'.
            L_Comando = L_Comando & "'Offerta',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            ' ModelloDocumento 'Semplificato' makes OFT the only type here not on 'Standard'. Its
            ' parameter row also sets SezioneTotaliInStampa to 'Semplificato'.
            L_Comando = L_Comando & "'Semplificato',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'',"
            ' Ordinamento 14.
            L_Comando = L_Comando & "14"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'OFT' links this parameter row to its type row.
            L_Comando = L_Comando & "'OFT', "
            ' The OFT flags, Tipologia, signature wording and zeros match PR value for value. The
            ' one difference in the parameter row is SezioneTotaliInStampa further down.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Destinazione 1.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            ' Tipologia 'Preventivo', shared with PR and FAP.
            L_Comando = L_Comando & "'Preventivo', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Firma per Accettazione', "
            ' AbilitaFirmaFineDocumento 1, so the signature wording on the line above is printed.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Semplificato', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            ' Nota di Credito da Fornitore
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, OrdinamentoIngresso)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'NCF'.
            L_Comando = L_Comando & "'NCF',"
            ' Documento 'Nota di Credito da Forn.', with the last word abbreviated in the stored
            ' text.
            L_Comando = L_Comando & "'Nota di Credito da Forn.',"
            L_Comando = L_Comando & "'',"
            ' Gruppo ''. Unlike FAF and FAF-DDT, NCF is not in the 'Fattura Fornitore' group.
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            ' RegistroIva 'Acquisti', the same register as the supplier invoices.
            L_Comando = L_Comando & "'Acquisti',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "3"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'NCF' links this parameter row to its type row.
            L_Comando = L_Comando & "'NCF', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            ' DocumentoDaTerzi 1, as on the other supplier documents FAF, FAF-DDT and DDTF.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            ' ScaricaMagazzino 1 and CreaCredito 1: the supplier credit note reverses a supplier
            ' invoice, sending goods back and offsetting the debt.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            ' Destinazione 1, where FAF and FAF-DDT pass 0.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Fattura', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Seriali 1.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Standard', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            ' Fattura Semplificata
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'FAS'.
            L_Comando = L_Comando & "'FAS',"
            ' Documento 'Fattura Semplificata'.
            L_Comando = L_Comando & "'Fattura Semplificata',"
            L_Comando = L_Comando & "'',"
            ' Gruppo 'Fatturazione', the group of FA.
            L_Comando = L_Comando & "'Fatturazione',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'Vendite',"
            ' TD07, the code for the simplified invoice.
            L_Comando = L_Comando & "'TD07 - Fattura semplificata',"
            ' Ordinamento 40, well above every other sale type. NCS follows with 41.
            L_Comando = L_Comando & "40"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'FAS' links this parameter row to its type row.
            L_Comando = L_Comando & "'FAS', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' ScaricaMagazzino 1, and CreaCredito 1 five values later. The flag list of FAS
            ' matches FA value for value.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Fattura', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Agente 0. FAS differs from FA only here and in SezioneTotaliInStampa.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            ' SezioneTotaliInStampa 'Semplificato' while ModelloDocumento stays 'Standard'; NCS
            ' does the same.
            L_Comando = L_Comando & "'Semplificato', "
            ' EsportazioneXML 1, as on FA.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            '------------------------------------------------------------------------------------
            ' Nota di Credito Semplificata
            '------------------------------------------------------------------------------------
            L_Comando = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva, TipoDocumentoFatturaElettronica, Ordinamento)"
            L_Comando = L_Comando & "VALUES ("
            ' Codice 'NCS'.
            L_Comando = L_Comando & "'NCS',"
            L_Comando = L_Comando & "'Nota di Credito Semplificata',"
            L_Comando = L_Comando & "'',"
            L_Comando = L_Comando & "'Fatturazione',"
            L_Comando = L_Comando & "'Standard',"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'A4 - Completo',"
            L_Comando = L_Comando & "'Vendite',"
            ' TD08, the code for the simplified credit note.
            L_Comando = L_Comando & "'TD08 - Nota di credito semplificata',"
            ' Ordinamento 41.
            L_Comando = L_Comando & "41"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto, InserisciCodiceArticoloFornitore ) "
            L_Comando = L_Comando & "VALUES ("
            ' 'NCS' links this parameter row to its type row.
            L_Comando = L_Comando & "'NCS', "
            ' The flag list of NCS matches NC value for value, and so do Agente, Seriali and
            ' EsportazioneXML. Only SezioneTotaliInStampa sets NCS apart.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Fattura', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' Agente 1, where FAS, its invoice counterpart, passes 0.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Semplificato', "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        ' variabili
        If ParametriDaInserire = "Tutti" Or ParametriDaInserire = "Variabili" Then
            ' Local to the variables section. It writes 31 rows: 23 integer flags followed by 8
            ' text values.
            Dim L_Comando As String

            ' Each setting is one row keyed by NomeVariabile, and the name string is the only key
            ' in the row. The F_ flags keep their value in ValoreInteger (1 on, 0 off); the text
            ' entries further down use ValoreString.
            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            ' The first of four F_PrimoAvvio_ names. The InfoScadenze and InfoDocumenti flags
            ' start on, and the InfoMagazzino and InfoAnagrafiche flags start off.
            L_Comando = L_Comando & "'F_PrimoAvvio_VisualizzaInfoScadenze',"
            ' The flag value 1, written as a bare number into ValoreInteger.
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_PrimoAvvio_VisualizzaInfoDocumenti',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_PrimoAvvio_VisualizzaInfoMagazzino',"
            ' 0 here and for InfoAnagrafiche next. These are the only two integer flags in this
            ' section that start off.
            L_Comando = L_Comando & "0"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_PrimoAvvio_VisualizzaInfoAnagrafiche',"
            L_Comando = L_Comando & "0"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            ' F_SchedaAnagrafica_ProponiCodiceAutomaticamente starts on.
            L_Comando = L_Comando & "'F_SchedaAnagrafica_ProponiCodiceAutomaticamente',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            ' The first of six F_ElencoAnagrafiche_ flags, covering Cap, Comune, Provincia,
            ' Indirizzo, PIva and CodiceFiscale. All six are written with 1.
            L_Comando = L_Comando & "'F_ElencoAnagrafiche_VisualizzaCap',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_ElencoAnagrafiche_VisualizzaComune',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_ElencoAnagrafiche_VisualizzaProvincia',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_ElencoAnagrafiche_VisualizzaIndirizzo',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_ElencoAnagrafiche_VisualizzaPIva',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_ElencoAnagrafiche_VisualizzaCodiceFiscale',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            ' Three F_RaggruppamentoDocumenti_ flags follow, ImpostaFatturato, NascondiFatturati
            ' and SoloRigheConPrezzo, all set to 1.
            L_Comando = L_Comando & "'F_RaggruppamentoDocumenti_ImpostaFatturato',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_RaggruppamentoDocumenti_NascondiFatturati',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_RaggruppamentoDocumenti_SoloRigheConPrezzo',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            ' F_Documenti_ImpostaComeFatturato is a separate name from
            ' F_RaggruppamentoDocumenti_ImpostaFatturato above. Each gets its own row, and both
            ' start at 1.
            L_Comando = L_Comando & "'F_Documenti_ImpostaComeFatturato',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            ' F_PrimoAvvio_VisualizzaScadenze differs from F_PrimoAvvio_VisualizzaInfoScadenze at
            ' the top of the section. They are two rows with two names, and both start at 1.
            L_Comando = L_Comando & "'F_PrimoAvvio_VisualizzaScadenze',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            ' The first of four F_SchedaArticolo_ flags: SoloScarico, SoloCarico,
            ' SoloOrdinatiAFornitore and SoloOrdinatiDaCliente. All four start at 1.
            L_Comando = L_Comando & "'F_SchedaArticolo_SoloScarico',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_SchedaArticolo_SoloCarico',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_SchedaArticolo_SoloOrdinatiAFornitore',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_SchedaArticolo_SoloOrdinatiDaCliente',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            ' F_Documenti_NascondiPrezzoDiAcquisto starts at 1.
            L_Comando = L_Comando & "'F_Documenti_NascondiPrezzoDiAcquisto',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            ' The two F_OpzioniStampaDocumento_ names end in _DDT, so by their names they concern
            ' the DDT code. Both start at 1.
            L_Comando = L_Comando & "'F_OpzioniStampaDocumento_NonStamparePrezziSingoli_DDT',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_OpzioniStampaDocumento_NonStampareTotali_DDT',"
            L_Comando = L_Comando & "1"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' From here on the value goes to ValoreString. The two Funzione_ rows store
            ' 'Eseguita', so a new archive starts with both names already marked with that text.
            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreString)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'Funzione_AllineaCampiScaricoCarico',"
            ' 'Eseguita' is the text written to ValoreString. The next row stores the same text
            ' for Funzione_AggiornaSituazioneRiba.
            L_Comando = L_Comando & "'Eseguita'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreString)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'Funzione_AggiornaSituazioneRiba',"
            L_Comando = L_Comando & "'Eseguita'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' These five names end with the document codes FAF, FAF-DDT, OF, DDTF and DC inserted
            ' above, and all point to the 'Acquisto' price list. Renaming one of those codes
            ' leaves its variable under the old name.
            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreString)"
            L_Comando = L_Comando & "VALUES ("
            ' 'Acquisto' for FAF, the first of the five price-list rows.
            L_Comando = L_Comando & "'F_Documenti_ListinoInUsoFAF',"
            L_Comando = L_Comando & "'Acquisto'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreString)"
            L_Comando = L_Comando & "VALUES ("
            ' The name keeps the hyphen of the FAF-DDT code inside the string literal.
            L_Comando = L_Comando & "'F_Documenti_ListinoInUsoFAF-DDT',"
            L_Comando = L_Comando & "'Acquisto'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreString)"
            L_Comando = L_Comando & "VALUES ("
            ' OF is the only order type given a price-list variable here. OC has none.
            L_Comando = L_Comando & "'F_Documenti_ListinoInUsoOF',"
            L_Comando = L_Comando & "'Acquisto'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreString)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'F_Documenti_ListinoInUsoDDTF',"
            L_Comando = L_Comando & "'Acquisto'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreString)"
            L_Comando = L_Comando & "VALUES ("
            ' DC, the last of the five price-list rows.
            L_Comando = L_Comando & "'F_Documenti_ListinoInUsoDC',"
            L_Comando = L_Comando & "'Acquisto'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' EseguireRiallineamentoRegistroIva starts as 'NO', text in ValoreString like the rows
            ' before it.
            L_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreString)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'EseguireRiallineamentoRegistroIva',"
            ' 'NO' is stored in upper case as text.
            L_Comando = L_Comando & "'NO'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        ' aliquote iva
        If ParametriDaInserire = "Aliquote" Or ParametriDaInserire = "Tutti" Then

            ' This section and the ordering step at the end build their SQL in the shared
            ' g_Comando rather than a local L_Comando, overwriting whatever it held before. Column
            ' order: Codice, Valore (the percentage), the printed wording, Annotazioni, Attiva,
            ' Predefinita, Detraibilita, Classe.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('E15',0,'Escluso art. 15 DPR 633/72','Esclusione iva (es. per bollo)',1,0,100,'N1 - Escluso')"
            ' CommandText takes the text from g_Comando, so the shared global now holds this IVA
            ' statement until the next assignment overwrites it.
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' RF carries the flat-rate regime wording, with Classe 'N2.2 - Non soggetto'. Like
            ' every row in this section, it passes Attiva 1 and Detraibilita 100.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('RF',0,'Non soggetto art. 1 c.54-89 L.190/2014 e SMI','Regime forfettario',1,0,100,'N2.2 - Non soggetto')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' E10, E41 and E71 all have Valore 0 and Classe 'N4 - Esente'. They differ only in
            ' Codice and in the article cited in DicituraInStampa.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('E10',0,'Esente art. 10 DPR 633/72','',1,0,100,'N4 - Esente')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('E41',0,'Esente art. 41 DPR 633/72','',1,0,100,'N4 - Esente')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('E71',0,'Esente art. 71 DPR 633/72','',1,0,100,'N4 - Esente')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' Codice is text, so '4', '10' and '22' are the keys stored in TabellaConfigurazioniMF
            ' as CodiceIva1 to CodiceIva3, while Valore carries the rate as a number.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('4',4,'Aliquota 4%','',1,0,100,'Imponibile')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' '10' with Valore 10, the second of the three codes placed in the till settings.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('10',10,'Aliquota 10%','',1,0,100,'Imponibile')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' AR has Valore 0 and Classe 'N3 - Non imponibile', with an Annotazioni that describes
            ' its use for roundings.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('AR',0,'Iva Arrotondamenti','Iva per arrotondamenti',1,0,100,'N3 - Non imponibile')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' '22' is the only rate inserted with Predefinita 1; every other row of this section
            ' passes 0.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('22',22,'Aliquota 22%','',1,1,100,'Imponibile')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' OM has Valore 0 but Classe 'Imponibile'. It is the only zero-rate row inserted with
            ' that Classe.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('OM',0,'Omaggi art. 2 comma 2 n. 4 DPR 633/72','',1,0,100,'Imponibile')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' '22in' and '22rc' repeat the 22% rate of '22' under their own codes, each with its
            ' own Classe. Valore alone cannot tell the three apart; only Codice and Classe do.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('22in',22,'Aliq. 22% acquisti intra-Ue','',1,0,100,'Acq. intra-UE')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' The Classe '22rc' gets begins with N6, as does that of E17 on the next statement,
            ' but the two strings differ after the dash. Grouping by the full Classe text keeps
            ' them apart.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('22rc',22,'Aliq. 22% reverse-charge','',1,0,100,'N6 - Acq. rev. charge')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' E17 has Valore 0 and cites art. 17 c. 6, the same article as the RC wording in
            ' TabellaDicitureDocumenti.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('E17',0,'Esente art. 17 c. 6 DPR 633/72','',1,0,100,'N6 - Reverse charge')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' '5' with Valore 5 and Classe 'Imponibile'.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('5',5,'Aliquota 5%','',1,0,100,'Imponibile')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' '0' is the generic zero rate, with Classe 'N4 - Esente'. This gives fifteen IVA rows
            ' in all.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('0',0,'Aliquota 0% (generica)','',1,0,100,'N4 - Esente')"
            Cmd.CommandText = g_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        ' modalita pagamento
        If ParametriDaInserire = "Pagamenti" Or ParametriDaInserire = "Tutti" Then
            ' Local to the payments section. It writes 33 rows, '01' to '33'.
            Dim L_Comando As String

            ' Values in column order: Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata,
            ' MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva,
            ' DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato,
            ' TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA. For '01' that is one rate
            ' at 1 month from the invoice date, as a bank transfer on the 'Banca' account. Codice
            ' is two-digit text, '01' to '33'.
            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            ' VALUES follows the closing parenthesis with no space, the same joining used in the
            ' document inserts.
            L_Comando = L_Comando & "VALUES ("
            ' Codice '01', the first bank-transfer schedule.
            L_Comando = L_Comando & "'01',"
            ' Descrizione is free text. The schedule itself comes only from the numeric fields
            ' that follow, so the text has to be kept in step with them by hand.
            L_Comando = L_Comando & "'Bonifico 30 GG DF',"
            ' Attivo 1, the value every payment in this section passes.
            L_Comando = L_Comando & "1, "
            ' NumeroRate 1: a single payment.
            L_Comando = L_Comando & "1, "
            ' MesiPrimaRata 1: the rate falls one month after the start date named in
            ' DecorrenzaPrimaRata.
            L_Comando = L_Comando & "1, "
            ' MesiPrimaRataPiuGiorni 0. Every payment here also passes 0 in MesiTraRatePiuGiorni
            ' and DecorrenzaPrimaRataPiuGiorni.
            L_Comando = L_Comando & "0, "
            ' MesiTraRate 1.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            ' RipartizioneIva 'Iva su tutte le rate', the same text on all 33 rows.
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            ' DecorrenzaPrimaRata 'Data fattura': months are counted from the invoice date.
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            ' ImpostaDocumentoComePagato 0.
            L_Comando = L_Comando & "0,"
            ' TipoRiba 0 and, next, TipoBonificoBancario 1 mark '01' as a bank transfer.
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            ' Conto 'Banca', the name of the account inserted in the Conti section.
            L_Comando = L_Comando & "'Banca',"
            ' 'MP05 - Bonifico', code and label in one string, as on every bank-transfer row.
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'02',"
            L_Comando = L_Comando & "'Bonifico 60 GG DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            ' '02' has a single rate at MesiPrimaRata 2. With NumeroRate 1 there is no second
            ' rate, so MesiTraRate is 0; the same holds for '03' with 3 months.
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'03',"
            L_Comando = L_Comando & "'Bonifico 90 GG DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            ' MesiPrimaRata 3 puts the single rate of '03' three months after the invoice date.
            L_Comando = L_Comando & "3, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'04',"
            L_Comando = L_Comando & "'Bonifico 30 60 GG DF',"
            L_Comando = L_Comando & "1, "
            ' NumeroRate 2 with MesiPrimaRata 1 and MesiTraRate 1 gives rates at months 1 and 2,
            ' the 30 and 60 of the description.
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' Descrizione and the month fields must agree. For '05', NumeroRate 3, MesiPrimaRata 1
            ' and MesiTraRate 1 give rates at months 1, 2 and 3, the 30, 60 and 90 of the
            ' description.
            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'05',"
            L_Comando = L_Comando & "'Bonifico 30 60 90 GG DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "3, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'06',"
            L_Comando = L_Comando & "'Bonifico 30 60 90 120 GG DF',"
            L_Comando = L_Comando & "1, "
            ' NumeroRate 4 with first and spacing both 1 gives rates at months 1, 2, 3 and 4, the
            ' 30 to 120 of the description.
            L_Comando = L_Comando & "4, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' For '07', NumeroRate 2, MesiPrimaRata 2 and MesiTraRate 2 give rates at months 2 and
            ' 4, the 60 and 120 of the description.
            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'07',"
            L_Comando = L_Comando & "'Bonifico 60 120 GG DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'08',"
            ' The first of the 'Fine mese' schedules. Its numeric fields equal those of '01'.
            L_Comando = L_Comando & "'Bonifico 30 GG FM DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            ' From '08' to '14', DecorrenzaPrimaRata is 'Fine mese data fattura' instead of 'Data
            ' fattura'. The month fields repeat those of '01' to '07' in the same order, so '08'
            ' pairs with '01' and '14' with '07'.
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'09',"
            L_Comando = L_Comando & "'Bonifico 60 GG FM DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            ' MesiPrimaRata 2, one rate two months after the end-of-month start, matching the 60
            ' of '09'.
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'10',"
            L_Comando = L_Comando & "'Bonifico 90 GG FM DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "3, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'11',"
            L_Comando = L_Comando & "'Bonifico 30 60 GG FM DF',"
            L_Comando = L_Comando & "1, "
            ' NumeroRate 2 with first and spacing 1: rates at months 1 and 2 from the end-of-month
            ' start.
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'12',"
            L_Comando = L_Comando & "'Bonifico 30 60 90 GG FM DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "3, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'13',"
            L_Comando = L_Comando & "'Bonifico 30 60 90 120 GG FM DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "4, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'14',"
            L_Comando = L_Comando & "'Bonifico 60 120 GG FM DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            ' '15' to '28' repeat the schedules of '01' to '14' in the same order, with TipoRiba
            ' 1, TipoBonificoBancario 0 and CodicePerFatturaPA 'MP12 - RIBA'. A change to one
            ' schedule has to be made in both series.
            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'15',"
            ' The first Ri.Ba. schedule. Its month fields and Decorrenza equal those of '01'.
            L_Comando = L_Comando & "'Ri.Ba. 30 GG DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            ' TipoRiba 1 and, next, TipoBonificoBancario 0: the reverse of the bank-transfer rows.
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            ' The Ri.Ba. rows also book to 'Banca'.
            L_Comando = L_Comando & "'Banca',"
            ' 'MP12 - RIBA' replaces the bank-transfer code on every Ri.Ba. row.
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'16',"
            L_Comando = L_Comando & "'Ri.Ba. 60 GG DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'17',"
            L_Comando = L_Comando & "'Ri.Ba. 90 GG DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "3, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'18',"
            L_Comando = L_Comando & "'Ri.Ba. 30 60 GG DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'19',"
            L_Comando = L_Comando & "'Ri.Ba. 30 60 90 GG DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "3, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'20',"
            L_Comando = L_Comando & "'Ri.Ba. 30 60 90 120 GG DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "4, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'21',"
            L_Comando = L_Comando & "'Ri.Ba. 60 120 GG DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'22',"
            L_Comando = L_Comando & "'Ri.Ba. 30 GG FM DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'23',"
            L_Comando = L_Comando & "'Ri.Ba. 60 GG FM DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'24',"
            L_Comando = L_Comando & "'Ri.Ba. 90 GG FM DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "3, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'25',"
            L_Comando = L_Comando & "'Ri.Ba. 30 60 GG FM DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'26',"
            L_Comando = L_Comando & "'Ri.Ba. 30 60 90 GG FM DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "3, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'27',"
            L_Comando = L_Comando & "'Ri.Ba. 30 60 90 120 GG FM DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "4, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'28',"
            L_Comando = L_Comando & "'Ri.Ba. 60 120 GG FM DF',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Fine mese data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'29',"
            ' 'Bonifico Bancario' carries no days in its description and matches no dated
            ' schedule.
            L_Comando = L_Comando & "'Bonifico Bancario',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            ' '29' to '33' are single payments with every month field at 0, unlike the dated
            ' schedules above.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP05 - Bonifico'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'30',"
            ' 'Rimessa Diretta': single payment with TipoRiba and TipoBonificoBancario both 0.
            L_Comando = L_Comando & "'Rimessa Diretta',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            ' Conto 'Cassa', the cash account inserted earlier.
            L_Comando = L_Comando & "'Cassa',"
            ' '30' Rimessa Diretta is the only payment inserted with an empty CodicePerFatturaPA.
            ' Like '31' and '32' it books to 'Cassa'.
            L_Comando = L_Comando & "''"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'31',"
            ' 'Assegno' books to 'Cassa' as a single payment.
            L_Comando = L_Comando & "'Assegno',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            ' ImpostaDocumentoComePagato is 1 only on '31' Assegno and '32' Contanti; every other
            ' payment row passes 0.
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Cassa',"
            ' 'MP02 - Assegno', code and label in one string.
            L_Comando = L_Comando & "'MP02 - Assegno'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'32',"
            ' 'Contanti' is the second payment that marks the document as paid.
            L_Comando = L_Comando & "'Contanti',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Cassa',"
            ' 'MP01 - Contanti'.
            L_Comando = L_Comando & "'MP01 - Contanti'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaPagamenti (Codice, Descrizione, Attivo, NumeroRate, MesiPrimaRata, MesiPrimaRataPiuGiorni, MesiTraRate, MesiTraRatePiuGiorni, RipartizioneIva, DecorrenzaPrimaRata, DecorrenzaPrimaRataPiuGiorni, ImpostaDocumentoComePagato, TipoRiba, TipoBonificoBancario, Conto, CodicePerFatturaPA)"
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'33',"
            ' 'Ri.Ba.' with no schedule in its description.
            L_Comando = L_Comando & "'Ri.Ba.',"
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "'Iva su tutte le rate',"
            L_Comando = L_Comando & "'Data fattura',"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "0,"
            ' TipoRiba 1, with 'Banca' and 'MP12 - RIBA' following as on '15' to '28'.
            L_Comando = L_Comando & "1,"
            L_Comando = L_Comando & "0,"
            L_Comando = L_Comando & "'Banca',"
            L_Comando = L_Comando & "'MP12 - RIBA'"
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        ' magazzini
        If ParametriDaInserire = "Magazzini" Or ParametriDaInserire = "Tutti" Then
            ' Local to the warehouse section.
            Dim L_Comando As String
            ' A single warehouse, '01', with only its names filled. Every address field is ''
            ' rather than Null. Square brackets around a column name are valid in both Access and
            ' SQL Server syntax.
            L_Comando = "INSERT INTO TabellaMagazzini (Codice, Descrizione, Denominazione, Indirizzo, Cap, Comune, Provincia, Referente, Telefono, [Note], Attivo, Nazione, Riga1, Riga2, Riga3) VALUES ('01','Magazzino 01','Magazzino 01','','','','','','','',1,'','','','') "
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            ' Runs once, giving the archive one warehouse, '01', with Attivo 1.
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If
        ' configurazione mf
        If ParametriDaInserire = "Tutti" Or ParametriDaInserire = "TabellaConfigurazioniMF" Then
            ' Local to the till-settings section.
            Dim L_Comando As String

            ' One row of till settings, 33 values in column order.
            L_Comando = "INSERT INTO TabellaConfigurazioniMF (AperturaAutomaticaCassetto, Porta, BaudRate, Parita, DataBit, StopBit, SlowControl, SeparatoreDecimaliQuantita, SeparatoreDecimaliPrezzo, Totalizzatore, CodiceIva1, CodiceIva2, CodiceIva3, CodiceIva4, CodiceIva5, CodiceIva6, CodiceIva7, CodiceIva8, CodiceIva9, CodiceIva10, RepartoPLU1, RepartoPLU2, RepartoPLU3, RepartoPLU4, RepartoPLU5, RepartoPLU6, RepartoPLU7, RepartoPLU8, RepartoPLU9, RepartoPLU10, Riga1MessaggioCortesia, Riga2MessaggioCortesia, ProponiImportoRicevuto)"
            L_Comando = L_Comando & "VALUES ("
            ' AperturaAutomaticaCassetto 0, then the serial port: 'COM1' at '9600' baud, parity
            ' 'None', '8' data bits, 'One' stop bit, and 'XOnXOff' in SlowControl. All are stored
            ' as text. 'None', 'One' and 'XOnXOff' match member names of the System.IO.Ports
            ' Parity, StopBits and Handshake enums.
            L_Comando = L_Comando & "0, "
            ' Porta 'COM1' is stored as a text value, like every serial setting after it.
            L_Comando = L_Comando & "'COM1', "
            ' BaudRate '9600' is text, not a number, so code reading it gets a string.
            L_Comando = L_Comando & "'9600', "
            L_Comando = L_Comando & "'None', "
            L_Comando = L_Comando & "'8', "
            L_Comando = L_Comando & "'One', "
            L_Comando = L_Comando & "'XOnXOff', "
            ' SeparatoreDecimaliQuantita 'Punto'.
            L_Comando = L_Comando & "'Punto', "
            ' SeparatoreDecimaliPrezzo 'Nessuno', then Totalizzatore 'Reparto' on the next line.
            L_Comando = L_Comando & "'Nessuno', "
            L_Comando = L_Comando & "'Reparto', "
            ' CodiceIva1 to CodiceIva3 hold '22', '10' and '4', the text codes inserted into
            ' TabellaIva, and RepartoPLU1 to RepartoPLU3 hold '1', '2' and '3'. Slots are read by
            ' position, so CodiceIva1 '22' sits beside RepartoPLU1 '1'. Slots 4 to 10 of both
            ' lists are ''.
            L_Comando = L_Comando & "'22', "
            L_Comando = L_Comando & "'10', "
            L_Comando = L_Comando & "'4', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            ' RepartoPLU1 '1', paired by position with CodiceIva1 '22'. Likewise '2' goes with
            ' '10' and '3' with '4'.
            L_Comando = L_Comando & "'1', "
            L_Comando = L_Comando & "'2', "
            L_Comando = L_Comando & "'3', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            ' Riga1MessaggioCortesia '' and, next, Riga2MessaggioCortesia '', so no courtesy
            ' message is printed by default.
            L_Comando = L_Comando & "'', "
            L_Comando = L_Comando & "'', "
            ' ProponiImportoRicevuto 0 closes the 33 values.
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ")"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If
        ' tipologie ore diario presenze
        If ParametriDaInserire = "TipologieDiarioPresenze" Or ParametriDaInserire = "Tutti" Then
            ' Local to the attendance-type section.
            Dim L_Comando As String
            ' Ordinamento 1 to 3 fixes the listing order Ordinario, Malattia, Ferie.
            L_Comando = "INSERT INTO TabellaTipologieDiarioPresenze (Ordinamento, Tipologia, Attiva) VALUES (1, 'Ordinario', 1)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' 'Malattia' takes Ordinamento 2.
            L_Comando = "INSERT INTO TabellaTipologieDiarioPresenze (Ordinamento, Tipologia, Attiva) VALUES (2, 'Malattia', 1)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' 'Ferie' takes Ordinamento 3. All three types pass Attiva 1.
            L_Comando = "INSERT INTO TabellaTipologieDiarioPresenze (Ordinamento, Tipologia, Attiva) VALUES (3, 'Ferie', 1)"
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If
        ' tabella configurazioni stampa etichette
        If ParametriDaInserire = "ConfigurazioniStampaEtichette" Or ParametriDaInserire = "Tutti" Then
            ' Local to the label-preset section. It writes three rows.
            Dim L_Comando As String
            ' Values follow the 39 columns one for one. Each of the three presets is named after
            ' its grid, so the name and the column and row counts must agree.
            L_Comando = "INSERT INTO TabellaConfigurazioniStampaEtichette (NomeConfigurazione, NumeroColonne, NumeroRighe, DistanzaTraColonne, DistanzaTraRighe, MargineSinistro, MargineSuperiore, XBarcode, XCodiceArticolo, XDescrizioneArticolo, XDescrizioneLibera, XPrezzo, YBarcode, YCodiceArticolo, YDescrizioneArticolo, YDescrizioneLibera, YPrezzo, LBarcode, HBarcode, DBarcode, DCodiceArticolo, DDescrizioneArticolo, DDescrizioneLibera, DPrezzo, CCodiceArticolo, CDescrizioneArticolo, CDescrizioneLibera, CPrezzo, VisualizzaBarcode, VisualizzaBarcodeNumerico, VisualizzaCodiceArticolo, VisualizzaDescrizioneArticolo, VisualizzaDescrizioneLibera, VisualizzaPrezzo, GBarcodeNumerico, GCodiceArticolo, GDescrizioneArticolo, GDescrizioneLibera, GPrezzo) "
            L_Comando = L_Comando & "VALUES ("
            ' NomeConfigurazione is the key the user sees, and it states the grid.
            L_Comando = L_Comando & "'24 Etichette 3x8', "
            ' NumeroColonne 3 by NumeroRighe 8 gives the 24 labels of '24 Etichette 3x8'. Column
            ' and row spacing and both margins are 0.
            L_Comando = L_Comando & "3, "
            L_Comando = L_Comando & "8, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' XBarcode 20, then XCodiceArticolo 10, XDescrizioneArticolo 10, XDescrizioneLibera 0
            ' and XPrezzo 10.
            L_Comando = L_Comando & "20, "
            L_Comando = L_Comando & "10, "
            L_Comando = L_Comando & "10, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "10, "
            ' YBarcode 3, then YCodiceArticolo 22, YDescrizioneArticolo 25, YDescrizioneLibera 0
            ' and YPrezzo 28.
            L_Comando = L_Comando & "3, "
            L_Comando = L_Comando & "22, "
            L_Comando = L_Comando & "25, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "28, "
            ' LBarcode 30 and HBarcode 20, then the D values: 8 for barcode, code, description and
            ' price, and 0 for the free description.
            L_Comando = L_Comando & "30, "
            L_Comando = L_Comando & "20, "
            L_Comando = L_Comando & "8, "
            L_Comando = L_Comando & "8, "
            L_Comando = L_Comando & "8, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "8, "
            ' CCodiceArticolo, CDescrizioneArticolo and CPrezzo 15, with CDescrizioneLibera 0.
            L_Comando = L_Comando & "15, "
            L_Comando = L_Comando & "15, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "15, "
            ' The six Visualizza flags follow: barcode, numeric barcode, code, description and
            ' price on (1), free description off (0).
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            ' The five G values are all 0 in this preset.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ") "
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaConfigurazioniStampaEtichette (NomeConfigurazione, NumeroColonne, NumeroRighe, DistanzaTraColonne, DistanzaTraRighe, MargineSinistro, MargineSuperiore, XBarcode, XCodiceArticolo, XDescrizioneArticolo, XDescrizioneLibera, XPrezzo, YBarcode, YCodiceArticolo, YDescrizioneArticolo, YDescrizioneLibera, YPrezzo, LBarcode, HBarcode, DBarcode, DCodiceArticolo, DDescrizioneArticolo, DDescrizioneLibera, DPrezzo, CCodiceArticolo, CDescrizioneArticolo, CDescrizioneLibera, CPrezzo, VisualizzaBarcode, VisualizzaBarcodeNumerico, VisualizzaCodiceArticolo, VisualizzaDescrizioneArticolo, VisualizzaDescrizioneLibera, VisualizzaPrezzo, GBarcodeNumerico, GCodiceArticolo, GDescrizioneArticolo, GDescrizioneLibera, GPrezzo) "
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'40 Etichette 4x10', "
            ' 4 columns by 10 rows gives the 40 labels of '40 Etichette 4x10'. Spacing and margins
            ' are 0 here too.
            L_Comando = L_Comando & "4, "
            L_Comando = L_Comando & "10, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' XBarcode 11. The X positions of the other four fields are 0 in this preset.
            L_Comando = L_Comando & "11, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' YBarcode 5, then YCodiceArticolo 0, YDescrizioneArticolo 19, YDescrizioneLibera 0
            ' and YPrezzo 22.
            L_Comando = L_Comando & "5, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "19, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "22, "
            ' LBarcode 30 and HBarcode 15.
            L_Comando = L_Comando & "30, "
            L_Comando = L_Comando & "15, "
            L_Comando = L_Comando & "8, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "8, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "8, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "15, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "15, "
            ' VisualizzaBarcode and VisualizzaBarcodeNumerico 1, VisualizzaCodiceArticolo 0,
            ' description 1, free description 0 and price 1.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            ' The five G values are 0 here too.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0 "
            L_Comando = L_Comando & ") "
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

            L_Comando = "INSERT INTO TabellaConfigurazioniStampaEtichette (NomeConfigurazione, NumeroColonne, NumeroRighe, DistanzaTraColonne, DistanzaTraRighe, MargineSinistro, MargineSuperiore, XBarcode, XCodiceArticolo, XDescrizioneArticolo, XDescrizioneLibera, XPrezzo, YBarcode, YCodiceArticolo, YDescrizioneArticolo, YDescrizioneLibera, YPrezzo, LBarcode, HBarcode, DBarcode, DCodiceArticolo, DDescrizioneArticolo, DDescrizioneLibera, DPrezzo, CCodiceArticolo, CDescrizioneArticolo, CDescrizioneLibera, CPrezzo, VisualizzaBarcode, VisualizzaBarcodeNumerico, VisualizzaCodiceArticolo, VisualizzaDescrizioneArticolo, VisualizzaDescrizioneLibera, VisualizzaPrezzo, GBarcodeNumerico, GCodiceArticolo, GDescrizioneArticolo, GDescrizioneLibera, GPrezzo) "
            L_Comando = L_Comando & "VALUES ("
            L_Comando = L_Comando & "'Frontalini 2x6', "
            ' 2 columns by 6 rows gives 12 per sheet. This is the only preset with non-zero
            ' margins (5 left, 13 top) and the only one with VisualizzaBarcode 0.
            L_Comando = L_Comando & "2, "
            L_Comando = L_Comando & "6, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' MargineSinistro 5 and, next, MargineSuperiore 13.
            L_Comando = L_Comando & "5, "
            L_Comando = L_Comando & "13, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' With all X values at 0, the Y values place the fields: YCodiceArticolo 5,
            ' YDescrizioneArticolo 12 and YPrezzo 19.
            L_Comando = L_Comando & "5, "
            L_Comando = L_Comando & "12, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "19, "
            ' LBarcode, HBarcode and DBarcode are 0, in line with the barcode being hidden in this
            ' preset.
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "12, "
            L_Comando = L_Comando & "12, "
            L_Comando = L_Comando & "0, "
            ' DPrezzo 26, the largest D value of the three presets, then CCodiceArticolo and
            ' CDescrizioneArticolo 30.
            L_Comando = L_Comando & "26, "
            L_Comando = L_Comando & "30, "
            L_Comando = L_Comando & "30, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "10, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' VisualizzaCodiceArticolo, VisualizzaDescrizioneArticolo and VisualizzaPrezzo are 1,
            ' and the free description is 0.
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "1, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            L_Comando = L_Comando & "0, "
            ' GPrezzo 1. It is the only G value set to 1 in any preset.
            L_Comando = L_Comando & "1 "
            L_Comando = L_Comando & ") "
            Cmd.CommandText = L_Comando
            If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If

        ' ordino i documenti
        If ParametriDaInserire = "Tutti" Then

            ' Runs only under "Tutti". It selects the document types whose Ordinamento is still
            ' Null, in Codice order, and numbers them from 1. The rows left Null by the inserts
            ' above are the supplier-side types written with OrdinamentoIngresso instead of
            ' Ordinamento. Example: two such rows with codes NCF and DDTF become DDTF = 1 and NCF
            ' = 2. A call with "Documenti" alone never reaches this step, so those rows keep a
            ' Null Ordinamento.
            g_Comando = "Select Indice from TabellaTipiDiDocumenti where IsNull(Ordinamento) order by Codice "
            ' IsNull with one argument is the Access form of the test. For a cloud archive,
            ' TraduciQueryPerSQL rewrites the text before it runs.
            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

            ' The reader gets a command of its own because Cmd is given new text for every UPDATE
            ' inside the loop.
            CmdSecondaryCheck.CommandText = g_Comando
            ' The reader uses the same connection choice as every other statement, so it reads the
            ' rows this call has just written.
            If ConnessioneDaUsare = "Generale" Then CmdSecondaryCheck.Connection = ConnessioneDB Else CmdSecondaryCheck.Connection = Cn

            ' The reader stays open through every UPDATE issued inside the loop, and Cmd sends
            ' those UPDATEs on the same connection.
            rsAlias = CmdSecondaryCheck.ExecuteReader
            ' Numbering starts at 1 on every call and does not look at the Ordinamento values the
            ' sale types already hold. The rows numbered here can therefore share a value with a
            ' sale type; FA, for instance, has 1.
            Indice = 1
            ' When no row has a Null Ordinamento, the loop is skipped and nothing is changed.
            If rsAlias.HasRows = True Then
                ' Each row read produces one UPDATE. Example: if the rows found are the four
                ' supplier types, Codice order gives DDTF 1, FAF 2, FAF-DDT 3 and NCF 4.
                Do While rsAlias.Read
                    ' The reader already holds its own command text, so overwriting g_Comando here
                    ' does not affect the rows still to be read.
                    g_Comando = "UPDATE TabellaTipiDiDocumenti SET "
                    ' Val returns a Double. A whole value such as 3 turns into the text 3, so the
                    ' SQL receives a plain integer.
                    g_Comando = g_Comando & "Ordinamento = " & (Val(Indice)) & " "
                    ' Indice is the numeric key read from the row and is concatenated as is into
                    ' the WHERE clause.
                    g_Comando = g_Comando & "WHERE Indice = " & rsAlias("Indice") & " "
                    ' Cmd takes the UPDATE, while CmdSecondaryCheck keeps serving the reader.
                    Cmd.CommandText = g_Comando
                    If ConnessioneDaUsare = "Generale" Then Cmd.Connection = ConnessioneDB Else Cmd.Connection = Cn
                    ' The UPDATE runs while the reader is still positioned on its row.
                    Cmd.ExecuteNonQuery()
                    Cmd.Dispose()
                    ' Indice grows only after a successful UPDATE, so the n-th row read gets the
                    ' value n.
                    Indice = Indice + 1
                Loop
            End If
            ' Closed after the loop whether or not any row was found.
            rsAlias.Close()

        End If

        ' Only the local connection is closed; ConnessioneDB stays open for its owner.
        Cn.Close()

        ' Keeps the normal path from running into Errore.
        Exit Sub

' Every failure ends here. The error is not reported or passed on, so the caller sees an ordinary
' return and cannot tell a partial run from a complete one. Rows written before the failure stay
' in the archive. ConnessioneDB is not touched, and Cn is closed only if it got as far as opening.
Errore:

        ' Cn is closed only if it reached the Open state. A failed Open leaves it closed, and
        ' there is nothing to close.
        If Cn.State = ConnectionState.Open Then Cn.Close()
        ' Returns without raising or returning anything, so the caller resumes as after a normal
        ' run.
        Exit Sub

    End Sub


End Module
