' Maintenance and lookup routines for stock, lots, registry records and the local machine. The
' database helpers each build their own OleDbCommand on the shared ConnessioneDB connection; one
' uses ConnessioneDBeSollerix instead. The stock realignment rebuilds article quantities in
' TabellaArticoli and per-warehouse quantities in TabellaMagazziniAssociataArticoli from the
' movement rows in TabellaMovimentiArticoli, walking the warehouse codes held in VMagazzini. The
' lot routines read TabellaLotti and TabellaMovimentiArticoli and report booleans or fixed status
' strings that callers compare against. The other helpers stand alone: they classify a registry
' code, convert byte counts, turn a string into character codes, test for a running process, give
' a database folder an icon and read the server version text.
Imports System.IO
Imports System.Data.OleDb
Imports System.Security.Permissions
Imports System.Drawing.Printing
Imports System.Text
Imports ActiveReports
Imports ActiveReports.Toc
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Math
Imports System.Net.Mail
Imports System.Web.HttpUtility
Imports Ionic
Imports System.Drawing.Drawing2D
Imports System.Net.Sockets
Imports System.Drawing.Imaging
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.Web.Script
Imports System.Reflection
Imports System.Text.Encoding
Imports zxing
Imports System.Web.Script.Serialization

Partial Module FunzioniGenerali

    ''' <summary>
    ''' Rebuilds stock and order quantities from the movement rows. With SoloArticoliDaRiallineare
    ''' it only touches rows flagged RiallineaGiacenzePerCloud = 1 and clears those flags at the
    ''' end; otherwise every article with movements and a positive Indice is recomputed.
    ''' CodiceMagazzinoTMP limits the per-warehouse work to one warehouse, and an empty value means
    ''' every warehouse in VMagazzini. Semaforo is called with "Rosso" at the start and "Verde" at
    ''' the end.
    ''' </summary>
    Sub RiallineaTutteLeGiacenzeInCloud(ByVal CodiceMagazzinoTMP as String, ByVal SoloArticoliDaRiallineare As Boolean)
        Dim CmdSQL As New OleDbCommand
        Dim Contatore As Integer
        Dim StringaConnessioneDBCloudTMP As String
        Dim StringaQueryTMP As String

        '---------------------------------------- ***---	 *** ---------------------------------------'
        ' 18/04/2024 - Creata
        '---------------------------------------- ***--- 	    *** ---------------------------------------'

        Semaforo("Rosso")

        ' Movements without an article code can never join to an article, so they are deleted
        ' first. In flagged mode a second statement is appended after a ';' and both are sent as
        ' one command.
        StringaQueryTMP = "DELETE from TabellaMovimentiArticoli where Codice = '' or isnull(Codice) "
        If SoloArticoliDaRiallineare Then
            ' Flagged articles lose their quantity before the recomputation. The later UPDATE
            ' joins on movements, so an article left with no movement is not rewritten and stays
            ' Null instead of keeping its old value.
            StringaQueryTMP = StringaQueryTMP & "; UPDATE TabellaArticoli SET Qta = Null WHERE RiallineaGiacenzePerCloud = 1 "
        End If
        StringaQueryTMP = TraduciQueryPerSQL(StringaQueryTMP)
        CmdSQL.CommandText = StringaQueryTMP
        CmdSQL.Connection = ConnessioneDB
        ' Every statement in this routine runs on ConnessioneDB, which must already be open.
        CmdSQL.ExecuteNonQuery()
        CmdSQL.Dispose()

        If SoloArticoliDaRiallineare = True Then
            Contatore = 1
            ' VMagazzini holds warehouse codes in column 1 starting at index 1. The walk stops at
            ' the first empty entry or after 99 entries, so codes placed after a gap are never
            ' reached.
            Do While Contatore <= 99
                If VMagazzini(Contatore, 1) <> "" Then
                    If CodiceMagazzinoTMP = "" Or VMagazzini(Contatore, 1) = CodiceMagazzinoTMP Then
                        ' Applies the same reset per warehouse to the flagged article-warehouse
                        ' rows, either for every listed warehouse or only for CodiceMagazzinoTMP.
                        StringaQueryTMP = "UPDATE TabellaMagazziniAssociataArticoli SET Qta = Null WHERE RiallineaGiacenzePerCloud = 1 and CodiceMagazzino = '" & ConvertiInStringa(VMagazzini(Contatore, 1)) & "'"
                        StringaQueryTMP = TraduciQueryPerSQL(StringaQueryTMP)
                        CmdSQL.CommandText = StringaQueryTMP
                        CmdSQL.Connection = ConnessioneDB
                        CmdSQL.ExecuteNonQuery()
                        CmdSQL.Dispose()
                    End If
                Else
                    Exit Do
                End If
                Contatore = Contatore + 1
            Loop
        End If


        ' Qta is total Carica minus total Scarica for the article. A SUM over no rows gives NULL,
        ' and the IsNumeric(...) = 1 test turns that into 0: loads of 10 and 5 with no unloads
        ' give 15 - 0 = 15. OrdinatiPerCliente is the sum of customer orders minus TotaleEvasi on
        ' rows whose OrdinaPerCliente is above 0: orders 8 and 4 with 3 and 0 fulfilled give 12 -
        ' 3 = 9. OrdinatiAFornitore works the same way but falls back to NULL, not 0. The inner
        ' join restricts the update to articles having at least one movement.
        StringaQueryTMP = "UPDATE TabellaArticoli SET " _
        & "TabellaArticoli.Qta = (IIF(IsNumeric((select sum(TabellaMovimentiArticoli.Carica) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.Carica))) = 1, (select sum(TabellaMovimentiArticoli.Carica) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.Carica)) ,0)) " _
        & " - (IIF(IsNumeric((select sum(TabellaMovimentiArticoli.Scarica) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.Scarica))) = 1, (select sum(TabellaMovimentiArticoli.Scarica) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.Scarica)) ,0)), " _
        & "TabellaArticoli.OrdinatiPerCliente = IIF(IsNumeric((select sum(IIF(ISNULL(TabellaMovimentiArticoli.OrdinaPerCliente),0,TabellaMovimentiArticoli.OrdinaPerCliente)) - SUM(IIF(TabellaMovimentiArticoli.OrdinaPerCliente > 0, IIF(ISNULL(TabellaMovimentiArticoli.TotaleEvasi),0,TabellaMovimentiArticoli.TotaleEvasi), 0)) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.OrdinaPerCliente))) = 1,(select sum(IIF(ISNULL(TabellaMovimentiArticoli.OrdinaPerCliente),0,TabellaMovimentiArticoli.OrdinaPerCliente)) - SUM(IIF(TabellaMovimentiArticoli.OrdinaPerCliente > 0, IIF(ISNULL(TabellaMovimentiArticoli.TotaleEvasi),0,TabellaMovimentiArticoli.TotaleEvasi), 0)) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.OrdinaPerCliente)) ,0), " _
        & "TabellaArticoli.OrdinatiAFornitore = IIF(IsNumeric((select sum(IIF(ISNULL(TabellaMovimentiArticoli.OrdinaAFornitore),0,TabellaMovimentiArticoli.OrdinaAFornitore)) - SUM(IIF(TabellaMovimentiArticoli.OrdinaAFornitore > 0, IIF(ISNULL(TabellaMovimentiArticoli.TotaleEvasi),0,TabellaMovimentiArticoli.TotaleEvasi), 0)) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.OrdinaAFornitore))) = 1,(select sum(IIF(ISNULL(TabellaMovimentiArticoli.OrdinaAFornitore),0,TabellaMovimentiArticoli.OrdinaAFornitore)) - SUM(IIF(TabellaMovimentiArticoli.OrdinaAFornitore > 0, IIF(ISNULL(TabellaMovimentiArticoli.TotaleEvasi),0,TabellaMovimentiArticoli.TotaleEvasi), 0)) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.OrdinaAFornitore)) ,NULL) " _
        & "From TabellaArticoli INNER JOIN TabellaMovimentiArticoli ON TabellaArticoli.Codice = TabellaMovimentiArticoli.Codice WHERE TabellaArticoli.Indice > 0 "
        ' In flagged mode only flagged articles are recomputed, and all others keep their current
        ' values.
        If SoloArticoliDaRiallineare = True Then
            StringaQueryTMP = StringaQueryTMP & " and TabellaArticoli.RiallineaGiacenzePerCloud = 1 "
        End If
        StringaQueryTMP = TraduciQueryPerSQL(StringaQueryTMP)
        CmdSQL.CommandText = StringaQueryTMP
        CmdSQL.Connection = ConnessioneDB
        CmdSQL.ExecuteNonQuery()
        CmdSQL.Dispose()

        ' With one warehouse given, per-warehouse stock is rebuilt from that warehouse's movements
        ' only. CodiceMagazzino is filtered in the subqueries and on both joined tables, so loads
        ' from other warehouses stay out of the sums.
        If CodiceMagazzinoTMP <> "" Then
            StringaQueryTMP = "UPDATE TabellaMagazziniAssociataArticoli SET " _
        & "TabellaMagazziniAssociataArticoli.Qta = (IIF(IsNumeric((select sum(TabellaMovimentiArticoli.Carica) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "' and TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.Carica))) = 1, (select sum(TabellaMovimentiArticoli.Carica) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "' and TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.Carica)) ,0)) " _
        & " - (IIF(IsNumeric((select sum(TabellaMovimentiArticoli.Scarica) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "' and TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.Scarica))) = 1, (select sum(TabellaMovimentiArticoli.Scarica) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "' and TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.Scarica)) ,0)) " _
        & "From (TabellaArticoli INNER JOIN TabellaMovimentiArticoli ON TabellaArticoli.Codice = TabellaMovimentiArticoli.Codice) INNER JOIN TabellaMagazziniAssociataArticoli ON TabellaArticoli.Codice = TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato " _
        & "WHERE TabellaMagazziniAssociataArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "' and TabellaMovimentiArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "'"
            If SoloArticoliDaRiallineare = True Then
                StringaQueryTMP = StringaQueryTMP & " and TabellaArticoli.RiallineaGiacenzePerCloud = 1 "
            End If
            StringaQueryTMP = TraduciQueryPerSQL(StringaQueryTMP)
            CmdSQL.CommandText = StringaQueryTMP
            CmdSQL.Connection = ConnessioneDB
            CmdSQL.ExecuteNonQuery()
            CmdSQL.Dispose()

        Else '--- CodiceMagazzinoTMP = "" ---'
            ' Without a warehouse code, the same per-warehouse recomputation runs once for each
            ' VMagazzini entry, stopping at the first empty one.
            Contatore = 1
            Do While Contatore <= 99
                If VMagazzini(Contatore, 1) <> "" Then
                    StringaQueryTMP = "UPDATE TabellaMagazziniAssociataArticoli SET " _
                    & "TabellaMagazziniAssociataArticoli.Qta = (IIF(IsNumeric((select sum(TabellaMovimentiArticoli.Carica) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.CodiceMagazzino = '" & ConvertiInStringa(VMagazzini(Contatore, 1)) & "' and TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.Carica))) = 1, (select sum(TabellaMovimentiArticoli.Carica) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.CodiceMagazzino = '" & ConvertiInStringa(VMagazzini(Contatore, 1)) & "' and TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.Carica)) ,0)) " _
                    & " - (IIF(IsNumeric((select sum(TabellaMovimentiArticoli.Scarica) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.CodiceMagazzino = '" & ConvertiInStringa(VMagazzini(Contatore, 1)) & "' and TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.Scarica))) = 1, (select sum(TabellaMovimentiArticoli.Scarica) From TabellaMovimentiArticoli WHERE TabellaMovimentiArticoli.CodiceMagazzino = '" & ConvertiInStringa(VMagazzini(Contatore, 1)) & "' and TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice and not isnull(TabellaMovimentiArticoli.Scarica)) ,0)) " _
                    & "From (TabellaArticoli INNER JOIN TabellaMovimentiArticoli ON TabellaArticoli.Codice = TabellaMovimentiArticoli.Codice) INNER JOIN TabellaMagazziniAssociataArticoli ON TabellaArticoli.Codice = TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato " _
                    & "WHERE TabellaMagazziniAssociataArticoli.CodiceMagazzino = '" & ConvertiInStringa(VMagazzini(Contatore, 1)) & "' and TabellaMovimentiArticoli.CodiceMagazzino = '" & ConvertiInStringa(VMagazzini(Contatore, 1)) & "'"
                    If SoloArticoliDaRiallineare = True Then
                        StringaQueryTMP = StringaQueryTMP & " and TabellaArticoli.RiallineaGiacenzePerCloud = 1 "
                    End If
                    StringaQueryTMP = TraduciQueryPerSQL(StringaQueryTMP)
                    CmdSQL.CommandText = StringaQueryTMP
                    CmdSQL.Connection = ConnessioneDB
                    CmdSQL.ExecuteNonQuery()
                    CmdSQL.Dispose()
                    ' Lets the window process pending messages between warehouse updates, since
                    ' the loop can issue up to 99 statements.
                    Application.DoEvents()

                Else
                    Exit Do
                End If
                Contatore = Contatore + 1
            Loop

        End If

        ' Quantities within one ten-millionth of zero become Null, so floating leftovers such as
        ' the 5.5E-17 that 0.1 + 0.2 - 0.3 produces read as no stock. Order totals of exactly 0
        ' become Null as well.
        StringaQueryTMP = "UPDATE TabellaArticoli SET Qta = Null WHERE Qta < 0.0000001 and Qta > -0.0000001; "
        StringaQueryTMP = StringaQueryTMP & "UPDATE TabellaMagazziniAssociataArticoli SET Qta = Null WHERE Qta < 0.0000001 and Qta > -0.0000001; "
        StringaQueryTMP = StringaQueryTMP & "UPDATE TabellaArticoli SET OrdinatiPerCliente = Null WHERE OrdinatiPerCliente = 0; "
        StringaQueryTMP = StringaQueryTMP & "UPDATE TabellaArticoli SET OrdinatiAFornitore = Null WHERE OrdinatiAFornitore = 0 "
        ' The flags on both tables are cleared only after every recomputation has run, so an
        ' exception raised earlier leaves them set for the next pass.
        If SoloArticoliDaRiallineare = True Then
            StringaQueryTMP = StringaQueryTMP & ";UPDATE TabellaArticoli SET RiallineaGiacenzePerCloud = Null WHERE RiallineaGiacenzePerCloud = 1; "
            StringaQueryTMP = StringaQueryTMP & "UPDATE TabellaMagazziniAssociataArticoli SET RiallineaGiacenzePerCloud = Null WHERE RiallineaGiacenzePerCloud = 1 "
        End If
        StringaQueryTMP = TraduciQueryPerSQL(StringaQueryTMP)
        CmdSQL.CommandText = StringaQueryTMP
        CmdSQL.Connection = ConnessioneDB
        CmdSQL.ExecuteNonQuery()
        CmdSQL.Dispose()

        Semaforo("Verde")

    End Sub

    ''' <summary>
    ''' True when TabellaLotti has at least one lot for the article code. HasRows decides the
    ''' result, and the Read does not affect it.
    ''' </summary>
    Function ArticoloConLotti(ByVal CodiceTMP As String) As Boolean
        Dim CmdSQL As New OleDbCommand
        Dim RsSQL As OleDbDataReader

        '----------------------------------------***--- 	*** ---------------------------------------'
        ' 04/12/2014 - Creata
        ' 13/02/2015 - Tradotto in SQL 2012
        '----------------------------------------***--- 		*** ---------------------------------------'

        ArticoloConLotti = False

        g_Comando = "Select Indice from TabellaLotti where CodiceArticoloAssociato = '" & ConvertiInStringa(CodiceTMP) & "'"
        CmdSQL.CommandText = g_Comando
        CmdSQL.Connection = ConnessioneDB
        RsSQL = CmdSQL.ExecuteReader

        If RsSQL.HasRows Then
            RsSQL.Read()
            ArticoloConLotti = True
        End If

        RsSQL.Close()

    End Function

    ''' <summary>
    ''' Returns the article code of the first lot row with this number, or an empty string when the
    ''' lot is unknown.
    ''' </summary>
    Function TrovaCodiceArticoloLotto(ByVal LottoTMP As String) As String
        Dim CmdSQL As New OleDbCommand
        Dim RsSQL As OleDbDataReader
        Dim StringaTMP As String = ""

        '---------------------------------------- ***--- 	*** ---------------------------------------'
        ' 17/11/2016 - Creata
        '---------------------------------------- ***--- 		*** ---------------------------------------'

        g_Comando = "Select CodiceArticoloAssociato from TabellaLotti where NumeroLotto = '" & ConvertiInStringa(LottoTMP) & "'"
        CmdSQL.CommandText = g_Comando
        CmdSQL.Connection = ConnessioneDB
        RsSQL = CmdSQL.ExecuteReader

        If RsSQL.HasRows Then
            RsSQL.Read()
            StringaTMP = RsSQL("CodiceArticoloAssociato")
        End If

        RsSQL.Close()

        Return StringaTMP

    End Function

    ''' <summary>
    ''' Classifies a lot number as NonTrovato, NonAttivo, Scaduto, AppartenenteAdAltroArticolo or
    ''' Valido, and callers compare against these exact strings. Checks run in that order and the
    ''' first failing one wins, so an inactive expired lot reports NonAttivo. Only the first row
    ''' with this number is examined.
    ''' </summary>
    Function ControllaNumeroLotto(ByVal LottoTMP As String, ByVal IndiceArticoloTMP As Long, ByVal CodiceArticoloTMP As String, ByVal DataDaConfrontare As String) As String
        Dim CmdSQL As New OleDbCommand
        Dim RsSQL As OleDbDataReader
        Dim StringaSQL As String
        Dim StringaTMP As String = ""

        '---------------------------------------- ***--- 	*** ---------------------------------------'
        ' 27/01/2015 - Creata
        '---------------------------------------- ***--- 		*** ---------------------------------------'

        StringaSQL = "Select * from TabellaLotti where NumeroLotto = '" & ConvertiInStringa(LottoTMP) & "' "
        CmdSQL.CommandText = StringaSQL
        CmdSQL.Connection = ConnessioneDB
        RsSQL = CmdSQL.ExecuteReader

        If RsSQL.HasRows Then
            RsSQL.Read()

            If RsSQL("Attivo") = 0 Then
                StringaTMP = "NonAttivo"
                RsSQL.Close()
                Return StringaTMP
            End If

            ' Expiry is compared against DataDaConfrontare when it parses as a date, otherwise
            ' against today. The test is strictly less-than on whole dates, so a lot expiring on
            ' the comparison day still passes, while one that expired the day before reports
            ' Scaduto. A lot with no expiry never counts as expired.
            If Not IsDBNull(RsSQL("ScadenzaLotto")) Then
                If IsDate(DataDaConfrontare) Then
                    If DateValue(RsSQL("ScadenzaLotto")) < DateValue(DataDaConfrontare) Then
                        StringaTMP = "Scaduto"
                        RsSQL.Close()
                        Return StringaTMP
                    End If
                Else
                    If DateValue(RsSQL("ScadenzaLotto")) < DateValue(Now.Date) Then
                        StringaTMP = "Scaduto"
                        RsSQL.Close()
                        Return StringaTMP
                    End If
                End If
            End If

            ' An index of 0 or an empty article code switches off the matching ownership check.
            ' When both are given, both must match.
            If IndiceArticoloTMP <> 0 Then
                If RsSQL("IndiceArticoloAssociato") <> IndiceArticoloTMP Then
                    StringaTMP = "AppartenenteAdAltroArticolo"
                    RsSQL.Close()
                    Return StringaTMP
                End If
            End If

            If CodiceArticoloTMP <> "" Then
                If RsSQL("CodiceArticoloAssociato") <> CodiceArticoloTMP Then
                    StringaTMP = "AppartenenteAdAltroArticolo"
                    RsSQL.Close()
                    Return StringaTMP
                End If
            End If

            StringaTMP = "Valido"

        Else
            StringaTMP = "NonTrovato"
        End If

        RsSQL.Close()

        Return StringaTMP

    End Function

    ''' <summary>
    ''' Returns the expiry of the first lot row with this number, converted to text. It returns an
    ''' empty string when the lot is missing or has no expiry, so callers must test for "" before
    ''' treating the result as a date.
    ''' </summary>
    Function TrovaScadenzaNumeroLotto(ByVal LottoTMP As String) As String
        Dim CmdSQL As New OleDbCommand
        Dim RsSQL As OleDbDataReader
        Dim StringaTMP As String = ""

        '---------------------------------------- ***--- 	*** ---------------------------------------'
        ' 09/06/2011 - Creata
        ' 13/02/2015 - Tradotto in SQL 2012
        '---------------------------------------- ***--- 		*** ---------------------------------------'

        g_Comando = "Select ScadenzaLotto from TabellaLotti where NumeroLotto = '" & ConvertiInStringa(LottoTMP) & "' "
        CmdSQL.CommandText = g_Comando
        CmdSQL.Connection = ConnessioneDB
        RsSQL = CmdSQL.ExecuteReader

        If RsSQL.HasRows Then
            RsSQL.Read()
            If Not IsDBNull(RsSQL("ScadenzaLotto")) Then
                StringaTMP = RsSQL("ScadenzaLotto")
            End If
        End If

        RsSQL.Close()

        Return StringaTMP

    End Function

    ''' <summary>
    ''' True as soon as any movement row carries this lot number, whatever its article or document.
    ''' </summary>
    Function LottoInseritoInDocumenti(ByVal NumeroLottoTMP As String) As Boolean
        Dim CmdSQL As New OleDbCommand
        Dim RsSQL As OleDbDataReader

        '---------------------------------------- ***--- 		*** ---------------------------------------'
        ' 24/02/2014 - Creata
        ' 13/02/2015 - Tradotto in SQL 2012
        '---------------------------------------- ***--- 			*** ---------------------------------------'

        LottoInseritoInDocumenti = False

        ' Only existence matters here, so just Indice is selected.
        g_Comando = "Select Indice from TabellaMovimentiArticoli where NumeroLotto = '" & ConvertiInStringa(NumeroLottoTMP) & "' "
        CmdSQL.CommandText = g_Comando
        CmdSQL.Connection = ConnessioneDB
        RsSQL = CmdSQL.ExecuteReader

        If RsSQL.HasRows Then
            RsSQL.Read()
            LottoInseritoInDocumenti = True
        End If

        RsSQL.Close()

    End Function

    ''' <summary>
    ''' Maps the Cliente and Fornitore flags of the registry row to "Cliente", "Fornitore" or
    ''' "ClienteFornitore". An unknown code, both flags 0, or any flag value other than 0 or 1
    ''' leaves the empty string.
    ''' </summary>
    Function TrovaTipoAnagrafica(ByVal CodiceAnagrafica As String) As String
        Dim CmdSQL As New OleDbCommand
        Dim StringaSQL As String
        Dim Tipo As String
        Dim RsSQL As OleDbDataReader

        '---------------------------------------- ***--- 	*** ---------------------------------------'
        ' 26/07/2013 - Creata
        ' 13/02/2015 - Tradotto in SQL 2012
        '---------------------------------------- ***--- 		*** ---------------------------------------'


        TrovaTipoAnagrafica = ""
        Tipo = ""

        StringaSQL = "Select Cliente, Fornitore FROM TabellaAnagrafiche where Codice = '" & ConvertiInStringa(CodiceAnagrafica) & "' "
        CmdSQL.CommandText = StringaSQL
        CmdSQL.Connection = ConnessioneDB
        RsSQL = CmdSQL.ExecuteReader

        If RsSQL.HasRows Then
            RsSQL.Read()

            If RsSQL("Cliente") = 1 And RsSQL("Fornitore") = 0 Then TrovaTipoAnagrafica = "Cliente"
            If RsSQL("Cliente") = 0 And RsSQL("Fornitore") = 1 Then TrovaTipoAnagrafica = "Fornitore"
            If RsSQL("Cliente") = 1 And RsSQL("Fornitore") = 1 Then TrovaTipoAnagrafica = "ClienteFornitore"
            If RsSQL("Cliente") = 0 And RsSQL("Fornitore") = 0 Then TrovaTipoAnagrafica = ""

        End If

        RsSQL.Close()

    End Function

    ''' <summary>
    ''' Reads from ConnessioneDBeSollerix, not ConnessioneDB. Only the first row returned is checked,
    ''' and NULL or any value other than 1 counts as disabled.
    ''' </summary>
    Function ServizioeSollerixAbilitato() As Boolean
        Dim CmdSQL As New OleDbCommand
        Dim RsSQL As OleDbDataReader

        '---------------------------------------- ***--- 			*** ---------------------------------------'
        ' 24/09/2021 - Creata
        '---------------------------------------- ***--- 				*** ---------------------------------------'

        ServizioeSollerixAbilitato = False

        ' No ORDER BY is given, so when several rows qualify the server's row order decides which
        ' one is read.
        g_Comando = "Select ServizioeSollerixAbilitato from ConfigurazionieSollerix where Indice > 0 "
        CmdSQL.CommandText = g_Comando
        CmdSQL.Connection = ConnessioneDBeSollerix
        RsSQL = CmdSQL.ExecuteReader

        If RsSQL.HasRows Then
            RsSQL.Read()
            If Not IsDBNull(RsSQL("ServizioeSollerixAbilitato")) Then
                If RsSQL("ServizioeSollerixAbilitato") = 1 Then
                    ServizioeSollerixAbilitato = True
                End If
            End If
        End If

        RsSQL.Close()

    End Function

    ''' <summary>
    ''' Concatenates the decimal character code of each character with no separator: "AB" gives
    ''' "6566", and an empty input gives an empty string.
    ''' </summary>
    Function StringaToASC(ByVal StringaTMP As String) As String
        Dim CarattereTMP As String = ""
        Dim ValoreCarattereTMP As String = ""
        Dim Risultato As String = ""
        Dim Contatore As Integer

        '---------------------------------------- ***--- 	*** ---------------------------------------'
        ' 03/02/2016 - Creata
        '---------------------------------------- ***--- 		*** ---------------------------------------'

        For Contatore = 1 To Len(StringaTMP)
            ' CarattereTMP is a String, so the Integer returned by Asc is converted to its decimal
            ' text before being appended.
            CarattereTMP = Asc(Mid(StringaTMP, Contatore, 1))
            ValoreCarattereTMP = ValoreCarattereTMP & CarattereTMP
        Next

        StringaToASC = ValoreCarattereTMP

    End Function

    ''' <summary>
    ''' True when at least one process on this computer has the given name. GetProcessesByName
    ''' matches the name without the ".exe" extension; otherwise the function returns the default
    ''' False.
    ''' </summary>
    Function ControllaSeProcessoAttivo(ByVal NomeExeTMP As String) As Boolean
        Dim ElencoProcessiAttivi() = System.Diagnostics.Process.GetProcessesByName(NomeExeTMP, My.Computer.Name)

        '---------------------------------------- ***--- *** ---------------------------------------'
        ' 29/01/2015 - Creata
        '----------------------------------------***--- *** ---------------------------------------'

        If ElencoProcessiAttivi.Length > 0 Then
            ControllaSeProcessoAttivo = True
        Else
        End If

    End Function

    ''' <summary>
    ''' Gives the folder CartellaTMP\NomeDatabaseTMP a custom Explorer icon through desktop.ini and
    ''' hides the icon and Configurazioni.ini. On Error Resume Next makes every step best effort: a
    ''' missing file or a refused attribute change is skipped and the remaining steps still run.
    ''' </summary>
    Sub ImpostaIconaDatabase(ByVal CartellaTMP As String, ByVal NomeDatabaseTMP As String)

        '----------------------------------------***--- *** ---------------------------------------'
        ' 12/04/2025 - Creata
        '----------------------------------------***--- *** ---------------------------------------'

        On Error Resume Next

        ' An empty name would point every path at CartellaTMP itself, so the routine stops there.
        If NomeDatabaseTMP = "" Then Exit Sub

        ' Any icona-database.ico is deleted. iconadatabase.ico is copied from the program folder
        ' only when absent, so an existing one is kept.
        If IO.File.Exists(CartellaTMP & "\" & NomeDatabaseTMP & "\" & "icona-database.ico") = True Then IO.File.Delete(CartellaTMP & "\" & NomeDatabaseTMP & "\" & "icona-database.ico")

        If IO.File.Exists(CartellaTMP & "\" & NomeDatabaseTMP & "\" & "iconadatabase.ico") = False Then IO.File.Copy(Application.StartupPath & "\iconadatabase.ico", CartellaTMP & "\" & NomeDatabaseTMP & "\" & "iconadatabase.ico")

        ' IconResource, IconIndex and IconFile in section .ShellClassInfo all point at the copied
        ' icon, index 0.
        ScriviSuIni(CartellaTMP & "\" & NomeDatabaseTMP & "\" & "desktop.ini", ".ShellClassInfo", "IconResource", "iconadatabase.ico,0", False)
        ScriviSuIni(CartellaTMP & "\" & NomeDatabaseTMP & "\" & "desktop.ini", ".ShellClassInfo", "IconIndex", "0", False)
        ScriviSuIni(CartellaTMP & "\" & NomeDatabaseTMP & "\" & "desktop.ini", ".ShellClassInfo", "IconFile", "iconadatabase.ico", False)

        ' SetAttributes replaces the whole attribute set, so each file ends up with exactly the
        ' flags given here.
        IO.File.SetAttributes(CartellaTMP & "\" & NomeDatabaseTMP & "\" & "iconadatabase.ico", vbHidden)
        IO.File.SetAttributes(CartellaTMP & "\" & NomeDatabaseTMP & "\" & "desktop.ini", vbHidden + vbSystem)
        ' Explorer reads a folder's desktop.ini only when the folder carries the System or
        ' ReadOnly attribute, so the folder itself is marked System.
        IO.File.SetAttributes(CartellaTMP & "\" & NomeDatabaseTMP & "\", vbSystem)

        IO.File.SetAttributes(CartellaTMP & "\" & NomeDatabaseTMP & "\" & "Configurazioni.ini", vbHidden)

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Divides by 1048576 (1024 × 1024) and rounds to two decimals through FormatNumber: 3,670,016
    ''' bytes gives 3.5. The text from FormatNumber is converted back to Double for the return
    ''' value.
    ''' </summary>
    Function ConvertiByteinMB(ByVal ByteTMP As Double) As Double

        '---------------------------------------- ***--- *** ---------------------------------------'
        ' 04/08/2022 - Creata
        '----------------------------------------***--- *** ---------------------------------------'

        ConvertiByteinMB = FormatNumber(ByteTMP / 1048576, 2)

    End Function

    ''' <summary>
    ''' Uses the same scheme with 1024: 1536 bytes gives 1.5 and 1000 bytes gives 0.98.
    ''' </summary>
    Function ConvertiByteinKB(ByVal ByteTMP As Double) As Double

        '---------------------------------------- ***--- *** ---------------------------------------'
        ' 04/08/2022 - Creata
        '----------------------------------------***--- *** ---------------------------------------'

        ConvertiByteinKB = FormatNumber(ByteTMP / 1024, 2)

    End Function

    Function TrovaVersioneSQLServer() As String
        Dim CmdSQL As New OleDbCommand
        Dim RsSQL As OleDbDataReader

        '---------------------------------------- ***--- *** ---------------------------------------'
        ' 30/08/2023 - Creata
        '----------------------------------------***--- *** ---------------------------------------'
        TrovaVersioneSQLServer = ""
        g_Comando = "Select @@version"
        CmdSQL.CommandText = g_Comando
        CmdSQL.Connection = ConnessioneDB
        RsSQL = CmdSQL.ExecuteReader
        If RsSQL.HasRows Then
            RsSQL.Read()
            TrovaVersioneSQLServer = RsSQL.GetString(0)
        End If
        RsSQL.Close()
        ' The asterisks make Like a "contains" test: any version text mentioning Standard Edition
        ' is shortened to just that phrase, and other editions are returned unchanged.
        If TrovaVersioneSQLServer Like "*Standard Edition*" Then TrovaVersioneSQLServer = "Standard Edition"
    End Function


End Module
