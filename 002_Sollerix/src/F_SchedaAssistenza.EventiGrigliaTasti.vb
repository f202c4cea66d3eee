' Drives the service sheet's line grid: it fills per-row defaults when a cell is entered, shows a
' key hint for each column, applies one discount to every priced row from the discount header, and
' handles the editing keys. CellEnter stores the entered row in RigaAttuale, which the F7 and F9
' handlers in KeyDown then use as the insert or delete position. CellaModificata and CliccatoF4TMP
' are shared across handlers: KeyPress sets the first, F4 on the code column sets the second, and
' the next CellEnter consumes it. KeyPreview is switched on at cell entry so the form-level key
' handlers see keystrokes typed into the grid. Any change to a price, quantity, discount or VAT
' code is followed by rewriting the row total in column 9 with TotaleRiga and then calling
' CalcolaTotali.
Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid column index of the per-article identifier; its hint text depends on
    ''' g_NomeCodiceIdentificativoArticolo.
    ''' </summary>
    Public Const NumColSeriale As Integer = 10

    Private Sub RigheAssistenza_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RigheAssistenza.CellEnter
        ' While PulisciGrigliaRighe rebuilds the grid it has fewer columns than the cells read below.
        If RigheAssistenza.ColumnCount <= NumColCodiceMagazzino Then Exit Sub

        ' Without KeyPreview the form's KeyPress and KeyDown handlers would not receive keys typed
        ' into the grid's editing control.
        Me.KeyPreview = True

        ' Saved for KeyDown, where F7 inserts and F9 deletes at this row index.
        RigaAttuale = RigheAssistenza.CurrentCell.RowIndex

        ' Each cell starts out unmodified; KeyPress sets the flag back to True on the first
        ' ordinary key.
        CellaModificata = False

        ' F4 on the code column sets CliccatoF4TMP, so the next cell entered after picking from
        ' the article list counts as modified; the flag is cleared so it applies only once.
        If CliccatoF4TMP = True Then
            CellaModificata = True
            CliccatoF4TMP = False
        End If

        ' Captures the displayed value before any default below is written into the cell.
        ValoreCellaRighe = RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue

        ' VAT column defaults. The customer's code is tried first; once it is written the cell is
        ' no longer empty, so the general default below is skipped. Example: customer code
        ' present, quantity 2, price 10 gives the customer code; with price 0 both branches leave
        ' the cell empty.
        If e.ColumnIndex = 8 Then
            If CodiceIvaAnagrafica <> "" And RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(8).Value = "" Then
                If ConvertiInNumero(RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(3).Value) <> 0 And ConvertiInNumero(RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(4).Value) <> 0 Then
                    RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = CodiceIvaAnagrafica
                Else
                    RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                End If
            End If
            If DichiarazioniGenerali.g_CodiceIvaPredefinita <> "" And RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(8).Value = "" Then
                If ConvertiInNumero(RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(3).Value) <> 0 And ConvertiInNumero(RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(4).Value) <> 0 Then
                    RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = DichiarazioniGenerali.g_CodiceIvaPredefinita
                Else
                    RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
                End If
            End If
        End If

        ' On entering the VAT column, the code is remembered in CodiceIvaTMP and the row total is
        ' recomputed, but only when both quantity (column 3) and price (column 4) are nonzero.
        If e.ColumnIndex = 8 Then
            CodiceIvaTMP = RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value
            If ConvertiInNumero(RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(4).Value) <> 0 And ConvertiInNumero(RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(3).Value) <> 0 Then
                RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(9).Value = FormatNumber(TotaleRiga(RigheAssistenza.CurrentRow.Index), g_DecimaliValuta)
                CalcolaTotali()
            End If
        End If

        ' The default unit of measure is filled in only when the row already has a code or a
        ' description, so blank rows stay blank.
        If e.ColumnIndex = 2 And g_UMPredefinita <> "" And RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(2).Value = "" Then
            If RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(0).Value = "" And RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(1).Value = "" Then
                RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            Else
                RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = g_UMPredefinita
            End If
        End If

        ' Column 5 takes the customer's discount text when column 6 holds no numeric discount.
        ' Columns 6 and 7 below take the customer's first and second discounts when they are zero.
        ' Each default needs quantity and price to be non-empty text; otherwise the cell is set to
        ' empty.
        If e.ColumnIndex = 5 And ConvertiInNumero(RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(6).Value) = 0 And ScontoTEXTAnagrafica <> "" Then
            If RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(3).Value <> "" And RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(4).Value <> "" Then
                RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = ScontoTEXTAnagrafica
            Else
                RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            End If
        End If
        If e.ColumnIndex = 6 And ConvertiInNumero(RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(6).Value) = 0 And Sconto1Anagrafica <> 0 Then
            If RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(3).Value <> "" And RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(4).Value <> "" Then
                RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = Sconto1Anagrafica
            Else
                RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            End If
        End If
        If e.ColumnIndex = 7 And ConvertiInNumero(RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(7).Value) = 0 And Sconto2Anagrafica <> 0 Then
            If RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(3).Value <> "" And RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(4).Value <> "" Then
                RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = Sconto2Anagrafica
            Else
                RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            End If
        End If

        ' Hint text for the column just entered; quantity and discount columns list fewer keys
        ' than the others.
        If e.ColumnIndex = 0 Then
            InfoRighe.Text = "Info: Inserire il codice articolo, barcode o codice dicitura e premere ""Invio"" / ""F4"" per aprire il magazzino / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga"
        End If
        If e.ColumnIndex = 1 Then
            InfoRighe.Text = "Info: ""Shift + Invio"" per descrizione lunga (multilinea) / ""F4"" per aprire il magazzino / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga"
        End If
        If e.ColumnIndex = 2 Then
            InfoRighe.Text = "Info: Unità di misura (configurabili nella tabella ""Unità di Misura"") / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga"
        End If
        If e.ColumnIndex = 4 Then
            If IvaInclusa.Checked = False Then
                InfoRighe.Text = "Info: Prezzo unitario / ""F4"" per scorporare l'iva / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga"
            Else
                InfoRighe.Text = "Info: Prezzo unitario / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga"
            End If
        End If
        If e.ColumnIndex = 3 Then
            InfoRighe.Text = "Info: Quantità  / ""F12"" per ultimo prezzo"
        End If
        If e.ColumnIndex = 6 Then
            InfoRighe.Text = "Info: % Sconto 1  / ""F12"" per ultimo prezzo"
        End If
        If e.ColumnIndex = 7 Then
            InfoRighe.Text = "Info: % Sconto 2  / ""F12"" per ultimo prezzo"
        End If
        If e.ColumnIndex = 8 Then
            InfoRighe.Text = "Info: Codice Iva (configurabili nella tabella ""Aliquote IVA"")  / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga"
        End If
        If e.ColumnIndex = 9 Then
            InfoRighe.Text = "Info: Totale riga  / ""F12"" per ultimo prezzo / ""F7"" inserisci riga / ""F8"" aggiungi riga / ""F9"" cancella riga"
        End If
        ' Only three identifier names have a hint; any other name hides the hint label.
        If e.ColumnIndex = NumColSeriale Then

            Select Case g_NomeCodiceIdentificativoArticolo
                Case "Seriale"
                    InfoRighe.Text = "Info: Inserire il seriale relativo all'articolo "
                Case "Matricola"
                    InfoRighe.Text = "Info: Inserire la matricola relativa all'articolo "
                Case "IMEI"
                    InfoRighe.Text = "Info: Inserire il codice IMEI relativo all'articolo "
                Case Else
                    InfoRighe.Visible = False
            End Select

        End If

        ' Moving to any column other than code or description closes the article list and clears
        ' its search boxes.
        If e.ColumnIndex <> 0 And e.ColumnIndex <> 1 Then
            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
        End If

    End Sub

    ''' <summary>
    ''' Only a click on the column 5 header does anything. It asks for a chained discount such as
    ''' 50+10+5 and writes it to every row with a nonzero price. On Error Resume Next lets each step
    ''' go on past a failing row, so the cursor is still reset at the end.
    ''' </summary>
    Private Sub RigheAssistenza_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles RigheAssistenza.ColumnHeaderMouseClick
        On Error Resume Next
        Dim r As Integer
        Dim ScontoTot As Double = 0
        Dim ScontoMultiploTEXT As Object = ""
        Dim ScontoTEXT As String = ""

        ' With one row or fewer there is nothing to discount, and the wait cursor is never set.
        If RigheAssistenza.RowCount <= 1 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        If e.ColumnIndex = 5 Then
            ScontoTEXT = InputBox("Inserire lo sconto da applicare (es. 50+10+5...):", "Sconto multiplo", "")
            If ScontoTEXT = "" Then
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                ' Dots are turned into commas so the text matches the comma-decimal form used in
                ' the grid.
                ScontoTEXT = ScontoTEXT.Replace(".", ",")
                ScontoTot = FunzioniGenerali.CalcolaValorePercentualeDaTesto(ScontoTEXT)
                ' A positive value keeps the cleaned text for column 5. If cleaning leaves
                ' nothing, the value is reset to zero, and the loop then clears the discounts
                ' instead of applying them.
                If ScontoTot > 0 Then
                    ScontoMultiploTEXT = FunzioniGenerali.PulisciStringaCampoScontoTEXT(ScontoTEXT)
                    If ScontoMultiploTEXT = "" Then
                        ScontoTot = 0
                    End If
                End If
            End If
        Else
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The loop stops before the last grid row, and rows with a zero price are left untouched.
        For r = 0 To RigheAssistenza.RowCount - 2
            If ConvertiInNumero(RigheAssistenza.Rows.Item(r).Cells(4).FormattedValue) <> 0 Then
                ' A zero discount empties all three discount cells. Otherwise the text goes to
                ' column 5, the combined value to column 6 and column 7 is cleared, so the second
                ' discount is not applied on top. Either way the row total is rewritten.
                If ScontoTot = 0 Then
                    RigheAssistenza.Rows.Item(r).Cells(5).Value = ""
                    RigheAssistenza.Rows.Item(r).Cells(6).Value = ""
                    RigheAssistenza.Rows.Item(r).Cells(7).Value = ""
                    RigheAssistenza.Rows.Item(r).Cells(9).Value = FormatNumber(TotaleRiga(r), g_DecimaliValuta)
                Else
                    RigheAssistenza.Rows.Item(r).Cells(5).Value = ScontoMultiploTEXT
                    RigheAssistenza.Rows.Item(r).Cells(6).Value = ScontoTot
                    RigheAssistenza.Rows.Item(r).Cells(7).Value = ""
                    RigheAssistenza.Rows.Item(r).Cells(9).Value = FormatNumber(TotaleRiga(r), g_DecimaliValuta)
                End If
            End If
        Next
        CalcolaTotali()
        RigheAssistenza.Focus()
        ' After a bulk change, the cursor is parked on the code cell of the last row.
        RigheAssistenza.CurrentCell = RigheAssistenza(0, RigheAssistenza.RowCount - 1)
        Me.Cursor = Cursors.Default
        On Error GoTo 0
    End Sub

    Private Sub RigheAssistenza_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles RigheAssistenza.ColumnWidthChanged

        ' The price-type combo follows the width of the first four columns, so it moves every time
        ' one is resized.
        PosizionaComboTipoPrezzi()
        On Error Resume Next
        ' Caps the code column at 200 pixels. Setting the width raises this event again, which
        ' then finds 200 and stops.
        If RigheAssistenza.Columns(0).Width > 200 Then
            RigheAssistenza.Columns(0).Width = 200
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' A one-shot timer: the first tick hides the unavailable-article notice and stops itself.
    ''' </summary>
    Private Sub TimerArticoloNonDisponibile_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerArticoloNonDisponibile.Tick
        InfoArticoloNonDisponibile.Visible = False
        TimerArticoloNonDisponibile.Stop()
        TimerArticoloNonDisponibile.Enabled = False
    End Sub

    ''' <summary>
    ''' Aligns the combo with the left edge of the price column, at x = sum of the widths of columns
    ''' 0 to 3 plus 4 and a fixed y of 98. Example: widths 200, 300, 50 and 80 give x = 634. With
    ''' fewer than four columns it does nothing.
    ''' </summary>
    Public Sub PosizionaComboTipoPrezzi()
        If RigheAssistenza.ColumnCount < 4 Then
        Else
            ComboPrezziIvaInclusa.Location = New Point(RigheAssistenza.Columns(0).Width + RigheAssistenza.Columns(1).Width + RigheAssistenza.Columns(2).Width + RigheAssistenza.Columns(3).Width + 4, 98)
        End If
    End Sub

    ''' <summary>
    ''' "Abilita" shows the article list; any other argument hides it. The width follows the form: a
    ''' 1280-pixel form gives 1280 - 1280 + 1022 = 1022, and each extra pixel of form width adds
    ''' one. Hiding also clears CliccatoF4 and both search boxes, so the next opening starts fresh.
    ''' </summary>
    Public Sub AbilitaDisabilitaGroupBoxArticoli(ByVal CosaFare As String)
        If CosaFare = "Abilita" Then
            GroupBoxArticoli.Location = New Point(238, 265)
            GroupBoxArticoli.Size = New Size(Me.Width - 1280 + 1022, 201)
            GroupBoxArticoli.Anchor = AnchorStyles.Right Or AnchorStyles.Left Or AnchorStyles.Top
            GroupBoxArticoli.Visible = True
            GroupBoxArticoli.Visible = True

            ApriMagazzino.Text = "Chiudi Elenco Articoli"
        Else
            CliccatoF4 = False
            GroupBoxArticoli.Visible = False
            ApriMagazzino.Text = "Apri Elenco Articoli"
            CodiceRic.Text = ""
            DescrizioneRic.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Marks the current cell as modified on any key other than backspace or Ctrl+C. Per column, it
    ''' also blocks Enter and turns a typed dot into a comma.
    ''' </summary>
    Private Sub F_SchedaAssistenza_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If RigheAssistenza.CurrentCell Is Nothing Then
            Exit Sub
        End If
        ' Chr(3) is the character that Ctrl+C produces, so copying text does not mark the cell as
        ' modified.
        If e.KeyChar = Chr(8) Or e.KeyChar = Chr(3) Then
            'ignora solo i backspace
            Exit Sub
        End If

        Select Case RigheAssistenza.CurrentCell.ColumnIndex
            Case 0 'codice ricerca
                If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True 'ignorare solo il tasto invio
            Case 1 'descrizione
                ' Typing in the description column starts TimerColonnaDescrizione on each key.
                TimerColonnaDescrizione.Start()
            Case 2 'unità di misura
                If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True 'ignorare solo il tasto invio
            Case 3 'quantità
                If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True 'ignorare solo il tasto invio
                ' In the numeric columns (quantity, price and the three discounts) a dot becomes a
                ' comma, so the decimal separator is consistent whichever key is pressed.
                If e.KeyChar = "." Then e.KeyChar = ","
            Case 4 'prezzo
                If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True 'ignorare solo il tasto invio
                If e.KeyChar = "." Then e.KeyChar = ","
            Case 5 'sconto!
                If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True 'ignorare solo il tasto invio
                If e.KeyChar = "." Then e.KeyChar = ","
            Case 6 'sconto!
                If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True 'ignorare solo il tasto invio
                If e.KeyChar = "." Then e.KeyChar = ","
            Case 7 'sconto!
                If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True 'ignorare solo il tasto invio
                If e.KeyChar = "." Then e.KeyChar = ","
            Case 8 'codice iva
            Case Else '10 se matricola abilitata
        End Select

        CellaModificata = True

    End Sub

    ''' <summary>
    ''' F4 toggles the article list from the code or description column and removes VAT from the
    ''' price column. F7, F8 and F9 insert, add and delete rows in any column.
    ''' </summary>
    Private Sub F_SchedaAssistenza_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If RigheAssistenza.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Select Case RigheAssistenza.CurrentCell.ColumnIndex
            Case 0
                ' When the list opens, its search box is seeded with the cell's current code and
                ' the caret goes to the end. RigaInserimentoArticolo records which row the chosen
                ' article is for.
                If e.KeyCode = Keys.F4 Then
                    If GroupBoxArticoli.Visible = True Then
                        AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                    Else
                        CliccatoF4 = True
                        CliccatoF4TMP = True
                        ChiApreArticoli = "Codice"
                        RigaInserimentoArticolo = RigheAssistenza.CurrentCell.RowIndex
                        AggiornaGrigliaArticoli()
                        AbilitaDisabilitaGroupBoxArticoli("Abilita")
                        CodiceRic.Focus()
                        CodiceRic.Text = RigheAssistenza.Rows.Item(RigheAssistenza.CurrentCell.RowIndex).Cells(0).Value
                        CodiceRic.SelectionStart = Len(CodiceRic.Text)
                    End If
                End If
            Case 1
                ' Same as the code column but searches by description, and it does not set
                ' CliccatoF4TMP.
                If e.KeyCode = Keys.F4 Then
                    If GroupBoxArticoli.Visible = True Then
                        AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                    Else
                        CliccatoF4 = True
                        ChiApreArticoli = "Descrizione"
                        RigaInserimentoArticolo = RigheAssistenza.CurrentCell.RowIndex
                        AggiornaGrigliaArticoli()
                        AbilitaDisabilitaGroupBoxArticoli("Abilita")
                        DescrizioneRic.Focus()
                        DescrizioneRic.Text = RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(1).Value
                        DescrizioneRic.SelectionStart = Len(DescrizioneRic.Text)
                    End If
                End If
            Case 4
                ' Removes VAT from the typed price: price / (1 + rate / 100). Example: 122 with a
                ' 22% code gives 122 / 1.22 = 100. This only happens when prices are not marked as
                ' VAT-inclusive, and it needs both a nonzero price and a VAT code.
                If e.KeyCode = Keys.F4 Then
                    If IvaInclusa.Checked = False Then
                        ' GetEditedFormattedValue reads the text still being typed, before it is
                        ' committed to the cell.
                        If ConvertiInNumero(RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(4).GetEditedFormattedValue(RigheAssistenza.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange)) <> 0 And RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(8).Value <> "" Then
                            Dim IvaPercentuale, Prezzo As Double
                            Dim IndiceRig As Integer

                            IvaPercentuale = 1 + TrovaValoreCodiceIva(RigheAssistenza.Rows.Item(RigheAssistenza.CurrentRow.Index).Cells(8).Value) / 100
                            IndiceRig = RigheAssistenza.CurrentRow.Index
                            Prezzo = ConvertiInNumero(RigheAssistenza.Rows.Item(IndiceRig).Cells(4).GetEditedFormattedValue(RigheAssistenza.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                            ' Moving to column 9 first ends editing of the price cell, so the
                            ' value written next is not replaced by the editor's text; focus then
                            ' returns to the price cell.
                            RigheAssistenza.CurrentCell = RigheAssistenza(9, IndiceRig)
                            RigheAssistenza.Rows.Item(IndiceRig).Cells(4).Value = FormatNumber(Prezzo / IvaPercentuale, g_DecimaliPrezzo)
                            RigheAssistenza.Rows.Item(IndiceRig).Cells(9).Value = FormatNumber(TotaleRiga(IndiceRig), g_DecimaliValuta)
                            CalcolaTotali()
                            RigheAssistenza.Focus()
                            RigheAssistenza.CurrentCell = RigheAssistenza(4, IndiceRig)
                        Else
                            MsgBox("Per poter scorporare l'iva devono essere correttamente valorizzati i campi Prezzo e Cod. Iva", vbInformation)
                        End If
                    End If
                End If
            Case Else
                'configurazione normale
        End Select

        ' PER INSERIRE, AGGIUNGERE E CANCELLARE RIGHE PREMERE "F7", "F8" E "F9"

        If e.KeyCode = Keys.F7 Then    ' Inserisci riga
            ' With a single row, inserting is refused. Otherwise a new row is placed at
            ' RigaAttuale and the current row moves down.
            If RigheAssistenza.RowCount = 1 Then
                MsgBox("Attenzione, impossibile inserire righe!", MsgBoxStyle.Critical)
                Exit Sub
            Else
                RigheAssistenza.Rows.Item(RigaAttuale).Selected = True ' * Selezione Riga Attuale
                If MsgBox("Attenzione, inserire una riga nella posizione selezionata?", vbQuestion + vbYesNo) = vbYes Then
                    RigheAssistenza.Rows.Insert(RigaAttuale, 1)
                    RigheAssistenza.ClearSelection()
                    RigheAssistenza.CurrentCell = RigheAssistenza.Rows(RigaAttuale).Cells(0)
                    CalcolaTotali()
                Else
                    RigheAssistenza.ClearSelection() ' * NO: Riga NON Inserita 
                End If
                ' Modificato is set whether or not the insert was confirmed.
                Modificato = True
            End If
        End If

        If e.KeyCode = Keys.F8 Then    ' Aggiungi riga
            ' The new row gets the focus on its code cell, and the grid scrolls so that the
            ' second-to-last row is at the top.
            RigheAssistenza.Rows.Add(1)
            RigheAssistenza.ClearSelection()
            RigheAssistenza.CurrentCell = RigheAssistenza.Rows(RigheAssistenza.RowCount - 1).Cells(0)
            CalcolaTotali()
            If RigheAssistenza.RowCount > 2 Then
                RigheAssistenza.FirstDisplayedScrollingRowIndex = RigheAssistenza.RowCount - 2
            End If
            Modificato = True
        End If

        ' Deletes RigaAttuale after confirmation. The last grid row can never be deleted. Example:
        ' with 3 rows and RigaAttuale = 2, a message is shown instead.
        If e.KeyCode = Keys.F9 Then    ' Cancella riga
            If RigheAssistenza.RowCount > 0 Then
                RigheAssistenza.Rows.Item(RigaAttuale).Selected = True  ' * Selezione Riga Attuale
                If MsgBox("Attenzione, cancellare la riga?", vbQuestion + vbYesNo) = vbYes Then
                    If RigaAttuale >= 0 And RigheAssistenza.RowCount > 1 Then
                        If RigaAttuale <> RigheAssistenza.RowCount - 1 Then
                            RigheAssistenza.Rows.RemoveAt(RigaAttuale)
                            RigheAssistenza.ClearSelection()
                        Else
                            MsgBox("Attenzione impossibile cancellare l'ultima riga!", MsgBoxStyle.Critical)
                            RigheAssistenza.ClearSelection()
                        End If
                    End If
                    ' Runs on any confirmed answer, including when the last-row delete was
                    ' refused, and Modificato is set as well.
                    CalcolaTotali()
                    Modificato = True
                Else
                    RigheAssistenza.ClearSelection() ' * No: Annulla Cancellazione Riga
                End If
            End If
            RigheAssistenza.ClearSelection()
        End If

    End Sub

End Class
