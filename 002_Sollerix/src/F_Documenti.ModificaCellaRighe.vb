' Handles the end of a cell edit in the Righe grid and runs column-specific logic on the row being
' edited. An article code typed in column 0 triggers a lookup, then a barcode fallback, then
' insertion as free text; "#CC" and "#RI" insert calculated rows instead. Quantity, price and
' discount edits are normalised, the row total is recalculated, and the document totals are
' refreshed only when the value differs from ValoreCellaRighe. Lot numbers are checked against the
' document date and the article code. At the end, the edited cell is cut to a column-dependent
' maximum length.
Imports Sollerix.FunzioniGenerali
Imports Sollerix.DichiarazioniGenerali
Imports Ionic.Zip

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form



    Private Sub Righe_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Righe.CellEndEdit
        Dim LunghezzaColonnaDaTroncare As Integer = 0
        Dim NumeroLottoNonTrovato As String = ""
        ' Either flag makes this handler skip all processing for one edit. Both flags are reset
        ' first so that the next edit runs normally.
        If CliccatoF4 = True Or EscCliccatoInMagazzinoNonEseguireCellEndEdit = True Then
            CliccatoF4 = False
            EscCliccatoInMagazzinoNonEseguireCellEndEdit = False
            Exit Sub
        End If
        '***** SELEZIONE CODICE ARTICOLO *****
        On Error Resume Next
        ' Column 0 holds the article code. The 30 set below is the length the code is finally cut
        ' to, so a 35-character entry keeps its first 30 characters.
        If e.ColumnIndex = 0 Then
            LunghezzaColonnaDaTroncare = 30
            If Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value <> "" Then
                If UCase(Trim(Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value)) = "#CC" Or UCase(Trim(Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value)) = "#RI" Then
                    ' The work runs only when the text differs from ValoreCellaRighe or
                    ' CellaModificata is set, so leaving the cell unchanged inserts nothing.
                    If ValoreCellaRighe <> Righe.Rows(Righe.CurrentRow.Index).Cells(0).FormattedValue Or CellaModificata = True Then
                        ' The stored code is normalised, so "#cc " becomes "#CC" before the
                        ' calculated row is inserted.
                        Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value = UCase(Trim(Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value))
                        If UCase(Trim(Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value)) = "#CC" Then
                            ' "#CC" adds a calculated row labelled "Contributo cassa" at the
                            ' current row. Totals are recomputed right after.
                            InserisciRigaCalcolata2(Righe.CurrentRow.Index, True, Trim(ConvertiInStringa(Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value)), "Contributo cassa")
                        End If
                        If UCase(Trim(Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value)) = "#RI" Then
                            InserisciRigaCalcolata2(Righe.CurrentRow.Index, True, Trim(ConvertiInStringa(Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value)), "Rivalsa INPS")
                        End If
                        CalcolaTotali()
                    End If
                Else
                    ' Ordinary codes go through the same change check. A code already present in
                    ' the document needs the user's confirmation before it is inserted again.
                    If ValoreCellaRighe <> Righe.Rows(Righe.CurrentRow.Index).Cells(0).FormattedValue Or CellaModificata = True Then
                        If TrovatoArticoloGiaInDocumento(Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value, Righe.CurrentRow.Index) = False Then
                            ' NonFareCellEndEdit stays raised only while the insertion calls below
                            ' run, and is lowered once they finish.
                            NonFareCellEndEdit = True
                            ' The order of attempts is: the typed text as an article code, then
                            ' the text as a barcode, then the text as a plain description line.
                            If InserisciArticoloInRiga(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value, Righe.CurrentRow.Index, TrovaDatiArticolo(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia")) = False Then
                                'se non trova null'altro, effettua una ricerca sul codice a barre.
                                If EsistenzaCodiceCodiceABarre(Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value) <> "" Then
                                    'inserisce a fianco codice a barre, il codice articolo e per integrità, rilancia la ricerca.
                                    Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value = EsistenzaCodiceCodiceABarre(Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value)
                                    ' The barcode lookup wrote the matching article code into the
                                    ' cell, so the insertion is retried with that code.
                                    ' TimerColonnaQta is started after a successful article
                                    ' insertion.
                                    InserisciArticoloInRiga(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value, Righe.CurrentRow.Index, TrovaDatiArticolo(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia"))
                                    TimerColonnaQta.Start()
                                Else
                                    ' When neither an article nor a barcode matches, the typed
                                    ' text is inserted as a descriptive row, and the quantity
                                    ' timer is not started.
                                    InserisciDicituraInRiga(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value, Righe.CurrentRow.Index)
                                End If
                            Else
                                TimerColonnaQta.Start()
                            End If
                            NonFareCellEndEdit = False
                        Else
                            ' This follows the same sequence as the non-duplicate path. Here the
                            ' barcode result is kept in a local variable, so the lookup runs once
                            ' instead of twice.
                            If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                NonFareCellEndEdit = True
                                If InserisciArticoloInRiga(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value, Righe.CurrentRow.Index, TrovaDatiArticolo(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia")) = False Then
                                    'se non trova null'altro, effettua una ricerca sul codice a barre.
                                    NumeroLottoNonTrovato = EsistenzaCodiceCodiceABarre(Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value)
                                    If NumeroLottoNonTrovato <> "" Then
                                        'inserisce a fianco codice a barre, il codice articolo e per integrità, rilancia la ricerca.
                                        Righe.Rows(Righe.CurrentRow.Index).Cells(0).Value = NumeroLottoNonTrovato
                                        InserisciArticoloInRiga(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value, Righe.CurrentRow.Index, TrovaDatiArticolo(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia"))
                                        TimerColonnaQta.Start()
                                    Else
                                        InserisciDicituraInRiga(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value, Righe.CurrentRow.Index)
                                    End If
                                Else
                                    TimerColonnaQta.Start()
                                End If
                                NonFareCellEndEdit = False
                            Else
                                ' When the user refuses the duplicate, RimaniInCodice is raised
                                ' before the same timer is started. No insertion is done.
                                RimaniInCodice = True
                                TimerColonnaQta.Start()
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Error suppression is switched off, so errors in the column branches below are raised
        ' normally.
        On Error GoTo 0
        '***** SELEZIONE BARRA *****
        If e.ColumnIndex = 2 Then
            ' Column 2 only refreshes the totals grid when its value changed.
            If ValoreCellaRighe <> Righe.Rows(Righe.CurrentRow.Index).Cells(2).FormattedValue Then
                AggiornaGrigliaTotali()
            End If
        End If
        '***** SELEZIONE COLONNA Qta ORDINATA *****
        If e.ColumnIndex = 3 Then
            ' Column 3 is the ordered quantity. The delivered quantity in NumColEvaso is kept
            ' within it. For example, if 10 was delivered and the quantity is lowered to 6, the
            ' delivered quantity becomes 6. If the quantity drops to 0 or below, the delivered
            ' quantity is cleared.
            If ValoreCellaRighe <> Righe.Rows(Righe.CurrentRow.Index).Cells(3).FormattedValue Then
                If Righe.Rows(Righe.CurrentRow.Index).Cells(NumColEvaso).Value <> "" Then
                    If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(NumColEvaso).Value) > ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(3).Value) Then
                        If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(3).Value) > 0 Then
                            Righe.Rows(Righe.CurrentRow.Index).Cells(NumColEvaso).Value = FormatNumber(ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(3).Value), DecimaliQtaDocumento)
                        Else
                            Righe.Rows(Righe.CurrentRow.Index).Cells(NumColEvaso).Value = ""
                        End If
                    End If
                End If
                ' The quantity is rewritten with DecimaliQtaDocumento decimals, and a zero
                ' quantity is shown as an empty cell.
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = FormatNumber(ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value), DecimaliQtaDocumento)
                If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value) = 0 Then
                    Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                End If
                ' The text limit here is 15 characters.
                LunghezzaColonnaDaTroncare = 15
                ' The row total is recomputed from the row through TotaleRiga, rounded to
                ' g_DecimaliValuta. A zero total is blanked.
                Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
                If Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = 0 Then
                    Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = ""
                End If
                ' This is checked again after reformatting. If "5" is typed over a previous
                ' "5,00", the normalised text matches and the document totals are not
                ' recalculated.
                If ValoreCellaRighe <> Righe.Rows(Righe.CurrentRow.Index).Cells(3).FormattedValue Then
                    CalcolaTotali()
                End If
                ' The font colour is refreshed because the quantity and the delivered amount may
                ' both have changed.
                ColoraFontCellaEvasi(Righe.CurrentRow.Index)
            End If
        End If
        '***** SELEZIONE COLONNA ESCLUSA DA FATTURARE *****
        If e.ColumnIndex = 4 Then
            ' Column 4 is formatted with DecimaliPrezzoDocumento decimals. It then follows the
            ' same blank-on-zero, row-total and totals steps as the quantity column.
            If ValoreCellaRighe <> Righe.Rows(Righe.CurrentRow.Index).Cells(4).FormattedValue Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = FormatNumber(ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value), DecimaliPrezzoDocumento)
                If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value) = 0 Then
                    Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                End If
                LunghezzaColonnaDaTroncare = 15
                Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
                If Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = 0 Then
                    Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = ""
                End If
                If ValoreCellaRighe <> Righe.Rows(Righe.CurrentRow.Index).Cells(4).FormattedValue Then
                    CalcolaTotali()
                End If
            End If
        End If
        '***** SELEZIONE COLONNA Prezzo Unitario *****
        If e.ColumnIndex = 5 Then
            ' Column 5 is only converted to a number and blanked when zero, with a 5-character
            ' cut. The row total and the document totals are not recalculated in this branch.
            Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value)
            If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value) = 0 Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            End If
            LunghezzaColonnaDaTroncare = 5
        End If
        '***** SELEZIONE COLONNA Sconti *****
        If e.ColumnIndex = 6 Then
            ' The discount text in column 6 is kept only when it converts to a positive number. It
            ' is then cleaned, and its equivalent percentage is written into column 7. Otherwise
            ' both columns are emptied.
            If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue) > 0 Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = PulisciStringaCampoScontoTEXT(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue)
                If Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue <> "" Then '********** EVOLUTA GESTIONE RIGHE *************
                    Righe.Rows(Righe.CurrentRow.Index).Cells(7).Value = CalcolaValorePercentualeDaTesto(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue)
                End If
            Else
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                Righe.Rows(Righe.CurrentRow.Index).Cells(7).Value = ""
            End If
            LunghezzaColonnaDaTroncare = 15
            ' After the discount edit, the row total is recomputed. The document totals are
            ' recomputed only when column 6 differs from ValoreCellaRighe.
            Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
            If Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = 0 Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = ""
            End If
            If ValoreCellaRighe <> Righe.Rows(Righe.CurrentRow.Index).Cells(6).FormattedValue Then
                CalcolaTotali()
            End If
        End If
        ' Column 7 is rewritten with at most two decimals, blanked when zero and capped at 100.
        ' For example, 150 becomes "100". The cap is applied before the 5-character cut, so "100"
        ' survives it.
        If e.ColumnIndex = 7 Then
            Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = Format(ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue), "0.##")
            If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value) = 0 Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            End If
            If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value) > 100 Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = "100"
            End If
            LunghezzaColonnaDaTroncare = 5
            Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
            If Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = 0 Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = ""
            End If
            If ValoreCellaRighe <> Righe.Rows(Righe.CurrentRow.Index).Cells(7).FormattedValue Then
                CalcolaTotali()
            End If
        End If
        ' Column 8 follows exactly the same rules as column 7: at most two decimals, blank on
        ' zero, a cap of 100, and a recalculation of the row total and the totals.
        If e.ColumnIndex = 8 Then
            Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = Format(ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue), "0.##")
            If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value) = 0 Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            End If
            If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value) > 100 Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = "100"
            End If
            LunghezzaColonnaDaTroncare = 5
            Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
            If Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = 0 Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = ""
            End If
            If ValoreCellaRighe <> Righe.Rows(Righe.CurrentRow.Index).Cells(8).FormattedValue Then
                CalcolaTotali()
            End If
        End If
        ' Column 9 only triggers the row and document recalculation, comparing the raw Value
        ' rather than the FormattedValue. TimerCodiceIva is stopped after the edit.
        If e.ColumnIndex = 9 Then
            Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Righe.CurrentRow.Index), g_DecimaliValuta)
            If Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = 0 Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(NumColPrezzoTotale).Value = ""
            End If
            If ValoreCellaRighe <> Righe.Rows(Righe.CurrentRow.Index).Cells(9).Value Then
                CalcolaTotali()
            End If
            TimerCodiceIva.Stop()
        End If
        '********** NUMERO DI LOTTO **************
        If e.ColumnIndex = NumColNumeroLotto Then
            ' An empty lot number also clears the lot expiry column. A filled one is checked only
            ' when NumColArticolo is 1 and lot checks are not disabled.
            If Trim(Righe.Rows(Righe.CurrentRow.Index).Cells(NumColNumeroLotto).FormattedValue) <> "" Then
                If Righe.Rows(Righe.CurrentRow.Index).Cells(NumColArticolo).Value = 1 Then
                    If NonEseguireControlliLotto = False Then
                        Dim Risposta As String = ""
                        Dim ScadenzaLotto As String = ""
                        ' The lot is verified against the row's code and the date parsed from
                        ' DataDocumento. The returned text selects the case: "Valido",
                        ' "NonTrovato", or any other text, which is shown to the user as the
                        ' reason for rejection.
                        Risposta = ControllaNumeroLotto(Trim(Righe.Rows(Righe.CurrentRow.Index).Cells(NumColNumeroLotto).FormattedValue), 0, Trim(ConvertiInStringa(Righe.Rows(Righe.CurrentRow.Index).Cells(0).FormattedValue)), DateValue(DataDocumento.Text))
                        Select Case Risposta
                            Case "Valido"
                                ' For a valid lot, the expiry is read from the lot data and copied
                                ' into the row.
                                Righe.Rows(Righe.CurrentRow.Index).Cells(NumColScadenzaLotto).Value = TrovaScadenzaNumeroLotto(Righe.Rows(Righe.CurrentRow.Index).Cells(NumColNumeroLotto).FormattedValue)
                            Case "NonTrovato"
                                ' An unknown lot is kept only when automatic lot creation is
                                ' enabled. Otherwise the lot and its expiry are cleared with a
                                ' warning.
                                If CreaAutomaticamenteLotto.Checked = True Then
                                    If MsgBox("Inserire una scadenza al lotto da creare?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        ' The prompt proposes today's date in short format. If the
                                        ' user declines, ScadenzaLotto stays empty.
                                        ScadenzaLotto = InputBox("Scadenza del lotto " & Righe.Rows(Righe.CurrentRow.Index).Cells(NumColNumeroLotto).FormattedValue & Chr(13) & Chr(13) & "Formato data: gg/mm/yyyy", "Creazione Lotto", FormatDateTime(Now.Date, vbShortDate))
                                    End If
                                    ScadenzaLotto = ConvertiInDataSenzaMsgbox(ScadenzaLotto)
                                    ' The expiry is written only when the converted text passes
                                    ' IsDateCris. Otherwise the expiry cell is cleared while the
                                    ' lot number is kept.
                                    If IsDateCris(ScadenzaLotto) = False Then
                                        Righe.Rows(Righe.CurrentRow.Index).Cells(NumColScadenzaLotto).Value = ""
                                    Else
                                        Righe.Rows(Righe.CurrentRow.Index).Cells(NumColScadenzaLotto).Value = ScadenzaLotto
                                    End If
                                Else
                                    Righe.Rows(Righe.CurrentRow.Index).Cells(NumColNumeroLotto).Value = ""
                                    Righe.Rows(Righe.CurrentRow.Index).Cells(NumColScadenzaLotto).Value = ""
                                    MsgBox("Numero lotto non valido in quanto: """ + Risposta + """", MsgBoxStyle.Exclamation)
                                End If
                            Case Else
                                ' Any other answer from the check clears both lot cells and shows
                                ' the returned text in quotes.
                                Righe.Rows(Righe.CurrentRow.Index).Cells(NumColNumeroLotto).Value = ""
                                Righe.Rows(Righe.CurrentRow.Index).Cells(NumColScadenzaLotto).Value = ""
                                MsgBox("Numero lotto non valido in quanto: """ + Risposta + """", MsgBoxStyle.Exclamation)
                        End Select
                    End If
                Else
                    ' On a row that is not an article, a lot with no code beside it is cleared
                    ' silently. With a code present, the lot is rejected only when automatic
                    ' article creation is disabled.
                    If Righe.Rows(Righe.CurrentRow.Index).Cells(0).FormattedValue = "" Then
                        Righe.Rows(Righe.CurrentRow.Index).Cells(NumColNumeroLotto).Value = ""
                        Righe.Rows(Righe.CurrentRow.Index).Cells(NumColScadenzaLotto).Value = ""
                    Else
                        If CreaAutomaticamenteAnagraficaArticolo.Checked = False Then
                            Righe.Rows(Righe.CurrentRow.Index).Cells(NumColNumeroLotto).Value = ""
                            Righe.Rows(Righe.CurrentRow.Index).Cells(NumColScadenzaLotto).Value = ""
                            MsgBox("Il numero di lotto può essere associato solo ad articoli.", MsgBoxStyle.Critical)
                        End If
                    End If
                End If
            Else
                Righe.Rows(Righe.CurrentRow.Index).Cells(NumColScadenzaLotto).Value = ""
            End If
        End If
        '********** FINE NUMERO DI LOTTO **************
        '********** COLONNA EVASO **************
        If e.ColumnIndex = NumColEvaso Then
            ' The delivered quantity must be above 0 and not above the ordered quantity in column
            ' 3. With an ordered quantity of 10, entering 12 or 0 empties the cell, while entering
            ' 4 keeps 4 with DecimaliQtaDocumento decimals.
            If ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(NumColEvaso).Value) <= 0 Or ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(NumColEvaso).Value) > ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(3).Value) Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(NumColEvaso).Value = ""
            Else
                Righe.Rows(Righe.CurrentRow.Index).Cells(NumColEvaso).Value = FormatNumber(ConvertiInNumero(Righe.Rows(Righe.CurrentRow.Index).Cells(NumColEvaso).Value), DecimaliQtaDocumento)
            End If
            ColoraFontCellaEvasi(Righe.CurrentRow.Index)
        End If
        ' The row info label is cleared on every path that gets this far.
        InfoRighe.Text = ""
        ' The final cut runs with errors suppressed. It applies only to columns whose branch set a
        ' limit, and Mid keeps the first LunghezzaColonnaDaTroncare characters of the displayed
        ' text.
        On Error Resume Next
        If LunghezzaColonnaDaTroncare <> 0 Then
            If Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue.Length >= LunghezzaColonnaDaTroncare Then
                Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).Value = Mid(Righe.Rows(Righe.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue, 1, LunghezzaColonnaDaTroncare)
            End If
        End If
        On Error GoTo 0
        ' KeyPreview is switched off after every processed edit.
        KeyPreview = False
    End Sub

End Class
