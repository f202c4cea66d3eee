' Handles the document lines grid (Righe) of F_Documenti: what happens when a cell is entered,
' when the grid is clicked and when a column header is clicked. Entering a cell records the row
' and the entry value, then fills empty cells with defaults from the customer record or from
' global settings (VAT code, unit of measure, agent commission, discounts). It also shows a hint
' for the column in InfoRighe. A click toggles the withholding and Enasarco flags, and a click on
' the discounts header applies one compound discount to every priced row. Each path that changes
' amounts ends with TotaleRiga for the row and CalcolaTotali for the document.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    Private Sub Righe_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Righe.CellEnter
        ' The grid raises CellEnter while PulisciGrigliaRighe is still building its columns.
        If Righe.ColumnCount <= NumColAltriDati Then Exit Sub

        Me.KeyPreview = True        'Indica che solo questo form utilizza la gestione dello scorrimento della griglia con il tasto "Invio"
        ' RigaAttuale is updated on every cell entry, so it always holds the row of the cell last
        ' entered.
        RigaAttuale = Righe.CurrentCell.RowIndex

        ' CellaModificata starts False on each entry. CliccatoF4TMP is a one-shot flag: if it is
        ' set, it marks the new cell as modified and is then cleared.
        CellaModificata = False
        If CliccatoF4TMP = True Then
            CellaModificata = True
            CliccatoF4TMP = False
        End If
        ' Keeps the formatted value the cell had when it was entered.
        ValoreCellaRighe = Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue

        ' An empty VAT cell gets a default only when both quantity (column 3) and unit price
        ' (column 4) are non-zero; otherwise it stays blank.
        If e.ColumnIndex = 9 Then
            If CodiceIvaAnagrafica <> "" And Righe.Rows(Righe.CurrentRow.Index).Cells(9).Value = "" Then
                If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(3).Value) <> 0 And ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(4).Value) <> 0 Then
                    Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = CodiceIvaAnagrafica
                Else
                    Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                End If
            End If
            ' Runs after the customer's code has been tried. If that code already filled the cell,
            ' the cell is no longer empty and the global default is skipped, so the customer's
            ' code wins.
            If g_CodiceIvaPredefinita <> "" And Righe.Rows(Righe.CurrentRow.Index).Cells(9).Value = "" Then
                If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(3).Value) <> 0 And ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(4).Value) <> 0 Then
                    Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = g_CodiceIvaPredefinita
                Else
                    Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                End If
            End If
        End If

        ' On entering the VAT column the line total and document totals are recomputed, but only
        ' when price and quantity are both non-zero. CodiceIvaTMP keeps the code found on entry,
        ' and TimerCodiceIva is started each time.
        If e.ColumnIndex = 9 Then
            CodiceIvaTMP = Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value
            If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(4).Value) <> 0 And ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(3).Value) <> 0 Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
                CalcolaTotali()
            End If
            TimerCodiceIva.Start()
        End If

        ' The default unit of measure is applied only to a row that has an article code (column 0)
        ' or a description (column 1).
        If e.ColumnIndex = 2 And g_UMPredefinita <> "" And Righe.Rows(Righe.CurrentRow.Index).Cells(2).Value = "" Then
            If Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value = "" And Righe.Rows(Righe.CurrentRow.Index).Cells(1).Value = "" Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            Else
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = g_UMPredefinita
            End If
        End If

        ' The commission cell is filled from the form's agent percentage only when the cell is
        ' zero, the price is non-zero and the agent percentage is non-zero.
        If e.ColumnIndex = 5 And ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(5).Value) = 0 And ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(4).Value) <> 0 Then
            If ConvertiInNumero(PercentualeProvvigioneAgente.Text) <> 0 And (ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(3).Value) <> 0 Or ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(4).Value) <> 0) Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ConvertiInNumero(PercentualeProvvigioneAgente.Text)
            End If
        End If

        ' The customer's text discount is proposed only while Sconto 1 (column 7) is still zero,
        ' and not on rows whose code is "#CC" or "#RI". Unlike the VAT checks, quantity and price
        ' only need to be non-empty strings here, not non-zero.
        If e.ColumnIndex = 6 And ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(7).Value) = 0 And ScontoTEXTAnagrafica <> "" And Righe.Rows(Righe.CurrentRow.Index).Cells(0).FormattedValue <> "#CC" And Righe.Rows(Righe.CurrentRow.Index).Cells(0).FormattedValue <> "#RI" Then
            If Righe.Rows(Righe.CurrentRow.Index).Cells(3).Value <> "" And Righe.Rows(Righe.CurrentRow.Index).Cells(4).Value <> "" Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ScontoTEXTAnagrafica
            Else
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            End If
        End If

        ' Sconto 1 and Sconto 2 follow the same pattern: the customer value is proposed when the
        ' cell is zero and the customer value is non-zero. Rows with an empty quantity or price
        ' get a blank cell instead.
        If e.ColumnIndex = 7 And ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(7).Value) = 0 And Sconto1Anagrafica <> 0 Then
            If Righe.Rows(Righe.CurrentRow.Index).Cells(3).Value <> "" And Righe.Rows(Righe.CurrentRow.Index).Cells(4).Value <> "" Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = Sconto1Anagrafica
            Else
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            End If
        End If

        If e.ColumnIndex = 8 And ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(8).Value) = 0 And Sconto2Anagrafica <> 0 Then
            If Righe.Rows(Righe.CurrentRow.Index).Cells(3).Value <> "" And Righe.Rows(Righe.CurrentRow.Index).Cells(4).Value <> "" Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = Sconto2Anagrafica
            Else
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            End If
        End If

        ' Sets the hint for the column being entered. Most hints list the function keys for that
        ' column, as the info text shows.
        If e.ColumnIndex = 0 Then
            InfoRighe.Text = "Info: Inserire il codice articolo, barcode o codice dicitura e premere ""Invio"" / ""F4"" per aprire il magazzino / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga / ""F11"" apri scheda articolo"
        ElseIf e.ColumnIndex = 1 Then
            InfoRighe.Text = "Info: ""Shift + Invio"" per descrizione lunga (multilinea) / ""F4"" per aprire il magazzino / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga / ""F11"" apri scheda articolo"
        ElseIf e.ColumnIndex = 2 Then
            InfoRighe.Text = "Info: Unità di misura (configurabili nella tabella ""Unità di Misura"") / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga / ""F11"" apri scheda articolo"
        ElseIf e.ColumnIndex = 4 Then
            ' The "F4 to remove VAT" hint appears only when prices are not marked as
            ' VAT-inclusive.
            If IvaInclusa.Checked = False Then
                InfoRighe.Text = "Info: Prezzo unitario / ""F4"" per scorporare l'iva / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga / ""F11"" apri scheda articolo"
            Else
                InfoRighe.Text = "Info: Prezzo unitario / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga / ""F11"" apri scheda articolo"
            End If
        ElseIf e.ColumnIndex = 5 Then
            InfoRighe.Text = "Info: Percentuale di provvigione dell'agente / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga / ""F11"" apri scheda articolo"
        ElseIf e.ColumnIndex = 3 Then
            InfoRighe.Text = "Info: Quantità  / ""F12"" per ultimo prezzo / ""F11"" apri scheda articolo"
        ElseIf e.ColumnIndex = 6 Then
            InfoRighe.Text = "Info: % Sconti  / ""F12"" per ultimo prezzo / ""F11"" apri scheda articolo"
        ElseIf e.ColumnIndex = 7 Then
            InfoRighe.Text = "Info: % Sconto 1  / ""F12"" per ultimo prezzo / ""F11"" apri scheda articolo"
        ElseIf e.ColumnIndex = 8 Then
            InfoRighe.Text = "Info: % Sconto 2  / ""F12"" per ultimo prezzo / ""F11"" apri scheda articolo"
        ElseIf e.ColumnIndex = 9 Then
            InfoRighe.Text = "Info: Codice Iva (configurabili nella tabella ""Aliquote IVA"")  / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga / ""F11"" apri scheda articolo"
        ElseIf e.ColumnIndex = NumColPrezzoTotale Then
            InfoRighe.Text = "Info: Totale riga  / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga"
        ElseIf e.ColumnIndex = NumColSeriale Then
            ' The serial column's hint depends on the configured identifier type. Any other value
            ' hides InfoRighe.
            Select Case g_NomeCodiceIdentificativoArticolo
                Case Is = "Seriale"
                    InfoRighe.Text = "Info: Inserire il seriale relativo all'articolo "
                Case Is = "Matricola"
                    InfoRighe.Text = "Info: Inserire la matricola relativa all'articolo "
                Case Is = "IMEI"
                    InfoRighe.Text = "Info: Inserire il codice IMEI relativo all'articolo "
                Case Else
                    InfoRighe.Visible = False
            End Select
        End If

        If e.ColumnIndex = NumColEvaso Then
            Righe.Item(Me.NumColEvaso, Righe.CurrentRow.Index).Style.ForeColor = System.Drawing.Color.Black 'Serve come test per vedere qual è la colonna NON visibile
        End If

        ' Outside the code and description columns the article group box is disabled.
        If e.ColumnIndex <> 0 And e.ColumnIndex <> 1 Then
            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
        End If

    End Sub

    ''' <summary>
    ''' A click toggles the withholding or Enasarco flag of the current row when the current cell is
    ''' in that column, then recalculates the totals. Clearing the selection first keeps rows from
    ''' staying highlighted.
    ''' </summary>
    Private Sub Righe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Righe.Click
        Dim myPoint As Point

        Righe.ClearSelection()

        myPoint = Righe.CurrentCellAddress
        If myPoint.X = NumColRitenuta Then 'Ritenuta
            ' Any value other than True, such as an empty cell, becomes True.
            If Righe.Rows(Righe.CurrentCell.RowIndex).Cells(NumColRitenuta).Value = True Then
                Righe.Rows(Righe.CurrentCell.RowIndex).Cells(NumColRitenuta).Value = False
            Else
                Righe.Rows(Righe.CurrentCell.RowIndex).Cells(NumColRitenuta).Value = True
            End If
            CalcolaTotali()
        End If

        myPoint = Righe.CurrentCellAddress
        If myPoint.X = NumColEnasarco Then 'Enasarco
            If Righe.Rows(Righe.CurrentCell.RowIndex).Cells(NumColEnasarco).Value = True Then
                Righe.Rows(Righe.CurrentCell.RowIndex).Cells(NumColEnasarco).Value = False
            Else
                Righe.Rows(Righe.CurrentCell.RowIndex).Cells(NumColEnasarco).Value = True
            End If
            CalcolaTotali()
        End If

    End Sub

    ''' <summary>
    ''' Only the discounts header (column 6) does anything. It asks for a compound discount and
    ''' writes it to every row with a non-zero price, then recalculates. Any other header exits at
    ''' once.
    ''' </summary>
    Private Sub Righe_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Righe.ColumnHeaderMouseClick

        ' With Resume Next, a failing statement is skipped and the loop goes on, so a bad row does
        ' not stop the update of the other rows.
        On Error Resume Next

        Dim IndiceLoop As Integer
        Dim ValorePercentualeScontoMULTIPLO As Double = 0
        Dim ValoreScontoTEXTMULTIPLO As Object = ""
        Dim StringaPercentuali As String = ""

        ' The loop below stops before the last row, so a grid with one row or fewer has nothing to
        ' process.
        If Righe.RowCount <= 1 Then Exit Sub

        Cursor = Cursors.WaitCursor

        If e.ColumnIndex = 6 Then 'Sconti (riga)

            ' An empty answer, including Cancel, leaves every row unchanged.
            StringaPercentuali = InputBox("Inserire lo sconto da applicare (es. 50+10+5...):", "Sconto multiplo")

            If StringaPercentuali = "" Then
                Cursor = Cursors.Default
                Exit Sub
            Else
                ' Dots become commas before parsing, so an entry such as "12.5+10" is read as
                ' "12,5+10".
                StringaPercentuali = StringaPercentuali.Replace(".", ",")
            End If

            ' A result of zero or less, or a text that becomes empty once cleaned, leaves the
            ' value at 0. Zero means "remove discounts" in the loop below.
            ValorePercentualeScontoMULTIPLO = CalcolaValorePercentualeDaTesto(StringaPercentuali)

            If ValorePercentualeScontoMULTIPLO > 0 Then
                ValoreScontoTEXTMULTIPLO = PulisciStringaCampoScontoTEXT(StringaPercentuali)
                If ValoreScontoTEXTMULTIPLO = "" Then ValorePercentualeScontoMULTIPLO = 0
            Else
                ValorePercentualeScontoMULTIPLO = 0
            End If
        Else
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' The loop runs from the first row to the second-to-last row, and only rows with a
        ' non-zero price (column 4) are changed.
        For IndiceLoop = 0 To Righe.RowCount - 2
            If ConvertiInNumeroPerDB(Righe.Rows(IndiceLoop).Cells(4).FormattedValue) <> 0 Then
                If ValorePercentualeScontoMULTIPLO = 0 Then
                    Righe.Rows(IndiceLoop).Cells(6).Value = ""
                    Righe.Rows(IndiceLoop).Cells(7).Value = ""
                    Righe.Rows(IndiceLoop).Cells(8).Value = ""
                    Righe.Rows(IndiceLoop).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(IndiceLoop), g_DecimaliValuta)
                Else
                    ' The cleaned text goes into column 6 and the combined percentage into Sconto
                    ' 1. Sconto 2 is blanked so that it is not applied on top of the combined
                    ' percentage.
                    Righe.Rows(IndiceLoop).Cells(6).Value = ValoreScontoTEXTMULTIPLO

                    Righe.Rows(IndiceLoop).Cells(7).Value = ValorePercentualeScontoMULTIPLO
                    Righe.Rows(IndiceLoop).Cells(8).Value = ""
                    Righe.Rows(IndiceLoop).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(IndiceLoop), g_DecimaliValuta)
                End If
            End If
        Next IndiceLoop

        CalcolaTotali()

        Righe.Focus()
        ' Focus then moves to the first column of the last row.
        Righe.CurrentCell = Righe(0, Righe.RowCount - 1)

        Cursor = Cursors.Default

        On Error GoTo 0

    End Sub

End Class
