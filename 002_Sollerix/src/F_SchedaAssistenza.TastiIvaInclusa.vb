' Keeps the service sheet's row grid and totals in step with user edits and with the switch
' between VAT-inclusive and VAT-exclusive price entry. Key releases in the quantity, price,
' discount or VAT-code columns parse the edited text, rewrite the row total and, when a VAT code
' is present, recompute the totals. Choosing a price mode in the combo flips the IvaInclusa
' checkbox, whose handler relabels the combo under a guard flag so the combo handler does not run
' again. The mode then drives ValorizzaColonnePerCalcoli, which derives each row's net, gross and
' VAT cells before CalcolaTotali runs, and the choice is stored per sheet code.
Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

#Region "Tasti"

    Private Sub F_SchedaAssistenza_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Errors, for instance when there is no current cell, are passed over and execution
        ' continues with the next statement; the On Error GoTo 0 at the end restores normal error
        ' handling.
        On Error Resume Next
        ' Only the five listed columns react; keys in any other column leave the row unchanged.
        Select Case RigheAssistenza.CurrentCell.ColumnIndex
            Case NumColQta
                ' GetEditedFormattedValue reads the text still being typed, so the stored value
                ' and row total follow each keystroke instead of waiting for the cell to be
                ' committed.
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColQta).Value = ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColQta).GetEditedFormattedValue(RigheAssistenza.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(RigheAssistenza.CurrentRow.Index), g_DecimaliValuta)
                ' A zero row total is shown as an empty cell rather than as zero with the currency
                ' decimals.
                If RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = 0 Then RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = ""
                ' Totals are recomputed only when the row already has a VAT code.
                If RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColCodiceIva).Value <> "" Then CalcolaTotali()
            Case NumColPrezzoUnitario
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoUnitario).Value = ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoUnitario).GetEditedFormattedValue(RigheAssistenza.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(RigheAssistenza.CurrentRow.Index), g_DecimaliValuta)
                If RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = 0 Then RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = ""
                If RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColCodiceIva).Value <> "" Then CalcolaTotali()
            Case NumColSconto1
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColSconto1).Value = ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColSconto1).GetEditedFormattedValue(RigheAssistenza.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(RigheAssistenza.CurrentRow.Index), g_DecimaliValuta)
                If RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = 0 Then RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = ""
                If RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColCodiceIva).Value <> "" Then CalcolaTotali()
            Case NumColSconto2
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColSconto2).Value = ConvertiInNumero(RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColSconto2).GetEditedFormattedValue(RigheAssistenza.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(RigheAssistenza.CurrentRow.Index), g_DecimaliValuta)
                If RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = 0 Then RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = ""
                If RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColCodiceIva).Value <> "" Then CalcolaTotali()
            Case NumColCodiceIva
                ' The VAT code is stored as typed, without numeric conversion, and totals are
                ' always recomputed because the rate of the row may have changed.
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColCodiceIva).Value = RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColCodiceIva).GetEditedFormattedValue(RigheAssistenza.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange)
                RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(RigheAssistenza.CurrentRow.Index), g_DecimaliValuta)
                If RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = 0 Then RigheAssistenza.Rows(RigheAssistenza.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = ""
                CalcolaTotali()
        End Select
        On Error GoTo 0
    End Sub

#End Region
    Private Sub ComboPrezziIvaInclusa_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboPrezziIvaInclusa.SelectedIndexChanged
        ' Set by IvaInclusa_CheckedChanged while it rewrites the combo text, so that relabel does
        ' not toggle the mode a second time.
        If NonFareSelectIndexChangedComboPrezziIvaInclusa Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' The mode flips whichever item was chosen; the checkbox, not the combo, holds the state
        ' the calculations read.
        If IvaInclusa.Checked = True Then IvaInclusa.Checked = False Else IvaInclusa.Checked = True
        If GroupBoxArticoli.Visible = True Then AggiornaGrigliaArticoli()
        ' Row columns are rebuilt before CalcolaTotali so the totals use figures of the new mode.
        ValorizzaColonnePerCalcoli()
        CalcolaTotali()
        ' Boolean.GetHashCode gives 1 for True and 0 for False, so the mode is saved as an integer
        ' under a key built from the sheet code.
        ScriviVarInteger("F_SchedaAssistenza_IvaInclusa_" & CodiceSchedaAssistenza.Text, IvaInclusa.Checked.GetHashCode())
        If IvaInclusa.Checked = True Then MsgBox("Attenzione, abilitata modalità di inserimento prezzi: IVA INCLUSA", MsgBoxStyle.Exclamation) Else MsgBox("Attenzione, abilitata modalità di inserimento prezzi: IVA ESCLUSA", MsgBoxStyle.Exclamation)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills, for every row except the last, the net (NumColImponibile), gross (NumColIvato) and
    ''' VAT (column 16) cells from quantity, unit price, two discounts and VAT code; IvaInclusa
    ''' decides whether the entered price counts as net or gross.
    ''' </summary>
    Public Sub ValorizzaColonnePerCalcoli()
        Dim codiceIva As String
        Dim i As Integer
        Dim prezzo, qta As Double
        ' RowCount - 2 leaves out the final grid row; with zero or one row the loop does not run.
        For i = 0 To RigheAssistenza.RowCount - 2
            qta = ConvertiInNumero(RigheAssistenza.Rows(i).Cells(NumColQta).Value)
            ' FormattedValue gives the displayed code text, which TrovaValoreCodiceIva turns into
            ' the rate.
            codiceIva = RigheAssistenza.Rows(i).Cells(NumColCodiceIva).FormattedValue
            prezzo = ConvertiInNumero(RigheAssistenza.Rows(i).Cells(NumColPrezzoUnitario).Value)
            ' Net entry: the discounted price times quantity is the net, and VAT is added to that
            ' net rounded to g_DecimaliValuta decimals.
            If IvaInclusa.Checked = False Then
                RigheAssistenza.Rows(i).Cells(NumColImponibile).Value = CalcolaSconto((prezzo * qta), ConvertiInNumero(RigheAssistenza.Rows(i).Cells(NumColSconto1).Value), ConvertiInNumero(RigheAssistenza.Rows(i).Cells(NumColSconto2).Value))
                RigheAssistenza.Rows(i).Cells(NumColIvato).Value = AggiungiIva(FormatNumber(ConvertiInNumero(RigheAssistenza.Rows(i).Cells(NumColImponibile).Value), g_DecimaliValuta), TrovaValoreCodiceIva(codiceIva))
            Else
                ' Gross entry: the discounted price times quantity is the gross amount, rounded,
                ' and the net is found by removing VAT from it.
                RigheAssistenza.Rows(i).Cells(NumColIvato).Value = FormatNumber(CalcolaSconto((prezzo * qta), ConvertiInNumero(RigheAssistenza.Rows(i).Cells(NumColSconto1).Value), ConvertiInNumero(RigheAssistenza.Rows(i).Cells(NumColSconto2).Value)), g_DecimaliValuta)
                RigheAssistenza.Rows(i).Cells(NumColImponibile).Value = SottraiIva(FormatNumber(ConvertiInNumero(RigheAssistenza.Rows(i).Cells(NumColIvato).Value), g_DecimaliValuta), TrovaValoreCodiceIva(codiceIva))
            End If
            ' The VAT amount is the difference of the two cells, e.g. gross 122 and net 100 give
            ' 22.
            RigheAssistenza.Rows(i).Cells(16).Value = ConvertiInNumero(RigheAssistenza.Rows(i).Cells(NumColIvato).Value) - ConvertiInNumero(RigheAssistenza.Rows(i).Cells(NumColImponibile).Value)
        Next
    End Sub

    Private Sub IvaInclusa_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles IvaInclusa.CheckedChanged
        ' Assigning Text can fire the combo's SelectedIndexChanged; the flag makes that handler
        ' exit at once.
        NonFareSelectIndexChangedComboPrezziIvaInclusa = True
        If IvaInclusa.Checked = True Then ComboPrezziIvaInclusa.Text = "Iva Inclusa €" Else ComboPrezziIvaInclusa.Text = "Imponibile €"
        NonFareSelectIndexChangedComboPrezziIvaInclusa = False
    End Sub

End Class
