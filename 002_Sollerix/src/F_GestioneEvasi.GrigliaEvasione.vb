' Lists order lines that still have quantities to deliver and lets the user type, in column 9, how
' much to deliver now. The list can be filtered by document type, date range, customer or
' supplier, item, article fields, warehouse and document reference. Aggiorna runs the reload in a
' fixed order: DimensionaGriglia rebuilds the twelve columns, CaricaGrigliaTEMP fills GrigliaTemp
' from a filtered OleDb query, and CaricaGriglia copies those rows into GrigliaEvasioneArticoli
' with a bold read-only subtotal row after each document. Rows whose column 0 is empty are
' subtotal rows; the mouse and selection handlers use that test to keep them unselected and to
' steer clicks on data rows to column 9. Several pairs of combos are kept in step by index, so
' their item lists must be filled in the same order.
Imports System.Data.OleDb

Partial Public Class F_GestioneEvasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks GrigliaTemp in order and adds a subtotal row whenever column 0 (the document index)
    ''' differs from the previous row, plus one after the last row, so GrigliaTemp must keep each
    ''' document's lines consecutive. Example: lines A and B of document 5, then line C of document
    ''' 7, give the rows A, B, subtotal(A+B), C, subtotal(C).
    ''' </summary>
    Sub CaricaGriglia()

        'Configuro la barra di caricamento.
        ProgressBarMenu.Maximum = (GrigliaTemp.RowCount)
        ProgressBarMenu.Value = 0

        ' The new-row placeholder stays on while filling, because the closing subtotal code below
        ' finds its row as RowCount - 2, which counts the placeholder; it is switched off at the
        ' end.
        GrigliaEvasioneArticoli.AllowUserToAddRows = True
        GrigliaEvasioneArticoli.AllowUserToDeleteRows = True

        TotaleOC.Text = ""
        TotaleOF.Text = ""

        Dim BufferSerie As String
        Dim BufferCodiceCliFor As String
        Dim BufferDescrizioneCliFor As String
        Dim BufferDataCreazione As String
        Dim BufferNumeroDocumento As String
        Dim BufferDataDocumento As String
        Dim BufferUm As String
        Dim BufferQta As Double
        Dim BufferQtaSecondaUnitaMisura As Double
        Dim BufferQtaEvasa As Double

        Dim i As Integer
        Dim UltimoDocumento As String = ""
        Dim CambiatoDocumento As Boolean
        Dim RowIndex As Integer = 0

        ' Grand totals of open OC and OF quantities, shown in the TotaleOC and TotaleOF labels and
        ' never reset inside the loop.
        Dim BufferTotaleOC As Double = 0
        Dim BufferTotaleOF As Double = 0
        ' Per-document subtotals; they are written into the subtotal row and reset each time a new
        ' document starts.
        Dim BufferTotOC As Double = 0
        Dim BufferTotOF As Double = 0
        ' Per-document sum of GrigliaTemp column 17 (taxable amount), shown in column 11 of each
        ' subtotal row.
        Dim BufferTotOCQtaSecUm As Double = 0

        For i = 0 To GrigliaTemp.RowCount - 1

            ' Val turns the document index into a number before it is stored as text, so it can
            ' serve as the group key compared at each row; a blank cell becomes 0.
            BufferSerie = Val(GrigliaTemp.Rows(i).Cells(0).FormattedValue)

            'nDocumento
            BufferNumeroDocumento = Val(GrigliaTemp.Rows(i).Cells(1).FormattedValue)
            ' Joins type, number, series and date, e.g. type "Ordine", number "12" and series "A"
            ' give "Ordine n° 12A del " followed by the date.
            BufferDataDocumento = GrigliaTemp.Rows(i).Cells(3).FormattedValue & " n° " & GrigliaTemp.Rows(i).Cells(4).FormattedValue & GrigliaTemp.Rows(i).Cells(5).FormattedValue & " del " & GrigliaTemp.Rows(i).Cells(6).FormattedValue
            ' Takes column 15, the name from TabellaDocumenti; the next two lines take the item
            ' code (7) and the description (8).
            BufferDataCreazione = GrigliaTemp.Rows(i).Cells(15).FormattedValue
            BufferCodiceCliFor = GrigliaTemp.Rows(i).Cells(7).FormattedValue
            BufferDescrizioneCliFor = GrigliaTemp.Rows(i).Cells(8).FormattedValue

            ' Quantity from column 10 with g_DecimaliQta decimals, then the unit from column 9;
            ' Trim drops the trailing space when the unit is empty.
            BufferUm = Trim(FormatNumber(GrigliaTemp.Rows(i).Cells(10).FormattedValue, g_DecimaliQta) & " " & (GrigliaTemp.Rows(i).Cells(9).FormattedValue))

            ' Column 11 is the quantity ordered to the supplier (OF), column 12 the quantity
            ' ordered for the customer (OC), column 13 the delivered total.
            BufferQta = ConvertiInNumeroPerDB(GrigliaTemp.Rows(i).Cells(11).FormattedValue)
            BufferQtaSecondaUnitaMisura = ConvertiInNumeroPerDB(GrigliaTemp.Rows(i).Cells(12).FormattedValue)
            BufferQtaEvasa = ConvertiInNumeroPerDB(GrigliaTemp.Rows(i).Cells(13).FormattedValue)

            'CREO LE RIGHE
            GrigliaEvasioneArticoli.Rows.Add()

            GrigliaEvasioneArticoli.Rows(RowIndex).Cells(0).Value = BufferSerie
            GrigliaEvasioneArticoli.Rows(RowIndex).Cells(1).Value = BufferNumeroDocumento
            GrigliaEvasioneArticoli.Rows(RowIndex).Cells(2).Value = BufferDataDocumento
            GrigliaEvasioneArticoli.Rows(RowIndex).Cells(3).Value = BufferDataCreazione
            GrigliaEvasioneArticoli.Rows(RowIndex).Cells(4).Value = BufferCodiceCliFor
            GrigliaEvasioneArticoli.Rows(RowIndex).Cells(5).Value = BufferDescrizioneCliFor

            GrigliaEvasioneArticoli.Rows(RowIndex).Cells(6).Value = BufferUm

            ' Open quantity = ordered − delivered, left blank when zero or negative. Example: OF
            ' 10 with 4 delivered shows 6, while OC 0 with the same 4 delivered gives −4 and is
            ' blanked.
            GrigliaEvasioneArticoli.Rows(RowIndex).Cells(7).Value = FormatNumber(BufferQta - BufferQtaEvasa, g_DecimaliQta)
            If ConvertiInNumeroPerDB(GrigliaEvasioneArticoli.Rows(RowIndex).Cells(7).FormattedValue) <= 0 Then
                GrigliaEvasioneArticoli.Rows(RowIndex).Cells(7).Value = ""
            End If
            GrigliaEvasioneArticoli.Rows(RowIndex).Cells(8).Value = FormatNumber(BufferQtaSecondaUnitaMisura - BufferQtaEvasa, g_DecimaliQta)
            If ConvertiInNumeroPerDB(GrigliaEvasioneArticoli.Rows(RowIndex).Cells(8).FormattedValue) <= 0 Then
                GrigliaEvasioneArticoli.Rows(RowIndex).Cells(8).Value = ""
            End If
            GrigliaEvasioneArticoli.Rows(RowIndex).Cells(10).Value = BufferQtaEvasa
            GrigliaEvasioneArticoli.Rows(RowIndex).Cells(11).Value = ConvertiInNumeroPerDB(GrigliaTemp.Rows(i).Cells(17).FormattedValue)

            ' The first row always starts a group because UltimoDocumento is still empty.
            If UltimoDocumento <> BufferSerie Or UltimoDocumento = "" Then
                CambiatoDocumento = True
            Else
                CambiatoDocumento = False
            End If
            ' Later lines of the same document hide the document and the name, so these appear
            ' only on the group's first line; Click also relies on this to open the document only
            ' from that line.
            If CambiatoDocumento = False Then
                GrigliaEvasioneArticoli.Rows(RowIndex).Cells(2).Value = ""
                GrigliaEvasioneArticoli.Rows(RowIndex).Cells(3).Value = ""
            ElseIf UltimoDocumento <> "" Then
                ' Inserting at RowIndex puts the subtotal above the row just added for the new
                ' document, pushing that row down one; the RowIndex += 1 below keeps the counter
                ' on it.
                GrigliaEvasioneArticoli.Rows.Insert(RowIndex, 1)
                GrigliaEvasioneArticoli.Rows(RowIndex).Cells(11).Value = FormatNumber(BufferTotOCQtaSecUm, g_DecimaliValuta)
                GrigliaEvasioneArticoli(11, RowIndex).Style.Font = New Font("Arial", 9, FontStyle.Bold)
                GrigliaEvasioneArticoli(11, RowIndex).Style.ForeColor = Color.Black
                ' Subtotals are shown only when positive; column 0 stays empty, which marks the
                ' row as a subtotal for the other handlers.
                If BufferTotOF > 0 Then
                    GrigliaEvasioneArticoli.Rows(RowIndex).Cells(7).Value = FormatNumber(BufferTotOF, g_DecimaliQta)
                    GrigliaEvasioneArticoli(7, RowIndex).Style.Font = New Font("Arial", 9, FontStyle.Bold)
                    GrigliaEvasioneArticoli(7, RowIndex).Style.ForeColor = Color.Black

                End If
                If BufferTotOC > 0 Then
                    GrigliaEvasioneArticoli.Rows(RowIndex).Cells(8).Value = FormatNumber(BufferTotOC, g_DecimaliQta)
                    GrigliaEvasioneArticoli(8, RowIndex).Style.Font = New Font("Arial", 9, FontStyle.Bold)
                    GrigliaEvasioneArticoli(8, RowIndex).Style.ForeColor = Color.Black
                End If

                GrigliaEvasioneArticoli.Rows(RowIndex).ReadOnly = True
                RowIndex += 1

                ' Azzeramento dei totali OC O OF.
                BufferTotOCQtaSecUm = 0
                BufferTotOC = 0
                BufferTotOF = 0
            End If
            'Aggiorno la quantita.
            BufferTotOCQtaSecUm = BufferTotOCQtaSecUm + ConvertiInNumeroPerDB(GrigliaTemp.Rows(i).Cells(17).FormattedValue)

            ' Only lines with a positive ordered OC or OF quantity count toward the totals. The
            ' amount added is ordered − delivered and, unlike the blanked cell, can be negative.
            If BufferQtaSecondaUnitaMisura > 0 Then
                BufferTotaleOC = BufferTotaleOC + BufferQtaSecondaUnitaMisura - BufferQtaEvasa
                BufferTotOC = BufferTotOC + BufferQtaSecondaUnitaMisura - BufferQtaEvasa
            End If
            If BufferQta > 0 Then
                BufferTotaleOF = BufferTotaleOF + BufferQta - BufferQtaEvasa
                BufferTotOF = BufferTotOF + BufferQta - BufferQtaEvasa
            End If
            ' Remembered as the key that the next row is compared against.
            UltimoDocumento = BufferSerie
            RowIndex += 1

            ' One step per GrigliaTemp row, matching the Maximum set at the start.
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ProgressBarMenu.Refresh()

        Next i
        'Aggiunge l'ultima riga che visualizza il totale parziale.
        If GrigliaEvasioneArticoli.RowCount > 1 Then

            ' With the placeholder still present, Rows.Add puts the new row just above it, so
            ' RowCount - 2 is this closing subtotal. The RowCount > 1 test means at least one real
            ' row exists besides the placeholder.
            GrigliaEvasioneArticoli.Rows.Add()
            GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.RowCount - 2).Cells(11).Value = FormatNumber(BufferTotOCQtaSecUm, g_DecimaliValuta)
            GrigliaEvasioneArticoli(11, GrigliaEvasioneArticoli.RowCount - 2).Style.Font = New Font("Arial", 9, FontStyle.Bold)
            GrigliaEvasioneArticoli(11, GrigliaEvasioneArticoli.RowCount - 2).Style.ForeColor = Color.Black

            GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.RowCount - 2).ReadOnly = True
            If BufferTotOF > 0 Then
                GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.RowCount - 2).Cells(7).Value = FormatNumber(BufferTotOF, g_DecimaliQta)
                GrigliaEvasioneArticoli(7, GrigliaEvasioneArticoli.RowCount - 2).Style.Font = New Font("Arial", 9, FontStyle.Bold)
                GrigliaEvasioneArticoli(7, GrigliaEvasioneArticoli.RowCount - 2).Style.ForeColor = Color.Black
            End If

            If BufferTotOC > 0 Then
                GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.RowCount - 2).Cells(8).Value = FormatNumber(BufferTotOC, g_DecimaliQta)
                GrigliaEvasioneArticoli(8, GrigliaEvasioneArticoli.RowCount - 2).Style.Font = New Font("Arial", 9, FontStyle.Bold)
                GrigliaEvasioneArticoli(8, GrigliaEvasioneArticoli.RowCount - 2).Style.ForeColor = Color.Black
            End If
        End If

        ' Grand totals over every line, written after the loop.
        TotaleOC.Text = FormatNumber(BufferTotaleOC, g_DecimaliQta)
        TotaleOF.Text = FormatNumber(BufferTotaleOF, g_DecimaliQta)

        TimerProgressBar.Start()

        ' Removes the placeholder row and stops users from adding or deleting rows.
        GrigliaEvasioneArticoli.AllowUserToAddRows = False
        GrigliaEvasioneArticoli.AllowUserToDeleteRows = False

        GrigliaEvasioneArticoli.ClearSelection()

    End Sub

    ''' <summary>
    ''' The order matters: the columns must exist and GrigliaTemp must be filled before
    ''' CaricaGriglia reads it and writes into the new columns.
    ''' </summary>
    Sub Aggiorna()

        Cursor = Cursors.WaitCursor

        DimensionaGriglia()
        CaricaGrigliaTEMP()
        CaricaGriglia()

        Cursor = Cursors.Default

    End Sub

    Sub CaricaRiferimenti()

        ' Any failure skips to the next statement, so the combo keeps whatever items were added
        ' before the error.
        On Error Resume Next

        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        ComboRiferimentoDocumento.Text = ""
        ComboRiferimentoDocumento.Items.Clear()

        ' The empty first item means no reference filter, since CaricaGrigliaTEMP skips the filter
        ' when the text is empty.
        ComboRiferimentoDocumento.Items.Add("")

        ' Lists each distinct reference once; when g_ArchivioinCloud is set, the text is passed
        ' through TraduciQueryPerSQL before it runs.
        g_Comando = " select First(ComboRiferimentoDocumento) as PrimoComboRiferimentoDocumento from TabellaDocumenti where Indice > 0 group by ComboRiferimentoDocumento ORDER by ComboRiferimentoDocumento "

        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Lettore = Comando.ExecuteReader
        ' Under Resume Next, a failed ExecuteReader leaves Lettore as Nothing, and this exits
        ' before the reader is used.
        If Lettore Is Nothing Then Exit Sub

        If Lettore.HasRows = True Then
            While Lettore.Read = True
                ' Null and empty references are skipped so that only the leading blank item stands
                ' for "none".
                If IsDBNull(Lettore("PrimoComboRiferimentoDocumento")) = False Then
                    If Lettore("PrimoComboRiferimentoDocumento") <> "" Then
                        ComboRiferimentoDocumento.Items.Add(Lettore("PrimoComboRiferimentoDocumento"))
                    End If
                End If
            End While
        End If

        Lettore.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Fills two parallel combos: CodiceDocumento with the codes and Doc with the readable names of
    ''' active document types, in Ordinamento order.
    ''' </summary>
    Sub CaricaDocumenti()

        On Error Resume Next

        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader
        Dim Buffer As String

        ' The typed code is saved before the clear and put back after it.
        Buffer = CodiceDocumento.Text

        CodiceDocumento.Text = ""
        CodiceDocumento.Items.Clear()

        CodiceDocumento.Text = Buffer

        Doc.Text = ""
        Doc.Items.Clear()

        ' A blank item in both lists keeps the indexes aligned: item i of Doc describes item i of
        ' CodiceDocumento.
        CodiceDocumento.Items.Add("")
        Doc.Items.Add("")

        g_Comando = "Select * FROM TabellaTipiDiDocumenti WHERE Attivo = 1 order by Ordinamento "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Lettore = Comando.ExecuteReader
        If Lettore Is Nothing Then Exit Sub

        If Lettore.HasRows = True Then
            While Lettore.Read = True

                CodiceDocumento.Items.Add(Lettore("Codice"))
                ' Shown as "Documento  (Codice)".
                Doc.Items.Add(Lettore("Documento") & "  (" & Lettore("Codice") & ")")

                ' Preselects the code saved under the key F_ElencoDocumenti_CodiceDocumento; the
                ' match is found while the lists are still being filled, once its item has been
                ' added.
                If Lettore("Codice") = LeggiVarString("F_ElencoDocumenti_CodiceDocumento") Then

                    CodiceDocumento.Text = Lettore("Codice")

                    ' Setting Doc.SelectedIndex raises Doc_SelectedIndexChanged, which copies the
                    ' index back to CodiceDocumento.
                    Doc.SelectedIndex = CodiceDocumento.SelectedIndex

                    CaricaTipoDocumento()
                End If

            End While
        End If

        Lettore.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Looks up the name of the code in CodiceDocumento and writes it to TipoDocumento, or blanks
    ''' it when the code has no match. With no error handler of its own, an error goes to the
    ''' caller's handler.
    ''' </summary>
    Sub CaricaTipoDocumento()

        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        g_Comando = "Select Documento FROM TabellaTipiDiDocumenti where Codice = ? "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        ' OleDb binds "?" placeholders by position, so this single value fills the only
        ' placeholder.
        Comando.Parameters.AddWithValue("?", CodiceDocumento.Text)

        Lettore = Comando.ExecuteReader

        If Lettore.HasRows = True Then
            Lettore.Read()
            TipoDocumento.Text = Lettore("Documento")
        Else
            TipoDocumento.Text = ""
        End If

        Lettore.Close()

    End Sub

    ''' <summary>
    ''' Keeps the code combo on the same index as the name combo, which relies on the parallel
    ''' filling in CaricaDocumenti.
    ''' </summary>
    Private Sub Doc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Doc.SelectedIndexChanged

        CodiceDocumento.SelectedIndex = Doc.SelectedIndex

    End Sub

    ''' <summary>
    ''' An empty column 0 marks a subtotal row; clearing the selection keeps such rows from looking
    ''' selected.
    ''' </summary>
    Private Sub GrigliaEvasioneArticoli_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaEvasioneArticoli.MouseUp

        If GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.CurrentRow.Index).Cells(0).FormattedValue = "" Then GrigliaEvasioneArticoli.ClearSelection()

    End Sub

    Private Sub GrigliaEvasioneArticoli_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaEvasioneArticoli.SelectionChanged

        If GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.CurrentRow.Index).Cells(0).FormattedValue = "" Then GrigliaEvasioneArticoli.ClearSelection()

    End Sub

    ''' <summary>
    ''' Offers to open the document when its description cell (column 2) is clicked.
    ''' </summary>
    Private Sub GrigliaEvasioneArticoli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaEvasioneArticoli.Click

        ' Does nothing without a selection or before DimensionaGriglia has built the columns.
        If GrigliaEvasioneArticoli.SelectedRows.Count = 0 Or GrigliaEvasioneArticoli.ColumnCount <= 1 Then Exit Sub

        ' Column 2 has text only on the first line of each document, because CaricaGriglia blanks
        ' it on later lines and on subtotal rows.
        If GrigliaEvasioneArticoli.CurrentCellAddress.X = 2 And GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.CurrentRow.Index).Cells(2).FormattedValue <> "" Then
            If MsgBox("Aprire il documento selezionato?", vbQuestion + vbYesNo) = vbYes Then
                AggiornaInActivate = True
                Cursor = Cursors.WaitCursor
                ' The scroll position and document index go into globals before F_Documenti is
                ' shown.
                g_PrimaRigaVisualizzata = GrigliaEvasioneArticoli.FirstDisplayedScrollingRowIndex
                g_IndiceDocumento = Val(GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.CurrentRow.Index).Cells(0).FormattedValue)
                ' Closing and then showing the default instance reopens it for the newly chosen
                ' g_IndiceDocumento.
                F_Documenti.Close()
                F_Documenti.Show()
                Cursor = Cursors.Default
            End If
        End If

    End Sub

    Private Sub GrigliaEvasioneArticoli_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaEvasioneArticoli.CellMouseLeave
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' I-beam over the editable column 9 and the default cursor elsewhere on data rows; over column
    ''' 2 the current cursor is left unchanged.
    ''' </summary>
    Private Sub GrigliaEvasioneArticoli_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaEvasioneArticoli.CellMouseMove

        ' RowIndex is −1 on the header; OrElse stops Rows(-1) from being evaluated.
        If e.RowIndex < 0 OrElse GrigliaEvasioneArticoli.Rows(e.RowIndex).Cells(0).FormattedValue = "" Then
            Cursor = Cursors.Default
            Exit Sub
        End If

        If e.ColumnIndex = 9 Then
            Cursor = Cursors.IBeam
        ElseIf e.ColumnIndex <> 2 Then
            Cursor = Cursors.Default
        End If

    End Sub

    Private Sub GrigliaEvasioneArticoli_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaEvasioneArticoli.CellEnter

        ' KeyPreview is on from Load and whenever a cell is entered; CellEndEdit turns it off.
        KeyPreview = True

    End Sub

    ''' <summary>
    ''' An entry in column 9 must be above zero and no more than open OF + open OC (columns 7 and
    ''' 8). Example: with 6 and 3 open, entering 10 clears the cell, while entering 4 keeps it and
    ''' reformats it with g_DecimaliQta decimals.
    ''' </summary>
    Private Sub GrigliaEvasioneArticoli_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaEvasioneArticoli.CellEndEdit

        If e.ColumnIndex = 9 Then   'Qta evasa.
            If (ConvertiInNumero(GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.CurrentRow.Index).Cells(9).Value) <= 0 Or ConvertiInNumero(GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.CurrentRow.Index).Cells(9).Value) > ConvertiInNumero(GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.CurrentRow.Index).Cells(7).Value) + ConvertiInNumero(GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.CurrentRow.Index).Cells(8).Value)) Then
                GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.CurrentRow.Index).Cells(9).Value = ""
            Else
                GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.CurrentRow.Index).Cells(9).Value = FormatNumber(ConvertiInNumero(GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.CurrentRow.Index).Cells(9).Value), g_DecimaliQta)
            End If
        End If

        Cursor = Cursors.Default

        KeyPreview = False

    End Sub

    ''' <summary>
    ''' A click on any cell of a data row moves the current cell to column 9, so typing goes
    ''' straight into the quantity to deliver; subtotal rows are left alone.
    ''' </summary>
    Private Sub GrigliaEvasioneArticoli_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaEvasioneArticoli.CellMouseUp

        If GrigliaEvasioneArticoli.Rows(GrigliaEvasioneArticoli.CurrentRow.Index).Cells(0).FormattedValue = "" Then Exit Sub

        If e.ColumnIndex <> 9 Then GrigliaEvasioneArticoli.CurrentCell = GrigliaEvasioneArticoli(9, GrigliaEvasioneArticoli.CurrentRow.Index)

    End Sub

    Private Sub GrigliaEvasioneArticoli_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GrigliaEvasioneArticoli.KeyPress

    End Sub

    ''' <summary>
    ''' Derives the Dal/Al range from Anno and Mese as dd/mm/yyyy text: an empty year clears the
    ''' range and the month, a year alone covers the whole year, and a month covers its first to
    ''' last day.
    ''' </summary>
    Private Sub Anno_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Anno.SelectedIndexChanged

        Select Case Anno.Text
            Case "" 'Case dell'anno selezionato.
                Dal.Text = ""
                Al.Text = ""
                Mese.Text = ""
            Case Else
                If Mese.Text <> "" Then

                    Select Case Mese.Text

                        Case "Gennaio"  'Case del Mese selezionato.
                            Dal.Text = "01/01/" & Anno.Text
                            Al.Text = "31/01/" & Anno.Text

                        Case "Febbraio"
                            Dal.Text = "01/02/" & Anno.Text
                            ' February's last day comes from GiorniMese for the chosen year
                            ' instead of a fixed value.
                            Al.Text = GiorniMese(2, Anno.Text) & "/02/" & Anno.Text

                        Case "Marzo"
                            Dal.Text = "01/03/" & Anno.Text
                            Al.Text = "31/03/" & Anno.Text

                        Case "Aprile"
                            Dal.Text = "01/04/" & Anno.Text
                            Al.Text = "30/04/" & Anno.Text

                        Case "Maggio"
                            Dal.Text = "01/05/" & Anno.Text
                            Al.Text = "31/05/" & Anno.Text

                        Case "Giugno"
                            Dal.Text = "01/06/" & Anno.Text
                            Al.Text = "30/06/" & Anno.Text

                        Case "Luglio"
                            Dal.Text = "01/07/" & Anno.Text
                            Al.Text = "31/07/" & Anno.Text

                        Case "Agosto"
                            Dal.Text = "01/08/" & Anno.Text
                            Al.Text = "31/08/" & Anno.Text

                        Case "Settembre"
                            Dal.Text = "01/09/" & Anno.Text
                            Al.Text = "30/09/" & Anno.Text

                        Case "Ottobre"
                            Dal.Text = "01/10/" & Anno.Text
                            Al.Text = "31/10/" & Anno.Text

                        Case "Novembre"
                            Dal.Text = "01/11/" & Anno.Text
                            Al.Text = "30/11/" & Anno.Text

                        Case "Dicembre"
                            Dal.Text = "01/12/" & Anno.Text
                            Al.Text = "31/12/" & Anno.Text

                    End Select
                Else
                    Dal.Text = "01/01/" & Anno.Text
                    Al.Text = "31/12/" & Anno.Text
                End If

        End Select

        ' Skips the reload while CliccatoSuResetDate is True.
        If CliccatoSuResetDate = False Then Aggiorna()

    End Sub

    ''' <summary>
    ''' Opens the calendar on the current Dal value, then reloads the grid.
    ''' </summary>
    Private Sub Dal_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Dal.DoubleClick

        On Error Resume Next

        ' Pre-fills the calendar with the current text; an empty result leaves Dal unchanged.
        g_DataSelezionata = Dal.Text

        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then
            Dal.Text = g_DataSelezionata
        End If

        ' The grid reloads even when the date did not change; under Resume Next, errors in the
        ' reload are passed over too.
        Aggiorna()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same flow as Dal_DoubleClick, for the end date.
    ''' </summary>
    Private Sub Al_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Al.DoubleClick

        On Error Resume Next

        g_DataSelezionata = Al.Text

        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then
            Al.Text = g_DataSelezionata
        End If

        Aggiorna()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Builds the columns of GrigliaEvasioneArticoli as CaricaGriglia fills them: 0 document index,
    ''' 1 line index, 2 document, 3 customer/supplier, 4 item code, 5 description, 6 quantity and
    ''' unit, 7 open for suppliers (OF), 8 open for customers (OC), 9 quantity to deliver now (the
    ''' only editable one), 10 already delivered, 11 taxable amount.
    ''' </summary>
    Sub DimensionaGriglia()
        ' Headers and widths are matched by index; a width of 0 hides columns 0, 1 and 10, which
        ' still hold the document index, the line index and the delivered quantity.
        Dim Intestazioni() As String = {"Indice", "Riga", "Documento", "Cliente/Fornitore", "Codice", "Descrizione", "Q.tà", "Da evadere OF", "Da evadere OC", "Evadi", "Evasi", "Imponibile"}
        Dim Larghezze() As Integer = {0, 0, 220, 180, 110, 260, 80, 95, 95, 80, 0, 90}

        ' Rows can be cleared only after the grid is unbound, which is why DataSource is cleared
        ' first.
        GrigliaEvasioneArticoli.DataSource = Nothing
        GrigliaEvasioneArticoli.AllowUserToAddRows = False
        GrigliaEvasioneArticoli.Rows.Clear()
        GrigliaEvasioneArticoli.Columns.Clear()
        For c As Integer = 0 To Intestazioni.Length - 1
            Dim Colonna As New DataGridViewTextBoxColumn
            Colonna.HeaderText = Intestazioni(c)
            Colonna.Name = "Colonna" & c
            Colonna.SortMode = DataGridViewColumnSortMode.NotSortable
            ' Column 9 is the only column open to editing; CellEndEdit validates what is typed
            ' there.
            Colonna.ReadOnly = (c <> 9)
            If Larghezze(c) = 0 Then Colonna.Visible = False Else Colonna.Width = Larghezze(c)
            If c >= 6 Then Colonna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The currency format applies to the numeric taxable values of data rows; the subtotal
            ' rows hold strings already formatted with g_DecimaliValuta.
            If c = 11 Then Colonna.DefaultCellStyle.Format = g_FormatoValuta
            GrigliaEvasioneArticoli.Columns.Add(Colonna)
        Next
        GrigliaEvasioneArticoli.Columns(9).DefaultCellStyle.BackColor = Color.LightYellow
    End Sub

    ''' <summary>
    ''' Fills GrigliaTemp with the order lines still to deliver (supplier or customer quantity above
    ''' what was delivered), filtered as the form says, one document's lines together. Columns, as
    ''' CaricaGriglia reads them: 0 document index, 1 line index, 2 code, 3 type, 4 number, 5 series,
    ''' 6 date, 7 item code, 8 description, 9 unit, 10 quantity, 11 ordered to supplier, 12 ordered
    ''' for customer, 13 delivered, 14 customer code, 15 customer name, 16 warehouse, 17 taxable.
    ''' </summary>
    Sub CaricaGrigliaTEMP()
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader
        ' Array position c is matched to the article field Campo(c+1) in the subquery below.
        Dim Campi() As ComboBox = {Campo1, Campo2, Campo3, Campo4, Campo5}

        ' Base filter: article lines with a positive supplier or customer order and a delivered
        ' total that is null or below Qta.
        g_Comando = "Select TabellaRighe.IndiceDocumento, TabellaRighe.Indice, TabellaRighe.CodiceDocumento, TabellaRighe.TipoDocumento, TabellaRighe.NumeroDocumento, TabellaRighe.SerieDocumento, TabellaRighe.DataDocumento, " &
                    "TabellaRighe.Codice, TabellaRighe.Descrizione255, TabellaRighe.UM, TabellaRighe.Qta, TabellaRighe.OrdinaAFornitore, TabellaRighe.OrdinaPerCliente, TabellaRighe.TotaleEvasi, " &
                    "TabellaDocumenti.CodiceAnagrafica, TabellaDocumenti.RagioneSociale, TabellaRighe.CodiceMagazzino, TabellaRighe.Imponibile " &
                    "FROM TabellaRighe INNER JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaRighe.IndiceDocumento " &
                    "WHERE TabellaRighe.Articolo = 1 and (TabellaRighe.OrdinaAFornitore > 0 or TabellaRighe.OrdinaPerCliente > 0) " &
                    "and (TabellaRighe.TotaleEvasi is null or TabellaRighe.TotaleEvasi < TabellaRighe.Qta) "
        ' OleDb ignores parameter names and binds by position, so each value must be added right
        ' when its "?" is appended, in the same order.
        If CodiceDocumento.Text <> "" Then
            g_Comando &= " and TabellaRighe.CodiceDocumento = ? "
            Comando.Parameters.AddWithValue("@CodiceDocumento", CodiceDocumento.Text)
        End If
        If IsDateCris(Dal.Text) Then
            g_Comando &= " and TabellaRighe.DataDocumento >= ? "
            Comando.Parameters.AddWithValue("@Dal", DateValue(Dal.Text))
        End If
        If IsDateCris(Al.Text) Then
            g_Comando &= " and TabellaRighe.DataDocumento <= ? "
            Comando.Parameters.AddWithValue("@Al", DateValue(Al.Text))
        End If
        ' A customer/supplier index, when set, takes precedence over the code and the code filter
        ' is skipped.
        If Val(IndiceAnagrafica.Text) <> 0 Then
            g_Comando &= " and TabellaDocumenti.IndiceAnagrafica = ? "
            Comando.Parameters.AddWithValue("@IndiceAnagrafica", CInt(Val(IndiceAnagrafica.Text)))
        ElseIf CodiceAnagrafica.Text <> "" Then
            g_Comando &= " and TabellaDocumenti.CodiceAnagrafica = ? "
            Comando.Parameters.AddWithValue("@CodiceAnagrafica", CodiceAnagrafica.Text)
        End If
        If Codice.Text <> "" Then
            g_Comando &= " and TabellaRighe.Codice like ? "
            ' Wrapping in % matches the text anywhere in the code.
            Comando.Parameters.AddWithValue("@Codice", "%" & Codice.Text & "%")
        End If
        If Descrizione.Text <> "" Then
            g_Comando &= " and TabellaRighe.Descrizione255 like ? "
            Comando.Parameters.AddWithValue("@Descrizione", "%" & Descrizione.Text & "%")
        End If
        For c As Integer = 0 To 4
            If Campi(c).Text <> "" Then
                g_Comando &= " and TabellaRighe.Codice in (Select Codice from TabellaArticoli where Campo" & (c + 1) & " = ?) "
                Comando.Parameters.AddWithValue("@Campo" & (c + 1), Campi(c).Text)
            End If
        Next
        ' "Tutti" stands for no warehouse filter.
        If CodiceMagazzino.Text <> "" And CodiceMagazzino.Text <> "Tutti" Then
            g_Comando &= " and TabellaRighe.CodiceMagazzino = ? "
            Comando.Parameters.AddWithValue("@CodiceMagazzino", CodiceMagazzino.Text)
        End If
        If ComboRiferimentoDocumento.Text <> "" Then
            g_Comando &= " and TabellaDocumenti.ComboRiferimentoDocumento = ? "
            Comando.Parameters.AddWithValue("@ComboRiferimentoDocumento", ComboRiferimentoDocumento.Text)
        End If
        ' Sorting by date and then by document index keeps each document's lines together, which
        ' CaricaGriglia's group breaks rely on.
        g_Comando &= " ORDER BY TabellaRighe.DataDocumento, TabellaRighe.IndiceDocumento, TabellaRighe.Indice "

        ' The translation runs only after every clause has been appended.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

        GrigliaTemp.DataSource = Nothing
        GrigliaTemp.Rows.Clear()
        ' 18 columns, one for each selected field, in select order.
        GrigliaTemp.ColumnCount = 18

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        While Lettore.Read
            Dim Valori(17) As Object
            For c As Integer = 0 To 17
                ' DBNull becomes "" so that later reads of FormattedValue see text.
                If IsDBNull(Lettore(c)) Then Valori(c) = "" Else Valori(c) = Lettore(c)
            Next
            ' The date column is stored as a short date string.
            If IsDate(Valori(6)) Then Valori(6) = FormatDateTime(Valori(6), DateFormat.ShortDate)
            GrigliaTemp.Rows.Add(Valori)
        End While
        Lettore.Close()
        Comando.Dispose()
    End Sub

    ''' <summary>
    ''' Returns at once while NonFareSelectedIndexChangedMagazzini is set; otherwise it moves
    ''' CodiceMagazzino to the same index, then reloads using that warehouse code.
    ''' </summary>
    Private Sub Magazzino_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Magazzino.SelectedIndexChanged
        If NonFareSelectedIndexChangedMagazzini Then Exit Sub
        CodiceMagazzino.SelectedIndex = Magazzino.SelectedIndex
        Aggiorna()
    End Sub

End Class
