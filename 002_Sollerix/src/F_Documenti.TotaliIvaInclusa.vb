' Computes the VAT-inclusive totals of the document on the form and writes them into its display
' fields. It rebuilds the VAT summary grid with CompilaGrigliaIva and sums its tax column, then
' sums the line totals of the Righe grid, adding ritenuta and Enasarco amounts for each flagged
' line. It then adds the expenses and collection expenses, each with its own base for those
' amounts. The Enasarco base may be capped by g_MassimaleEnasarco. The net payable is built from
' the total, or from the taxable amount under split payment, then adjusted by the stamp,
' third-party VAT, the add/subtract amount and an optional discount, and the registry updates run
' last.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    'Status oggetti e dichiarazione costanti

    Sub CalcolaTotaliIvaInclusa()
        Dim TotaleGenerale As Double
        Dim TotaleImponibileGenerale As Double
        Dim TotaleIvaGenerale As Double
        Dim TotaleRitenutaGenerale As Double
        Dim TotaleEnasarcoGenerale As Double
        Dim TotaleBolloGenerale As Double
        ' Bracketed because Class is a keyword; holds the class of the VAT code for the current
        ' summary row.
        Dim [Class] As String

        Dim TotaleDaTerzi As Double
        Dim TotaleSpeseIva As Double
        Dim TotaleImponibileRitenutaGenerale As Double
        Dim TotaleImponibileEnasarcoGenerale As Double
        Dim ImportoBolloGenerale As Double
        ' Read from the form once; later it serves both as an amount and as a Boolean test, where
        ' nonzero means an adjustment is present.
        Dim SottraiAggiungi As Double

        Dim RiferimentoRitenuta As Double
        Dim RiferimentoEnasarco As Double
        Dim RiferimentoCassaPrevidenziale As Double
        Dim RiferimentoCalcoloEnasarco As Double

        Dim ImponibileRitenuta As Double
        Dim ImponibileEnasarco As Double


        'Reset
        TotaleImponibile.Text = ""
        ' Every output field is blanked first, so a field that a later branch skips stays empty
        ' instead of keeping a stale value.
        TotaleIva.Text = ""
        TotaleDocumento.Text = ""
        NettoDaPagare.Text = ""
        TotaleImponibileRitenuta.Text = ""
        TotaleRitenuta.Text = ""
        TotaleImponibileEnasarco.Text = ""
        TotaleEnasarco.Text = ""

        ' Reads the checkbox once into a local that shadows the control's name for the rest of the
        ' method.
        Dim DaTerzi As Boolean = Me.DaTerzi.Checked

        RiferimentoRitenuta = ConvertiInNumero(Me.PercentualeRitenuta.Text)
        RiferimentoEnasarco = ConvertiInNumero(Me.PercentualeEnasarco.Text)

        ImportoBolloGenerale = ConvertiInNumero(Me.ImportoBollo.Text)
        SottraiAggiungi = ConvertiInNumero(Me.ImportoSottraiAggiungi.Text)

        ' A calculation percentage of 100 selects the plain formula rate × base; any other value
        ' scales the base first, and 0 gives a zero amount.
        RiferimentoCassaPrevidenziale = ConvertiInNumero(Me.PercentualeCalcoloRitenuta.Text)
        RiferimentoCalcoloEnasarco = ConvertiInNumero(Me.PercentualeCalcoloEnasarco.Text)

        'calcolo totale documento
        TotaleBolloGenerale = 0

        ' The VAT summary grid must be rebuilt before it is read, or the totals would come from
        ' stale rows.
        CompilaGrigliaIva()

        For i As Integer = 0 To Me.GrigliaIvaDocumento.RowCount - 1
            'riduco a due numeri dopo la virgola se ci sono errori di visualizzazione
            Me.GrigliaIvaDocumento.Rows(i).Cells(2).Value = FormatNumber(CDbl(Me.GrigliaIvaDocumento.Rows(i).Cells(2).Value), DichiarazioniGenerali.g_DecimaliValuta)
            Me.GrigliaIvaDocumento.Rows(i).Cells(3).Value = FormatNumber(CDbl(Me.GrigliaIvaDocumento.Rows(i).Cells(3).Value), DichiarazioniGenerali.g_DecimaliValuta)

            TotaleBolloGenerale = CDbl(Me.GrigliaIvaDocumento.Rows(i).Cells(3).Value)
            TotaleIvaGenerale += TotaleBolloGenerale
            If DaTerzi Then
                'Calcolo importo totale tassabile per vendita da terzi (fattura automatica)
                'Verifico se il codice iva in questione non sarà tassabile
                [Class] = TrovaClasseCodiceIva(Me.GrigliaIvaDocumento.Rows(i).Cells(0).FormattedValue)
                ' Only these two classes count toward TotaleDaTerzi, which is later subtracted
                ' from the net payable.
                If [Class] = "Acq. intra-UE" Or [Class] = "N6 - Acq. rev. charge" Then 'N6 - Acq. rev. charge Aggiunto logica rev. charge
                    TotaleDaTerzi += TotaleBolloGenerale
                End If
            End If
        Next

        ' The total VAT shown here is later subtracted from the document total to give the taxable
        ' amount.
        TotaleIva.Text = FormatNumber(TotaleIvaGenerale, DichiarazioniGenerali.g_DecimaliValuta) & " €"

        TotaleBolloGenerale = 0
        ImponibileRitenuta = 0
        ImponibileEnasarco = 0

        'Avendo fatto le modifiche alle griglie tutto questo porta a problemi nei casi in cui aggiungo righe
        For i As Integer = 0 To Me.Righe.RowCount - 1
            ' A row with an empty total contributes zero, and its ritenuta and Enasarco flags are
            ' cleared further down.
            If Righe.Rows(i).Cells(Me.NumColPrezzoTotale).FormattedValue = "" Then
                TotaleBolloGenerale = 0
                ImponibileRitenuta = 0
                ImponibileEnasarco = 0
            Else 'Altrimenti prende il valore precedente anche se la riga è vuota
                TotaleBolloGenerale = CDbl(Righe.Rows(i).Cells(Me.NumColPrezzoTotale).Value)
                ImponibileRitenuta = CDbl(Righe.Rows(i).Cells(Me.NumColImponibile).Value)
                ' Both bases come from the same taxable column, while the document total adds the
                ' gross line total.
                ImponibileEnasarco = CDbl(Righe.Rows(i).Cells(Me.NumColImponibile).Value)
            End If
            TotaleGenerale += TotaleBolloGenerale

            ' Example with a taxable amount of 1000, ritenuta 20% and calculation percentage 50:
            ' 1000/100*50/100*20 = 100; at 100% it is 1000/100*20 = 200. The ritenuta base always
            ' grows by the full 1000.
            If Righe.Rows(i).Cells(Me.NumColRitenuta).Value = True Then  'Calcolo ritenuta
                If Righe.Rows(i).Cells(Me.NumColPrezzoTotale).FormattedValue <> "" Then
                    If RiferimentoCassaPrevidenziale = 100 Then
                        'Storicamente l'erario calcola la ritenuta sull'imponibile (rivalsa del calcolo sull'iva), lasciamo la possibilità all'utente di personalizzarla a piacimento
                        TotaleRitenutaGenerale += ImponibileRitenuta / 100 * RiferimentoRitenuta
                        TotaleImponibileRitenutaGenerale += ImponibileRitenuta
                    Else
                        TotaleRitenutaGenerale += ImponibileRitenuta / 100 * RiferimentoCassaPrevidenziale / 100 * RiferimentoRitenuta
                        TotaleImponibileRitenutaGenerale += ImponibileRitenuta
                    End If
                Else
                    Righe.Rows(i).Cells(Me.NumColRitenuta).Value = False
                End If
            End If

            ' Uses the same two formulas as ritenuta, with the Enasarco percentages.
            If Righe.Rows(i).Cells(Me.NumColEnasarco).Value = True Then  'Calcolo contributo enasarco
                If Righe.Rows(i).Cells(Me.NumColPrezzoTotale).FormattedValue <> "" Then
                    If RiferimentoCalcoloEnasarco = 100 Then
                        TotaleEnasarcoGenerale += ImponibileEnasarco / 100 * RiferimentoEnasarco
                        TotaleImponibileEnasarcoGenerale += ImponibileEnasarco
                    Else
                        TotaleEnasarcoGenerale += ImponibileEnasarco / 100 * RiferimentoCalcoloEnasarco / 100 * RiferimentoEnasarco
                        TotaleImponibileEnasarcoGenerale += ImponibileEnasarco
                    End If
                Else
                    Righe.Rows(i).Cells(Me.NumColEnasarco).Value = False
                End If
            End If
        Next

        'Spese
        If ConvertiInNumero(Me.ImportoSpese.Text) <> 0 And Me.IvaSpese.Text <> "" Then
            TotaleBolloGenerale = ConvertiInNumero(Me.ImportoSpese.Text)
            TotaleSpeseIva = SottraiIva(ConvertiInNumero(Me.ImportoSpese.Text), TrovaValoreCodiceIva(Me.IvaSpese.Text))
            ' Ritenuta on expenses depends on RitenutaSuSpese, unlike collection expenses below,
            ' which follow AbilitaRitenuta.
            If RitenutaSuSpese.Checked Then 'gestione ritenuta sulle spese
                If RiferimentoCassaPrevidenziale = 100 Then
                    'Rivalsa calcolo su imponibile
                    TotaleRitenutaGenerale += TotaleSpeseIva / 100 * RiferimentoRitenuta 'in questo caso l'imponibile rappresenta anche il totale in quanto non c'è rivalsa
                    TotaleImponibileRitenutaGenerale += TotaleSpeseIva
                Else
                    TotaleRitenutaGenerale += TotaleSpeseIva / 100 * RiferimentoCassaPrevidenziale / 100 * RiferimentoRitenuta
                    TotaleImponibileRitenutaGenerale += TotaleSpeseIva
                End If
            End If
            'Gestione enasarco sulle spese
            If AbilitaEnasarco.Checked And TrovaValoreCodiceIva(Me.IvaSpese.Text) > 0 Then
                If RiferimentoCalcoloEnasarco = 100 Then
                    TotaleEnasarcoGenerale += TotaleSpeseIva / 100 * RiferimentoEnasarco 'in questo caso l'imponibile rappresenta anche il totale in quanto non c'è rivalsa
                    TotaleImponibileEnasarcoGenerale += TotaleSpeseIva
                Else
                    TotaleEnasarcoGenerale += TotaleSpeseIva / 100 * RiferimentoCalcoloEnasarco / 100 * RiferimentoEnasarco
                    TotaleImponibileEnasarcoGenerale += TotaleSpeseIva
                End If
            End If
        Else
            ' Zeroed so that the addition below adds nothing when there are no expenses.
            TotaleBolloGenerale = 0
        End If

        TotaleGenerale += TotaleBolloGenerale

        'Spese di incasso
        If ConvertiInNumero(Me.ImportoSpeseIncasso.Text) <> 0 And Me.CodiceIvaSpeseIncasso.Text <> "" Then
            TotaleBolloGenerale = ConvertiInNumero(Me.ImportoSpeseIncasso.Text)
            TotaleSpeseIva = SottraiIva(ConvertiInNumero(Me.ImportoSpeseIncasso.Text), TrovaValoreCodiceIva(Me.CodiceIvaSpeseIncasso.Text))
            If AbilitaRitenuta.Checked Then 'gestione ritenuta sulle spese
                If RiferimentoCassaPrevidenziale = 100 Then
                    'Rivalsa calcolo su imponibile
                    TotaleRitenutaGenerale += TotaleSpeseIva / 100 * RiferimentoRitenuta 'in questo caso l'imponibile rappresenta anche il totale in quanto non c'è rivalsa
                    TotaleImponibileRitenutaGenerale += TotaleSpeseIva
                Else
                    TotaleRitenutaGenerale += TotaleSpeseIva / 100 * RiferimentoCassaPrevidenziale / 100 * RiferimentoRitenuta
                    TotaleImponibileRitenutaGenerale += TotaleSpeseIva
                End If
            End If
            'Gestione enasarco sulle spese
            If AbilitaEnasarco.Checked And TrovaValoreCodiceIva(Me.CodiceIvaSpeseIncasso.Text) > 0 Then
                If RiferimentoCalcoloEnasarco = 100 Then
                    TotaleEnasarcoGenerale += TotaleSpeseIva / 100 * RiferimentoEnasarco 'in questo caso l'imponibile rappresenta anche il totale in quanto non c'è rivalsa
                    TotaleImponibileEnasarcoGenerale += TotaleSpeseIva
                Else
                    TotaleEnasarcoGenerale += TotaleSpeseIva / 100 * RiferimentoCalcoloEnasarco / 100 * RiferimentoEnasarco
                    TotaleImponibileEnasarcoGenerale += TotaleSpeseIva
                End If
            End If
        Else
            TotaleBolloGenerale = 0
        End If

        TotaleGenerale += TotaleBolloGenerale

        TotaleDocumento.Text = FormatNumber(TotaleGenerale, DichiarazioniGenerali.g_DecimaliValuta) & " €"
        ' Example: line totals of 1220 with VAT of 220 show a document total of 1220 and a taxable
        ' amount of 1000.
        TotaleImponibile.Text = FormatNumber(TotaleGenerale - TotaleIvaGenerale, DichiarazioniGenerali.g_DecimaliValuta) & " €"

        'Gestione ritenuta calcolo
        If AbilitaRitenuta.Checked And TotaleRitenutaGenerale <> 0 Then
            TotaleImponibileRitenuta.Text = FormatNumber(TotaleImponibileRitenutaGenerale, DichiarazioniGenerali.g_DecimaliValuta)
            TotaleRitenuta.Text = "-" & FormatNumber(TotaleRitenutaGenerale, DichiarazioniGenerali.g_DecimaliValuta)
        End If

        'Gestione enasarco calcolo
        If AbilitaEnasarco.Checked And TotaleEnasarcoGenerale <> 0 Then
            ' The cap applies only for a positive ceiling. Example: ceiling 10000, yearly amount
            ' 9500, document base 1000 gives 10500 > 10000, so the base becomes 500 and, at 8.5%
            ' with calculation 100, Enasarco is 42.5. The base never goes below 0.
            If g_MassimaleEnasarco < TotaleImponibileEnasarcoGenerale + TotaleEnasarcoAnnoAnagrafica And g_MassimaleEnasarco > 0 Then
                TotaleImponibileEnasarcoGenerale = Math.Max(0.0, g_MassimaleEnasarco - TotaleEnasarcoAnnoAnagrafica)
                If RiferimentoCalcoloEnasarco = 100 Then
                    'Storicamente l'erario calcola la ritenuta sull'imponibile (rivalsa del calcolo sull'iva), lasciamo la possibilità all'utente di personalizzarla a piacimento
                    TotaleEnasarcoGenerale = TotaleImponibileEnasarcoGenerale / 100 * RiferimentoEnasarco
                Else
                    TotaleEnasarcoGenerale = TotaleImponibileEnasarcoGenerale / 100 * RiferimentoCalcoloEnasarco / 100 * RiferimentoEnasarco
                End If
            End If
            TotaleImponibileEnasarco.Text = FormatNumber(TotaleImponibileEnasarcoGenerale, DichiarazioniGenerali.g_DecimaliValuta)
            TotaleEnasarco.Text = "-" & FormatNumber(TotaleEnasarcoGenerale, DichiarazioniGenerali.g_DecimaliValuta)
        End If


        'Se calcolata ritenuta o inserito un importo chassis o spese negative aggiorno netto da pagare
        If (TotaleEnasarcoGenerale <> 0 Or TotaleRitenutaGenerale <> 0 Or TotaleDaTerzi <> 0 Or ImportoBolloGenerale <> 0) Or SplitPayment.Checked Then

            ' Each total is rounded to the currency decimals before subtracting, so the net
            ' matches the displayed figures. Example: total 1220, VAT 220, ritenuta 200, stamp 2
            ' gives 1022, or 802 under split payment, which starts from 1000.
            If SplitPayment.Checked Then
                NettoDaPagare.Text = FormatNumber((CDbl(FormatNumber(TotaleGenerale - TotaleIvaGenerale, DichiarazioniGenerali.g_DecimaliValuta)) + ImportoBolloGenerale) - CDbl(FormatNumber(TotaleRitenutaGenerale, DichiarazioniGenerali.g_DecimaliValuta)) - CDbl(FormatNumber(TotaleEnasarcoGenerale, DichiarazioniGenerali.g_DecimaliValuta)) - TotaleDaTerzi, DichiarazioniGenerali.g_DecimaliValuta) & " €"
            Else
                NettoDaPagare.Text = FormatNumber((CDbl(FormatNumber(TotaleGenerale, DichiarazioniGenerali.g_DecimaliValuta)) + ImportoBolloGenerale) - CDbl(FormatNumber(TotaleRitenutaGenerale, DichiarazioniGenerali.g_DecimaliValuta)) - CDbl(FormatNumber(TotaleEnasarcoGenerale, DichiarazioniGenerali.g_DecimaliValuta)) - TotaleDaTerzi, DichiarazioniGenerali.g_DecimaliValuta) & " €"
            End If
        End If

        ' The stamp is nonzero, so the net was always set by the block above; with XML export this
        ' takes the stamp added there back out.
        If ImportoBolloGenerale <> 0 And (Me.EsportazioneXML.Checked) Then  'splitpayment
            NettoDaPagare.Text = FormatNumber(ConvertiInNumero(NettoDaPagare.Text) - ImportoBolloGenerale, DichiarazioniGenerali.g_DecimaliValuta) & " €"
        End If

        If Me.TipoSottraiAggiungi.Text <> "" Then
            If SottraiAggiungi Then
                ' A net that converts to nonzero is adjusted directly. Otherwise the adjustment
                ' starts from the document total, e.g. 1220 with "-" and 20 gives 1200.
                If ConvertiInNumero(NettoDaPagare.Text) Then
                    ' Only "+" adds; any other non-empty sign subtracts.
                    If Me.TipoSottraiAggiungi.Text = "+" Then
                        NettoDaPagare.Text = FormatNumber(ConvertiInNumero(NettoDaPagare.Text) + SottraiAggiungi, DichiarazioniGenerali.g_DecimaliValuta) & " €"
                    Else
                        NettoDaPagare.Text = FormatNumber(ConvertiInNumero(NettoDaPagare.Text) - SottraiAggiungi, DichiarazioniGenerali.g_DecimaliValuta) & " €"
                    End If
                Else
                    If Me.TipoSottraiAggiungi.Text = "+" Then
                        NettoDaPagare.Text = FormatNumber(ConvertiInNumero(TotaleDocumento.Text) + SottraiAggiungi, DichiarazioniGenerali.g_DecimaliValuta) & " €"
                    Else
                        NettoDaPagare.Text = FormatNumber(ConvertiInNumero(TotaleDocumento.Text) - SottraiAggiungi, DichiarazioniGenerali.g_DecimaliValuta) & " €"
                    End If

                End If
            End If
        End If

        If AbilitaScontoNettoDaPagare.Checked Then
            ' A nonzero net means deductions or adjustments have already been applied, so the
            ' discount is switched off and its percentage cleared instead of being combined with
            ' them.
            If ConvertiInNumero(NettoDaPagare.Text) <> 0 Then
                PercentualeScontoNettoDaPagare.Text = ""
                AbilitaScontoNettoDaPagare.Checked = False
                MsgBox("Errore: Sconto su Netto da Pagare" & vbLf & vbCr & "Operazione non compatibile con i calcoli del documento, la funzione verrà disabilitata", MsgBoxStyle.Exclamation)
            ElseIf Me.UtentePrivato.Checked Or PartitaIva.Text = "" Then
                ' Private customers, or those without a VAT number, get the discount on the whole
                ' document total. Others get it on the taxable amount only, with the VAT added
                ' back unchanged.
                NettoDaPagare.Text = FormatNumber(CalcolaSconto(ConvertiInNumero(TotaleDocumento.Text), ConvertiInNumero(PercentualeScontoNettoDaPagare.Text), 0), DichiarazioniGenerali.g_DecimaliValuta) & " €"
            Else
                NettoDaPagare.Text = FormatNumber(CalcolaSconto(ConvertiInNumero(TotaleImponibile.Text), ConvertiInNumero(PercentualeScontoNettoDaPagare.Text), 0) + ConvertiInNumero(TotaleIva.Text), DichiarazioniGenerali.g_DecimaliValuta) & " €"
            End If
        End If

        ' These updates run only after every total field has been written.
        If AbilitaEnasarco.Checked Then AggiornaEnasarcoAnagrafica()
        If AbilitaRitenuta.Checked Then AggiornaRitenutaAnagrafica()
    End Sub

End Class
