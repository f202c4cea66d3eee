' Keeps the agents' matured commissions in TabellaMovimentiAgenti in step with how far each
' document has been paid through its instalments in TabellaScadenze.
' AggiornaSituazioneProvvigioniMaturateAgente drives the flow. For each agent movement it asks
' MovimentoProvvigioneAgenteEsistenteEPagato whether the document already has a paid commission
' and ControllaStatoPagamentoDocumento for the payment state; when the document is partly paid it
' also asks CalcolaPercentualePagataDocumento for the paid share. That percentage is built from
' instalment amounts, the credit or debit side chosen by DocumentoCreaDebitoCredito, and the
' document total read through TrovaDatiDocumentoDaIndice. All queries run on the shared
' DichiarazioniGenerali.ConnessioneDB, and several methods write the shared
' DichiarazioniGenerali.g_Comando, so a command text must be built after any call that may
' overwrite it.
Imports System.Data.OleDb

Partial Module FunzioniGenerali

    ''' <summary>
    ''' Rewrites ProvvigioneMaturata for movements whose agent is paid at document settlement. A
    ''' fully paid document gets the full Provvigione, a partly paid one gets a share proportional
    ''' to the paid percentage, and an unpaid one gets null. An index of zero processes every
    ''' movement; any other value processes only that document's movements.
    ''' </summary>
    Public Sub AggiornaSituazioneProvvigioniMaturateAgente(ByVal IndiceDocumentoSituazioneDaAggiornare As Long)
        Dim ComandoMov As New OleDbCommand
        Dim ComandoMovModifica As New OleDbCommand
        Dim ComandoMovPagNull As New OleDbCommand
        Dim IndiceDocumentoTMP As Long = 0
        Dim PercentualePagataTMP As Double = 0
        Dim CondizioneMovimenti As String
        Dim StatoPagamentoDocumento As String = ""


        ' Zero selects the whole-table pass; the Indice > 0 filter and the ordering by agent code
        ' apply only in this branch.
        If Val(IndiceDocumentoSituazioneDaAggiornare) = 0 Then
            CondizioneMovimenti = "Select * FROM TabellaMovimentiAgenti where Indice > 0 Order By CodiceAgente "
            ComandoMov.CommandText = CondizioneMovimenti
            ComandoMov.Connection = DichiarazioniGenerali.ConnessioneDB
            Dim ReaderMov As OleDbDataReader = ComandoMov.ExecuteReader()
            If ReaderMov.HasRows Then
                Do While ReaderMov.Read()
                    ' The document index comes from each row, so the paid check and the payment
                    ' state below are recomputed per movement, even when consecutive rows share a
                    ' document.
                    IndiceDocumentoTMP = ReaderMov("IndiceDocumento")
                    ' One movement with ProvvigionePagata = 1 on the document blocks updates to
                    ' all of that document's movements, so commissions already paid are not
                    ' recalculated.
                    If Not MovimentoProvvigioneAgenteEsistenteEPagato(Val(IndiceDocumentoTMP)) Then
                        ' Agents with any other percentage type keep whatever ProvvigioneMaturata
                        ' they already have.
                        If TrovaTipoPercentualeAgente(ReaderMov("CodiceAgente")) = "Al saldo del documento" Then
                            ' This call must come before g_Comando is assembled below, because
                            ' ControllaStatoPagamentoDocumento writes g_Comando for its own query.
                            StatoPagamentoDocumento = ControllaStatoPagamentoDocumento(IndiceDocumentoTMP)
                            'controllo stato pagamento del documento e aggiorno movimento 
                            If StatoPagamentoDocumento = "Pagata" Then
                                'se documento pagato lato giroconto devo aggiornare la provvigione maturata dall'agente
                                DichiarazioniGenerali.g_Comando = "UPDATE TabellaMovimentiAgenti SET "
                                ' Str always writes the decimal separator as a period, whatever
                                ' the regional settings, so a Provvigione of 12.5 enters the SQL
                                ' as 12.5 rather than 12,5.
                                DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "ProvvigioneMaturata = " & Str(ReaderMov("Provvigione")) & " "
                                ' The WHERE matches only the movement being read, so it receives
                                ' the value computed from its own Provvigione.
                                DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "WHERE IndiceDocumento = " & Val(IndiceDocumentoTMP) & " and Indice = " & Val(ReaderMov("Indice")) & " "
                                ComandoMovModifica.CommandText = DichiarazioniGenerali.g_Comando
                                ComandoMovModifica.Connection = DichiarazioniGenerali.ConnessioneDB
                                ComandoMovModifica.ExecuteNonQuery()
                                ComandoMovModifica.Dispose()
                            End If

                            ' The three state tests are separate Ifs, but the state holds a single
                            ' value, so at most one update runs per movement.
                            If StatoPagamentoDocumento = "Pagata Parzialmente" Then
                                'se documento pagata parzialmente lato giroconto devo aggiornare provvigione maturata e pagata dall'agente
                                PercentualePagataTMP = CalcolaPercentualePagataDocumento(IndiceDocumentoTMP)
                                DichiarazioniGenerali.g_Comando = "UPDATE TabellaMovimentiAgenti SET "
                                ' Example: a Provvigione of 80 and a paid percentage of 65 give 80
                                ' / 100 * 65 = 52. The result is formatted to two decimals, turned
                                ' back into a number, and then written with a period by Str.
                                DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "ProvvigioneMaturata = " & Str(ConvertiInNumero(FormatNumber(ReaderMov("Provvigione") / 100 * PercentualePagataTMP, 2))) & ", "
                                ' An explicit 0 is stored, so the partly matured amount is
                                ' recorded as not yet paid and later passes may recompute it as
                                ' more instalments are settled.
                                DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "ProvvigionePagata = 0 "
                                DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "WHERE IndiceDocumento = " & Val(IndiceDocumentoTMP) & " and Indice = " & Val(ReaderMov("Indice")) & " "
                                ComandoMovPagNull.CommandText = DichiarazioniGenerali.g_Comando
                                ComandoMovPagNull.Connection = DichiarazioniGenerali.ConnessioneDB
                                ComandoMovPagNull.ExecuteNonQuery()
                                ComandoMovPagNull.Dispose()
                            End If

                            If StatoPagamentoDocumento = "Non Pagata" Then
                                'se documento non pagato lato giroconto devo annullare la provvigione maturata dall'agente
                                DichiarazioniGenerali.g_Comando = "UPDATE TabellaMovimentiAgenti SET "
                                ' Null clears the matured amount entirely; Provvigione itself is
                                ' not touched by this update.
                                DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "ProvvigioneMaturata = null "
                                DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "WHERE IndiceDocumento = " & Val(IndiceDocumentoTMP) & " and Indice = " & Val(ReaderMov("Indice")) & " "
                                ComandoMovModifica.CommandText = DichiarazioniGenerali.g_Comando
                                ComandoMovModifica.Connection = DichiarazioniGenerali.ConnessioneDB
                                ComandoMovModifica.ExecuteNonQuery()
                                ComandoMovModifica.Dispose()
                            End If

                        End If 'If TrovaTipoPercentualeAgente(ReaderMov("CodiceAgente")) = "Al saldo del documento"  
                    End If 'If MovimentoProvvigioneAgenteEsistenteEPagato(Val(IndiceDocumentoTMP))

                Loop
            End If
            ReaderMov.Close()
        Else
            ' Here movements are filtered only by document, without the Indice > 0 condition used
            ' in the full pass.
            CondizioneMovimenti = "Select * FROM TabellaMovimentiAgenti where IndiceDocumento = " & IndiceDocumentoSituazioneDaAggiornare
            ComandoMov.CommandText = CondizioneMovimenti
            ComandoMov.Connection = DichiarazioniGenerali.ConnessioneDB
            Dim ReaderMov As OleDbDataReader = ComandoMov.ExecuteReader()
            If ReaderMov.HasRows Then
                ' Every movement of the document is read; each movement's agent decides whether
                ' that movement is updated.
                Do While ReaderMov.Read()
                ' The check uses the document index passed in, not a value from the row, so its
                ' outcome is the same for every movement of the document.
                If Not MovimentoProvvigioneAgenteEsistenteEPagato(Val(IndiceDocumentoSituazioneDaAggiornare)) Then 'devo aggiornare le provvigioni maturate agente solo se non esiste una provvigione pagata
                    If TrovaTipoPercentualeAgente(ReaderMov("CodiceAgente")) = "Al saldo del documento" Then
                        ' This is recomputed for each row although the document never changes, so
                        ' every movement of the document sees the same state.
                        StatoPagamentoDocumento = ControllaStatoPagamentoDocumento(IndiceDocumentoSituazioneDaAggiornare)
                        If StatoPagamentoDocumento = "Pagata" Then
                            'se documento pagato lato giroconto devo aggiornare la provvigione maturata dall'agente
                            DichiarazioniGenerali.g_Comando = "UPDATE TabellaMovimentiAgenti SET "
                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "ProvvigioneMaturata = " & Str(ReaderMov("Provvigione")) & " "
                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "WHERE IndiceDocumento = " & Val(IndiceDocumentoSituazioneDaAggiornare) & " and Indice = " & Val(ReaderMov("Indice")) & " "
                            ComandoMovModifica.CommandText = DichiarazioniGenerali.g_Comando
                            ComandoMovModifica.Connection = DichiarazioniGenerali.ConnessioneDB
                            ComandoMovModifica.ExecuteNonQuery()
                            ComandoMovModifica.Dispose()
                        End If

                        If StatoPagamentoDocumento = "Pagata Parzialmente" Then
                            'se documento pagata parzialmente lato giroconto devo aggiornare provvigione maturata e pagata dall'agente
                            PercentualePagataTMP = CalcolaPercentualePagataDocumento(IndiceDocumentoSituazioneDaAggiornare)
                            DichiarazioniGenerali.g_Comando = "UPDATE TabellaMovimentiAgenti SET "
                            ' This uses the same proportional formula as the full pass, with the
                            ' share rounded to two decimals before it is stored.
                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "ProvvigioneMaturata = " & Str(ConvertiInNumero(FormatNumber(ReaderMov("Provvigione") / 100 * PercentualePagataTMP, 2))) & ", "
                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "ProvvigionePagata = 0 "
                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "WHERE IndiceDocumento = " & Val(IndiceDocumentoSituazioneDaAggiornare) & " and Indice = " & Val(ReaderMov("Indice")) & " "
                            ComandoMovPagNull.CommandText = DichiarazioniGenerali.g_Comando
                            ComandoMovPagNull.Connection = DichiarazioniGenerali.ConnessioneDB
                            ComandoMovPagNull.ExecuteNonQuery()
                            ComandoMovPagNull.Dispose()
                        End If

                        If StatoPagamentoDocumento = "Non Pagata" Then
                            'se documento non pagato lato giroconto devo annullare la provvigione maturata dall'agente
                            DichiarazioniGenerali.g_Comando = "UPDATE TabellaMovimentiAgenti SET "
                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "ProvvigioneMaturata = null "
                            DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "WHERE IndiceDocumento = " & Val(IndiceDocumentoSituazioneDaAggiornare) & " and Indice = " & Val(ReaderMov("Indice")) & " "
                            ComandoMovModifica.CommandText = DichiarazioniGenerali.g_Comando
                            ComandoMovModifica.Connection = DichiarazioniGenerali.ConnessioneDB
                            ComandoMovModifica.ExecuteNonQuery()
                            ComandoMovModifica.Dispose()
                        End If

                    End If
                End If
                Loop
            End If
            ReaderMov.Close()
        End If

    End Sub

    ''' <summary>
    ''' Returns True when at least one movement of the document has ProvvigionePagata = 1. Returns
    ''' False otherwise, including when the document has no movements at all.
    ''' </summary>
    Public Function MovimentoProvvigioneAgenteEsistenteEPagato(ByVal IndiceDocumentoTMP As Long) As Boolean
        Dim Comando As OleDbCommand
        Dim EsitoControllo As Boolean = False

        Comando = New OleDbCommand
        Dim CondizioneMovimento As String = "Select Indice FROM TabellaMovimentiAgenti where IndiceDocumento = " & IndiceDocumentoTMP & " and ProvvigionePagata = 1 "
        Comando.CommandText = CondizioneMovimento
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB
        Dim ReaderGMA As OleDbDataReader = Comando.ExecuteReader()
        If ReaderGMA.HasRows Then
            ' Reading the row does not affect the result; HasRows alone decides it.
            ReaderGMA.Read()
            EsitoControllo = True
        End If
        ReaderGMA.Close()
        Return EsitoControllo
    End Function


    ''' <summary>
    ''' Returns the percentage of the document's payable total already covered by its instalments.
    ''' Settled instalments count in full, and unsettled ones count for their amount minus
    ''' ResiduoDaPagare. The amount column is Avere for credit documents and Dare for debit
    ''' documents, as set by the document type's parameters.
    ''' </summary>
    Public Function CalcolaPercentualePagataDocumento(ByVal IndiceDocumentoTMP As Long) As Double
        Dim Comando As New OleDbCommand
        Dim CodiceDocumentoTMP As String
        Dim CondizioneLegameDocumentiScadenze As String

        Dim NettoParziale1 As Double = 0
        Dim NettoParziale2 As Double = 0
        Dim PercentualePagataTMP As Double = 0

        CalcolaPercentualePagataDocumento = 0

        ' The index is mapped to a document code, and the code to its side. Any result other than
        ' plain Credito or Debito, such as DebitoCredito or an empty string, adds nothing to the
        ' paid sum.
        CodiceDocumentoTMP = DocumentoCreaDebitoCredito(TrovaCodiceDocumentoDaIndice(IndiceDocumentoTMP))

        CondizioneLegameDocumentiScadenze = "Select Saldata, Avere, Dare, ResiduoDaPagare FROM TabellaScadenze where IndiceDocumentoAssociato = " & IndiceDocumentoTMP
        Comando.CommandText = CondizioneLegameDocumentiScadenze
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB
        Dim LettoreScadenze As OleDbDataReader = Comando.ExecuteReader()
        If LettoreScadenze.HasRows Then
            Do While LettoreScadenze.Read()
                If CodiceDocumentoTMP = "Credito" Then
                    If LettoreScadenze("Saldata") = 1 Then
                        'la scadenza è saldata
                        NettoParziale1 = NettoParziale1 + LettoreScadenze("Avere")
                    Else
                        ' Example: an unsettled instalment with Avere 600 and ResiduoDaPagare 350
                        ' contributes the 250 already collected.
                        NettoParziale1 = NettoParziale1 + (LettoreScadenze("Avere") - LettoreScadenze("ResiduoDaPagare"))
                    End If
                End If

                If CodiceDocumentoTMP = "Debito" Then
                    If LettoreScadenze("Saldata") = 1 Then
                        'la scadenza è saldata
                        NettoParziale1 = NettoParziale1 + LettoreScadenze("Dare")
                    Else
                        NettoParziale1 = NettoParziale1 + (LettoreScadenze("Dare") - LettoreScadenze("ResiduoDaPagare"))
                    End If
                End If
            Loop
        End If

        ' The remainder still to pay is rounded to the currency decimals, so tiny leftovers count
        ' as fully paid. Example: with g_DecimaliValuta at 2, a total of 1000 and a paid sum of
        ' 999.999 leave a remainder of 0.
        NettoParziale2 = FormatNumber(ConvertiInNumero(TrovaDatiDocumentoDaIndice(IndiceDocumentoTMP, "TotaleONetto")) - NettoParziale1, DichiarazioniGenerali.g_DecimaliValuta)
        ' A zero remainder reports exactly 100. This also covers a document whose total is zero
        ' and that has no paid amount.
        If NettoParziale2 = 0 Then
            PercentualePagataTMP = 100
        Else
            ' Example: a total of 1000 with one settled instalment of 400 and a partial one
            ' contributing 250 gives 650 / 1000 * 100 = 65. Overpayment gives more than 100.
            PercentualePagataTMP = NettoParziale1 / ConvertiInNumero(TrovaDatiDocumentoDaIndice(IndiceDocumentoTMP, "TotaleONetto")) * 100
        End If


        LettoreScadenze.Close()

        Return PercentualePagataTMP
    End Function

    ''' <summary>
    ''' Classifies a document from its instalments as 'Pagata', 'Non Pagata' or 'Pagata
    ''' Parzialmente'. A mix of settled and unsettled instalments gives the partial state, and all
    ''' settled gives paid. All unsettled, or no instalments, gives unpaid, unless
    ''' EsistenzaMovimentiAssociatiScadenze reports linked movements, which makes it partial. The
    ''' method also overwrites g_Comando.
    ''' </summary>
    Public Function ControllaStatoPagamentoDocumento(ByVal IndiceDocumentoTMP As Long) As String
        Dim Comando As New OleDbCommand
        Dim EsitoControllo As Boolean = False
        Dim EsitoControlloSaldoAPrevisione As Boolean = False
        ' Records that an unsettled instalment has been seen, so a settled one read later still
        ' raises the partial flag.
        Dim ScadenzaNonSaldataLetta As Boolean = False
        ControllaStatoPagamentoDocumento = ""

        ' There is no ORDER BY; the outcome does not depend on the order in which the instalments
        ' come back.
        DichiarazioniGenerali.g_Comando = "Select Saldata from TabellaScadenze where IndiceDocumentoAssociato = " & Val(IndiceDocumentoTMP) & ""
        Comando.CommandText = DichiarazioniGenerali.g_Comando
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB
        Dim ReaderScadenze As OleDbDataReader = Comando.ExecuteReader()
        If ReaderScadenze.HasRows Then
            Do While ReaderScadenze.Read()
                If ReaderScadenze("Saldata") = 1 Then
                    If ScadenzaNonSaldataLetta Then
                        EsitoControlloSaldoAPrevisione = True
                    End If
                    ' EsitoControllo reflects only the most recently read instalment; the partial
                    ' flag is what remembers a mix.
                    EsitoControllo = True
                Else
                    ' The partial flag is raised when settled and unsettled instalments are both
                    ' present, whatever order they are read in.
                    If EsitoControllo = True Then
                        EsitoControlloSaldoAPrevisione = True
                    End If
                    ScadenzaNonSaldataLetta = True
                    EsitoControllo = False
                End If
            Loop
        End If

        ' These tests run in this order so the partial flag overrides the paid or unpaid verdict.
        ' Example: settled, unsettled, settled leaves EsitoControllo True with the flag set,
        ' giving 'Pagata Parzialmente'.
        If EsitoControllo = True Then
            ControllaStatoPagamentoDocumento = "Pagata"
        End If
        If EsitoControllo = False Then
            ControllaStatoPagamentoDocumento = "Non Pagata"
        End If
        If EsitoControlloSaldoAPrevisione = True Then
            ControllaStatoPagamentoDocumento = "Pagata Parzialmente"
        End If
        ReaderScadenze.Close()

        ' This applies when the last instalment read was unsettled or there were none. Linked
        ' movements then turn an unpaid verdict into a partial one, while a mixed result is
        ' already partial either way.
        If EsitoControllo = False Then
            If EsistenzaMovimentiAssociatiScadenze(IndiceDocumentoTMP) Then
                ControllaStatoPagamentoDocumento = "Pagata Parzialmente"
            End If

        End If

    End Function

    ''' <summary>
    ''' Returns the document index linked to an instalment. Returns 0 when the instalment does not
    ''' exist or its IndiceDocumentoAssociato is null. The method also overwrites g_Comando.
    ''' </summary>
    Public Function TrovaIndiceDocumentoAssociatoScadenza(ByVal IndiceScadenzaTMP As Long) As Long
        Dim Comando As New OleDbCommand
        Dim EsitoControllo As Boolean = False
        Dim EsitoControlloSaldoAPrevisione As Boolean = False
        TrovaIndiceDocumentoAssociatoScadenza = 0

        DichiarazioniGenerali.g_Comando = "Select IndiceDocumentoAssociato from TabellaScadenze where Indice = " & Val(IndiceScadenzaTMP) & ""
        Comando.CommandText = DichiarazioniGenerali.g_Comando
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB
        Dim ReaderScadenze As OleDbDataReader = Comando.ExecuteReader()
        If ReaderScadenze.HasRows Then
            ReaderScadenze.Read()
            If Not IsDBNull(ReaderScadenze("IndiceDocumentoAssociato")) Then
                TrovaIndiceDocumentoAssociatoScadenza = ReaderScadenze("IndiceDocumentoAssociato")
            End If

        End If
        ReaderScadenze.Close()

    End Function

    ''' <summary>
    ''' Tells whether the document type's parameters mark it as coming from third parties. Returns
    ''' False when the code has no parameter row.
    ''' </summary>
    Public Function ControllaSeDocumentoDaTerzi(ByVal CodiceDocumento As String) As Boolean
        Dim Comando As OleDbCommand
        Dim EsitoControllo As Boolean = False

        Comando = New OleDbCommand
        ' OleDb binds ? placeholders by position, so the parameter name added below plays no part
        ' in matching.
        Dim CondizioneParametri As String = "Select DocumentoDaTerzi FROM TabellaParametriDocumenti where CodiceDocumentoAssociato = ? "
        Comando.CommandText = CondizioneParametri
        Comando.Parameters.AddWithValue("@CodiceDocumentoAssociato", ConvertiInStringa(CodiceDocumento))
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB
        Dim ReaderGMA As OleDbDataReader = Comando.ExecuteReader()
        If ReaderGMA.HasRows Then
            ReaderGMA.Read()
            EsitoControllo = Converti10(ReaderGMA("DocumentoDaTerzi"))
        End If
        ReaderGMA.Close()
        Return EsitoControllo
    End Function

    ''' <summary>
    ''' Returns the document code for an index, or an empty string when no document has that index.
    ''' </summary>
    Public Function TrovaCodiceDocumentoDaIndice(ByVal Indice As Long) As String
        Dim Comando As New OleDbCommand
        Dim CondizioneDocumenti As String
        TrovaCodiceDocumentoDaIndice = ""
        CondizioneDocumenti = "Select CodiceDocumento FROM TabellaDocumenti where Indice = " & Val(Indice) & " "
        Comando.CommandText = CondizioneDocumenti
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB
        Dim ReaderDocumenti As OleDbDataReader = Comando.ExecuteReader()
        If ReaderDocumenti.HasRows Then
            ReaderDocumenti.Read()
            TrovaCodiceDocumentoDaIndice = ReaderDocumenti("CodiceDocumento")
        End If
        ReaderDocumenti.Close()
    End Function

    ''' <summary>
    ''' Returns one field of the document as text, chosen by CosaTMP. A key not listed below, or a
    ''' missing document, yields an empty string. The key 'Totale' reads the column TotaleDocumento.
    ''' </summary>
    Public Function TrovaDatiDocumentoDaIndice(ByVal Indice As Long, ByVal CosaTMP As String) As String
        Dim Comando As New OleDbCommand
        Dim CondizioneDocumenti As String
        TrovaDatiDocumentoDaIndice = ""
        CondizioneDocumenti = "Select * FROM TabellaDocumenti where Indice = " & Val(Indice) & " "
        Comando.CommandText = CondizioneDocumenti
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB
        Dim ReaderDocumenti As OleDbDataReader = Comando.ExecuteReader()
        If ReaderDocumenti.HasRows Then
            ReaderDocumenti.Read()
            If CosaTMP = "CodiceDocumento" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("CodiceDocumento")
            If CosaTMP = "TipoDocumento" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("TipoDocumento")
            If CosaTMP = "NumeroDocumento" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("NumeroDocumento")
            If CosaTMP = "SerieDocumento" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("SerieDocumento")
            If CosaTMP = "DataDocumento" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("DataDocumento")
            If CosaTMP = "RagioneSociale" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("RagioneSociale")
            If CosaTMP = "Totale" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("TotaleDocumento")
            If CosaTMP = "TotaleIva" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("TotaleIva")
            If CosaTMP = "Riferimento" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("Riferimento")
            If CosaTMP = "NumeroRiferimento" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("NumeroRiferimento")
            If CosaTMP = "DataRiferimento" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("DataRiferimento")
            If CosaTMP = "ModelloX" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("ModelloX")
            If CosaTMP = "EsigibilitaIva" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("EsigibilitaIva")
            ' 'TotaleONetto' prefers NettoDaPagare and falls back to TotaleDocumento when the net
            ' is null or zero. Example: NettoDaPagare 0 with TotaleDocumento 1220 returns 1220.
            ' This is the total that CalcolaPercentualePagataDocumento divides by.
            If CosaTMP = "TotaleONetto" Then
                If Not IsDBNull(ReaderDocumenti("NettoDaPagare")) Then
                    If ReaderDocumenti("NettoDaPagare") <> 0 Then
                        TrovaDatiDocumentoDaIndice = ReaderDocumenti("NettoDaPagare")
                    Else
                        TrovaDatiDocumentoDaIndice = ReaderDocumenti("TotaleDocumento")
                    End If
                Else
                    TrovaDatiDocumentoDaIndice = ReaderDocumenti("TotaleDocumento")
                End If
            End If
            If CosaTMP = "CodiceMagazzino" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("CodiceMagazzino")
            If CosaTMP = "DataLiquidazioneIva" Then TrovaDatiDocumentoDaIndice = ReaderDocumenti("DataLiquidazioneIva")
        End If
        ReaderDocumenti.Close()
    End Function

    ''' <summary>
    ''' Returns 'Debito', 'Credito' or 'DebitoCredito' from the CreaDebito and CreaCredito flags of
    ''' the document type. Both flags at 0, or no parameter row, return an empty string.
    ''' </summary>
    Public Function DocumentoCreaDebitoCredito(ByVal CodiceDocumento As String) As String
        'controllo se il documento è da creare a credito o debito secondo parametri documento
        Dim Comando As New OleDbCommand
        DocumentoCreaDebitoCredito = ""
        Dim CondizioneParametri As String = "Select CreaDebito, CreaCredito FROM TabellaParametriDocumenti where CodiceDocumentoAssociato = ? "
        Comando.CommandText = CondizioneParametri
        Comando.Parameters.AddWithValue("@CodiceDocumentoAssociato", ConvertiInStringa(CodiceDocumento))
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB
        Dim ReaderParametriDocumenti As OleDbDataReader = Comando.ExecuteReader()
        If ReaderParametriDocumenti.HasRows Then
            ReaderParametriDocumenti.Read()
            ' With 1/0 flag values the three tests exclude one another, so at most one of them
            ' assigns the result.
            If ReaderParametriDocumenti("CreaDebito") = 1 And ReaderParametriDocumenti("CreaCredito") = 0 Then 'DEBITO
                DocumentoCreaDebitoCredito = "Debito"
            End If
            If ReaderParametriDocumenti("CreaCredito") = 1 And ReaderParametriDocumenti("CreaDebito") = 0 Then  'CREDITO
                DocumentoCreaDebitoCredito = "Credito"
            End If
            If ReaderParametriDocumenti("CreaCredito") = 1 And ReaderParametriDocumenti("CreaDebito") = 1 Then  'DEBITO-CREDITO
                DocumentoCreaDebitoCredito = "DebitoCredito"
            End If

        End If
        ReaderParametriDocumenti.Close()
    End Function

End Module
