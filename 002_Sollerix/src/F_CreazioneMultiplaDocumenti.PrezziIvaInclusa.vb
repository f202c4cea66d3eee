' Switches the multiple-document form between entering prices with VAT included and entering them
' as taxable amounts, and keeps each grid row's derived values in step while the user types.
' Releasing a key in the quantity, unit price, discount or VAT code column reads the text still
' being edited, rewrites the row total in column 9 and refreshes the overall totals. Picking a
' combo entry flips the IvaInclusa checkbox, whose handler writes matching combo text behind a
' guard flag so the combo handler does not re-run. Every row's taxable, VAT-inclusive and VAT-only
' columns are then rebuilt before the totals, and the mode is saved through ScriviVarInteger.
Option Strict Off
Option Explicit On

Imports ActiveReports.Chart.SeriesValues
Imports System.Threading
Imports Newtonsoft.Json

Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runtime errors here are ignored one statement at a time, so a keystroke with no current cell
    ''' or row does not raise. Columns not listed in the Select Case trigger no recalculation.
    ''' </summary>
    Private Sub F_CreazioneMultiplaDocumenti_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        On Error Resume Next

        Select Case RigheCreazioneMultiplaDocumenti.CurrentCell.ColumnIndex
            Case 3 'quantità
                With RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index)
                    ' GetEditedFormattedValue returns the value as typed so far, before the grid
                    ' commits the edit, so the total follows each keystroke. It is converted to a
                    ' number and stored back into the same cell.
                    .Cells(3).Value = FunzioniGenerali.ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(3).GetEditedFormattedValue _
                    (RigheCreazioneMultiplaDocumenti.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                    ' The row total is rounded to g_DecimaliValuta decimals before display.
                    .Cells(9).Value = FormatNumber(TotaleRiga(RigheCreazioneMultiplaDocumenti.CurrentRow.Index), g_DecimaliValuta)
                    ' A zero total is blanked so rows without a usable amount show an empty cell.
                    If .Cells(9).Value = 0 Then
                        .Cells(9).Value = ""
                    End If
                    ' The form totals are only refreshed once the row has a VAT code in column 8.
                    If RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(8).Value <> "" Then
                        CalcolaTotali()
                    End If
                End With

            Case 4 'prezzo unit
                With RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index)
                    .Cells(4).Value = FunzioniGenerali.ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(4).GetEditedFormattedValue _
                    (RigheCreazioneMultiplaDocumenti.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                    .Cells(9).Value = FormatNumber(TotaleRiga(RigheCreazioneMultiplaDocumenti.CurrentRow.Index), g_DecimaliValuta)
                    If .Cells(9).Value = 0 Then
                        .Cells(9).Value = ""
                    End If
                    If RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(8).Value <> "" Then
                        CalcolaTotali()
                    End If
                End With

            Case 6 'sconto 1
                With RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index)
                    .Cells(6).Value = FunzioniGenerali.ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(6).GetEditedFormattedValue _
                    (RigheCreazioneMultiplaDocumenti.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                    .Cells(9).Value = FormatNumber(TotaleRiga(RigheCreazioneMultiplaDocumenti.CurrentRow.Index), g_DecimaliValuta)
                    If .Cells(9).Value = 0 Then
                        .Cells(9).Value = ""
                    End If
                    If RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(8).Value <> "" Then
                        CalcolaTotali()
                    End If
                End With

            Case 7 'sconto 2
                With RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index)
                    .Cells(7).Value = FunzioniGenerali.ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(7).GetEditedFormattedValue _
                    (RigheCreazioneMultiplaDocumenti.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                    .Cells(9).Value = FormatNumber(TotaleRiga(RigheCreazioneMultiplaDocumenti.CurrentRow.Index), g_DecimaliValuta)
                    If .Cells(9).Value = 0 Then
                        .Cells(9).Value = ""
                    End If
                    If RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(8).Value <> "" Then
                        CalcolaTotali()
                    End If
                End With

            Case 8 'cod iva
                With RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index)
                    ' The VAT code is kept as entered text, with no numeric conversion.
                    .Cells(8).Value = RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(8).GetEditedFormattedValue _
                    (RigheCreazioneMultiplaDocumenti.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange)
                    .Cells(9).Value = FormatNumber(TotaleRiga(RigheCreazioneMultiplaDocumenti.CurrentRow.Index), g_DecimaliValuta)
                    If .Cells(9).Value = 0 Then
                        .Cells(9).Value = ""
                    End If
                    ' Editing the VAT code always refreshes the totals, even when it was just
                    ' cleared.
                    CalcolaTotali()
                End With
        End Select

        On Error GoTo 0
    End Sub

    Private Sub ComboPrezziIvaInclusa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPrezziIvaInclusa.SelectedIndexChanged
        ' The flag is raised by IvaInclusa_CheckedChanged while it sets the combo text, so that
        ' change is not treated as a user choice.
        If NonFareSelectIndexChangedComboPrezziIvaInclusa = True Then
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        ' The mode is flipped whatever item was picked, rather than read from the selection.
        If IvaInclusa.Checked = True Then
            IvaInclusa.Checked = False
        Else
            IvaInclusa.Checked = True
        End If

        ' The article grid is only rebuilt while its group box is shown.
        If GroupBoxArticoli.Visible = True Then
            AggiornaGrigliaArticoli()
        End If
        ' Row columns are rebuilt for the new mode before CalcolaTotali runs.
        ValorizzaColonnePerCalcoli()
        CalcolaTotali()
        ' Boolean.GetHashCode gives 1 for True and 0 for False, so the mode is stored as an
        ' integer.
        ScriviVarInteger("F_CreazioneMultiplaDocumenti_IvaInclusa", IvaInclusa.Checked.GetHashCode)
        If IvaInclusa.Checked = True Then
            MsgBox("Attenzione, abilitata modalità di inserimento prezzi: IVA INCLUSA", MsgBoxStyle.Exclamation)
        Else
            MsgBox("Attenzione, abilitata modalità di inserimento prezzi: IVA ESCLUSA", MsgBoxStyle.Exclamation)
        End If

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the taxable, VAT-inclusive and VAT-only columns of each row from quantity, unit
    ''' price, the two discounts and the VAT code, reading the unit price as net or gross according
    ''' to the current mode.
    ''' </summary>
    Sub ValorizzaColonnePerCalcoli()
        Dim stringaInt As String
        Dim i As Integer
        Dim Qta As Double
        Dim Prezzo As Double

        ' The loop stops at RowCount - 2, so the last grid row is never processed.
        For i = 0 To RigheCreazioneMultiplaDocumenti.RowCount - 2
            Qta = ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(i).Cells(3).Value)
            ' The displayed VAT code text is what TrovaValoreCodiceIva looks up.
            stringaInt = RigheCreazioneMultiplaDocumenti.Rows(i).Cells(8).FormattedValue
            Prezzo = ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(i).Cells(4).Value)

            'imponibile e ivato
            If IvaInclusa.Checked = False Then
                ' In taxable mode, quantity 2 and price 10 pass 20 with the two discount cells to
                ' CalcolaSconto, and that result is the taxable amount. VAT is added to it after
                ' rounding to currency decimals.
                RigheCreazioneMultiplaDocumenti.Rows(i).Cells(NumColImponibile).Value = CalcolaSconto(Prezzo * Qta, ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(i).Cells(6).Value), ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(i).Cells(7).Value))
                RigheCreazioneMultiplaDocumenti.Rows(i).Cells(NumColIvato).Value = AggiungiIva(FormatNumber(ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(i).Cells(NumColImponibile).Value), g_DecimaliValuta), TrovaValoreCodiceIva(stringaInt))
            Else
                'ricalcolo l'imponibile
                RigheCreazioneMultiplaDocumenti.Rows(i).Cells(NumColIvato).Value = FormatNumber(CalcolaSconto(Prezzo * Qta, ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(i).Cells(6).Value), ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(i).Cells(7).Value)), g_DecimaliValuta)
                ' In VAT-inclusive mode the discounted amount becomes the gross value, and
                ' SottraiIva derives the taxable amount from it after rounding.
                RigheCreazioneMultiplaDocumenti.Rows(i).Cells(NumColImponibile).Value = SottraiIva(FormatNumber(ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(i).Cells(NumColIvato).Value), g_DecimaliValuta), TrovaValoreCodiceIva(stringaInt))
            End If

            'solo iva
            RigheCreazioneMultiplaDocumenti.Rows(i).Cells(16).Value = ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(i).Cells(NumColIvato).Value) - ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(i).Cells(NumColImponibile).Value)
        Next i
    End Sub

    ''' <summary>
    ''' Keeps the combo caption in step with the checkbox, raising
    ''' NonFareSelectIndexChangedComboPrezziIvaInclusa only for the duration of the text assignment.
    ''' </summary>
    Private Sub IvaInclusa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IvaInclusa.CheckedChanged
        NonFareSelectIndexChangedComboPrezziIvaInclusa = True
        If IvaInclusa.Checked = True Then
            ComboPrezziIvaInclusa.Text = "Iva Inclusa €"
        Else
            ComboPrezziIvaInclusa.Text = "Imponibile €"
        End If
        NonFareSelectIndexChangedComboPrezziIvaInclusa = False
    End Sub

    ''' <summary>
    ''' Refreshes the article grid once and then stops, so each Start gives one refresh after the
    ''' timer interval.
    ''' </summary>
    Private Sub TimerGrigliaArticoli_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerGrigliaArticoli.Tick
        AggiornaGrigliaArticoli()
        TimerGrigliaArticoli.Stop()
    End Sub

    ''' <summary>
    ''' Hides the article-unavailable notice once, then stops and disables the timer so it does not
    ''' fire again until restarted.
    ''' </summary>
    Private Sub TimerArticoloNonDisponibile_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerArticoloNonDisponibile.Tick
        InfoArticoloNonDisponibile.Visible = False
        TimerArticoloNonDisponibile.Stop()
        TimerArticoloNonDisponibile.Enabled = False
    End Sub
End Class
