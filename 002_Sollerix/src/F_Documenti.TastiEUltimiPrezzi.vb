' Handles the keyboard for the document row grid Righe and the customer's last prices lookup. In
' the grid, function keys open the article search panel (F4 on code or description), remove VAT
' from the price (F4 on price), show last prices (F12), open the article card (F11), and insert,
' append or delete rows (F7, F8, F9). ApriUltimiPrezzi fills F_UltimiPrezziCliente with the
' current customer and article and shows it modally. It reads the chosen price and discount back
' through the shared g_Ultimo* variables and converts between net and VAT-inclusive price
' according to IvaInclusa. After a key is released in an editable numeric column, the row total is
' recomputed with TotaleRiga and the document totals with CalcolaTotali, while two timer handlers
' each perform one grid move and then stop themselves.
Imports System
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Math
Imports System.Object

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ' Dichiarazioni delle variabili specifiche di questo modulo

    ' Colonna nella griglia: Prezzo totale riga
    ' Colonna nella griglia che indica se la riga contiene un articolo

    Public Sub ApriUltimiPrezzi()
        ' Any runtime error in this method is skipped and execution continues with the next
        ' statement, so a failure partway through can leave some row cells updated and others not.
        On Error Resume Next

        ' Chiusura Maschera Ultimi Prezzi se aperta
        F_UltimiPrezziCliente.Close()

        ' Impostazione Anagrafica
        If Val(IndiceAnagrafica.Text) <> 0 Then
            ' The customer code and name are copied into the dialog trimmed of surrounding spaces.
            F_UltimiPrezziCliente.CodiceAnagrafica.Text = Trim(CodiceAnagrafica.Text)
            F_UltimiPrezziCliente.Anagrafica.Text = Trim(RagioneSociale.Text)
        End If

        ' Impostazione Articolo
        F_UltimiPrezziCliente.Articolo.Text = Trim(Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(0).FormattedValue)
        F_UltimiPrezziCliente.CodiceArticolo.Text = Trim(Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(0).FormattedValue)

        ' Impostazione variabili Ultimo prezzo, sconto ed altro
        g_UltimoPrezzoArticolo = 0
        g_UltimoScontoTEXTArticolo = ""
        g_UltimoSconto1PrezzoArticolo = 0
        g_UltimoSconto2PrezzoArticolo = 0
        g_UltimoTipoPrezzoArticolo = ""

        ' Inserimento della/delle righe degli ultimi prezzi nella griglia
        F_UltimiPrezziCliente.InserisciRigheInGriglia()

        ' ShowDialog blocks until the dialog closes, so the globals are read only after the user
        ' has made a choice or cancelled.
        F_UltimiPrezziCliente.ShowDialog()
        F_UltimiPrezziCliente.Griglia.Focus()

        ' Zero is treated as "no price chosen", so a last price that is genuinely zero is never
        ' applied to the row.
        If g_UltimoPrezzoArticolo <> 0 Then
            ' Se il tipo prezzo dell'ultimo prezzo è vuoto oppure è Imponibile
            If g_UltimoTipoPrezzoArticolo = "" Or g_UltimoTipoPrezzoArticolo = "Imponibile" Then
                ' Se il tipo prezzo è imponibile
                If IvaInclusa.Checked = False Then
                    ' The stored price is net and the document works with net prices, so it is
                    ' written as is, rounded to g_DecimaliPrezzo.
                    Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(4).Value = FormatNumber(g_UltimoPrezzoArticolo, g_DecimaliPrezzo)
                Else
                    ' The document shows VAT-inclusive prices, so VAT is added with the rate of
                    ' the row's VAT code in column 9; without a code the net price is written
                    ' unchanged.
                    If Me.Righe.Rows.Item(Me.Righe.CurrentCell.RowIndex).Cells.Item(9).FormattedValue <> "" Then
                        Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(4).Value = FormatNumber(AggiungiIva(g_UltimoPrezzoArticolo, Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(9).FormattedValue), g_DecimaliPrezzo)
                    Else
                        Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(4).Value = FormatNumber(g_UltimoPrezzoArticolo, g_DecimaliPrezzo)
                    End If
                End If
            Else
                ' Se il tipo prezzo è ivato
                If IvaInclusa.Checked = True Then
                    ' Any price type other than empty or "Imponibile" is taken as VAT-inclusive
                    ' and copied directly when the document is also VAT-inclusive.
                    Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(4).Value = FormatNumber(g_UltimoPrezzoArticolo, g_DecimaliPrezzo)
                Else
                    ' For a net document the VAT is removed with the row's VAT code; with no code
                    ' in column 9 the inclusive price is written unchanged.
                    If Me.Righe.Rows.Item(Me.Righe.CurrentCell.RowIndex).Cells.Item(9).FormattedValue <> "" Then
                        Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(4).Value = FormatNumber(SottraiIva(g_UltimoPrezzoArticolo, Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(9).FormattedValue), g_DecimaliPrezzo)
                    Else
                        Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(4).Value = FormatNumber(g_UltimoPrezzoArticolo, g_DecimaliPrezzo)
                    End If
                End If
            End If

            ' When a discount text came back, column 6 gets the cleaned text, column 7 the first
            ' discount value and column 8 is emptied.
            If g_UltimoScontoTEXTArticolo <> "" Then
                Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(6).Value = PulisciStringaCampoScontoTEXT(g_UltimoScontoTEXTArticolo)
                Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(7).Value = g_UltimoSconto1PrezzoArticolo
                Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(8).Value = ""
            Else
                ' Without a discount all three discount columns are emptied, so no discount from
                ' the row's previous price survives next to the new one.
                Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(6).Value = ""
                Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(7).Value = ""
                Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(8).Value = ""
            End If

            ' The row total is recomputed from the new price and discounts before the document
            ' totals, which depend on it.
            Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
            CalcolaTotali()
        End If
        ' Restores normal error handling for the rest of the call chain.
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' The current grid column is checked first (F4 behaviour), then F12, F11, F7, F8 and F9 are
    ''' tested regardless of column.
    ''' </summary>
    Private Sub F_Documenti_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Every key below reads the current cell, so nothing is done while the grid has none.
        If Righe.CurrentCell Is Nothing Then Exit Sub

        ' Se sono nella colonna del CODICE
        Select Case Righe.CurrentCell.ColumnIndex
            Case 0
                ' F4 acts as a toggle: if the article search panel is already visible it is hidden
                ' instead of reopened.
                If e.KeyCode = Keys.F4 Then
                    If GroupBoxArticoli.Visible = True Then
                        AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                    Else
                        ' The code column sets both CliccatoF4 and CliccatoF4TMP, while the
                        ' description column sets only CliccatoF4.
                        CliccatoF4 = True
                        CliccatoF4TMP = True
                        ' Tipo di ricerca articolo per CODICE
                        ChiApreArticoli = "Codice"

                        ' Mi salvo la riga corrente
                        RigaInserimentoArticolo = Righe.CurrentCell.RowIndex

                        ' Aggiorna Grigliona
                        AggiornaGrigliaArticoli()

                        ' Abilito il riquadro di ricerca articoli
                        AbilitaDisabilitaGroupBoxArticoli("Abilita")

                        ' Inserimento del focus sul campo codice
                        CodiceRic.Focus()
                        ' The search box is prefilled with the row's code and the caret is put at
                        ' its end, so typing extends the existing text.
                        CodiceRic.Text = Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(0).Value
                        CodiceRic.SelectionStart = Len(CodiceRic.Text)
                    End If
                End If

                ' Se sono nella colonna della DESCRIZIONE
            Case 1
                If e.KeyCode = Keys.F4 Then
                    If GroupBoxArticoli.Visible = True Then
                        AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                    Else
                        CliccatoF4 = True
                        ' Tipo di ricerca articolo per DESCRIZIONE
                        ChiApreArticoli = "Descrizione"

                        ' Mi salvo la riga corrente
                        RigaInserimentoArticolo = Righe.CurrentCell.RowIndex

                        ' Aggiorna Grigliona
                        AggiornaGrigliaArticoli()

                        ' Abilito il riquadro di ricerca articoli
                        AbilitaDisabilitaGroupBoxArticoli("Abilita")

                        ' Inserimento del focus sul campo descrizione
                        DescrizioneRic.Focus()
                        ' Same as for the code, but the row is taken from CurrentRow and the
                        ' description from column 1.
                        DescrizioneRic.Text = Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(1).Value
                        DescrizioneRic.SelectionStart = Len(DescrizioneRic.Text)
                    End If
                End If

                ' Se sono nella colonna del PREZZO
            Case 4
                ' Se ho premuto F4 procedo con lo scorporo dell'IVA
                If e.KeyCode = Keys.F4 Then
                    ' Se non è attivata la checkbox IVA INCLUSA allora eseguo lo scorporo.
                    If IvaInclusa.Checked = False Then
                        ' GetEditedFormattedValue reads the text still being typed in the price
                        ' cell; the VAT is removed only when that price is nonzero and column 9
                        ' holds a VAT code. With IvaInclusa checked, F4 here does nothing.
                        If ConvertiInNumero(Me.Righe.Rows(Righe.CurrentRow.Index).Cells(4).GetEditedFormattedValue(Righe.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange)) <> 0 And Me.Righe.Rows(Righe.CurrentRow.Index).Cells(9).Value <> "" Then

                            ' The rate from the VAT code is a percentage turned into a multiplier:
                            ' a rate of 22 gives 1.22, so a price of 122 becomes 122 / 1.22 = 100.
                            Dim Aliquota As Double = 1 + TrovaValoreCodiceIva(Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(9).Value) / 100
                            Dim RigaAttualeTMP As Integer = Me.Righe.CurrentRow.Index
                            Dim Prezzo As Double = ConvertiInNumero(Me.Righe.Rows(RigaAttualeTMP).Cells(4).GetEditedFormattedValue(Righe.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))

                            ' Porto il focus sulla colonna del prezzo totale della riga
                            Righe.CurrentCell = Righe(NumColPrezzoTotale, RigaAttualeTMP)

                            ' The current cell has just been moved off column 4, which ends its
                            ' edit, so the net price assigned here is not overwritten by the
                            ' pending edit; it is rounded to DecimaliPrezzoDocumento.
                            Righe.Rows.Item(RigaAttualeTMP).Cells.Item(4).Value = FormatNumber(Prezzo / Aliquota, DecimaliPrezzoDocumento)
                            Righe.Rows.Item(RigaAttualeTMP).Cells.Item(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(RigaAttualeTMP), g_DecimaliValuta)
                            CalcolaTotali()

                            ' Focus and the current cell go back to the price column once the
                            ' totals are updated.
                            Righe.Focus()
                            Righe.CurrentCell = Righe(4, RigaAttualeTMP)
                        Else
                            ' Shown when the price is zero or not a number, or when the row has no
                            ' VAT code.
                            MsgBox("Per poter scorporare l'iva devono essere correttamente valorizzati i campi Prezzo e Cod. Iva", MsgBoxStyle.Information)
                        End If
                    End If
                End If
        End Select

        ' Attivazione F12 per Ultimi Prezzi
        If e.KeyCode = Keys.F12 And Trim(Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(0).FormattedValue) <> "" And Val(Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(NumColArticolo).Value) = 1 Then
            ' The dialog opens only when column 0 holds a code and the NumColArticolo column is 1,
            ' meaning the row contains an article.
            ApriUltimiPrezzi()
            Righe.Focus()
            ' Reassigning the same cell after the modal dialog returns keyboard focus to the grid
            ' at the position it had.
            Righe.CurrentCell = Righe(Righe.CurrentCell.ColumnIndex, Righe.CurrentCell.RowIndex)
        End If

        ' Apre la scheda articolo se nella riga è stato inserito un articolo
        If e.KeyCode = Keys.F11 Then
            If Trim(Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(0).FormattedValue) <> "" Then
                If Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(NumColArticolo).Value = 1 Then
                    ' The row, the column and the trimmed code are stored in fields and
                    ' g_AperturaConInvio is set before the article card is closed and reopened
                    ' non-modally.
                    ApertaSchedaArticoloDaRigheConF11Riga = Righe.CurrentCell.RowIndex
                    ApertaSchedaArticoloDaRigheConF11Colonna = Righe.CurrentCell.ColumnIndex
                    g_AperturaConInvio = True
                    g_CodiceArticolo = Trim(Righe.Rows.Item(Righe.CurrentCell.RowIndex).Cells.Item(0).FormattedValue)
                    F_SchedaArticolo.Close()
                    F_SchedaArticolo.Show()
                End If
            End If
        End If

        ' F7 - Inserisci righe
        If e.KeyCode = Keys.F7 Then
            ' With a single row, inserting is refused.
            If Righe.RowCount = 1 Then
                MsgBox("Attenzione, impossibile inserire righe!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The insert position comes from the RigaAttuale field, not from CurrentCell; the row
            ' is highlighted while the confirmation is shown.
            Righe.Rows.Item(RigaAttuale).Selected = True
            If MsgBox("Attenzione, inserire una riga nella posizione selezionata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Row numbers are realigned before Insert puts a blank row at RigaAttuale, so the
                ' existing rows from that index move down by one.
                RiallineaNumeriRiga("Inserimento", RigaAttuale)
                Righe.Rows.Insert(RigaAttuale, 1)
                ColoraPulsanteAltriDati()
                Righe.ClearSelection()
                Righe.CurrentCell = Righe.Item(0, RigaAttuale)
            Else
                Righe.ClearSelection()
            End If
            ' Modificato is set even when the user answers No.
            Modificato = True
        End If

        ' F8 - inserimento riga
        If e.KeyCode = Keys.F8 Then
            ' F8 appends one blank row at the end and makes its first cell current.
            Righe.Rows.Add(1)
            Righe.ClearSelection()
            Righe.CurrentCell = Righe.Item(0, Righe.RowCount - 1)
            ' Devo cambiarla se no va in errore la riga appena inserita
            If Righe.RowCount > 2 Then
                ' With more than two rows, the second-to-last row becomes the first one displayed:
                ' with 5 rows, index 3 goes to the top and the new row stays in view.
                Righe.FirstDisplayedScrollingRowIndex = Righe.RowCount - 2
            End If
            Modificato = True
        End If

        ' F9 - Cancella riga
        If e.KeyCode = Keys.F9 Then
            ' The row at RigaAttuale is highlighted while the deletion is confirmed.
            If Righe.RowCount > 0 Then
                Righe.Rows.Item(RigaAttuale).Selected = True
                If MsgBox("Attenzione, cancellare la riga?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    If RigaAttuale >= 0 And Righe.RowCount > 1 Then
                        ' The last row is never deleted: with 4 rows, index 3 is refused with a
                        ' message.
                        If RigaAttuale <> Righe.RowCount - 1 Then
                            ' Funzione per verificare che non ci siano altri dati agganciati
                            CancellaRigheCorrispondentiAltriDati(RigaAttuale)
                            RiallineaNumeriRiga("Cancellazione", RigaAttuale)
                            Righe.Rows.RemoveAt(RigaAttuale)
                            ColoraPulsanteAltriDati()
                            Righe.ClearSelection()
                        Else
                            MsgBox("Attenzione impossibile cancellare l'ultima riga!", MsgBoxStyle.Critical)
                            Righe.ClearSelection()
                        End If
                    End If
                    ' After a Yes, totals are recalculated and Modificato is set even when the
                    ' deletion was refused.
                    CalcolaTotali()
                    Modificato = True
                Else
                    Righe.ClearSelection()
                End If
            End If

            Righe.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' After each key release, quantity, price and the two discount columns are converted from the
    ''' typed text with ConvertiInNumero and written back. The row total is then recomputed, and a
    ''' total of zero is shown as empty. Document totals are recomputed only when the row has a VAT
    ''' code, except in the VAT column itself, where they always are.
    ''' </summary>
    Private Sub F_Documenti_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        On Error Resume Next
        Select Case Righe.CurrentCell.ColumnIndex
            Case 3 ' Quantità
                Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(3).Value = ConvertiInNumero(Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(3).GetEditedFormattedValue(Righe.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
                If CDbl(Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value) = 0 Then Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value = ""
                If Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(9).Value <> "" Then CalcolaTotali()
            Case 4 ' Prezzo
                Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(4).Value = ConvertiInNumero(Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(4).GetEditedFormattedValue(Righe.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
                If CDbl(Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value) = 0 Then Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value = ""
                If Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(9).Value <> "" Then CalcolaTotali()
            ' The discount text in column 6 is not converted to a number; only the row total is
            ' refreshed from it.
            Case 6 ' Sconto
                Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
                If CDbl(Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value) = 0 Then Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value = ""
                If Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(9).Value <> "" Then CalcolaTotali()
            Case 7 ' 1 Sconto e Maggiorazione
                Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(7).Value = ConvertiInNumero(Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(7).GetEditedFormattedValue(Righe.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
                If CDbl(Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value) = 0 Then Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value = ""
                If Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(9).Value <> "" Then CalcolaTotali()
            Case 8 ' 2 Sconto e Maggiorazione
                Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(8).Value = ConvertiInNumero(Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(8).GetEditedFormattedValue(Righe.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
                If CDbl(Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value) = 0 Then Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value = ""
                If Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(9).Value <> "" Then CalcolaTotali()
            Case 9 ' Cod. Iva
                ' The VAT code is stored as the typed text, without conversion.
                Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(9).Value = Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(9).GetEditedFormattedValue(Righe.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange)
                Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
                If CDbl(Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value) = 0 Then Righe.Rows.Item(Righe.CurrentRow.Index).Cells.Item(NumColPrezzoTotale).Value = ""
                CalcolaTotali()
        End Select
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Ends the grid edit once and stops, so the timer fires a single time per start.
    ''' </summary>
    Private Sub TimerColonnaDescrizione_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerColonnaDescrizione.Tick
        Righe.EndEdit()
        TimerColonnaDescrizione.Stop()
    End Sub

    Private Sub TimerColonnaQta_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerColonnaQta.Tick
        ' RimaniInCodice chooses the move: when false, the cursor goes to the quantity column 3;
        ' when true, the row is cleared, the cursor stays on the code column, and the flag is
        ' reset so the next tick moves normally.
        If Not RimaniInCodice Then
            ' Spostamento sulla colonna Quantità
            Righe.Focus()
            Righe.CurrentCell = Righe(3, Righe.CurrentRow.Index)
        Else
            ' Pulizia della riga e permanenza sulla colonna Codice
            Righe.Focus()
            PulisciRiga(Righe.CurrentRow.Index)
            Righe.CurrentCell = Righe(0, Righe.CurrentRow.Index)
            RimaniInCodice = False
        End If
        ' The timer stops after one tick, whichever branch was taken.
        TimerColonnaQta.Stop()
    End Sub

End Class
