' Helper routines over the shared OleDb connection ConnessioneDB: totals of open payables per
' account, consistency checks of units of measure and VAT codes, loading of an article's FatturaPA
' codes into the shared array VCodiciArticoloFatturaPA, average stock price by weighted, FIFO or
' LIFO valuation, VAT-inclusive price of a kit, and a copy of TabellaConfigurazioni into the
' database behind ConnessioneDBLSollerix. Most queries take a single positional "?" value set by
' ImpostaParametroCodice, which clears the command's parameters first so one command object can
' run several statements in a row. Several functions also read or overwrite the globals g_Comando,
' g_ArchivioinCloud and g_DecimaliValuta.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Math
Imports Newtonsoft


Partial Module FunzioniGenerali


    ''' <summary>
    ''' Sums ResiduoDaPagare over the open deadlines (Aperta = 1) of one account, leaving out those
    ''' tied to document IndiceDocumentoTMP so the document being edited does not count against
    ''' itself. Val turns both arguments into numbers before they are concatenated, so a non-numeric
    ''' document index becomes 0 and only rows whose IndiceDocumentoAssociato is 0 are excluded.
    ''' </summary>
    Public Function CalcolaDebitiDebitiVersoAnagrafica(ByVal IndiceDocumentoTMP As String, ByVal IndiceAnagraficaTMP As Long) As Double

        Dim Comando As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        Dim Tabella As OleDb.OleDbDataReader
        Dim ComandoSql As String
        Dim TotaleDebiti As Double = 0

        ComandoSql = "Select sum(ResiduoDaPagare) as TotaliResidui FROM TabellaScadenze where IndiceAnagrafica = " & Val(IndiceAnagraficaTMP) & " and Aperta = 1 and IndiceDocumentoAssociato <> " & Val(IndiceDocumentoTMP)

        Comando.CommandText = ComandoSql
        Comando.Connection = ConnessioneDB
        Tabella = Comando.ExecuteReader

        If Tabella.HasRows = True Then

            Tabella.Read()

            ' SUM over no matching rows still returns one row whose value is NULL, so this branch
            ' is what turns "no open deadlines" into 0.
            If IsDBNull(Tabella.Item("TotaliResidui")) = False Then
                TotaleDebiti = Tabella.Item("TotaliResidui")
            Else
                TotaleDebiti = 0
            End If

        End If
        Tabella.Close()


        Return TotaleDebiti

    End Function

    ''' <summary>
    ''' Returns True when at least one distinct non-empty UM used in TabellaArticoli has no row in
    ''' TabellaUM. The loop does not stop at the first miss, so every UM is queried. An empty
    ''' article table gives False.
    ''' </summary>
    Public Function EsistenzaIncongruenzeUM() As Boolean

        Dim Comando As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        Dim Comando2 As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        Dim TabellaG As OleDb.OleDbDataReader
        Dim Tabella2 As OleDb.OleDbDataReader
        Dim ComandoSql As String
        Dim Errore As Boolean = False

        ComandoSql = "Select UM FROM TabellaArticoli where UM <> '' GROUP BY UM "
        Comando.CommandText = ComandoSql
        Comando.Connection = ConnessioneDB
        TabellaG = Comando.ExecuteReader

        If TabellaG.HasRows = True Then

            While TabellaG.Read = True

                '-------------------
                ' controllo su unità di misura
                '-------------------

                ComandoSql = "Select Indice FROM TabellaUM where UM = ? "
                ' Parameters are reset on every pass so the single "?" always holds the current
                ' UM. The inner reader is opened while the outer one is still open on the same
                ' connection, and it must be closed before the next pass reuses Comando2.
                ImpostaParametroCodice(Comando2, TabellaG.Item("UM"))

                Comando2.CommandText = ComandoSql
                Comando2.Connection = ConnessioneDB
                Tabella2 = Comando2.ExecuteReader

                If Tabella2.HasRows = False Then
                    Errore = True
                End If

                Tabella2.Close()

            End While

        End If

        TabellaG.Close()

        Return Errore

    End Function

    ''' <summary>
    ''' Same check as EsistenzaIncongruenzeUM, applied to CodiceIva against TabellaIva.Codice: True
    ''' if any distinct non-empty VAT code used by an article has no matching row.
    ''' </summary>
    Public Function EsistenzaIncongruenzeIva() As Boolean

        Dim Comando As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        Dim Comando2 As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        Dim TabellaG As OleDb.OleDbDataReader
        Dim Tabella2 As OleDb.OleDbDataReader
        Dim ComandoSql As String
        Dim Errore As Boolean = False

        ComandoSql = "Select CodiceIva FROM TabellaArticoli where CodiceIva <> '' GROUP BY CodiceIva "
        Comando.CommandText = ComandoSql
        Comando.Connection = ConnessioneDB
        TabellaG = Comando.ExecuteReader

        If TabellaG.HasRows = True Then

            While TabellaG.Read = True

                '-------------------
                ' controllo su indice iva
                '-------------------

                ComandoSql = "Select Indice FROM TabellaIva where Codice = ? "
                ImpostaParametroCodice(Comando2, TabellaG.Item("CodiceIva"))

                Comando2.CommandText = ComandoSql
                Comando2.Connection = ConnessioneDB
                Tabella2 = Comando2.ExecuteReader

                If Tabella2.HasRows = False Then
                    Errore = True
                End If

                Tabella2.Close()

            End While

        End If

        TabellaG.Close()

        Return Errore

    End Function

    ''' <summary>
    ''' Fills the shared VCodiciArticoloFatturaPA with the FatturaPA code/value pairs of one article
    ''' and returns True if the article has at least one. Callers read the array after this call:
    ''' column 1 holds the code and column 2 its value, from row 1 onward.
    ''' </summary>
    Public Function EsistenzaCodiciArticoloFatturaPA(ByVal CodiceArticoloTMP As String) As Boolean

        Dim Comando3 As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        Dim Tabella2 As OleDb.OleDbDataReader
        Dim Esistenza As Boolean

        Dim NumeroElementoCodiceFatturaPA As Integer = 1
        Dim Indice As Integer

        'scorro tutti i 10 valori cosentiti come codice fatturaPA e li inizializzo
        'a stringa vuota

        For Indice = 1 To 10

            ' Rows 1 to 10 are blanked first, so pairs left over from a previously loaded article
            ' do not remain when this one has fewer.
            VCodiciArticoloFatturaPA(Indice, 1) = ""
            VCodiciArticoloFatturaPA(Indice, 2) = ""

        Next

        NumeroElementoCodiceFatturaPA = 1
        Esistenza = False

        ' The statement text goes into the shared g_Comando, overwriting whatever it held before.
        g_Comando = "Select * FROM TabellaCodiciFatturaPA where CodiceArticoloAssociato = ? "
        ImpostaParametroCodice(Comando3, CodiceArticoloTMP)
        Comando3.CommandText = g_Comando
        Comando3.Connection = ConnessioneDB
        Tabella2 = Comando3.ExecuteReader

        If Tabella2.HasRows = True Then

            While Tabella2.Read = True

                ' Rows are stored in reader order, since the query has no ORDER BY. Three matching
                ' rows land in array rows 1, 2 and 3.
                VCodiciArticoloFatturaPA(NumeroElementoCodiceFatturaPA, 1) = Tabella2.Item("CodiceFatturaPA")
                VCodiciArticoloFatturaPA(NumeroElementoCodiceFatturaPA, 2) = Tabella2.Item("ValoreCodiceFatturaPA")
                NumeroElementoCodiceFatturaPA = NumeroElementoCodiceFatturaPA + 1

            End While

            Esistenza = True

        End If

        Tabella2.Close()

        Return Esistenza

    End Function

    ''' <summary>
    ''' Returns the unit value of an article's stock at date Al. "Ponderato" returns the
    ''' quantity-weighted mean price of all loads. "FIFO" and "LIFO" value only the quantity still
    ''' in stock (loads minus unloads) at the prices of the newest or oldest loads respectively. Any
    ''' other TipoCalcolo skips the Select Case and returns 0.
    ''' </summary>
    Public Function TrovaPrezzoMedioArticolo(ByVal CodiceArticoloTMP As String, ByVal TipoCalcolo As String, ByVal Al As DateTime) As Double

        Dim Comando As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        Dim Tabella As OleDb.OleDbDataReader
        Dim TabellaComandi As OleDb.OleDbDataReader
        Dim TabellaComandi2 As OleDb.OleDbDataReader
        Dim TabellaComandi3 As OleDb.OleDbDataReader
        Dim TotaleCarichi, TotaleScarichi As Double
        Dim QtaC As Double
        Dim ComandoSql As String
        Dim TotaleValoriC As Double, PrezzoUnitarioTMP, PrezzoMedio As Double
        Dim QuantitaTMP As Double = 0, QuantitaTMPDaScrivere As Double = 0

        ' The date is inserted as text through the default DateTime string conversion inside
        ' datevalue, while the article code travels as the positional parameter.
        ComandoSql = "Select sum(Qta) as Somma FROM TabellaMovimentiArticoli where Codice = ? and Carica <> 0 and DataRiferimentoMovimentoArticoli <= datevalue( '" & Al & "') "
        ImpostaParametroCodice(Comando, CodiceArticoloTMP)

        ' In cloud mode the statement is passed through TraduciQueryPerSQL before it runs; every
        ' query in this function does the same.
        If g_ArchivioinCloud = True Then
            ComandoSql = TraduciQueryPerSQL(ComandoSql)
        End If

        Comando.CommandText = ComandoSql
        Comando.Connection = ConnessioneDB
        Tabella = Comando.ExecuteReader

        If Tabella.HasRows = True Then
            Tabella.Read()
            If IsDBNull(Tabella.Item("Somma")) = False Then
                TotaleCarichi = Tabella.Item("Somma")
            Else
                TotaleCarichi = 0
            End If
        End If

        Tabella.Close()
        Comando.Dispose()

        ' The unload total is needed only to find the remaining stock, so "Ponderato" leaves
        ' TotaleScarichi at 0.
        If TipoCalcolo = "FIFO" Or TipoCalcolo = "LIFO" Then

            ComandoSql = "Select sum(Qta) as Somma FROM TabellaMovimentiArticoli where Codice = ? and Scarica <> 0 and DataRiferimentoMovimentoArticoli <= datevalue( '" & Al & "') "
            ImpostaParametroCodice(Comando, CodiceArticoloTMP)
            If g_ArchivioinCloud = True Then
                ComandoSql = TraduciQueryPerSQL(ComandoSql)
            End If

            Comando.CommandText = ComandoSql
            Comando.Connection = ConnessioneDB
            TabellaComandi3 = Comando.ExecuteReader

            If TabellaComandi3.HasRows = True Then

                TabellaComandi3.Read()

                If IsDBNull(TabellaComandi3.Item("Somma")) = False Then
                    TotaleScarichi = TabellaComandi3.Item("Somma")
                Else
                    TotaleScarichi = 0
                End If

            End If

            TabellaComandi3.Close()
            Comando.Dispose()

        End If

        PrezzoUnitarioTMP = 0
        QtaC = 0

        Select Case TipoCalcolo
            Case "Ponderato"

                ComandoSql = "Select PrezzoUnitario, Qta FROM TabellaMovimentiArticoli where Codice = ? and Carica <> 0 and DataRiferimentoMovimentoArticoli <= datevalue( '" & Al & "') "
                ImpostaParametroCodice(Comando, CodiceArticoloTMP)
                If g_ArchivioinCloud = True Then
                    ComandoSql = TraduciQueryPerSQL(ComandoSql)
                End If

                Comando.CommandText = ComandoSql
                Comando.Connection = ConnessioneDB
                TabellaComandi = Comando.ExecuteReader

                If TabellaComandi.HasRows = True Then

                    While TabellaComandi.Read = True

                        If IsDBNull(TabellaComandi.Item("PrezzoUnitario")) = False Then
                            PrezzoUnitarioTMP = TabellaComandi.Item("PrezzoUnitario")
                        Else
                            PrezzoUnitarioTMP = 0
                        End If

                        If IsDBNull(TabellaComandi.Item("Qta")) = False Then
                            QtaC = TabellaComandi.Item("Qta")
                        Else
                            QtaC = 0
                        End If

                        ' Null price or quantity counts as zero. Loads of 10 at 5 and 30 at 7 give
                        ' 50 + 210 = 260.
                        TotaleValoriC = TotaleValoriC + QtaC * PrezzoUnitarioTMP

                    End While

                End If

                TabellaComandi.Close()
                Comando.Dispose()

                ' Continuing the example, 260 / 40 = 6.5. With no loads both operands are 0, and
                ' Double division gives NaN.
                PrezzoMedio = TotaleValoriC / TotaleCarichi


            Case "FIFO"
                ' PIU VECCHIO ACQUISTO PIU VECCHIO RIMASTO IN MAGAZZINO

                ComandoSql = "Select PrezzoUnitario, Qta FROM TabellaMovimentiArticoli where Codice = ? and Carica <> 0 and DataRiferimentoMovimentoArticoli <= datevalue( '" & Al & "') ORDER BY DataRiferimentoMovimentoArticoli DESC"
                ' Newest loads come first. Under FIFO the oldest stock has already left, so what
                ' remains is valued at the most recent purchase prices.
                ImpostaParametroCodice(Comando, CodiceArticoloTMP)
                If g_ArchivioinCloud = True Then
                    ComandoSql = TraduciQueryPerSQL(ComandoSql)
                End If

                Comando.CommandText = ComandoSql
                Comando.Connection = ConnessioneDB
                TabellaComandi2 = Comando.ExecuteReader

                If TabellaComandi2.HasRows = True Then

                    ' Because the operator is And rather than AndAlso, Read runs on every test and
                    ' advances the reader even on the pass that ends the loop. The loop stops once
                    ' the accumulated quantity reaches the remaining stock. If loads do not exceed
                    ' unloads, nothing is added.
                    While TabellaComandi2.Read = True And QuantitaTMP < TotaleCarichi - TotaleScarichi

                        If IsDBNull(TabellaComandi2.Item("PrezzoUnitario")) = False Then
                            PrezzoUnitarioTMP = TabellaComandi2.Item("PrezzoUnitario")
                        Else
                            PrezzoUnitarioTMP = 0
                        End If

                        If IsDBNull(TabellaComandi2.Item("Qta")) = False Then
                            QtaC = TabellaComandi2.Item("Qta")
                        Else
                            QtaC = 0
                        End If

                        ' Whole loads are taken while they fit. The load that reaches or crosses
                        ' the remaining stock contributes only the part still missing.
                        If QuantitaTMP + QtaC < TotaleCarichi - TotaleScarichi Then
                            QuantitaTMP = QuantitaTMP + QtaC
                            TotaleValoriC = TotaleValoriC + QtaC * PrezzoUnitarioTMP
                        Else
                            ' Example: loads of 10 at 5, then 10 at 6, then 10 at 8, with 15
                            ' unloaded, leave a remaining stock of 15. The newest load adds 10 × 8
                            ' = 80. The next load would bring the total to 20, which is not below
                            ' 15, so only 5 × 6 = 30 is added.
                            QuantitaTMPDaScrivere = TotaleCarichi - TotaleScarichi - QuantitaTMP
                            QuantitaTMP = QuantitaTMP + QuantitaTMPDaScrivere
                            TotaleValoriC = TotaleValoriC + QuantitaTMPDaScrivere * PrezzoUnitarioTMP
                        End If

                    End While

                End If

                TabellaComandi2.Close()
                Comando.Dispose()

                ' For the FIFO example, 110 / 15 ≈ 7.33. With remaining stock 0, the result is
                ' 0/0, which is NaN.
                PrezzoMedio = TotaleValoriC / (TotaleCarichi - TotaleScarichi)

            Case "LIFO"
                ' Ascending date order means the oldest loads are taken first. Under LIFO the
                ' remaining stock is valued at the earliest purchase prices.
                ComandoSql = "Select PrezzoUnitario, Qta FROM TabellaMovimentiArticoli where Codice = ? and Carica <> 0 and DataRiferimentoMovimentoArticoli <= datevalue( '" & Al & "') ORDER BY DataRiferimentoMovimentoArticoli "
                ImpostaParametroCodice(Comando, CodiceArticoloTMP)
                If g_ArchivioinCloud = True Then
                    ComandoSql = TraduciQueryPerSQL(ComandoSql)
                End If

                Comando.CommandText = ComandoSql
                Comando.Connection = ConnessioneDB
                TabellaComandi3 = Comando.ExecuteReader

                If TabellaComandi3.HasRows = True Then

                    While TabellaComandi3.Read = True And QuantitaTMP < TotaleCarichi - TotaleScarichi

                        If IsDBNull(TabellaComandi3.Item("PrezzoUnitario")) = False Then
                            PrezzoUnitarioTMP = TabellaComandi3.Item("PrezzoUnitario")
                        Else
                            PrezzoUnitarioTMP = 0
                        End If

                        If IsDBNull(TabellaComandi3.Item("Qta")) = False Then
                            QtaC = TabellaComandi3.Item("Qta")
                        Else
                            QtaC = 0
                        End If

                        If QuantitaTMP + QtaC < TotaleCarichi - TotaleScarichi Then
                            QuantitaTMP = QuantitaTMP + QtaC
                            TotaleValoriC = TotaleValoriC + QtaC * PrezzoUnitarioTMP
                        Else
                            ' With the same data as the FIFO example, the oldest load adds 10 × 5
                            ' = 50 and the next adds only 5 × 6 = 30. The result is 80 / 15 ≈
                            ' 5.33.
                            QuantitaTMPDaScrivere = TotaleCarichi - TotaleScarichi - QuantitaTMP
                            QuantitaTMP = QuantitaTMP + QuantitaTMPDaScrivere
                            TotaleValoriC = TotaleValoriC + QuantitaTMPDaScrivere * PrezzoUnitarioTMP
                        End If

                    End While

                End If

                TabellaComandi3.Close()
                Comando.Dispose()

                PrezzoMedio = TotaleValoriC / (TotaleCarichi - TotaleScarichi)

        End Select


        Return PrezzoMedio

    End Function

    ''' <summary>
    ''' Adds up the VAT-inclusive price of every component listed in TabellaDistintaBase for a kit,
    ''' each multiplied by its quantity. A kit with no components, or whose components all lack
    ''' price or quantity, returns 0.
    ''' </summary>
    Public Function TrovaPrezzoPerBancoArticoloCompostoKIT(ByVal CodiceArticoloTMP As String) As Double

        Dim Comando As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        Dim Tabella As OleDb.OleDbDataReader
        Dim TotaleArticolo As Double = 0
        Dim PrezzoTMPArticolo As Double = 0
        Dim PrezzoIvatoArticolo As Double
        Dim CodiceIvaArticoloComposto As String = ""
        Dim CodiceIvaValore As Double = 0

        g_Comando = "Select CodiceArticolo, PrezzoArticolo, QuantitaArticolo from TabellaDistintaBase where CodiceArticoloComposto = ? "
        ImpostaParametroCodice(Comando, CodiceArticoloTMP)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Tabella = Comando.ExecuteReader

        If Tabella.HasRows = True Then

            While Tabella.Read = True

                ' Components whose price or quantity is NULL are skipped entirely rather than
                ' counted as zero.
                If IsDBNull(Tabella.Item("PrezzoArticolo")) = False And IsDBNull(Tabella.Item("QuantitaArticolo")) = False Then

                    PrezzoTMPArticolo = Tabella.Item("PrezzoArticolo")

                    ' Each component's VAT rate comes from its own CodiceIva, looked up through
                    ' TrovaDatiArticolo and TrovaValoreCodiceIva. As a result, components of one
                    ' kit may be taxed at different rates.
                    CodiceIvaArticoloComposto = TrovaDatiArticolo(Tabella.Item("CodiceArticolo"), "CodiceIva")

                    CodiceIvaValore = TrovaValoreCodiceIva(CodiceIvaArticoloComposto)

                    ' Rounding to g_DecimaliValuta decimals happens on the unit price, before the
                    ' multiplication by quantity. A rounded unit price of 1.22 with quantity 3
                    ' adds 3.66.
                    PrezzoIvatoArticolo = FormatNumber(AggiungiIva(PrezzoTMPArticolo, CodiceIvaValore), g_DecimaliValuta)

                    TotaleArticolo = TotaleArticolo + PrezzoIvatoArticolo * Tabella.Item("QuantitaArticolo")

                End If


            End While

        End If

        Tabella.Close()

        Return TotaleArticolo

    End Function

    ''' <summary>
    ''' OleDb binds parameters by position, not by name. Clearing first guarantees the command
    ''' carries exactly one value for its single "?".
    ''' </summary>
    Private Sub ImpostaParametroCodice(ByVal ComandoTMP As OleDb.OleDbCommand, ByVal Valore As Object)

        ComandoTMP.Parameters.Clear()
        ' Only Nothing is replaced by an empty string. A DBNull value read from a reader is passed
        ' through unchanged.
        ComandoTMP.Parameters.AddWithValue("?", If(Valore, ""))

    End Sub

    ''' <summary>
    ''' Returns a copy of the string with every "°" replaced by a space, so the length is unchanged:
    ''' "N°5" becomes "N 5". An empty or Nothing string gives "".
    ''' </summary>
    Public Function TogliPallino(ByVal StringaTMP As String) As String

        Dim StringaUscita As String = ""
        Dim Letto As Integer
        Dim CarattereLetto As String
        Dim LunghezzaStringa As Integer

        LunghezzaStringa = Len(StringaTMP)

        For Letto = 1 To LunghezzaStringa

            CarattereLetto = Mid$(StringaTMP, Letto, 1)
            If CarattereLetto <> "°" Then
                StringaUscita = StringaUscita + CarattereLetto
            Else
                StringaUscita = StringaUscita + " "
            End If

        Next

        Return StringaUscita

    End Function

    ''' <summary>
    ''' Replaces the contents of TabellaConfigurazioni in the database behind ConnessioneDBLSollerix
    ''' and returns True when the copy completes. In local mode every row is copied from the
    ''' database at DBPath. In cloud mode only the row with Indice 1 is copied from ConnessioneDB.
    ''' </summary>
    Public Function CopiaTabellaConfigurazioniInDBLSollerix() As Boolean

        ' Up to the DELETE, any failing statement is skipped and execution goes on. If the copy
        ' fails after the DELETE, the reader and the connection are closed and False is returned.
        On Error Resume Next

        Dim ComandoCrea As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        Dim Comando As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        Dim Tabella As OleDb.OleDbDataReader
        Dim ComandoSql As String
        Dim ComandoInserimento As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        ' The open happens under Resume Next, so a failure here does not stop the function. The
        ' DELETE then runs against whatever state the connection is in.
        ConnessioneDBLSollerix.Open()

        'Svuoto la tabella delle configurazioni.
        ComandoSql = "DELETE from TabellaConfigurazioni "
        ComandoCrea.CommandText = ComandoSql
        ComandoCrea.Connection = ConnessioneDBLSollerix
        ComandoCrea.ExecuteNonQuery()
        ComandoCrea.Dispose()

        ' From here on, any error jumps to ErroreCopia instead of being skipped.
        On Error GoTo ErroreCopia

        ' Local mode lets the database engine copy the rows itself, through an INSERT ... SELECT
        ' whose source table is read from the database at DBPath via the IN clause. This uses a
        ' separate connection, opened and closed here.
        If g_ArchivioinCloud = False Then


            'Imposto la connessione.
            Dim ConnessioneSollerix As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & g_PercorsoDBLSollerix & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")
            'Creo comando che dice ad access di inserire dati prendendoli da un'altro database.
            Dim ComandoSollerix As New OleDbCommand("INSERT INTO TabellaConfigurazioni SELECT * From TabellaConfigurazioni IN '' [MS Access;PWD=DB_PASSWORD_PLACEHOLDER;DATABASE=" & DBPath & "]", ConnessioneSollerix)
            'Apro la connessione.
            ConnessioneSollerix.Open()
            'Eseguo comando.
            ComandoSollerix.ExecuteNonQuery()
            'Chiudo.
            ConnessioneSollerix.Close()

        Else


            'Ricavo intestazione
            ComandoSql = "Select * FROM TabellaConfigurazioni Where Indice = 1 "

            ' Cloud mode reads only the configuration row with Indice 1 and rebuilds it as a
            ' literal INSERT against the local database.
            Comando.CommandText = ComandoSql
            Comando.Connection = ConnessioneDB
            Tabella = Comando.ExecuteReader

            If Tabella.HasRows = True Then

                Dim ComandoIScrizione1 As String
                Dim Conta As Integer

                Tabella.Read()

                ComandoIScrizione1 = "INSERT INTO TabellaConfigurazioni ("

                ' Column names are listed in reader order. The column named Note is the only one
                ' wrapped in brackets, and the last name closes the list with ") VALUES (".
                For Conta = 0 To Tabella.FieldCount - 1

                    If Conta < Tabella.FieldCount - 1 Then
                        If Tabella.GetName(Conta) = "Note" Then
                            ComandoIScrizione1 = ComandoIScrizione1 & "[" & Tabella.GetName(Conta) & "], "
                        Else
                            ComandoIScrizione1 = ComandoIScrizione1 & Tabella.GetName(Conta) & ", "
                        End If

                    Else
                        If Tabella.GetName(Conta) = "Note" Then
                            ComandoIScrizione1 = ComandoIScrizione1 & "[" & Tabella.GetName(Conta) & "]) VALUES ("
                        Else
                            ComandoIScrizione1 = ComandoIScrizione1 & Tabella.GetName(Conta) & ") VALUES ("
                        End If

                    End If
                Next

                g_Comando = ComandoIScrizione1

                ' Values follow in the same order as the names, so the n-th value matches the n-th
                ' column. The last value closes the statement with ")".
                For Conta = 0 To Tabella.FieldCount - 1

                    If Conta < Tabella.FieldCount - 1 Then
                        If IsDBNull(Tabella.Item(Tabella.GetName(Conta))) = True Then
                            g_Comando = g_Comando & "null, "
                        Else
                            Select Case Tabella.GetFieldType(Conta).Name

                                Case "String"
                                    ' Text values go through ConvertiInStringa and are enclosed in
                                    ' single quotes.
                                    g_Comando = g_Comando & "'" & ConvertiInStringa(Tabella.Item(Tabella.GetName(Conta))) & "', "

                                Case "DateTime"
                                    ' Dates are quoted using the default DateTime string
                                    ' conversion.
                                    g_Comando = g_Comando & "'" & Tabella.Item(Tabella.GetName(Conta)) & "', "

                                Case "Double", "Decimal"
                                    ' Str always writes a period as the decimal separator,
                                    ' whatever the regional settings, so 3.5 is written as " 3.5"
                                    ' and never with a comma.
                                    g_Comando = g_Comando & "" & Str(Tabella.Item(Tabella.GetName(Conta))) & ", "

                                Case Else
                                    ' Any other type, such as integers or booleans, is appended
                                    ' through its default string conversion without quotes.
                                    g_Comando = g_Comando & Tabella.Item(Tabella.GetName(Conta)) & ", "

                            End Select

                        End If

                    Else
                        If IsDBNull(Tabella.Item(Tabella.GetName(Conta))) = True Then
                            g_Comando = g_Comando & "null )"
                        Else
                            Select Case Tabella.GetFieldType(Conta).Name

                                Case "String"
                                    g_Comando = g_Comando & "'" & ConvertiInStringa(Tabella.Item(Tabella.GetName(Conta))) & "' ) "

                                Case "DateTime"
                                    g_Comando = g_Comando & "'" & Tabella.Item(Tabella.GetName(Conta)) & "' ) "

                                Case "Double", "Decimal"
                                    g_Comando = g_Comando & "" & Str(Tabella.Item(Tabella.GetName(Conta))) & " )"

                                Case Else
                                    g_Comando = g_Comando & Tabella.Item(Tabella.GetName(Conta)) & " ) "

                            End Select

                        End If

                    End If

                Next

                ComandoInserimento.CommandText = g_Comando
                ComandoInserimento.Connection = ConnessioneDBLSollerix
                ComandoInserimento.ExecuteNonQuery()
                ComandoInserimento.Dispose()
                ' DoEvents lets pending window messages run after the insert.
                Application.DoEvents()

            End If

            Tabella.Close()

        End If

        ' The local connection is closed only if it is actually open, since the Resume Next
        ' section above may have left it closed.
        If ConnessioneDBLSollerix.State = ConnectionState.Open Then
            ConnessioneDBLSollerix.Close()
        End If

        On Error GoTo 0
        Return True

' No Return is reached on this path, so the function yields the Boolean default, False. Tabella is
' still Nothing when the error happened in local mode or before the reader was opened.
ErroreCopia:
        On Error Resume Next
        If Tabella IsNot Nothing Then Tabella.Close()
        If ConnessioneDBLSollerix.State = ConnectionState.Open Then
            ConnessioneDBLSollerix.Close()
        End If
        On Error GoTo 0

    End Function

End Module
