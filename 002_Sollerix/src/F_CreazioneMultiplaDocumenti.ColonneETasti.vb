' Manages editing in the document-row grid RigheCreazioneMultiplaDocumenti. Entering a cell fills
' in default VAT and unit-of-measure codes and recalculates the row total. Form-level key handlers
' turn F4 into an article lookup or a VAT removal, and F7, F8 and F9 into inserting, appending and
' deleting rows. Clicking the discount header applies one discount to every priced row. CellEnter
' enables KeyPreview and records RigaAttuale, which the F7 and F9 handlers later act on, while
' CliccatoF4, CliccatoF4TMP and CellaModificata pass state between the key handlers and the next
' CellEnter. Columns are positional: 0 code, 1 description, 2 unit, 3 quantity, 4 unit price, 5
' discount text, 6 discount percentage, 7 discount amount, 8 VAT code, 9 row total.
Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"


#End Region

    Private Sub RigheCreazioneMultiplaDocumenti_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RigheCreazioneMultiplaDocumenti.CellEnter
        ' The grid raises CellEnter while PulisciGrigliaRighe is still building its columns.
        If RigheCreazioneMultiplaDocumenti.ColumnCount <= NumColCodiceMagazzino Then Exit Sub

        ' The form must see keys before the grid does, otherwise F4/F7/F8/F9 in the KeyDown
        ' handler and the Enter and decimal-point handling in KeyPress would never run while the
        ' grid has focus.
        Me.KeyPreview = True

        ' RigaAttuale is the row that F7 inserts before and F9 deletes, so it always reflects the
        ' last cell entered rather than any later selection.
        RigaAttuale = RigheCreazioneMultiplaDocumenti.CurrentCell.RowIndex
        ' A freshly entered cell starts as unmodified; the KeyPress handler sets the flag again on
        ' the first typed character.
        CellaModificata = False
        ' CliccatoF4TMP is set only when F4 opens the article list from the code column, so the
        ' next cell entry after choosing an article still counts as a modification; the flag is
        ' consumed here so it affects only one entry.
        If CliccatoF4TMP = True Then
            CellaModificata = True
            CliccatoF4TMP = False
        End If


        ' Keeps the displayed value as it was on entry in a form field, so other code can compare
        ' it with the value after editing.
        ValoreCellaRighe = RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue


        ' The VAT default runs only on entering column 8, and only when a default code exists and
        ' the cell is empty; with quantity 2 and price 0 the cell is set to blank instead of the
        ' default.
        If e.ColumnIndex = 8 Then 'solo quando la cella è quella iva ho lasciato qui it codice se no lo faceva troppe volte inutilmente
            'Inserimento automatico codice iva
            'il codice iva viene compilato predefinito solo se quantità e prezzo unitario sono diversi da 0
            If g_CodiceIvaPredefinita <> "" And RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(8).Value = "" Then
                If ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(3).Value) <> 0 And
                    ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(4).Value) <> 0 Then
                    RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = g_CodiceIvaPredefinita
                Else
                    RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                End If
            End If
        End If


        ' Once the VAT code is known, the row total is refreshed only when both price and quantity
        ' are non-zero, and the grand totals follow; CodiceIvaTMP keeps the code found on entry.
        If e.ColumnIndex = 8 Then
            CodiceIvaTMP = RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value
            If ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(4).Value) <> 0 And ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(3).Value) <> 0 Then
                RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheCreazioneMultiplaDocumenti.CurrentRow.Index), g_DecimaliValuta)
                CalcolaTotali()
            End If
        End If


        'Inserimento automatico unità di misura se la riga ha un codice o una descrizione
        If e.ColumnIndex = 2 And g_UMPredefinita <> "" And RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(2).Value = "" Then
            ' A row with neither code nor description gets no unit, so a blank trailing row does
            ' not pick up the default unit.
            If RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(0).Value = "" And RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(1).Value = "" Then
                RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            Else
                RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(e.ColumnIndex).Value = g_UMPredefinita
            End If
        End If


        ' Moving to any column other than code or description hides the article list, which is
        ' only meaningful for those two columns.
        If e.ColumnIndex <> 0 And e.ColumnIndex <> 1 Then
            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
        End If

    End Sub

    Private Sub RigheCreazioneMultiplaDocumenti_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles RigheCreazioneMultiplaDocumenti.ColumnHeaderMouseClick

        ' Errors are ignored for the whole handler, so a failure on one row skips that statement
        ' and the cursor is still reset at the end.
        On Error Resume Next

        Dim TmpTotale As Double

        Dim ValoreCella As Object
        ValoreCella = ""

        Dim DescrizioneCella As String
        DescrizioneCella = ""

        Dim IndiceRighe As Integer

        TmpTotale = 0

        ' Needs at least one real row besides the last one, which the loop below always leaves
        ' untouched.
        If RigheCreazioneMultiplaDocumenti.RowCount <= 1 Then Exit Sub


        Me.Cursor = Cursors.WaitCursor

        ' Only the discount column header (5) does anything; any other header just restores the
        ' cursor.
        If e.ColumnIndex = 5 Then
            DescrizioneCella = InputBox("Inserire lo sconto da applicare (es. 50+10+5...):", "Sconto multiplo", "")
            If DescrizioneCella = "" Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The user may type a dot as decimal separator; it becomes a comma before parsing, so
            ' "12.5" is read as "12,5".
            DescrizioneCella = DescrizioneCella.Replace(".", ",")
            ' A non-positive percentage, or text that cleans to an empty string, leaves TmpTotale
            ' at 0, which the loop treats as removing the discount.
            TmpTotale = CalcolaValorePercentualeDaTesto(DescrizioneCella)
            If TmpTotale > 0 Then
                ValoreCella = PulisciStringaCampoScontoTEXT(DescrizioneCella)
                If ValoreCella = "" Then TmpTotale = 0
            End If
        Else
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'si gira solo la colonna righe fissa Sconto
        For IndiceRighe = 0 To RigheCreazioneMultiplaDocumenti.RowCount - 2
            'allora attenzione solo quando ha già il prezzo il resto non è vincolante
            If Not ConvertiInNumeroPerDB(RigheCreazioneMultiplaDocumenti.Rows(IndiceRighe).Cells(4).FormattedValue) = 0 Then
                ' Only rows with a non-zero unit price are touched; with a zero discount all three
                ' discount fields are cleared but the price is kept, and the row total is
                ' recomputed from it.
                If TmpTotale = 0 Then
                    'qui vengono azzerati sconto massimo sconto e importo sconto
                    'nessuno importo non azzeriamo il prezzo unitario!
                    RigheCreazioneMultiplaDocumenti.Rows(IndiceRighe).Cells(5).Value = ""
                    RigheCreazioneMultiplaDocumenti.Rows(IndiceRighe).Cells(6).Value = ""
                    RigheCreazioneMultiplaDocumenti.Rows(IndiceRighe).Cells(7).Value = ""
                    RigheCreazioneMultiplaDocumenti.Rows(IndiceRighe).Cells(9).Value = FormatNumber(TotaleRiga(IndiceRighe), g_DecimaliValuta)
                Else
                    'qui vengono modificati lo sconto e il valore calcolato di conseguenza(in automatico)
                    RigheCreazioneMultiplaDocumenti.Rows(IndiceRighe).Cells(5).Value = ValoreCella
                    ' Column 5 holds the cleaned discount text and column 6 its computed
                    ' percentage; column 7 is cleared so the new percentage alone drives the row
                    ' total.
                    RigheCreazioneMultiplaDocumenti.Rows(IndiceRighe).Cells(6).Value = TmpTotale
                    RigheCreazioneMultiplaDocumenti.Rows(IndiceRighe).Cells(7).Value = ""
                    RigheCreazioneMultiplaDocumenti.Rows(IndiceRighe).Cells(9).Value = FormatNumber(TotaleRiga(IndiceRighe), g_DecimaliValuta)
                End If
            End If
        Next


        CalcolaTotali()
        RigheCreazioneMultiplaDocumenti.Focus()
        ' Leaves the cursor on the first cell of the last row after the bulk update.
        RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti(0, RigheCreazioneMultiplaDocumenti.RowCount - 1)

        Me.Cursor = Cursors.Default

        On Error GoTo 0

    End Sub

    Private Sub RigheCreazioneMultiplaDocumenti_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles RigheCreazioneMultiplaDocumenti.ColumnWidthChanged
        Call PosizionaComboTipoPrezzi()

        'lasciamo una dimensione massima per colonna codice per non perdere in visualizzazione descrizione
        On Error Resume Next
        ' Setting the width here raises ColumnWidthChanged again, but the second time the width is
        ' exactly 200, so the handler does not loop.
        If Me.RigheCreazioneMultiplaDocumenti.Columns(0).Width > 200 Then
            Me.RigheCreazioneMultiplaDocumenti.Columns(0).Width = 200
        End If
        On Error GoTo 0

    End Sub

    Public Sub PosizionaComboTipoPrezzi()
        If RigheCreazioneMultiplaDocumenti.ColumnCount < 4 Then Exit Sub
        With ComboPrezziIvaInclusa
            ' The combo is placed just past the first four columns, at the left edge of the price
            ' column; widths 200, 300, 50 and 80 give x = 634 at y = 32.
            .Location = New Point(RigheCreazioneMultiplaDocumenti.Columns(0).Width + RigheCreazioneMultiplaDocumenti.Columns(1).Width + RigheCreazioneMultiplaDocumenti.Columns(2).Width + RigheCreazioneMultiplaDocumenti.Columns(3).Width + 4, 32)
        End With
    End Sub

