' Validates and prices the rows of the document grid Righe, then refreshes the form's totals.
' ControllaCorrettezzaRighe tidies each row by clearing prices, VAT codes and serials that no
' longer apply. It also rejects serials on multi-unit rows, and Enasarco applied across different
' VAT codes. TotaleRiga and CalcolaTotaliPerCalcoli fill a row's taxable, gross and VAT cells from
' grid columns 3, 4, 7, 8 and 9, and the IvaInclusa checkbox sets which way VAT is applied.
' CalcolaTotali is the entry point: unless a document is loading, it runs the totals routine
' matching IvaInclusa, then updates the menu, the totals grid, the payment schedule and the
' net-to-pay label.
Imports ActiveReports.Viewer, ActiveReports, ActiveReports.Export, ActiveReports.Document, ActiveReports.Export.Pdf, ActiveReports.Export.Xls, Ionic.Zip
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Returns False when a row has a serial and a quantity above 1. It also returns False when
    ''' Enasarco-flagged rows, or expense VAT codes with a positive rate, do not share one VAT code.
    ''' It rewrites grid cells as it goes, so calling it changes the rows even when it returns True.
    ''' </summary>
    Function ControllaCorrettezzaRighe() As Boolean
        ' Any runtime error is skipped and execution continues with the next statement, so one bad
        ' cell value does not stop the checks on the remaining rows.
        On Error Resume Next


        'Il controllo comprende anche la rimozione di dati relativi a campi quantità vuoti o a zero
        Dim Corretto As Boolean = True

        ' Holds the formatted VAT code of the first Enasarco-flagged row; later flagged rows and
        ' the expense codes checked after the loop are compared against it.
        Dim Ctrl As String = ""
        '
        'Verifico la correttezza dell'utilizzo dell'eventuale Enasarco
        '
        For I As Integer = 0 To Righe.RowCount - 1
            'Se la quantità è zero o l'aliquota iva è vuota svuoto i campi della riga
            If FunzioniGenerali.ConvertiInNumero(Righe.Rows(I).Cells(3).Value) = 0 Or Righe.Rows(I).Cells(9).Value = "" Then
                ' A row with zero quantity or no VAT code loses its price, both discounts, its VAT
                ' code and its total.
                Righe.Rows(I).Cells(4).Value = ""
                Righe.Rows(I).Cells(7).Value = ""
                Righe.Rows(I).Cells(8).Value = ""
                Righe.Rows(I).Cells(9).Value = ""
                Righe.Rows(I).Cells(NumColPrezzoTotale).Value = ""
            End If

            ' Runs after the clearing above, so it reaches rows that still have a VAT code but a
            ' zero price; their code is removed, and TotaleRiga then writes zeros for them.
            If FunzioniGenerali.ConvertiInNumero(Righe.Rows(I).Cells(4).Value) = 0 And Righe.Rows(I).Cells(9).Value <> "" Then
                Righe.Rows(I).Cells(9).Value = ""
            End If

            ' Serials are dropped from zero-quantity rows before the serial check below, so those
            ' rows never trigger it.
            If FunzioniGenerali.ConvertiInNumero(Righe.Rows(I).Cells(3).Value) = 0 Then Righe.Rows(I).Cells(NumColSeriale).Value = ""

            ' Unlike the Enasarco mismatch, this error does not return: the loop goes on, so the
            ' message can appear once per offending row while the result stays False.
            If Righe.Rows(I).Cells(NumColSeriale).FormattedValue <> "" And FunzioniGenerali.ConvertiInNumero(Righe.Rows(I).Cells(3).Value) > 1 Then
                Corretto = False
                MsgBox("Attenzione, non può essere associato un seriale ad una riga con quantità maggiore di 1." + Chr(13) + "Per gli articoli ai quali si vuol associare un seriale, è consigliato creare una riga per ognuno di essi!", MsgBoxStyle.Critical)
            End If

            ' A row whose first cell is blank has its article flag reset from 1 to 0.
            If Trim(Righe.Rows(I).Cells(0).FormattedValue) = "" And Righe.Rows(I).Cells(NumColArticolo).Value = 1 Then Righe.Rows(I).Cells(NumColArticolo).Value = 0

            ' Withholding and Enasarco flags are forced to 0 only when the feature checkbox is off
            ' and the column is also hidden, so a visible column keeps what the user set.
            If AbilitaRitenuta.Checked = False And Righe.Columns(NumColRitenuta).Visible = False Then
                Righe.Rows(I).Cells(NumColRitenuta).Value = 0
            End If


            If AbilitaEnasarco.Checked = False And Righe.Columns(NumColEnasarco).Visible = False Then
                Righe.Rows(I).Cells(NumColEnasarco).Value = 0
            End If


            If AbilitaEnasarco.Checked = True Then
                '
                'Se è attivatol'utilizzo dell'Enasarco controllo la validità del suo utilizzo
                '
                If Righe.Rows(I).Cells(NumColEnasarco).Value = True Then
                    'Vuol dire che è composto da un'aliquna iva diversa da NonImp. e quindi devo verificare
                    'che siano della medesima Aliquota Iva
                    If Ctrl = "" Then
                        'Caso di primo test
                        Ctrl = Righe.Rows(I).Cells(9).FormattedValue
                    Else
                        'Caso di Controlli Successivi al Primo
                        If Ctrl <> Righe.Rows(I).Cells(9).FormattedValue Then
                            ' Example: a first flagged row with code X and a later one with code Y
                            ' stop the check here, returning False before the remaining rows are
                            ' processed.
                            Corretto = False
                            MsgBox("Attenzione, l'Enasarco può esser applicato sono ad importi con la stessa aliquota iva!", MsgBoxStyle.Critical)
                            Return Corretto
                        End If
                    End If
                End If

            End If

        Next
        '
        'Verifica dell'uniformità di aliquote IVA anche per spese di incasso e spese di consegna
        '
        If AbilitaEnasarco.Checked = True Then
            ' An expense VAT code is compared only when its looked-up rate is positive, and it
            ' must then equal the code recorded from the flagged rows.
            If CodiceIvaSpeseIncasso.Text <> "" And FunzioniGenerali.TrovaValoreCodiceIva(CodiceIvaSpeseIncasso.Text) > 0 Then
                'Vuol dire che è composto da un'aliquna iva diversa da NonImp. e quindi devo verificare
                'che siano della medesima Aliquota Iva
                If Ctrl <> CodiceIvaSpeseIncasso.Text Then
                    Corretto = False
                    MsgBox("Attenzione, l'Enasarco può esser applicato sono ad importi con la stessa aliquota iva!", MsgBoxStyle.Critical)
                    Return Corretto
                End If
            End If

            ' Same rule for the shipping expense combo, but its rate comes from the combo-box
            ' lookup and its text is compared directly with the row code.
            If IvaSpese.Text <> "" And FunzioniGenerali.TrovaValorePercentualeIVA_PerComboBox(IvaSpese.Text) > 0 Then
                'Vuol dire che è composto da un'aliquna iva diversa da NonImp. e quindi devo verificare
                'che siano della medesima Aliquota Iva
                If Ctrl <> IvaSpese.Text Then
                    Corretto = False
                    MsgBox("Attenzione, l'Enasarco può esser applicato sono ad importi con la stessa aliquota iva!", MsgBoxStyle.Critical)
                    Return Corretto
                End If
            End If
        End If

        ' Restores normal error handling before the final return.
        On Error GoTo 0
        Return Corretto

    End Function


    ''' <summary>
    ''' Recomputes one row's taxable, gross and VAT cells and its stock movement columns. It returns
    ''' the discounted price times quantity before any VAT is added or removed. A row without a VAT
    ''' code gets zeros and returns 0, because PrezzoTotaleScontato is never assigned in that
    ''' branch.
    ''' </summary>
    Function TotaleRiga(ByVal NumeroRiga As Integer) As Double
        'Calcolo Imponibile: QtaImp*PrzImp*(1-Sconto1)*(1-Sconto2)
        'Calcolo Ivato: Imp + Imp*AliquotaIva

        Dim AliquotaIva As String
        Dim Prezzo As Double
        Dim Imponibile As Double
        Dim Ivato As Double
        Dim PrezzoTotale As Double
        Dim Quantita As Double

        Quantita = ConvertiInNumero(Righe.Rows(NumeroRiga).Cells(3).Value)
        Prezzo = ConvertiInNumero(Righe.Rows(NumeroRiga).Cells(4).Value)
        Dim Sconto1 As Double = ConvertiInNumero(Righe.Rows(NumeroRiga).Cells(7).Value)
        Dim Sconto2 As Double = ConvertiInNumero(Righe.Rows(NumeroRiga).Cells(8).Value)
        AliquotaIva = Righe.Rows(NumeroRiga).Cells(9).FormattedValue
        Dim PrezzoTotaleScontato As Double

        ' In this empty-code branch the movement columns are not touched and keep their earlier
        ' values.
        If Righe.Rows(NumeroRiga).Cells(9).FormattedValue = "" Then
            Righe.Rows(NumeroRiga).Cells(NumColImponibile).Value = "0"
            Righe.Rows(NumeroRiga).Cells(NumColIvato).Value = "0"
            Righe.Rows(NumeroRiga).Cells(NumColIva).Value = "0"
        Else
            Dim NumeroAliquotaIva As Double = FunzioniGenerali.TrovaValoreCodiceIva(AliquotaIva)
            ' Example: quantity 3 and price 4 give PrezzoTotale 12, which CalcolaSconto then
            ' reduces using discount cells 7 and 8.
            PrezzoTotale = Prezzo * Quantita
            PrezzoTotaleScontato = FunzioniGenerali.CalcolaSconto(PrezzoTotale, Sconto1, Sconto2)

            'Ora bisogna vedere se l'IVA è inclusa o meno
            If IvaInclusa.Checked = False Then
                'Qui ho un'imponibile sul quale aggiungo l'Iva
                Imponibile = FunzioniGenerali.CalcolaSconto(Prezzo * Quantita, Sconto1, Sconto2)
                ' FormatNumber first rounds the net amount to g_DecimaliValuta decimals, so VAT is
                ' added to the rounded figure rather than to the raw product.
                Ivato = FunzioniGenerali.AggiungiIva(FormatNumber(Imponibile, g_DecimaliValuta), NumeroAliquotaIva)
            Else
                'Qui invece ho un Ivato dal quale tolto l'Iva, ottenendo l'Imponibile
                Ivato = FormatNumber(FunzioniGenerali.CalcolaSconto(Prezzo * Quantita, Sconto1, Sconto2), g_DecimaliValuta)
                ' Here the discounted amount is taken as the gross: it is rounded to
                ' g_DecimaliValuta decimals and VAT is removed from it to obtain the net.
                Imponibile = FunzioniGenerali.SottraiIva(FormatNumber(Ivato, g_DecimaliValuta), NumeroAliquotaIva)
            End If

            Righe.Rows(NumeroRiga).Cells(NumColImponibile).Value = Imponibile
            Righe.Rows(NumeroRiga).Cells(NumColIvato).Value = Ivato
            ' The VAT cell is derived from the two values just written rather than from the rate.
            Righe.Rows(NumeroRiga).Cells(NumColIva).Value = Ivato - Imponibile


            ' All five movement columns are cleared first, so unchecking a movement box removes a
            ' quantity left by an earlier call; each checked box then copies the row quantity into
            ' its column.
            Righe.Rows(NumeroRiga).Cells(NumColScarica).Value = ""
            Righe.Rows(NumeroRiga).Cells(NumColCarica).Value = ""
            Righe.Rows(NumeroRiga).Cells(16).Value = ""
            Righe.Rows(NumeroRiga).Cells(NumColOrdinaPerCliente).Value = ""
            Righe.Rows(NumeroRiga).Cells(NumColOrdinaAFornitore).Value = ""


            If Scarica.Checked = True Then
                Righe.Rows(NumeroRiga).Cells(NumColScarica).Value = Quantita
            End If

            If Carica.Checked = True Then
                Righe.Rows(NumeroRiga).Cells(NumColCarica).Value = Quantita
            End If

            If Impegna.Checked = True Then
                Righe.Rows(NumeroRiga).Cells(16).Value = Quantita
            End If

            If OrdinaPerCliente.Checked = True Then
                Righe.Rows(NumeroRiga).Cells(NumColOrdinaPerCliente).Value = Quantita
            End If

            If OrdinaAFornitore.Checked = True Then
                Righe.Rows(NumeroRiga).Cells(NumColOrdinaAFornitore).Value = Quantita
            End If

        End If
        Return PrezzoTotaleScontato
    End Function


    ''' <summary>
    ''' Recomputes taxable, gross and VAT cells for every row with the same formulas as TotaleRiga.
    ''' It has no empty-VAT-code branch, leaves movement columns alone and returns nothing.
    ''' </summary>
    Sub CalcolaTotaliPerCalcoli()

        Dim PrezzoTotale As Double
        Dim Prezzo As Double
        Dim Imponibile As Double
        Dim Ivato As Double
        Dim Quantita As Double

        For I As Integer = 0 To Righe.RowCount - 1
            Quantita = ConvertiInNumero(Righe.Rows(I).Cells(3).Value)
            Prezzo = ConvertiInNumero(Righe.Rows(I).Cells(4).Value)
            Dim Sconto1 As Double = ConvertiInNumero(Righe.Rows(I).Cells(7).Value)
            Dim Sconto2 As Double = ConvertiInNumero(Righe.Rows(I).Cells(8).Value)
            Dim AliquotaIva As String = Righe.Rows(I).Cells(9).FormattedValue

            Dim NumeroAliquotaIva As Double = FunzioniGenerali.TrovaValoreCodiceIva(AliquotaIva)
            PrezzoTotale = Prezzo * Quantita

            'Ora bisogna vedere se l'IVA è inclusa o meno
            If IvaInclusa.Checked = False Then
                'Qui ho un'imponibile sul quale aggiungo l'Iva
                Imponibile = FunzioniGenerali.CalcolaSconto(Prezzo * Quantita, Sconto1, Sconto2)
                Ivato = FunzioniGenerali.AggiungiIva(FormatNumber(Imponibile, g_DecimaliValuta), NumeroAliquotaIva)
            Else
                'Qui invece ho un Ivato dal quale tolto l'Iva, ottenendo l'Imponibile
                Ivato = FormatNumber(FunzioniGenerali.CalcolaSconto(Prezzo * Quantita, Sconto1, Sconto2), g_DecimaliValuta)
                Imponibile = FunzioniGenerali.SottraiIva(FormatNumber(Ivato, g_DecimaliValuta), NumeroAliquotaIva)
            End If

            Righe.Rows(I).Cells(NumColImponibile).Value = Imponibile
            Righe.Rows(I).Cells(NumColIvato).Value = Ivato
            Righe.Rows(I).Cells(NumColIva).Value = Ivato - Imponibile

        Next
    End Sub

    Sub CalcolaTotali()

        ' Returns at once while NonEffettuareEventiMentreCaricaDocumento is True, so nothing is
        ' recalculated while a document is being loaded.
        If NonEffettuareEventiMentreCaricaDocumento = True Then Exit Sub

        ' Prices taken as net go to CalcolaTotaliImponibile; prices taken as gross go to
        ' CalcolaTotaliIvaInclusa.
        If (IvaInclusa.Checked = False) Then

            CalcolaTotaliImponibile()

        Else

            CalcolaTotaliIvaInclusa()

        End If


        ' The profit menu item is enabled only for a non-zero document total with DaTerzi
        ' unchecked; TotaleDocumento is read after the totals routine above has run.
        If ConvertiInNumeroPerDB(TotaleDocumento.Text) <> 0 Then
            If DaTerzi.Checked = False Then
                CalcolaGuadagnoToolStripMenuItem.Enabled = True
            Else
                CalcolaGuadagnoToolStripMenuItem.Enabled = False
            End If
        Else
            CalcolaGuadagnoToolStripMenuItem.Enabled = False
        End If

        AggiornaGrigliaTotali()

        CreaScadenzeSoloImporti()

        If AbilitaScontoNettoDaPagare.Checked = True Then
            ValorizzaLabelBaseDiScontoNettoDaPagare()
        Else
            ' Without the net-to-pay discount the label shows zero. For example, with two currency
            ' decimals it shows zero with two decimal places followed by the euro sign.
            LabelNettoDaPagare.Text = FormatNumber(0, g_DecimaliValuta) + " €"
        End If

    End Sub

End Class
