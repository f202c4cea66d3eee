' Manages the item grid of a stock-transfer form and a second grid that totals quantities by unit
' of measure. When a code is entered in column 0, CellEndEdit checks whether the item is already
' listed, looks it up directly or through the barcode table, and fills the row with code,
' description, unit, quantity and source and destination warehouses. CellEndEdit then starts
' TimerColonnaQta, whose tick moves the cursor to the quantity column or clears the row back to
' the code column, depending on the RimaniInCodice flag it consumes. CellEnter saves the entered
' cell's value so CellEndEdit can tell whether the code changed, and any cell change sets
' Modificato.
Imports System.Data.OleDb
Partial Public Class F_SpostamentoArticoli
    Inherits System.Windows.Forms.Form

    Public Sub CalcolaTotali()
        Dim ColonnaDescrizione As DataGridViewTextBoxColumn
        Dim ColonnaTotale As DataGridViewTextBoxColumn
        Dim R As Int32
        Dim Totale As Double
        Dim Ripetuto As Boolean
        Dim Valore As String
        Dim y As Int32
        Dim X As Int32
        Dim k As Int32

        ' Rebuilds the totals grid from scratch on every call, dropping its data source, rows and
        ' columns before recreating the two columns below.
        GrigliaTotaleArticoli.Visible = False
        GrigliaTotaleArticoli.DataSource = Nothing
        GrigliaTotaleArticoli.RowCount = 1
        GrigliaTotaleArticoli.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaTotaleArticoli.ColumnCount = 0
        GrigliaTotaleArticoli.Refresh()

        ' A single row in the transfer grid leaves the totals grid hidden and without columns.
        If GrigliaSpostamento.RowCount = 1 Then
        Else
            ColonnaDescrizione = New DataGridViewTextBoxColumn
            ColonnaDescrizione.HeaderText = "UM"
            ColonnaDescrizione.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ColonnaDescrizione.Width = 40
            ColonnaTotale = New DataGridViewTextBoxColumn
            ColonnaTotale.HeaderText = "Totale"
            ColonnaTotale.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaTotale.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            ColonnaTotale.Width = 118
            ColonnaTotale.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            GrigliaTotaleArticoli.Columns.Insert(0, ColonnaDescrizione)
            GrigliaTotaleArticoli.Columns.Insert(1, ColonnaTotale)
            ' Both columns are made non-sortable so the totals keep the order in which units first
            ' appear in the transfer grid.
            For R = 0 To 1
                GrigliaTotaleArticoli.Columns(R).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            GrigliaTotaleArticoli.Visible = True
            Ripetuto = False
            ' Groups rows by the unit in column 2, adding one totals row per unit the first time
            ' it is met; for example rows kg 2, pz 3, kg 1.5 give kg 3.5 and pz 3. Every unit is
            ' checked against all rows, so the work grows with the square of the row count.
            For Y = 0 To GrigliaSpostamento.RowCount - 1
                Valore = CStr(GrigliaSpostamento.Rows(Y).Cells(2).FormattedValue)
                Totale = 0
                ' Searches the totals grid for the current unit; if it is found, Ripetuto skips
                ' the row because its sum was already produced.
                For X = 0 To GrigliaTotaleArticoli.RowCount - 1
                    If GrigliaTotaleArticoli.Rows(X).Cells(0).Value = Valore Then
                        Ripetuto = True
                        Exit For
                    End If
                Next
                If Ripetuto = False Then
                    GrigliaTotaleArticoli.Rows.Add(1)
                    GrigliaTotaleArticoli.Rows(GrigliaTotaleArticoli.RowCount - 1).Cells(0).Value = Valore
                    ' Sums the quantity column of every transfer row that shares this unit,
                    ' converting the formatted text back to a number.
                    For K = 0 To GrigliaSpostamento.RowCount - 1
                        If GrigliaSpostamento.Rows(K).Cells(2).FormattedValue = Valore Then
                            Totale += ConvertiInNumero(GrigliaSpostamento.Rows(K).Cells(3).FormattedValue)
                        End If
                    Next
                    ' A unit whose quantities add up to zero gets no totals row, so the row added
                    ' just above is removed again.
                    If Totale <> 0 Then
                        GrigliaTotaleArticoli.Rows(GrigliaTotaleArticoli.RowCount - 1).Cells(0).Value = Valore
                        GrigliaTotaleArticoli.Rows(GrigliaTotaleArticoli.RowCount - 1).Cells(1).Value = FormatNumber(Totale, g_DecimaliQta)
                    Else
                        GrigliaTotaleArticoli.Rows.RemoveAt(GrigliaTotaleArticoli.RowCount - 1)
                    End If
                End If
                ' Ripetuto must be reset for every row, otherwise one repeated unit would suppress
                ' all later ones.
                Ripetuto = False
            Next
            GrigliaTotaleArticoli.ClearSelection()
        End If
    End Sub

    Private Sub TimerColonnaQta_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerColonnaQta.Tick
        ' RimaniInCodice false means the code was accepted and the cursor moves to the quantity
        ' column (index 3) of the same row; true means the row is cleared and the cursor goes back
        ' to the code column.
        If RimaniInCodice = False Then
            GrigliaSpostamento.Focus()
            GrigliaSpostamento.CurrentCell = GrigliaSpostamento(3, GrigliaSpostamento.CurrentRow.Index)
        Else
            GrigliaSpostamento.Focus()
            Call PulisciRiga(GrigliaSpostamento.CurrentRow.Index)
            GrigliaSpostamento.CurrentCell = GrigliaSpostamento(0, GrigliaSpostamento.CurrentRow.Index)
            RimaniInCodice = False
        End If
        ' Stopping the timer makes each Start produce exactly one tick.
        TimerColonnaQta.Stop()
    End Sub

    Public Sub PulisciRiga(ByVal NumeroRiga As Integer)
        Dim i As Int32

        ' Clears every column but the last, so the last column's content is left in place.
        For i = 0 To GrigliaSpostamento.ColumnCount - 2
            GrigliaSpostamento.Rows(NumeroRiga).Cells(i).Value = ""
        Next
    End Sub

    Public Function TrovatoArticoloGiaInDocumento(ByVal CodiceArticolo As String, ByVal NumeroRiga As Int32) As Boolean
        Dim RiferimentoRicerca As Int32
        Dim RiferimentoRicerca1 As Int32

        ' Returns False at once when NonFareControlloEsistenzaArticoloRipetuto is set, so no
        ' duplicate warning is raised.
        TrovatoArticoloGiaInDocumento = False
        If NonFareControlloEsistenzaArticoloRipetuto = True Then Exit Function
        ' First pass: compares the code, ignoring case, with column 0 of every other non-empty
        ' row; the row being edited is skipped so it does not match itself. For example, typing
        ' abc01 matches a row holding ABC01.
        For RiferimentoRicerca = 0 To GrigliaSpostamento.RowCount - 1
            If RiferimentoRicerca <> NumeroRiga Then
                If GrigliaSpostamento.Rows(RiferimentoRicerca).Cells(0).Value <> "" Then
                    If UCase(CodiceArticolo) = UCase(ConvertiInStringa(CStr(GrigliaSpostamento.Rows(RiferimentoRicerca).Cells(0).Value))) Then
                        TrovatoArticoloGiaInDocumento = True
                        Exit For
                    End If
                End If
            End If
        Next

        ' Second pass: treats the typed text as a barcode, resolves it to its article code and
        ' compares that with the other rows, so scanning a barcode for an item already listed is
        ' also caught. The barcode query runs once per row in this loop.
        If TrovatoArticoloGiaInDocumento = False Then
            For RiferimentoRicerca1 = 0 To GrigliaSpostamento.RowCount - 1
                If RiferimentoRicerca1 <> NumeroRiga Then
                    If GrigliaSpostamento.Rows(RiferimentoRicerca1).Cells(0).Value <> "" Then
                        If UCase(EsistenzaCodiceCodiceABarre(CodiceArticolo)) = UCase(ConvertiInStringa(CStr(GrigliaSpostamento.Rows(RiferimentoRicerca1).Cells(0).Value))) Then
                            TrovatoArticoloGiaInDocumento = True
                            Exit For
                        End If
                    End If
                End If
            Next

        End If
    End Function

    Public Function EsistenzaCodiceCodiceABarre(ByVal CodiceArticolo As String) As String
        Dim RiferimentoComando As OleDbCommand
        Dim RiferimentoDatReader As OleDbDataReader

        ' The result is an empty string when the barcode is not in TabellaCodiciABarre, and
        ' callers test for that value.
        EsistenzaCodiceCodiceABarre = ""
        RiferimentoComando = New OleDbCommand
        g_Comando = "Select CodiceArticoloAssociato FROM TabellaCodiciABarre where CodiceABarre = ? "
        RiferimentoComando.CommandText = g_Comando
        ' OleDb parameters are positional, so this value is bound to the single ? placeholder
        ' whatever name is given here.
        RiferimentoComando.Parameters.AddWithValue("@CodiceABarre", ConvertiInStringa(CodiceArticolo))
        RiferimentoComando.Connection = ConnessioneDB
        RiferimentoDatReader = RiferimentoComando.ExecuteReader()
        If RiferimentoDatReader.HasRows = True Then
            RiferimentoDatReader.Read()
            ' Only the first matching row is read; if a barcode has several associated articles,
            ' the others are ignored.
            EsistenzaCodiceCodiceABarre = RiferimentoDatReader.Item("CodiceArticoloAssociato")
        Else
            EsistenzaCodiceCodiceABarre = ""
        End If

        RiferimentoDatReader.Close()
    End Function

    Public Function InserisciArticoloInRiga(ByVal Codice As String, ByVal Riga As Int32, ByVal Tipologia As String) As Boolean
        ' With On Error Resume Next any failure, including a failed query, is passed over; the
        ' Err.Number check after ExecuteReader turns a query error into a False result.
        On Error Resume Next
        Dim RiferimentoComando As OleDbCommand
        Dim RiferimentoComandoUmFiglia As OleDbCommand
        Dim RiferimentoDatReader As OleDbDataReader

        RiferimentoComando = New OleDbCommand
        RiferimentoComandoUmFiglia = New OleDbCommand

        ' Matches only active articles of type 'Articolo' that are linked, and active, to the
        ' departure warehouse. Because the WHERE clause filters on the joined table, the LEFT JOIN
        ' returns no row for an article without that link.
        g_Comando = "Select * From TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice" & _
        " WHERE TabellaArticoli.ArticoloAttivo = 1 and TabellaArticoli.Tipologia = 'Articolo' and TabellaMagazziniAssociataArticoli.CodiceMagazzino = ? and TabellaMagazziniAssociataArticoli.Attivo = 1 and Codice = ?"

        RiferimentoComando.CommandText = g_Comando
        ' The order of these two AddWithValue calls must follow the order of the ? placeholders:
        ' warehouse first, then code.
        RiferimentoComando.Parameters.AddWithValue("@CodiceMagazzino", ConvertiInStringa(CodiceMagazzinoPartenza.Text))
        RiferimentoComando.Parameters.AddWithValue("@Codice", ConvertiInStringa(Codice))
        RiferimentoComando.Connection = ConnessioneDB
        RiferimentoDatReader = RiferimentoComando.ExecuteReader()
        If Err.Number = 0 AndAlso RiferimentoDatReader.HasRows = True Then
            InserisciArticoloInRiga = True
            RiferimentoDatReader.Read()
            GrigliaSpostamento.Rows(Riga).Cells(0).Value = RiferimentoDatReader.Item("Codice")
            GrigliaSpostamento.Rows(Riga).Cells(1).Value = RiferimentoDatReader.Item("Descrizione")
            GrigliaSpostamento.Rows(Riga).Cells(2).Value = RiferimentoDatReader.Item("UM")
            ' With InserisciGiacenzaArticolo checked, the quantity is the stock held in the
            ' departure warehouse, or 0 when that stock is null; otherwise it is the value typed
            ' in QtaProposta.
            If InserisciGiacenzaArticolo.Checked = True Then
                If IsDBNull(RiferimentoDatReader.Item("TabellaMagazziniAssociataArticoli.Qta")) = False Then
                    GrigliaSpostamento.Rows(Riga).Cells(3).Value = FormatNumber(RiferimentoDatReader.Item("TabellaMagazziniAssociataArticoli.Qta"), g_DecimaliQta)
                Else
                    GrigliaSpostamento.Rows(Riga).Cells(3).Value = FormatNumber(0, g_DecimaliQta)
                End If
            Else
                GrigliaSpostamento.Rows(Riga).Cells(3).Value = FormatNumber(ConvertiInNumero(QtaProposta.Text), g_DecimaliQta)
            End If

            ' Warehouse columns show the code followed by its description, for example a code plus
            ' " - " plus the name returned by TrovaDescrizioneCodiceMagazzino.
            GrigliaSpostamento.Rows(Riga).Cells(4).Value = CodiceMagazzinoPartenza.Text & " - " & TrovaDescrizioneCodiceMagazzino(CodiceMagazzinoPartenza.Text)
            GrigliaSpostamento.Rows(Riga).Cells(5).Value = CodiceMagazzinoArrivo.Text & " - " & TrovaDescrizioneCodiceMagazzino(CodiceMagazzinoArrivo.Text)
        Else
            InserisciArticoloInRiga = False
        End If
        RiferimentoDatReader.Close()
        ' Totals are recalculated after every lookup, whether or not an article was found.
        Call CalcolaTotali()
        On Error GoTo 0
    End Function

    Private Sub GrigliaSpostamento_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaSpostamento.CellEndEdit
        Dim Lunghezza As Int32
        Dim CodiceTrovatoCodiceABarre As String

        Lunghezza = 0
        CodiceTrovatoCodiceABarre = ""

        On Error Resume Next

        ' Column 0 edits are capped at 30 characters, applied by the truncation at the end of this
        ' handler after the lookup has already used the full text.
        If e.ColumnIndex = 0 Then
            Lunghezza = 30
            If GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(0).Value <> "" Then
                ' Nothing is looked up unless the code differs from the value saved in CellEnter
                ' or CellaModificata forces a new check.
                If ValoreCellaRighe <> GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(0).FormattedValue Or CellaModificata = True Then
                    If TrovatoArticoloGiaInDocumento(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(0).Value, GrigliaSpostamento.CurrentRow.Index) = False Then
                        ' If the text is not an article code, it is tried as a barcode; on success
                        ' the cell is replaced by the associated article code and the row is
                        ' filled from it. If it is neither, RimaniInCodice makes the timer tick
                        ' clear the row and return to column 0.
                        If InserisciArticoloInRiga(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).Value, GrigliaSpostamento.CurrentRow.Index, TrovaDatiArticolo(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia")) = False Then
                            CodiceTrovatoCodiceABarre = EsistenzaCodiceCodiceABarre(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(0).Value)
                            If CodiceTrovatoCodiceABarre <> "" Then
                                GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(0).Value = CodiceTrovatoCodiceABarre
                                InserisciArticoloInRiga(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).Value, GrigliaSpostamento.CurrentRow.Index, TrovaDatiArticolo(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia"))

                                TimerColonnaQta.Start()
                            Else
                                RimaniInCodice = True
                                TimerColonnaQta.Start()
                            End If


                        Else
                            TimerColonnaQta.Start()
                        End If
                    Else
                        ' When the item is already listed, the user can still add it; answering No
                        ' clears the row through the timer, and a code that is neither an article
                        ' nor a barcode clears the row at once.
                        If MsgBox("Attenzione, l'articolo è già presente, inserirlo ugualmente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            If InserisciArticoloInRiga(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).Value, GrigliaSpostamento.CurrentRow.Index, TrovaDatiArticolo(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia")) = False Then
                                CodiceTrovatoCodiceABarre = EsistenzaCodiceCodiceABarre(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(0).Value)
                                If CodiceTrovatoCodiceABarre <> "" Then
                                    GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(0).Value = CodiceTrovatoCodiceABarre
                                    InserisciArticoloInRiga(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).Value, GrigliaSpostamento.CurrentRow.Index, TrovaDatiArticolo(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).Value, "Tipologia"))
                                    TimerColonnaQta.Start()
                                Else
                                    Call PulisciRiga(GrigliaSpostamento.CurrentRow.Index)
                                    GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(0).Value = ""
                                    GrigliaSpostamento.CurrentCell = GrigliaSpostamento(0, GrigliaSpostamento.CurrentRow.Index)
                                End If
                            Else
                                TimerColonnaQta.Start()
                            End If
                        Else
                            RimaniInCodice = True
                            TimerColonnaQta.Start()
                        End If

                    End If
                End If
            End If
        End If
        On Error GoTo 0
        ' Quantity edits are reformatted with g_DecimaliQta decimals, a zero quantity is shown as
        ' an empty cell, and the value is capped at 15 characters.
        If e.ColumnIndex = 3 Then
            GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).Value = FormatNumber(ConvertiInNumero(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).Value), g_DecimaliQta)
            If ConvertiInNumeroPerDB(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).Value) = 0 Then GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
            Lunghezza = 15
            Call CalcolaTotali()
        End If

        On Error Resume Next
        If Lunghezza <> 0 Then
            ' Mid with start 1 keeps the first Lunghezza characters; a 35-character code in column
            ' 0 keeps its first 30.
            If GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue.Length >= Lunghezza Then GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).Value = Mid(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue, 1, Lunghezza)
        End If


        On Error GoTo 0
        ' KeyPreview is turned off when editing ends and turned back on in CellEnter, so the form
        ' receives key events only while a cell is active.
        Me.KeyPreview = False

    End Sub

    Private Sub GrigliaSpostamento_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaSpostamento.CellMouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaSpostamento_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaSpostamento.CellMouseMove
        ' The cursor shows which columns react: an I-beam for the editable code and quantity
        ' columns, a hand for columns 4 to 6.
        Select Case e.ColumnIndex
            Case 0, 3
                Cursor = Cursors.IBeam
            Case 4, 5, 6
                Cursor = Cursors.Hand
            Case Else
                If Cursor <> Cursors.Default Then Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub GrigliaSpostamento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaSpostamento.Click
        ' Column 6 acts as the delete button. The last row is never deleted from here, and neither
        ' is the only row when the grid holds just one.
        If GrigliaSpostamento.CurrentCellAddress.X = 6 Then
            If GrigliaSpostamento.RowCount > 1 And GrigliaSpostamento.CurrentRow.Index <> GrigliaSpostamento.RowCount - 1 Then
                GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Selected = True
                If MsgBox("Cancellare l'articolo selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    GrigliaSpostamento.Rows.RemoveAt(GrigliaSpostamento.CurrentRow.Index)
                    Modificato = True
                End If
                ' After a removal, CurrentRow is the row that moved into the deleted row's place,
                ' so it is that row that gets deselected.
                GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Selected = False
            Else
                GrigliaSpostamento.ClearSelection()
            End If
        End If
        GrigliaSpostamento.ClearSelection()
    End Sub

    Private Sub GrigliaSpostamento_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GrigliaSpostamento.RowsAdded
        On Error Resume Next

        ' Places the button image in column 6 of the grid's last row; errors, such as a missing
        ' column while the grid is being set up, are passed over.
        GrigliaSpostamento.Rows(GrigliaSpostamento.RowCount - 1).Cells(6).Value = PulsantePerImmagine.Image

        On Error GoTo 0
    End Sub

    Private Sub GrigliaSpostamento_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaSpostamento.CellValueChanged
        ' Every value change sets Modificato, including the values filled in by the code, not only
        ' those typed by the user.
        Modificato = True
    End Sub

    Private Sub GrigliaSpostamento_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaSpostamento.CellEnter
        Me.KeyPreview = True
        RigaAttuale = GrigliaSpostamento.CurrentCell.RowIndex

        CellaModificata = False
        ' The value is saved as formatted text so CellEndEdit can compare it with the cell's
        ' FormattedValue; column 6 holds the image and is skipped.
        If Not e.ColumnIndex = 6 Then ValoreCellaRighe = GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue
    End Sub


End Class
