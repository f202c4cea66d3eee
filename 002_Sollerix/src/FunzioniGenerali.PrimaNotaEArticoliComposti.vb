' Holds several database routines that share the global connection ConnessioneDB, plus two timing
' routines. One routine rebuilds the prima nota movements of a scadenza from its recorded
' payments. One reads a configuration counter, and one checks whether a document's prices include
' VAT. One recomputes composite article prices from their bill of materials. Every routine opens
' OleDb readers on the shared connection and closes them before returning, and several build their
' SQL in the global g_Comando.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Partial Module FunzioniGenerali
    Public Sub AllineaSituazioneScadenzaInPrimaNota(ByVal IndiceTMP As Long)
        Dim Comando As New OleDbCommand
        Dim ComandoPagamenti As New OleDbCommand
        Dim Lettore As OleDbDataReader
        Dim LettorePagamenti As OleDbDataReader
        Dim ComandoSQL As String
        Dim SegnoMovimento As String = ""
        Dim IndiceDocumentoAssociato As Long
        Dim CoordinateBanca As String = ""

        ' Existing movements for this scadenza are deleted first, so the loop below can reinsert
        ' one movement per payment without duplicating earlier runs.
        CancellaMovimentiInPrimaNota(Val(IndiceTMP), 0)
        g_Comando = "Select * FROM TabellaScadenze where Indice = " & IndiceTMP
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        If Lettore.HasRows = True Then
            Lettore.Read()

            ' Avere is examined only when Dare holds no positive value. If neither column holds a
            ' positive value, SegnoMovimento stays "".
            If Not IsDBNull(Lettore.Item("Dare")) = True Then
                If Lettore.Item("Dare") > 0 Then
                    SegnoMovimento = "Uscite"
                End If
            End If
            If SegnoMovimento = "" AndAlso Not IsDBNull(Lettore.Item("Avere")) = True Then
                If Lettore.Item("Avere") > 0 Then
                    SegnoMovimento = "Entrate"
                End If
            End If

            ' The account comes from the scadenza's own bank code. When that lookup returns an
            ' empty string, the account tied to the payment code is used instead.
            CoordinateBanca = TrovaDatiBancaPropriaDaCodice(Lettore.Item("CodiceBanca"), "Conto")
            If CoordinateBanca = "" Then
                CoordinateBanca = TrovaDatiPagamentoDaCodice(Lettore.Item("CodicePagamento"), "Conto")
            End If
        End If

        ComandoSQL = "Select * from TabellaPagamentiScadenza where IndiceAssociatoScadenza = " & IndiceTMP

        ComandoPagamenti.CommandText = ComandoSQL
        ComandoPagamenti.Connection = ConnessioneDB
        LettorePagamenti = ComandoPagamenti.ExecuteReader
        If LettorePagamenti.HasRows = True Then
            Do While LettorePagamenti.Read
                ' Lettore still sits on the single scadenza row, so the associated document index,
                ' reference, payment code and customer are the same for every payment row read
                ' below.
                If Not IsDBNull(Lettore.Item("IndiceDocumentoAssociato")) = True Then
                    IndiceDocumentoAssociato = Lettore.Item("IndiceDocumentoAssociato")
                Else
                    IndiceDocumentoAssociato = 0
                End If

                ' One movement is written per payment, using the payment date and amount. The
                ' description joins the scadenza reference with the payment description, e.g.
                ' "Fatt 12" and "Acconto" give "Fatt 12 (Acconto)". The last argument is the
                ' integer part of Descrizione255 after numeric conversion.
                InserisciMovimentoInPrimaNota(0, Val(IndiceTMP), LettorePagamenti.Item("DataPagamento"), CoordinateBanca, (Lettore.Item("Riferimento") & " (" & LettorePagamenti.Item("DescrizionePagamento")) & ")", Lettore.Item("CodicePagamento"), Lettore.Item("Anagrafica"), LettorePagamenti.Item("ImportoPagamento"), SegnoMovimento, NumeroRateDocumento(IndiceDocumentoAssociato), Int(ConvertiInNumero(Lettore.Item("Descrizione255").ToString())))

            Loop
        End If


        ' Both readers stay open through the loop because each inserted movement mixes scadenza
        ' fields with payment fields.
        Lettore.Close()
        LettorePagamenti.Close()
    End Sub
    Public Function LeggiSecondiContatoreAvvisoAggiornamento() As Integer
        Dim Comando As OleDbCommand
        Dim Lettore As OleDbDataReader
        ' The result is 0 when configuration row 1 is missing and 1 when its counter column is
        ' null. Otherwise it is the stored value.
        LeggiSecondiContatoreAvvisoAggiornamento = 0
        Comando = New OleDbCommand
        g_Comando = "Select ContatoreAvvisoAggiornamento from TabellaConfigurazioni where indice = 1 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        If Lettore.HasRows = True Then
            Lettore.Read()
            If Not IsDBNull(Lettore.Item("ContatoreAvvisoAggiornamento")) = True Then
                LeggiSecondiContatoreAvvisoAggiornamento = Lettore.Item("ContatoreAvvisoAggiornamento")
            Else
                LeggiSecondiContatoreAvvisoAggiornamento = 1
            End If
        End If
        Lettore.Close()
    End Function
    Public Sub AggiornaPrezzoArticoloComposto(ByVal CodiceArticoloFiglioTMP As String)
        Dim Comando As New OleDbCommand
        Dim ComandoD As New OleDbCommand
        Dim LettoreD As OleDbDataReader
        Dim LettoreT As OleDbDataReader
        Dim ComandoSQL As String
        Dim ComandoSQL_D As String
        Dim PrezzoComponenti As Double

        ' The whole recalculation is skipped unless automatic composite price updating is enabled.
        If g_AggiornaAutomaticamentePrezziArticoliComposti = False Then
            Exit Sub
        End If

        ' With an empty code, every kit or production article priced 'Da Listino' is recalculated.
        ' With a code, only the composites whose bill of materials lists that article are
        ' recalculated, and the 'Da Listino' filter is not applied.
        If CodiceArticoloFiglioTMP = "" Then
            ComandoSQL = "Select * FROM TabellaArticoli where TipologiaPrezziDistinta = 'Da Listino' and (Tipologia = 'ArticoloCompostoKit' or Tipologia = 'ArticoloCompostoProduzione') "
        Else
            ComandoSQL = "Select * From TabellaArticoli INNER JOIN TabellaDistintaBase ON TabellaDistintaBase.CodiceArticoloComposto = TabellaArticoli.Codice WHERE TabellaDistintaBase.CodiceArticolo = ?"
            Comando.Parameters.AddWithValue("@CodiceArticolo", CodiceArticoloFiglioTMP)
        End If

        Comando.CommandText = ComandoSQL
        Comando.Connection = ConnessioneDB
        LettoreT = Comando.ExecuteReader
        If LettoreT.HasRows = True Then
            Do While LettoreT.Read
                ComandoSQL_D = "Select * FROM TabellaDistintaBase where CodiceArticoloComposto = ? "
                ComandoD.CommandText = ComandoSQL_D
                ' ComandoD is reused for every parent row, so its parameter is cleared before
                ' adding the new one. Without this, parameters would pile up across iterations.
                ComandoD.Parameters.Clear()
                ComandoD.Parameters.AddWithValue("@CodiceArticoloComposto", LettoreT.Item("Codice"))
                ComandoD.Connection = ConnessioneDB
                LettoreD = ComandoD.ExecuteReader
                If LettoreD.HasRows = True Then
                    ' The total is reset per parent article, so each composite's price is built
                    ' only from its own components.
                    PrezzoComponenti = 0
                    Do While LettoreD.Read
                        ' Each component adds its price from its own listino times its quantity.
                        ' For example, 4 pieces at 2.50 plus 1 piece at 10 give 20.
                        PrezzoComponenti = PrezzoComponenti + (TrovaPrezzoArticoloDaCodice(LettoreD.Item("CodiceArticolo"), LettoreD.Item("Listino"), False, "") * LettoreD.Item("QuantitaArticolo"))
                    Loop
                    ' A composite with null ValoreIva gets no update. A
                    ' ListinoDaAggiornareDaDistinta value other than the six listed texts also
                    ' leaves every price unchanged.
                    If Not IsDBNull(LettoreT.Item("ValoreIva")) = True Then
                        If LettoreT.Item("ListinoDaAggiornareDaDistinta") = "Imposta come: Acquisto" Then
                            ' The matched text picks the price list written: Acquisto or Vendita1
                            ' to Vendita5. The computed total and the article's VAT value are
                            ' passed along.
                            AggiornaPrezziArticolo(LettoreT.Item("Codice"), "Acquisto", PrezzoComponenti, "", 0, 0, LettoreT.Item("ValoreIva"), False, "")
                        ElseIf LettoreT.Item("ListinoDaAggiornareDaDistinta") = "Imposta come: Vendita 1" Then
                            AggiornaPrezziArticolo(LettoreT.Item("Codice"), "Vendita1", PrezzoComponenti, "", 0, 0, LettoreT.Item("ValoreIva"), False, "")
                        ElseIf LettoreT.Item("ListinoDaAggiornareDaDistinta") = "Imposta come: Vendita 2" Then
                            AggiornaPrezziArticolo(LettoreT.Item("Codice"), "Vendita2", PrezzoComponenti, "", 0, 0, LettoreT.Item("ValoreIva"), False, "")
                        ElseIf LettoreT.Item("ListinoDaAggiornareDaDistinta") = "Imposta come: Vendita 3" Then
                            AggiornaPrezziArticolo(LettoreT.Item("Codice"), "Vendita3", PrezzoComponenti, "", 0, 0, LettoreT.Item("ValoreIva"), False, "")
                        ElseIf LettoreT.Item("ListinoDaAggiornareDaDistinta") = "Imposta come: Vendita 4" Then
                            AggiornaPrezziArticolo(LettoreT.Item("Codice"), "Vendita4", PrezzoComponenti, "", 0, 0, LettoreT.Item("ValoreIva"), False, "")
                        ElseIf LettoreT.Item("ListinoDaAggiornareDaDistinta") = "Imposta come: Vendita 5" Then
                            AggiornaPrezziArticolo(LettoreT.Item("Codice"), "Vendita5", PrezzoComponenti, "", 0, 0, LettoreT.Item("ValoreIva"), False, "")
                        End If
                    End If

                End If
                ' The component reader is closed inside the loop so the next parent row can open a
                ' new one on the same connection.
                LettoreD.Close()

            Loop
        End If
        LettoreT.Close()
    End Sub
    Public Function DocumentiPrezziIvaInclusa(ByVal IndiceDocumentoTMP As Long) As Boolean
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader
        ' The result is True only when IvaInclusa is exactly 1. A missing document or a null flag
        ' gives False.
        DocumentiPrezziIvaInclusa = False
        g_Comando = "Select IvaInclusa from TabellaDocumenti where Indice = " & IndiceDocumentoTMP
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        If Lettore.HasRows = True Then
            Lettore.Read()
            If Not IsDBNull(Lettore.Item("IvaInclusa")) = True Then
                If Lettore.Item("IvaInclusa") = 1 Then
                    DocumentiPrezziIvaInclusa = True
                End If
            End If
        End If
        Lettore.Close()
    End Function
    '**********INIZIO FUNZIONI DI TEST LOCALI:
    Public Sub ConfrontaConvertiInNumero()
        ' Times 100000 calls of ConvertiInNumeroPerDB (labelled OLD) against 100000 calls of
        ' ConvertiInNumero (labelled New) on a value typed by the user. It then shows both times,
        ' their ratio and both results.
        Dim Tempo01 As New Stopwatch
        Dim Tempo02 As New Stopwatch
        Dim ValoreTMP1 As Double
        Dim ValoreTMP2 As Double
        Dim Contatore As Long
        Dim DifferenzaTempi As Double
        Dim NumeroRisultante2 As String = ""
        Dim NumeroRisultante As String = ""
        Dim ValoreInputTMP As String = InputBox("Input", , "545554,45")

        '----------
        Tempo01.Start()
        Contatore = 1
        While Contatore <= 100000
            NumeroRisultante = ConvertiInNumeroPerDB(ValoreInputTMP)
            Contatore = Contatore + 1
        End While
        Tempo01.Stop()
        ValoreTMP1 = Tempo01.Elapsed.TotalSeconds
        ' The stopwatch is reset after its elapsed seconds are copied, so the value read above is
        ' the only record of this run.
        Tempo01.Reset()

        Tempo02.Start()
        Contatore = 1
        While Contatore <= 100000
            NumeroRisultante2 = ConvertiInNumero(ValoreInputTMP)
            Contatore = Contatore + 1
        End While
        Tempo02.Stop()
        ValoreTMP2 = Tempo02.Elapsed.TotalSeconds
        Tempo02.Reset()

        ' A zero elapsed time is raised to 0.00001 so the ratio below never divides by zero.
        If ValoreTMP1 = 0 Then ValoreTMP1 = 0.00001
        If ValoreTMP2 = 0 Then ValoreTMP2 = 0.00001

        ' The ratio is the OLD time as a truncated percentage of the New time. For example, 0.3 s
        ' against 0.2 s gives 150, and 0.1 s against 0.2 s gives 50.
        DifferenzaTempi = (Int(ValoreTMP1 / ValoreTMP2 * 100))
        ' Chr(13) separates the message into lines: the two times, the percentage, then the two
        ' converted results.
        MsgBox((ValoreTMP1 & " OLD" & Chr(13) & "" & ValoreTMP2 & " New " & Chr(13) & Chr(13) & "" & DifferenzaTempi & "%") & Chr(13) & "" & NumeroRisultante & Chr(13) & "" & NumeroRisultante2)

    End Sub
    Public Sub ConfrontaConvertiInStringa()
        Dim Tempo01 As New Stopwatch
        Dim Tempo02 As New Stopwatch
        Dim ValoreTMP1 As Double
        Dim ValoreTMP2 As Double
        Dim Contatore As Long
        Dim DifferenzaTempi As Double
        Dim NumeroRisultante2 As String = ""
        Dim NumeroRisultante As String = ""
        ' The fixed input is a fifty-digit string, so every run converts the same value.
        Dim ValoreInputTMP As String = "12345678901234567890123456789012345678901234567890"

        '----------
        Tempo01.Start()
        Contatore = 1
        While Contatore <= 100000
            NumeroRisultante = ConvertiInStringa(ValoreInputTMP)
            Contatore = Contatore + 1
        End While
        Tempo01.Stop()
        ValoreTMP1 = Tempo01.Elapsed.TotalSeconds
        Tempo01.Reset()

        ' The second loop calls nothing, so its time is only the bare loop cost. NumeroRisultante2
        ' stays empty in the message.
        Tempo02.Start()
        Contatore = 1
        While Contatore <= 100000
            Contatore = Contatore + 1
        End While
        Tempo02.Stop()
        ValoreTMP2 = Tempo02.Elapsed.TotalSeconds
        Tempo02.Reset()

        If ValoreTMP1 = 0 Then ValoreTMP1 = 0.00001
        If ValoreTMP2 = 0 Then ValoreTMP2 = 0.00001

        ' Same truncated percentage as in the numeric comparison: the conversion time divided by
        ' the empty loop time, times 100.
        DifferenzaTempi = (Int(ValoreTMP1 / ValoreTMP2 * 100))
        MsgBox((ValoreTMP1 & " OLD" & Chr(13) & "" & ValoreTMP2 & " New " & Chr(13) & Chr(13) & "" & DifferenzaTempi & "%") & Chr(13) & "" & NumeroRisultante & Chr(13) & "" & NumeroRisultante2)

    End Sub
    '**********FINE FUNZIONI DI TEST LOCALI:
End Module