#Region "Dichiarazioni Unite"

    Public Sub AbilitaDisabilitaGroupBoxArticoli(ByVal CosaFare As String)
        If CosaFare = "Abilita" Then          'io non lo sposterei esagera è statico e copre riga
            With GroupBoxArticoli
                .Location = GroupBox2.Location
                ' The width follows the form: a 1280-pixel form gives 986, and each extra pixel of
                ' form width adds one; the right anchor keeps it stretching on resize.
                .Size = New Size(Me.Width - 1280 + 986, GroupBox2.Height)
                .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                GroupBoxArticoli.Visible = True
                GroupBoxArticoli.Visible = True
                ApriMagazzino.Text = "Chiudi Elenco Articoli"
            End With

        Else
            ' Any argument other than "Abilita" hides the list, clears the F4 flag and empties
            ' both search boxes, so the next opening starts from fresh search text.
            CliccatoF4 = False
            GroupBoxArticoli.Visible = False
            ApriMagazzino.Text = "Apri Elenco Articoli"
            CodiceRic.Text = ""
            DescrizioneRic.Text = ""
        End If

    End Sub

    Private Sub F_CreazioneMultiplaDocumenti_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If RigheCreazioneMultiplaDocumenti.CurrentCell Is Nothing Then Exit Sub

        ' Backspace and Ctrl+C leave CellaModificata untouched.
        If e.KeyChar = Chr(8) Or e.KeyChar = Chr(3) Then Exit Sub

        Select Case RigheCreazioneMultiplaDocumenti.CurrentCell.ColumnIndex
            Case 0
                ' Enter is swallowed in columns 0 and 2 to 7, so the form does not act on it while
                ' typing in those cells.
                If e.KeyChar = Chr(Keys.Return) Then e.Handled = True
            Case 1
                ' Typing in the description column restarts TimerColonnaDescrizione on every key,
                ' leaving the work to its tick handler.
                TimerColonnaDescrizione.Start()
            Case 2
                If e.KeyChar = Chr(Keys.Return) Then e.Handled = True

            Case 3
                If e.KeyChar = Chr(Keys.Return) Then e.Handled = True
                ' In the numeric columns 3 to 7 a typed dot is turned into a comma, the decimal
                ' separator used throughout this grid.
                If e.KeyChar = Chr(46) Then e.KeyChar = Chr(44)

            Case 4
                If e.KeyChar = Chr(Keys.Return) Then e.Handled = True
                If e.KeyChar = Chr(46) Then e.KeyChar = Chr(44)

            Case 5
                If e.KeyChar = Chr(Keys.Return) Then e.Handled = True
                If e.KeyChar = Chr(46) Then e.KeyChar = Chr(44)

            Case 6
                If e.KeyChar = Chr(Keys.Return) Then e.Handled = True
                If e.KeyChar = Chr(46) Then e.KeyChar = Chr(44)

            Case 7
                If e.KeyChar = Chr(Keys.Return) Then e.Handled = True
                If e.KeyChar = Chr(46) Then e.KeyChar = Chr(44)

            Case 8
        End Select

        ' Any other key marks the current cell as edited, including keys in columns 0, 1, 2 and 8.
        CellaModificata = True

    End Sub

    Private Sub F_CreazioneMultiplaDocumenti_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim y As Integer
        Dim y1 As Double
        Dim y2 As Double

        If RigheCreazioneMultiplaDocumenti.CurrentCell Is Nothing Then Exit Sub

        Select Case RigheCreazioneMultiplaDocumenti.CurrentCell.ColumnIndex

            Case 0 ' Codice Prodotto

                If e.KeyCode = Keys.F4 Then

                    If GroupBoxArticoli.Visible Then
                        AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                    Else
                        ' CliccatoF4TMP is set only from the code column; the next CellEnter
                        ' consumes it to treat that cell as modified.
                        CliccatoF4 = True
                        ' Order matters: the article grid is refreshed before it is shown, and the
                        ' search box gets focus before it is prefilled with the current code, with
                        ' the caret placed at the end of the text.
                        CliccatoF4TMP = True
                        ChiApreArticoli = "Codice"
                        RigaInserimentoArticolo = RigheCreazioneMultiplaDocumenti.CurrentCell.RowIndex

                        Call AggiornaGrigliaArticoli()

                        Call AbilitaDisabilitaGroupBoxArticoli("Abilita")
                        CodiceRic.Focus()
                        CodiceRic.Text = RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentCell.RowIndex).Cells(0).Value
                        CodiceRic.SelectionStart = Len(CodiceRic.Text)
                    End If
                End If

            Case 1

                If e.KeyCode = Keys.F4 Then

                    If GroupBoxArticoli.Visible Then
                        AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                    Else
                        ' The description column opens the same list with ChiApreArticoli
                        ' "Descrizione" but without CliccatoF4TMP.
                        CliccatoF4 = True
                        ChiApreArticoli = "Descrizione"
                        RigaInserimentoArticolo = RigheCreazioneMultiplaDocumenti.CurrentCell.RowIndex

                        Call AggiornaGrigliaArticoli()

                        Call AbilitaDisabilitaGroupBoxArticoli("Abilita")
                        DescrizioneRic.Focus()
                        DescrizioneRic.Text = RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(1).Value
                        DescrizioneRic.SelectionStart = Len(DescrizioneRic.Text)
                    End If
                End If


            Case 4
                'scorporo iva dal totale
                If e.KeyCode = Keys.F4 Then
                    ' VAT removal is offered only when prices are entered without VAT;
                    ' GetEditedFormattedValue reads the price still being typed, before it is
                    ' committed to the cell.
                    If IvaInclusa.Checked = False Then
                        If Not ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(4).GetEditedFormattedValue(RigheCreazioneMultiplaDocumenti.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange)) = 0 And
                                    RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(8).Value <> "" Then
                            ' y1 is the gross-up factor: code rate 22 gives 1.22, so a typed price
                            ' of 122 becomes 100 at g_DecimaliPrezzo decimals.
                            y1 = 1 + (TrovaValoreCodiceIva(RigheCreazioneMultiplaDocumenti.Rows(RigheCreazioneMultiplaDocumenti.CurrentRow.Index).Cells(8).Value) / 100)
                            y = RigheCreazioneMultiplaDocumenti.CurrentRow.Index

                            y2 = ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(y).Cells(4).GetEditedFormattedValue(RigheCreazioneMultiplaDocumenti.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                            ' Moving to column 9 ends editing of the price cell first, so the
                            ' computed net price written next is not replaced by the editor's
                            ' text; focus returns to the price cell afterwards.
                            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(9, y)
                            RigheCreazioneMultiplaDocumenti.Rows(y).Cells(4).Value = FormatNumber(y2 / y1, g_DecimaliPrezzo)

                            RigheCreazioneMultiplaDocumenti.Rows(y).Cells(9).Value = FormatNumber(TotaleRiga(y), g_DecimaliValuta) 'prezzo unitario * quantità
                            CalcolaTotali()
                            RigheCreazioneMultiplaDocumenti.Focus()
                            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(4, y)
                        Else
                            MsgBox("Per poter scorporare l'iva devono essere correttamente valorizzati i campi Prezzo e Cod. Iva", MsgBoxStyle.Information)
                        End If
                    End If
                End If
        End Select

        '======================================================================
        '============== INSERIMENTO E CANCELLAZIONE DI RIGHE ==================
        '======================================================================

        If e.KeyCode = Keys.F7 Then

            ' With only one row there is no position to insert before.
            If RigheCreazioneMultiplaDocumenti.RowCount = 1 Then
                MsgBox("Attenzione, impossibile inserire righe!", MsgBoxStyle.Critical)
            Else
                ' The row is highlighted so the user can see which row the confirmation refers to;
                ' the new row goes above RigaAttuale and becomes current.
                RigheCreazioneMultiplaDocumenti.Rows(RigaAttuale).Selected = True
                If MsgBox("Attenzione, inserire una riga nella posizione selezionata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
                    RigheCreazioneMultiplaDocumenti.Rows.Insert(RigaAttuale, 1)
                    RigheCreazioneMultiplaDocumenti.ClearSelection()
                    RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigaAttuale)

                    Call CalcolaTotali()
                Else
                    RigheCreazioneMultiplaDocumenti.ClearSelection()
                End If
                ' Modificato is set whether or not the user confirms the insertion.
                Modificato = True
            End If
        End If

        If e.KeyCode = Keys.F8 Then

            RigheCreazioneMultiplaDocumenti.Rows.Add(1)
            RigheCreazioneMultiplaDocumenti.ClearSelection()
            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigheCreazioneMultiplaDocumenti.RowCount - 1)

            Call CalcolaTotali()

            ' With more than two rows the grid scrolls so the second-to-last row is at the top and
            ' the new row stays visible.
            If RigheCreazioneMultiplaDocumenti.RowCount > 2 Then RigheCreazioneMultiplaDocumenti.FirstDisplayedScrollingRowIndex = RigheCreazioneMultiplaDocumenti.RowCount - 2
            Modificato = True

        End If

        If e.KeyCode = Keys.F9 Then

            If RigheCreazioneMultiplaDocumenti.RowCount > 0 Then

                RigheCreazioneMultiplaDocumenti.Rows(RigaAttuale).Selected = True
                If MsgBox("Attenzione, cancellare la riga?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
                    If RigaAttuale >= 0 And RigheCreazioneMultiplaDocumenti.RowCount > 1 Then
                        ' The last row can never be deleted, so the grid keeps at least one row;
                        ' totals are recomputed and Modificato set after any confirmation, even
                        ' when nothing was removed.
                        If RigaAttuale <> RigheCreazioneMultiplaDocumenti.RowCount - 1 Then
                            RigheCreazioneMultiplaDocumenti.Rows.RemoveAt(RigaAttuale)
                            RigheCreazioneMultiplaDocumenti.ClearSelection()
                        Else
                            MsgBox("Attenzione impossibile cancellare l'ultima riga!", MsgBoxStyle.Critical)
                            RigheCreazioneMultiplaDocumenti.ClearSelection()
                        End If
                    End If
                    Call CalcolaTotali()
                    Modificato = True
                Else
                    RigheCreazioneMultiplaDocumenti.ClearSelection()
                End If
            End If
            RigheCreazioneMultiplaDocumenti.ClearSelection()
        End If
    End Sub

#End Region

End Class
