' Computes every monetary total shown on the document form from its row grid, its expense fields
' and its VAT summary grid, and writes them into the form's text boxes. CalcolaTotaliImponibile
' walks the rows, then the two expense amounts, adding each into the taxable total and into the
' Ritenuta and Enasarco bases according to per-row flags and form checkboxes. It then caps
' Enasarco against the yearly limit and rebuilds and sums the VAT grid through CompilaGrigliaIva.
' Finally it derives the net amount to pay and adjusts it for stamp duty, a manual add/subtract
' amount and an optional discount. The anagrafica Ritenuta and Enasarco update routines run last,
' after every displayed total has been written.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recalculates all totals from scratch on each call, so it can be called after any edit to
    ''' rows, expenses or options without carrying state over from the previous run.
    ''' </summary>
    Public Sub CalcolaTotaliImponibile()

        Dim DocumentoDaTerzi As Boolean
        Dim TotaleEnasarcoDocs As Double
        Dim TotaleImponibileEnasarcoDocs As Double


        ' The output boxes are cleared first because the later sections write only when their
        ' condition holds. A box for a disabled or zero amount therefore ends up blank instead of
        ' keeping a stale value.
        TotaleImponibile.Text = ""
        TotaleIva.Text = ""
        TotaleDocumento.Text = ""
        NettoDaPagare.Text = ""
        TotaleImponibileRitenuta.Text = ""
        TotaleRitenuta.Text = ""
        TotaleImponibileEnasarco.Text = ""
        TotaleEnasarco.Text = ""

        DocumentoDaTerzi = Me.DaTerzi.Checked

        Dim Imponibile As Double
        Dim TotaleIvaDocumento As Double
        Dim TotaleDoc As Double
        Dim TotaleImponibileIvaDaTerzi As Double
        Dim TotaleRitenutaDocs As Double
        Dim TotaleImponibileRitenutaDocs As Double
        Dim PercentualeRitenutaDocumento As Double
        Dim PercentualeRitenutaCalcolo As Double
        Dim PercentualeEnasarcoDocumento As Double
        Dim PercentualeEnasarcoCalcolo As Double
        Dim ImportoBolloDocumento As Double
        Dim ImportoSottraiAggiungi As Double

        Dim Classe As String

        PercentualeRitenutaDocumento = FunzioniGenerali.ConvertiInNumero(PercentualeRitenuta.Text)
        PercentualeRitenutaCalcolo = FunzioniGenerali.ConvertiInNumero(PercentualeCalcoloRitenuta.Text)
        PercentualeEnasarcoDocumento = FunzioniGenerali.ConvertiInNumero(PercentualeEnasarco.Text)
        PercentualeEnasarcoCalcolo = FunzioniGenerali.ConvertiInNumero(PercentualeCalcoloEnasarco.Text)
        ImportoBolloDocumento = FunzioniGenerali.ConvertiInNumero(ImportoBollo.Text)
        ImportoSottraiAggiungi = FunzioniGenerali.ConvertiInNumero(Me.ImportoSottraiAggiungi.Text)

        TotaleDoc = 0
        Imponibile = 0

        ' With one column or fewer the grid is not set up yet, so the method stops here and leaves
        ' the boxes blank.
        If Me.Righe.ColumnCount <= 1 Then
            Exit Sub
        End If
        For I As Integer = 0 To Righe.RowCount - 1

            ' An empty total cell counts as zero instead of going through CDbl, which could not
            ' convert a blank value.
            If Righe.Rows(I).Cells(NumColPrezzoTotale).FormattedValue = "" Then
                Imponibile = 0
            Else
                Imponibile = CDbl(Righe.Rows(I).Cells(NumColPrezzoTotale).Value)
            End If

            TotaleDoc += Imponibile

            ' A share of a flagged row goes into the Ritenuta total. When the calculation
            ' percentage is not 100, only that fraction of the amount is taxed. Example: 1000 at
            ' calculation 50% and rate 20% gives 1000/100*50/100*20 = 100, while calculation 100%
            ' gives 1000/100*20 = 200. The full row amount is added to the base either way.
            If Righe.Rows(I).Cells(NumColRitenuta).Value = True Then
                If Righe.Rows(I).Cells(NumColPrezzoTotale).FormattedValue <> "" Then
                    If PercentualeRitenutaCalcolo = 100 Then
                        TotaleRitenutaDocs += (Imponibile / 100) * PercentualeRitenutaDocumento
                        TotaleImponibileRitenutaDocs += Imponibile
                    Else
                        TotaleRitenutaDocs += (Imponibile / 100) * PercentualeRitenutaCalcolo / 100 * PercentualeRitenutaDocumento
                        TotaleImponibileRitenutaDocs += Imponibile
                    End If
                Else
                    ' A Ritenuta flag on a row with no total is cleared, so flags are never left
                    ' on empty rows.
                    Righe.Rows(I).Cells(NumColRitenuta).Value = False
                End If
            End If
            ' Enasarco uses the same two-percentage formula as Ritenuta, with its own flag and
            ' rates. Empty rows likewise lose the flag.
            If Righe.Rows(I).Cells(NumColEnasarco).Value = True Then
                If Righe.Rows(I).Cells(NumColPrezzoTotale).FormattedValue <> "" Then
                    If PercentualeEnasarcoCalcolo = 100 Then
                        TotaleEnasarcoDocs += (Imponibile / 100) * PercentualeEnasarcoDocumento
                        TotaleImponibileEnasarcoDocs += Imponibile
                    Else
                        TotaleEnasarcoDocs += (Imponibile / 100) * PercentualeEnasarcoCalcolo / 100 * PercentualeEnasarcoDocumento
                        TotaleImponibileEnasarcoDocs += Imponibile
                    End If
                Else
                    Righe.Rows(I).Cells(NumColEnasarco).Value = False
                End If

            End If
        Next

        ' Expenses count only when the amount is nonzero and a VAT code is set. Otherwise
        ' Imponibile is reset to 0 so that the addition below does not add the last row's amount a
        ' second time.
        If FunzioniGenerali.ConvertiInNumero(ImportoSpese.Text) <> 0 And IvaSpese.Text <> "" Then
            Imponibile = FunzioniGenerali.ConvertiInNumero(ImportoSpese.Text)

            If RitenutaSuSpese.Checked = True Then
                If PercentualeRitenutaCalcolo = 100 Then
                    TotaleRitenutaDocs += (Imponibile / 100) * PercentualeRitenutaDocumento
                    TotaleImponibileRitenutaDocs += Imponibile
                Else
                    TotaleRitenutaDocs += (Imponibile / 100) * PercentualeRitenutaCalcolo / 100 * PercentualeRitenutaDocumento
                    TotaleImponibileRitenutaDocs += Imponibile
                End If
            End If
            ' Expenses join the Enasarco base only when the option is on and their VAT code has a
            ' positive rate, according to TrovaValoreCodiceIva.
            If AbilitaEnasarco.Checked = True And FunzioniGenerali.TrovaValoreCodiceIva(IvaSpese.Text) > 0 Then
                If PercentualeEnasarcoCalcolo = 100 Then
                    TotaleEnasarcoDocs += (Imponibile / 100) * PercentualeEnasarcoDocumento
                    TotaleImponibileEnasarcoDocs += Imponibile
                Else
                    TotaleEnasarcoDocs += (Imponibile / 100) * PercentualeEnasarcoCalcolo / 100 * PercentualeEnasarcoDocumento
                    TotaleImponibileEnasarcoDocs += Imponibile
                End If
            End If


        Else
            Imponibile = 0
        End If
        TotaleDoc += Imponibile

        ' Collection expenses follow the same rules as the expenses above, but their Ritenuta
        ' share depends on AbilitaRitenuta rather than a dedicated checkbox.
        If FunzioniGenerali.ConvertiInNumero(ImportoSpeseIncasso.Text) <> 0 And CodiceIvaSpeseIncasso.Text <> "" Then
            Imponibile = FunzioniGenerali.ConvertiInNumero(ImportoSpeseIncasso.Text)

            If AbilitaRitenuta.Checked = True Then
                If PercentualeRitenutaCalcolo = 100 Then
                    TotaleRitenutaDocs += (Imponibile / 100) * PercentualeRitenutaDocumento
                    TotaleImponibileRitenutaDocs += Imponibile
                Else
                    TotaleRitenutaDocs += (Imponibile / 100) * PercentualeRitenutaCalcolo / 100 * PercentualeRitenutaDocumento
                    TotaleImponibileRitenutaDocs += Imponibile
                End If
            End If
            If AbilitaEnasarco.Checked = True And FunzioniGenerali.TrovaValoreCodiceIva(CodiceIvaSpeseIncasso.Text) > 0 Then
                If PercentualeEnasarcoCalcolo = 100 Then
                    TotaleEnasarcoDocs += (Imponibile / 100) * PercentualeEnasarcoDocumento
                    TotaleImponibileEnasarcoDocs += Imponibile
                Else
                    TotaleEnasarcoDocs += (Imponibile / 100) * PercentualeEnasarcoCalcolo / 100 * PercentualeEnasarcoDocumento
                    TotaleImponibileEnasarcoDocs += Imponibile
                End If
            End If


        Else
            Imponibile = 0
        End If

        TotaleDoc += Imponibile

        ' Ritenuta appears only when the option is enabled and the sum is nonzero. It is shown
        ' with a leading minus because it reduces the amount to pay.
        If AbilitaRitenuta.Checked = True And TotaleRitenutaDocs <> 0 Then
            TotaleImponibileRitenuta.Text = FormatNumber(TotaleImponibileRitenutaDocs, DichiarazioniGenerali.g_DecimaliValuta)
            TotaleRitenuta.Text = "-" & FormatNumber(TotaleRitenutaDocs, DichiarazioniGenerali.g_DecimaliValuta)
        End If


        If AbilitaEnasarco.Checked = True And TotaleEnasarcoDocs <> 0 Then
            ' When a positive yearly limit would be exceeded by this document's base plus
            ' TotaleEnasarcoAnnoAnagrafica, the base is cut to the remaining room, never below
            ' zero, and the amount is recomputed. Example: limit 10000, year 9000, document base
            ' 3000 gives a base of 1000.
            If DichiarazioniGenerali.g_MassimaleEnasarco < (TotaleImponibileEnasarcoDocs + TotaleEnasarcoAnnoAnagrafica) And DichiarazioniGenerali.g_MassimaleEnasarco > 0 Then
                TotaleImponibileEnasarcoDocs = Math.Max(0.0, DichiarazioniGenerali.g_MassimaleEnasarco - TotaleEnasarcoAnnoAnagrafica)
                If PercentualeEnasarcoCalcolo = 100 Then
                    TotaleEnasarcoDocs = (TotaleImponibileEnasarcoDocs / 100) * PercentualeEnasarcoDocumento
                Else
                    TotaleEnasarcoDocs = (TotaleImponibileEnasarcoDocs / 100) * PercentualeEnasarcoCalcolo / 100 * PercentualeEnasarcoDocumento
                End If
            End If

            TotaleImponibileEnasarco.Text = FormatNumber(TotaleImponibileEnasarcoDocs, DichiarazioniGenerali.g_DecimaliValuta)
            TotaleEnasarco.Text = "-" & FormatNumber(TotaleEnasarcoDocs, DichiarazioniGenerali.g_DecimaliValuta)
        End If


        ' The taxable total covers rows, expenses and collection expenses. Ritenuta and Enasarco
        ' are not deducted from it.
        TotaleImponibile.Text = FormatNumber(TotaleDoc, DichiarazioniGenerali.g_DecimaliValuta) & " €"

        TotaleIvaDocumento = 0
        TotaleImponibileIvaDaTerzi = 0
        Imponibile = 0

        ' The VAT grid is rebuilt before it is read, so the tax sum always reflects the current
        ' rows.
        CompilaGrigliaIva()

        For R As Integer = 0 To Me.GrigliaIvaDocumento.RowCount - 1

            ' Cells are rewritten as formatted strings and then read back with CDbl. Each row's
            ' tax is therefore summed at currency precision.
            Me.GrigliaIvaDocumento.Rows(R).Cells(2).Value = FormatNumber(CDbl(Me.GrigliaIvaDocumento.Rows(R).Cells(2).Value), DichiarazioniGenerali.g_DecimaliValuta)
            Me.GrigliaIvaDocumento.Rows(R).Cells(3).Value = FormatNumber(CDbl(Me.GrigliaIvaDocumento.Rows(R).Cells(3).Value), DichiarazioniGenerali.g_DecimaliValuta)

            Imponibile = CDbl(GrigliaIvaDocumento.Rows(R).Cells(3).Value)

            TotaleIvaDocumento += Imponibile

            ' For third-party documents, the tax on rows whose VAT class is intra-EU purchase or
            ' reverse charge is collected separately. It is later subtracted from the net, so it
            ' appears in the document total but not in the amount to pay.
            If DocumentoDaTerzi = True Then

                Classe = FunzioniGenerali.TrovaClasseCodiceIva(GrigliaIvaDocumento.Rows(R).Cells(0).FormattedValue)

                If Classe = "Acq. intra-UE" Or Classe = "N6 - Acq. rev. charge" Then
                    TotaleImponibileIvaDaTerzi += Imponibile
                End If
            End If

        Next

        TotaleIva.Text = FormatNumber(TotaleIvaDocumento, DichiarazioniGenerali.g_DecimaliValuta) & " €"


        ' The document total is the taxable total plus all VAT from the grid.
        TotaleDocumento.Text = FormatNumber(TotaleDoc + TotaleIvaDocumento, DichiarazioniGenerali.g_DecimaliValuta) & " €"

        ' Net to pay is written only when some deduction, stamp duty or split payment applies.
        ' Otherwise it stays blank. The total, Ritenuta and Enasarco are each rounded before
        ' subtracting, and stamp duty is added.
        If TotaleRitenutaDocs <> 0 Or TotaleEnasarcoDocs <> 0 Or TotaleImponibileIvaDaTerzi <> 0 Or ImportoBolloDocumento <> 0 Or SplitPayment.Checked = True Then
            If SplitPayment.Checked = True Then
                ' With split payment, VAT is left out of the net. Example: taxable 1000, VAT 220,
                ' Ritenuta 200 gives 800 here, versus 1020 without split payment.
                NettoDaPagare.Text = FormatNumber(CDbl(FormatNumber(TotaleDoc, DichiarazioniGenerali.g_DecimaliValuta)) + ImportoBolloDocumento - CDbl(FormatNumber(TotaleRitenutaDocs, DichiarazioniGenerali.g_DecimaliValuta)) - CDbl(FormatNumber(TotaleEnasarcoDocs, DichiarazioniGenerali.g_DecimaliValuta)) - TotaleImponibileIvaDaTerzi, DichiarazioniGenerali.g_DecimaliValuta) & " €"
            Else
                NettoDaPagare.Text = FormatNumber(CDbl(FormatNumber(TotaleDoc + TotaleIvaDocumento, DichiarazioniGenerali.g_DecimaliValuta)) + ImportoBolloDocumento - CDbl(FormatNumber(TotaleRitenutaDocs, DichiarazioniGenerali.g_DecimaliValuta)) - CDbl(FormatNumber(TotaleEnasarcoDocs, DichiarazioniGenerali.g_DecimaliValuta)) - TotaleImponibileIvaDaTerzi, DichiarazioniGenerali.g_DecimaliValuta) & " €"
            End If
        End If

        ' When XML export is checked, the stamp duty added just above is taken back out of the
        ' net.
        If ImportoBolloDocumento <> 0 And EsportazioneXML.Checked = True Then
            NettoDaPagare.Text = FormatNumber(FunzioniGenerali.ConvertiInNumero(NettoDaPagare.Text) - ImportoBolloDocumento, DichiarazioniGenerali.g_DecimaliValuta) & " €"
        End If

        ' A "+" sign adds the amount and any other non-empty sign subtracts it. When the net reads
        ' as zero, the adjustment starts from the document total instead.
        If TipoSottraiAggiungi.Text <> "" Then
            If ImportoSottraiAggiungi <> 0 Then
                If FunzioniGenerali.ConvertiInNumero(NettoDaPagare.Text) <> 0 Then
                    If TipoSottraiAggiungi.Text = "+" Then
                        NettoDaPagare.Text = FormatNumber(FunzioniGenerali.ConvertiInNumero(NettoDaPagare.Text) + ImportoSottraiAggiungi, DichiarazioniGenerali.g_DecimaliValuta) & " €"
                    Else
                        NettoDaPagare.Text = FormatNumber(FunzioniGenerali.ConvertiInNumero(NettoDaPagare.Text) - ImportoSottraiAggiungi, DichiarazioniGenerali.g_DecimaliValuta) & " €"
                    End If
                Else
                    If TipoSottraiAggiungi.Text = "+" Then
                        NettoDaPagare.Text = FormatNumber(FunzioniGenerali.ConvertiInNumero(TotaleDocumento.Text) + ImportoSottraiAggiungi, DichiarazioniGenerali.g_DecimaliValuta) & " €"
                    Else
                        NettoDaPagare.Text = FormatNumber(FunzioniGenerali.ConvertiInNumero(TotaleDocumento.Text) - ImportoSottraiAggiungi, DichiarazioniGenerali.g_DecimaliValuta) & " €"
                    End If
                End If
            End If
        End If

        ' The discount on net to pay only works when no other net calculation produced a value. If
        ' the net reads as nonzero, the option is switched off, its percentage cleared and the
        ' user warned.
        If AbilitaScontoNettoDaPagare.Checked = True Then
            If FunzioniGenerali.ConvertiInNumero(NettoDaPagare.Text) <> 0 Then
                PercentualeScontoNettoDaPagare.Text = ""
                AbilitaScontoNettoDaPagare.Checked = False
                MsgBox("Errore: Sconto su Netto da Pagare" & vbLf & vbCr & "Operazione non compatibile con i calcoli del documento, la funzione verrà disabilitata", MsgBoxStyle.Exclamation)
            Else
                ' Private customers, or those without a VAT number, get the discount on the whole
                ' document total. Otherwise it applies to the taxable total and the VAT is added
                ' back unchanged.
                If UtentePrivato.Checked = True Or PartitaIva.Text = "" Then
                    NettoDaPagare.Text = FormatNumber(FunzioniGenerali.CalcolaSconto(FunzioniGenerali.ConvertiInNumero(TotaleDocumento.Text), FunzioniGenerali.ConvertiInNumero(PercentualeScontoNettoDaPagare.Text), 0), DichiarazioniGenerali.g_DecimaliValuta) & " €"
                Else
                    NettoDaPagare.Text = FormatNumber(FunzioniGenerali.CalcolaSconto(FunzioniGenerali.ConvertiInNumero(TotaleImponibile.Text), FunzioniGenerali.ConvertiInNumero(PercentualeScontoNettoDaPagare.Text), 0) + FunzioniGenerali.ConvertiInNumero(TotaleIva.Text), DichiarazioniGenerali.g_DecimaliValuta) & " €"
                End If
            End If
        End If

        ' The anagrafica updates run after all totals are final, and only for the options that are
        ' enabled.
        If AbilitaEnasarco.Checked = True Then
            AggiornaEnasarcoAnagrafica()
        End If

        If AbilitaRitenuta.Checked = True Then
            AggiornaRitenutaAnagrafica()
        End If

    End Sub

End Class
