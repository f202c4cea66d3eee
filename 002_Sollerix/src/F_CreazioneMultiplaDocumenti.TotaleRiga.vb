' Turns edits on the document-lines grid into per-row amounts and then form totals. CellEndEdit
' checks which column was edited. A code in column 0 is looked up as an article, then as a
' barcode, then as a fixed text entry from VDiciture. Quantity, price, discount and VAT edits are
' normalised, then TotaleRiga rewrites the row's taxable, gross and tax cells, its return value
' goes into column 9, and CalcolaTotali runs. Form fields such as ValoreCellaRighe,
' CellaModificata, CliccatoF4, NonFareCellEndEdit and RimaniInCodice tie this handler to code
' elsewhere on the form.
Imports System.Data.SqlClient

Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a grid row into a text-only line when Codice matches an entry in VDiciture. Column 1
    ''' of the table holds the code and column 2 the text. The row is blanked and only the
    ''' description cell gets the text.
    ''' </summary>
    Public Sub InserisciDicituraInRiga(ByVal Codice As String, ByVal Riga As Integer)
        Dim I As Integer

        ' While this is active, a runtime error such as a bad row index is skipped, so
        ' CalcolaTotali below is still reached.
        On Error Resume Next

        For I = 1 To 100
            ' The scan stops at the first empty code, so entries are read only from index 1 up to
            ' the first gap. Entries past a blank slot are never matched.
            If VDiciture(I, 1) <> "" Then
                ' The match ignores case, so "abc" finds an entry stored as "ABC". Only the first
                ' match is used, because of the Exit For.
                If UCase(VDiciture(I, 1)) = UCase(ConvertiInStringa(Codice)) Then

                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(0).Value = "" ' cod
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(1).Value = VDiciture(I, 2) ' desc
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(2).Value = "" ' um
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(3).Value = "" ' qta
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(8).Value = "" ' iva
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = "" ' prezzo
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(6).Value = "" ' sconto 1
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(7).Value = "" ' sconto 2
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(9).Value = "" 'totale
                    ' A zero in the article column marks the row as not tied to an article, even
                    ' though column 0 is emptied.
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(NumColArticolo).Value = 0
                    Exit For
                End If
            Else
                Exit For
            End If
        Next

        ' Totals are recomputed even when no entry matched and the row was left as it was.
        CalcolaTotali()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Computes the row from quantity (cell 3), price (cell 4), percent discounts (cells 6 and 7)
    ''' and the VAT description (cell 8). It stores the taxable, gross and tax amounts in the row
    ''' and returns the discounted amount, which callers format into column 9.
    ''' </summary>
    Public Function TotaleRiga(ByVal NumeroRiga As Integer) As Double
        Dim IvaEstera As Double
        Dim ImponibileRiga As Double
        Dim ScontoRiga As Double
        Dim DescCodIva As String
        Dim IvaRiga As Double
        Dim QuantitaRiga As Double
        Dim PrezzoRiga As Double
        Dim Sconto1Riga As Double
        Dim Sconto2Riga As Double

        QuantitaRiga = (ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(3).Value))
        PrezzoRiga = (ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(4).Value))
        Sconto1Riga = (ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(6).Value))
        Sconto2Riga = (ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(7).Value))
        DescCodIva = RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(8).FormattedValue
        ' With no VAT code the three amount cells get the string "0", the scarico cell is left as
        ' it was, and the function returns 0. Callers then show column 9 as blank.
        If RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(8).FormattedValue = "" Then
            RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(NumColImponibile).Value = "0"
            RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(NumColIvato).Value = "0"
            RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(16).Value = "0"
        Else
            ' The rate comes from the VAT description text, not from a code value.
            IvaRiga = TrovaValoreCodiceIva(DescCodIva)

            ImponibileRiga = QuantitaRiga * PrezzoRiga
            ' CalcolaSconto applies both discount percentages to quantity times price. Its result
            ' is the value returned to the caller.
            ScontoRiga = CalcolaSconto(ImponibileRiga, Sconto1Riga, Sconto2Riga)

            ' With prices shown without VAT, the discounted amount is the taxable cell, and
            ' AggiungiIva builds the gross from it. Example: quantity 2, price 10, no discounts
            ' gives a taxable 20, and the gross is whatever AggiungiIva returns for 20 at the
            ' row's rate.
            If IvaInclusa.Checked = False Then
                'Aggiungo IVA
                ImponibileRiga = CalcolaSconto((QuantitaRiga * PrezzoRiga), Sconto1Riga, Sconto2Riga)
                ' The taxable amount is rounded to g_DecimaliValuta before VAT is added, so the
                ' gross is built from the rounded figure.
                IvaEstera = AggiungiIva(FormatNumber((ImponibileRiga), g_DecimaliValuta), IvaRiga)
            Else
                'Scorporo IVA
                IvaEstera = FormatNumber(CalcolaSconto((QuantitaRiga * PrezzoRiga), Sconto1Riga, Sconto2Riga), g_DecimaliValuta)
                ' With prices shown with VAT, the rounded discounted amount is the gross, and
                ' SottraiIva takes the VAT out of it to get the taxable cell. In the example
                ' above, 20 would be the gross instead.
                ImponibileRiga = SottraiIva(FormatNumber((IvaEstera), g_DecimaliValuta), IvaRiga)
            End If

            RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(NumColImponibile).Value = (ImponibileRiga)
            RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(NumColIvato).Value = (IvaEstera)
            ' Cell 16 holds the tax as gross minus taxable, so it always agrees with the two cells
            ' written just above.
            RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(16).Value = ((IvaEstera) - (ImponibileRiga))

            RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(NumColScarica).Value = ""

            ' Whenever the row has a VAT code, its quantity is copied into the NumColScarica
            ' column.
            RigheCreazioneMultiplaDocumenti.Rows(NumeroRiga).Cells(NumColScarica).Value = (QuantitaRiga)

        End If

        ' The same discounted amount is returned in both VAT modes, so column 9 does not depend on
        ' the IvaInclusa setting.
        Return (ScontoRiga)
    End Function

    ''' <summary>
    ''' Runs after any cell edit in the rows grid. NumeroCaratteri holds the length limit for the
    ''' edited column, and the trimming at the end uses it. Columns that leave it at 0 are never
    ''' trimmed.
    ''' </summary>
    Private Sub RigheCreazioneMultiplaDocumenti_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RigheCreazioneMultiplaDocumenti.CellEndEdit
        Dim RagSoc As String
        Dim NumeroCaratteri As Integer

        NumeroCaratteri = 0
        RagSoc = ""

        ' A pending F4 or Esc flag skips this one edit. Both flags are cleared here, so the next
        ' edit is handled normally. The early exit also skips the KeyPreview reset at the end.
        If (CliccatoF4 = True) Or (EscCliccatoInMagazzinoNonEseguireCellEndEdit = True) Then
            CliccatoF4 = False
            EscCliccatoInMagazzinoNonEseguireCellEndEdit = False
            Exit Sub
        End If

        '-----------------------------------------------------------------------------
        'codice

        On Error Resume Next
        If e.ColumnIndex = 0 Then ' Codice Articolo
            ' Codes are cut to 30 characters by the trimming at the end of the handler.
            NumeroCaratteri = 30

            ' An empty code does nothing. The lookup runs only when the text differs from
            ' ValoreCellaRighe, or when CellaModificata forces it.
            If RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(0).Value <> "" Then
                If ValoreCellaRighe <> RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(0).FormattedValue Or CellaModificata = True Then
                    '-----------------------------------------------------------------------------
                    'Se è già presente un articolo uguale, chiedo se inserirlo oppure no.
                    If TrovatoArticoloGiaInDocumento(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(0).Value, RigheCreazioneMultiplaDocumenti.CurrentRow.Index) = False Then
                        '-----------------------------------------------------------------------------

                        NonFareCellEndEdit = True

                        ' The code is first tried as an article, and the success path starts
                        ' TimerColonnaQta. If the article insert fails, the code is tried as a
                        ' barcode and then as a text entry. NonFareCellEndEdit stays raised while
                        ' this happens. Because errors are resumed here, the reset after the block
                        ' is still reached if a call fails.
                        If InserisciArticoloInRiga(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value, RigheCreazioneMultiplaDocumenti.CurrentRow.Index, TrovaDatiArticolo(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia")) = False Then
                            ' A non-empty result from EsistenzaCodiceCodiceABarre replaces the
                            ' typed code, and the article is inserted again under that code.
                            If EsistenzaCodiceCodiceABarre(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(0).Value) <> "" Then
                                RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(0).Value = EsistenzaCodiceCodiceABarre(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(0).Value)
                                InserisciArticoloInRiga(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value, RigheCreazioneMultiplaDocumenti.CurrentRow.Index, TrovaDatiArticolo(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia"))
                                TimerColonnaQta.Start()
                            Else
                                ' When neither an article nor a barcode matches, the text-entry
                                ' table is tried. If that also fails, the row keeps what the user
                                ' typed.
                                InserisciDicituraInRiga(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value, RigheCreazioneMultiplaDocumenti.CurrentRow.Index)
                            End If
                        Else
                            TimerColonnaQta.Start()
                        End If

                        NonFareCellEndEdit = False

                    Else

                        ' A duplicate article is inserted only after the user confirms. Answering
                        ' Yes runs the same article, barcode and text-entry chain as above.
                        If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            NonFareCellEndEdit = True

                            If InserisciArticoloInRiga(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value, RigheCreazioneMultiplaDocumenti.CurrentRow.Index, TrovaDatiArticolo(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia")) = False Then
                                ' The barcode lookup result is kept in RagSoc, so here it is
                                ' called once instead of twice as in the branch above.
                                RagSoc = EsistenzaCodiceCodiceABarre(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(0).Value)
                                If RagSoc <> "" Then
                                    RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(0).Value = RagSoc
                                    InserisciArticoloInRiga(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value, RigheCreazioneMultiplaDocumenti.CurrentRow.Index, TrovaDatiArticolo(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia"))
                                    TimerColonnaQta.Start()
                                Else
                                    InserisciDicituraInRiga(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value, RigheCreazioneMultiplaDocumenti.CurrentRow.Index)
                                End If
                            Else
                                TimerColonnaQta.Start()
                            End If

                            NonFareCellEndEdit = False
                        Else
                            ' Answering No sets RimaniInCodice, starts the timer and inserts
                            ' nothing.
                            RimaniInCodice = True
                            TimerColonnaQta.Start()
                        End If


                        '-----------------------------------------------------------------------------

                    End If
                End If


            End If
            '-----------------------------------------------------------------------------

        End If
        ' From here on runtime errors are raised again, so the numeric sections below are not
        ' silenced, until the trimming block turns suppression back on.
        On Error GoTo 0
        'um
        If e.ColumnIndex = 2 Then

        End If
        'Quantità
        If e.ColumnIndex = 3 Then
            ' Quantity is reformatted only when its text changed. The value is reformatted to
            ' g_DecimaliQta, and a zero value becomes blank.
            If ValoreCellaRighe <> RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(3).FormattedValue Then
                RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = FormatNumber(ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value), g_DecimaliQta)
                If ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value) = 0 Then RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                NumeroCaratteri = 15
                ' TotaleRiga rewrites the row's amount cells. Its result is formatted into column
                ' 9, and a zero result is shown as blank.
                RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheCreazioneMultiplaDocumenti.CurrentRow.Index), g_DecimaliValuta)
                If CDbl(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value) = 0 Then RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value = ""
                ' The change test is repeated after reformatting. If ValoreCellaRighe is 2.00 and
                ' the user types 2, the first test passes, formatting with two decimals gives 2.00
                ' again, and CalcolaTotali is skipped.
                If ValoreCellaRighe <> RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(3).FormattedValue Then
                    CalcolaTotali()
                End If
            End If

        End If
        'sconto 1
        If e.ColumnIndex = 5 Then
            ' Column 5 takes discount text. A positive value is cleaned by
            ' PulisciStringaCampoScontoTEXT and turned into a percentage in column 6, which
            ' TotaleRiga reads. Zero or non-numeric text clears both columns.
            If ValoreCellaRighe <> RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(5).FormattedValue Then
                If ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue) > 0 Then
                    RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = PulisciStringaCampoScontoTEXT(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue)
                    If RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue <> "" Then
                        RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(6).Value = CalcolaValorePercentualeDaTesto(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue)
                    End If
                Else
                    RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                    RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(6).Value = ""
                End If

                NumeroCaratteri = 15
                RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheCreazioneMultiplaDocumenti.CurrentRow.Index), g_DecimaliValuta)
                If CDbl(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value) = 0 Then RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value = ""
                If ValoreCellaRighe <> RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(5).FormattedValue Then
                    CalcolaTotali()
                End If
            End If
        End If
        'prezzo
        If e.ColumnIndex = 4 Then
            ' Price works like quantity, but uses g_DecimaliPrezzo: the change test, the
            ' reformatting, blanking a zero and recomputing the row.
            If ValoreCellaRighe <> RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(4).FormattedValue Then
                RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = FormatNumber(ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value), g_DecimaliPrezzo)
                If ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value) = 0 Then RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                NumeroCaratteri = 15
                RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheCreazioneMultiplaDocumenti.CurrentRow.Index), g_DecimaliValuta)
                If CDbl(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value) = 0 Then RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value = ""
                If ValoreCellaRighe <> RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(4).FormattedValue Then
                    CalcolaTotali()
                End If
            End If

        End If
        'sconto 1 (percentuale)
        If e.ColumnIndex = 6 Then
            ' Discount 1 is always rewritten with at most two decimals, even when it did not
            ' change. Zero becomes blank and anything over 100 becomes 100, so typing 150 stores
            ' 100. Only CalcolaTotali waits on the change test.
            RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = Format((ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue)), "0.##")
            If (ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value)) = 0 Then RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            If (ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value)) > 100 Then RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = "100"

            ' Discount percentages are cut to 5 characters, which fits a value such as 99.99.
            NumeroCaratteri = 5
            RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheCreazioneMultiplaDocumenti.CurrentRow.Index), g_DecimaliValuta)
            If CDbl(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value) = 0 Then RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value = ""
            If ValoreCellaRighe <> RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(6).FormattedValue Then
                CalcolaTotali()
            End If
        End If

        'sconto 2
        If e.ColumnIndex = 7 Then
            ' Discount 2 follows the same rules as discount 1: at most two decimals, zero shown
            ' blank, values over 100 stored as 100, and a 5-character limit.
            RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = Format((ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue)), "0.##")
            If (ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value)) = 0 Then RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            If (ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value)) > 100 Then RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = "100"

            NumeroCaratteri = 5
            RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheCreazioneMultiplaDocumenti.CurrentRow.Index), g_DecimaliValuta)
            If CDbl(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value) = 0 Then RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value = ""
            If ValoreCellaRighe <> RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(7).FormattedValue Then
                CalcolaTotali()
            End If

        End If
        'iva
        If e.ColumnIndex = 8 Then
            ' A VAT change only recomputes the row. Here the change test compares ValoreCellaRighe
            ' with the cell's Value rather than its formatted text.
            RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheCreazioneMultiplaDocumenti.CurrentRow.Index), g_DecimaliValuta)
            If CDbl(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value) = 0 Then RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value = ""
            If ValoreCellaRighe <> RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(8).Value Then
                CalcolaTotali()
            End If

        End If

        On Error Resume Next

        ' A value at or over the column's limit is cut to its first NumeroCaratteri characters by
        ' Mid. For example, an 18-character quantity keeps 15. Errors in this step are skipped.
        If NumeroCaratteri <> 0 Then
            If RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue.Length >= NumeroCaratteri Then
                RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = Mid(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue, 1, NumeroCaratteri)
            End If
        End If
        On Error GoTo 0

        ' KeyPreview is switched off after every edit that is not skipped by the early exit.
        KeyPreview = False
    End Sub


End Class
