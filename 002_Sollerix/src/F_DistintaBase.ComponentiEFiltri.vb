' Keeps the component list of a composite article in a grid, loads it from and writes it back to
' TabellaDistintaBase, and shows the running total. Clicks on columns 6, 9, 10, 11, 12, 13 and 14
' of GrigliaComponenti edit, delete or move the current row. Each edit sets Modificato and most
' recompute the total. Saving runs in a fixed order: Cancella wipes the stored rows, each grid row
' is inserted with its position as Ordinamento, the price list may be updated, and the list is
' reloaded. The Campo1–Campo4 combos and the search fields are filters, and every change to them
' calls AggiornaGrigliaArticoli.
Partial Public Class F_DistintaBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the action from the column index of the current cell and always applies it to
    ''' CurrentRow. Cells 0–8 hold the row's data (cell 5 is the quantity, 7 the price, 8 the price
    ''' list), and cell 15 holds Ordinamento.
    ''' </summary>
    Private Sub GrigliaComponenti_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles GrigliaComponenti.MouseUp

        ' These hold a row's nine data cells while it is moved. They are read as FormattedValue,
        ' so the copy carries the displayed text rather than the underlying typed value. Cell 15
        ' is not copied; Salva_Click writes the row position as Ordinamento anyway.
        Dim PosizioneTMP As String
        Dim IndiceTMP As String
        Dim CodiceTMP As String
        Dim DescrizioneTMP As String
        Dim UMTMP As String
        Dim QtaTMP As String
        Dim QtaEccTMP As String
        Dim PrezzoTMP As String
        Dim ListinoTMP As String

        'Cancella riga
        If GrigliaComponenti.CurrentCellAddress.X = 12 Then     'Questo controllo funziona solo se nel Designer la colonna è "TextBox"
            ' Deleting needs no confirmation. The total is recomputed at once, so the label drops
            ' by that row's price × quantity.
            GrigliaComponenti.Rows.RemoveAt(GrigliaComponenti.CurrentRow.Index)
            Modificato = True
            CalcolaTotaleArticoloComposto()
        End If

        'Diminuisci quantità riga
        If GrigliaComponenti.CurrentCellAddress.X = 11 Then     'Questo controllo funziona solo se nel Designer la colonna è "TextBox"
            ' A quantity of 1 or less, or text that ConvertiInNumero reads as 0, removes the row
            ' instead of going to zero.
            If ConvertiInNumero(GrigliaComponenti.Rows(GrigliaComponenti.CurrentRow.Index).Cells(5).FormattedValue) > 1 Then
                ' For example, a quantity of "3" becomes 2. The stored value is a plain number,
                ' not one formatted with g_DecimaliQta as the quantity dialog does.
                GrigliaComponenti.Rows(GrigliaComponenti.CurrentRow.Index).Cells(5).Value = ConvertiInNumero(GrigliaComponenti.Rows(GrigliaComponenti.CurrentRow.Index).Cells(5).FormattedValue) - 1
            Else
                GrigliaComponenti.Rows.RemoveAt(GrigliaComponenti.CurrentRow.Index)
            End If
            CalcolaTotaleArticoloComposto()
            Modificato = True
        End If

        'Aumenta quantità riga
        If GrigliaComponenti.CurrentCellAddress.X = 10 Then     'Questo controllo funziona solo se nel Designer la colonna è "TextBox"
            ' For example, "2" becomes 3. The total is then recomputed from the new quantity.
            GrigliaComponenti.Rows(GrigliaComponenti.CurrentRow.Index).Cells(5).Value = ConvertiInNumero(GrigliaComponenti.Rows(GrigliaComponenti.CurrentRow.Index).Cells(5).FormattedValue) + 1
            CalcolaTotaleArticoloComposto()
            Modificato = True
        End If

        'Sposta riga su
        If GrigliaComponenti.CurrentCellAddress.X = 13 Then

            ' The move works by inserting a blank row and copying cells rather than swapping rows.
            ' With the selected row at 3, a blank goes in at 2, the old row 2 shifts to 3 and the
            ' selected row to 4. Row 4 is copied, removed, and written into the blank at 2, so the
            ' final order is 0, 1, selected, old 2.
            Dim RigaSelezionata As Integer = GrigliaComponenti.CurrentRow.Index

            ' Row 0 cannot move up. Modificato is still set below, even when nothing moved.
            If RigaSelezionata > 0 Then
                GrigliaComponenti.Rows.Insert(RigaSelezionata - 1, 1)
                PosizioneTMP = GrigliaComponenti.Rows(RigaSelezionata + 1).Cells(0).FormattedValue
                IndiceTMP = GrigliaComponenti.Rows(RigaSelezionata + 1).Cells(1).FormattedValue
                CodiceTMP = GrigliaComponenti.Rows(RigaSelezionata + 1).Cells(2).FormattedValue
                DescrizioneTMP = GrigliaComponenti.Rows(RigaSelezionata + 1).Cells(3).FormattedValue
                UMTMP = GrigliaComponenti.Rows(RigaSelezionata + 1).Cells(4).FormattedValue
                QtaTMP = GrigliaComponenti.Rows(RigaSelezionata + 1).Cells(5).FormattedValue
                QtaEccTMP = GrigliaComponenti.Rows(RigaSelezionata + 1).Cells(6).FormattedValue
                PrezzoTMP = GrigliaComponenti.Rows(RigaSelezionata + 1).Cells(7).FormattedValue
                ListinoTMP = GrigliaComponenti.Rows(RigaSelezionata + 1).Cells(8).FormattedValue
                GrigliaComponenti.Rows.RemoveAt(RigaSelezionata + 1)
                'ESEGUE IL TRASFERIMENTO
                GrigliaComponenti.Rows(RigaSelezionata - 1).Cells(0).Value = PosizioneTMP
                GrigliaComponenti.Rows(RigaSelezionata - 1).Cells(1).Value = IndiceTMP
                GrigliaComponenti.Rows(RigaSelezionata - 1).Cells(2).Value = CodiceTMP
                GrigliaComponenti.Rows(RigaSelezionata - 1).Cells(3).Value = DescrizioneTMP
                GrigliaComponenti.Rows(RigaSelezionata - 1).Cells(4).Value = UMTMP
                GrigliaComponenti.Rows(RigaSelezionata - 1).Cells(5).Value = QtaTMP
                GrigliaComponenti.Rows(RigaSelezionata - 1).Cells(6).Value = QtaEccTMP
                GrigliaComponenti.Rows(RigaSelezionata - 1).Cells(7).Value = PrezzoTMP
                GrigliaComponenti.Rows(RigaSelezionata - 1).Cells(8).Value = ListinoTMP
            End If

            Modificato = True

        End If

        'Sposta riga giu
        If GrigliaComponenti.CurrentCellAddress.X = 14 Then

            ' With the selected row at 3, a blank goes in at 3, so the selected row shifts to 4
            ' and the row below it to 5. Row 5 is copied into the blank and removed. The row below
            ' therefore ends above the selected one, which has the effect of moving the selected
            ' row down.
            Dim RigaSelezionata As Integer = GrigliaComponenti.CurrentRow.Index

            ' The last index cannot move down. The total is not recomputed here because moving a
            ' row does not change it.
            If RigaSelezionata < (GrigliaComponenti.RowCount - 1) Then
                GrigliaComponenti.Rows.Insert(RigaSelezionata, 1)
                PosizioneTMP = GrigliaComponenti.Rows(RigaSelezionata + 2).Cells(0).FormattedValue
                IndiceTMP = GrigliaComponenti.Rows(RigaSelezionata + 2).Cells(1).FormattedValue
                CodiceTMP = GrigliaComponenti.Rows(RigaSelezionata + 2).Cells(2).FormattedValue
                DescrizioneTMP = GrigliaComponenti.Rows(RigaSelezionata + 2).Cells(3).FormattedValue
                UMTMP = GrigliaComponenti.Rows(RigaSelezionata + 2).Cells(4).FormattedValue
                QtaTMP = GrigliaComponenti.Rows(RigaSelezionata + 2).Cells(5).FormattedValue
                QtaEccTMP = GrigliaComponenti.Rows(RigaSelezionata + 2).Cells(6).FormattedValue
                PrezzoTMP = GrigliaComponenti.Rows(RigaSelezionata + 2).Cells(7).FormattedValue
                ListinoTMP = GrigliaComponenti.Rows(RigaSelezionata + 2).Cells(8).FormattedValue
                GrigliaComponenti.Rows.RemoveAt(RigaSelezionata + 2)
                'ESEGUE IL TRASFERIMENTO
                GrigliaComponenti.Rows(RigaSelezionata).Cells(0).Value = PosizioneTMP
                GrigliaComponenti.Rows(RigaSelezionata).Cells(1).Value = IndiceTMP
                GrigliaComponenti.Rows(RigaSelezionata).Cells(2).Value = CodiceTMP
                GrigliaComponenti.Rows(RigaSelezionata).Cells(3).Value = DescrizioneTMP
                GrigliaComponenti.Rows(RigaSelezionata).Cells(4).Value = UMTMP
                GrigliaComponenti.Rows(RigaSelezionata).Cells(5).Value = QtaTMP
                GrigliaComponenti.Rows(RigaSelezionata).Cells(6).Value = QtaEccTMP
                GrigliaComponenti.Rows(RigaSelezionata).Cells(7).Value = PrezzoTMP
                GrigliaComponenti.Rows(RigaSelezionata).Cells(8).Value = ListinoTMP
            End If

            Modificato = True

        End If

        'Modifica prezzo riga
        If GrigliaComponenti.CurrentCellAddress.X = 9 Then

            ' F_Password serves as a general input dialog, with the masking checkbox off so the
            ' typed number is visible. The current price is offered as the default value.
            Dim RigaSelezionata As Integer = GrigliaComponenti.CurrentRow.Index

            F_Password.Titolo.Text = "Inserire il prezzo del componente:"
            F_Password.ValoreProposto.Text = CStr(GrigliaComponenti.Rows.Item(RigaSelezionata).Cells(7).FormattedValue) 'Prezzo
            F_Password.AbilitaPasswordChar.Checked = False
            Call F_Password.ShowDialog()
            'Aggiorna il documento
            If Not g_PasswordValore = "" Then
                ' FormatNumber rounds to g_DecimaliPrezzo decimals. For example, "12.345" with 2
                ' decimals shows as 12.35 in the current culture's format.
                GrigliaComponenti.Rows(RigaSelezionata).Cells(7).Value = FormatNumber(g_PasswordValore, g_DecimaliPrezzo)
            End If
            CalcolaTotaleArticoloComposto()
            Modificato = True

        End If

        'Modifica quantità riga
        If GrigliaComponenti.CurrentCellAddress.X = 6 Then

            ' A click on column 6 edits the quantity held in cell 5, using the same dialog flow as
            ' the price edit.
            Dim RigaSelezionata As Integer = GrigliaComponenti.CurrentRow.Index

            F_Password.Titolo.Text = "Inserire la quantità del componente:"
            F_Password.ValoreProposto.Text = CStr(GrigliaComponenti.Rows.Item(RigaSelezionata).Cells(5).FormattedValue) 'Quantità
            F_Password.AbilitaPasswordChar.Checked = False
            Call F_Password.ShowDialog()
            'Aggiorna il documento
            If Not g_PasswordValore = "" Then
                ' The quantity is rounded to g_DecimaliQta decimals before it is stored.
                GrigliaComponenti.Rows(RigaSelezionata).Cells(5).Value = FormatNumber(g_PasswordValore, g_DecimaliQta)
            End If
            CalcolaTotaleArticoloComposto()
            Modificato = True

        End If

        ' Removes the highlight left by the click, so the next MouseUp again depends only on the
        ' current cell.
        GrigliaComponenti.ClearSelection()

    End Sub

    ''' <summary>
    ''' Loads the stored components of the article in IndiceArticoloTMP in their saved order, then
    ''' refreshes the total.
    ''' </summary>
    Sub CaricaComponenti()

        Dim DtrComponenti As OleDb.OleDbDataReader
        Dim CmmComponenti As New OleDb.OleDbCommand

        ' Val turns the text index into a number, for example "42" into 42 and non-numeric text
        ' into 0. ORDER BY Ordinamento restores the order that Salva_Click wrote.
        g_Comando = "Select * from TabellaDistintaBase where IndiceArticoloComposto = " & Val(IndiceArticoloTMP) & " ORDER BY Ordinamento "

        CmmComponenti.CommandText = g_Comando
        CmmComponenti.Connection = ConnessioneDB
        DtrComponenti = CmmComponenti.ExecuteReader()
        ' The grid is emptied only when the query returns rows. With no rows, the grid keeps
        ' whatever it held.
        If DtrComponenti.HasRows = True Then
            GrigliaComponenti.Visible = False
            ' DataSource is cleared before RowCount is set, because a data-bound DataGridView does
            ' not allow its RowCount to be set. The grid stays hidden while it is filled to avoid
            ' repainting on every row.
            GrigliaComponenti.DataSource = Nothing
            GrigliaComponenti.RowCount = 0
            GrigliaComponenti.Refresh()
            Do While (DtrComponenti.Read <> False)
                ' Each record is appended as a new last row. Cells 0 and 6 are left empty and
                ' filled only by the row-move copy.
                GrigliaComponenti.Rows.Add(1)
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(1).Value = DtrComponenti.Item("IndiceArticolo")
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(2).Value = DtrComponenti.Item("CodiceArticolo")
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(3).Value = DtrComponenti.Item("DescrizioneArticolo")
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(4).Value = DtrComponenti.Item("UMArticolo")
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(5).Value = DtrComponenti.Item("QuantitaArticolo")
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(7).Value = DtrComponenti.Item("PrezzoArticolo")
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(8).Value = DtrComponenti.Item("Listino")
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(15).Value = DtrComponenti.Item("Ordinamento")
                ' The checkbox covers the whole list, so each record overwrites it and the last
                ' record read decides its state. A DBNull value counts as unchecked.
                If Not IsDBNull(DtrComponenti.Item("NascondiCodiceEDescrizioneKIT")) Then
                    NascondiCodiceEDescrizioneKIT.Checked = Converti10(DtrComponenti.Item("NascondiCodiceEDescrizioneKIT"))
                Else
                    NascondiCodiceEDescrizioneKIT.Checked = False
                End If
            Loop
            GrigliaComponenti.Visible = True
        End If
        DtrComponenti.Close()

        ' The total is recomputed even when no rows were found, so the label always matches the
        ' grid.
        CalcolaTotaleArticoloComposto()

        GrigliaComponenti.ClearSelection()

    End Sub

    ''' <summary>
    ''' Calcola il totale dei componenti dell'articolo in corso
    ''' </summary>
    ''' <remarks>Questa procedura non ha parametri in ingresso ma usa quelli visibili nel documento</remarks>
    Sub CalcolaTotaleArticoloComposto()

        ' Despite its name, TotaleRiga accumulates the grand total across all rows.
        Dim TotaleRiga As Double
        Dim ContatoreWizard As Integer

        For ContatoreWizard = 0 To (GrigliaComponenti.RowCount - 1)
            ' Each row adds price (cell 7) × quantity (cell 5). For example, rows of 2 × 10.50 and
            ' 3 × 1.00 give 24.00. An empty grid gives 0.
            TotaleRiga = TotaleRiga + ConvertiInNumero(GrigliaComponenti.Rows(ContatoreWizard).Cells(7).FormattedValue) * ConvertiInNumero(GrigliaComponenti.Rows(ContatoreWizard).Cells(5).FormattedValue)
        Next

        'Esegue il calcolo
        TotaleDistinta.Text = FormatNumber(TotaleRiga, g_DecimaliValuta) & " €"

    End Sub

    ''' <summary>
    ''' Carica il primo campo nella combo box
    ''' </summary>
    ''' <remarks>Questa procedura non ha parametri in ingresso</remarks>
    Sub CaricaCampo1()

        ' With On Error GoTo FineCaricamento, a failing connection or reader jumps to the end
        ' without any message. The combo can then stay empty or partly filled.
        On Error GoTo FineCaricamento

        ' Refills Campo1 with each distinct non-empty value of that column in TabellaArticoli, in
        ' alphabetical order, using GROUP BY to drop duplicates.
        Dim SalvaCampoCorrsTMP As String
        Dim DtrCampoCorrs As OleDb.OleDbDataReader
        Dim CmmCampoCorrs As New OleDb.OleDbCommand

        ' The typed or selected filter text is saved before Items.Clear and put back afterwards,
        ' so the active filter survives the refill.
        SalvaCampoCorrsTMP = Campo1.Text
        Campo1.Text = ""
        Campo1.Items.Clear()
        Campo1.Text = SalvaCampoCorrsTMP

        g_Comando = "Select Campo1 FROM TabellaArticoli WHERE Campo1 <> '' group by Campo1 order by Campo1 "
        CmmCampoCorrs.CommandText = g_Comando
        CmmCampoCorrs.Connection = ConnessioneDB
        DtrCampoCorrs = CmmCampoCorrs.ExecuteReader()
        If DtrCampoCorrs.HasRows = True Then
            Do While (DtrCampoCorrs.Read <> False)
                Call Campo1.Items.Add(DtrCampoCorrs.Item("Campo1"))
            Loop
        End If
FineCaricamento:
        ' The check is needed because the reader is still Nothing if the jump happens before
        ' ExecuteReader returns.
        If DtrCampoCorrs IsNot Nothing Then DtrCampoCorrs.Close()

        ' Switches off the error handler so later errors in the caller are not redirected here.
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Carica il secondo campo nella combo box
    ''' </summary>
    ''' <remarks>Questa procedura non ha parametri in ingresso</remarks>
    Sub CaricaCampo2()

        ' Uses the same steps as CaricaCampo1, applied to Campo2 and its column, including the
        ' silent jump to FineCaricamento on error.
        On Error GoTo FineCaricamento

        Dim SalvaCampoCorrsTMP As String
        Dim DtrCampoCorrs As OleDb.OleDbDataReader
        Dim CmmCampoCorrs As New OleDb.OleDbCommand

        SalvaCampoCorrsTMP = Campo2.Text
        Campo2.Text = ""
        Campo2.Items.Clear()
        Campo2.Text = SalvaCampoCorrsTMP

        g_Comando = "Select Campo2 FROM TabellaArticoli WHERE Campo2 <> '' group by Campo2 order by Campo2 "
        CmmCampoCorrs.CommandText = g_Comando
        CmmCampoCorrs.Connection = ConnessioneDB
        DtrCampoCorrs = CmmCampoCorrs.ExecuteReader()
        If DtrCampoCorrs.HasRows = True Then
            Do While (DtrCampoCorrs.Read <> False)
                Call Campo2.Items.Add(DtrCampoCorrs.Item("Campo2"))
            Loop
        End If
FineCaricamento:
        If DtrCampoCorrs IsNot Nothing Then DtrCampoCorrs.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Carica il terzo campo nella combo box
    ''' </summary>
    ''' <remarks>Questa procedura non ha parametri in ingresso</remarks>
    Sub CaricaCampo3()

        ' Uses the same steps as CaricaCampo1, applied to Campo3 and its column.
        On Error GoTo FineCaricamento

        Dim SalvaCampoCorrsTMP As String
        Dim DtrCampoCorrs As OleDb.OleDbDataReader
        Dim CmmCampoCorrs As New OleDb.OleDbCommand

        SalvaCampoCorrsTMP = Campo3.Text
        Campo3.Text = ""
        Campo3.Items.Clear()
        Campo3.Text = SalvaCampoCorrsTMP

        g_Comando = "Select Campo3 FROM TabellaArticoli WHERE Campo3 <> '' group by Campo3 order by Campo3 "
        CmmCampoCorrs.CommandText = g_Comando
        CmmCampoCorrs.Connection = ConnessioneDB
        DtrCampoCorrs = CmmCampoCorrs.ExecuteReader()
        If DtrCampoCorrs.HasRows = True Then
            Do While (DtrCampoCorrs.Read <> False)
                Call Campo3.Items.Add(DtrCampoCorrs.Item("Campo3"))
            Loop
        End If
FineCaricamento:
        If DtrCampoCorrs IsNot Nothing Then DtrCampoCorrs.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Carica il quarto campo nella combo box
    ''' </summary>
    ''' <remarks>Questa procedura non ha parametri in ingresso</remarks>
    Sub CaricaCampo4()

        ' Uses the same steps as CaricaCampo1, applied to Campo4 and its column.
        On Error GoTo FineCaricamento

        Dim SalvaCampoCorrsTMP As String
        Dim DtrCampoCorrs As OleDb.OleDbDataReader
        Dim CmmCampoCorrs As New OleDb.OleDbCommand

        SalvaCampoCorrsTMP = Campo4.Text
        Campo4.Text = ""
        Campo4.Items.Clear()
        Campo4.Text = SalvaCampoCorrsTMP

        g_Comando = "Select Campo4 FROM TabellaArticoli WHERE Campo4 <> '' group by Campo4 order by Campo4 "
        CmmCampoCorrs.CommandText = g_Comando
        CmmCampoCorrs.Connection = ConnessioneDB
        DtrCampoCorrs = CmmCampoCorrs.ExecuteReader()
        If DtrCampoCorrs.HasRows = True Then
            Do While (DtrCampoCorrs.Read <> False)
                Call Campo4.Items.Add(DtrCampoCorrs.Item("Campo4"))
            Loop
        End If
FineCaricamento:
        If DtrCampoCorrs IsNot Nothing Then DtrCampoCorrs.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Only Backspace and Delete act: they clear the filter and refresh the article grid. Every
    ''' other key is marked handled, so the combo text can only change by picking an item.
    ''' </summary>
    Private Sub Campo1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo1.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo1.Text = ""
            Call AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Marking KeyDown as handled does not stop the KeyPress that follows, so typed characters are
    ''' swallowed here as well.
    ''' </summary>
    Private Sub Campo1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo1.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Applies the same key rules as Campo1 to Campo2.
    ''' </summary>
    Private Sub Campo2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo2.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo2.Text = ""
            Call AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub Campo2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo2.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Applies the same key rules as Campo1 to Campo3.
    ''' </summary>
    Private Sub Campo3_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo3.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo3.Text = ""
            Call AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub Campo3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo3.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Applies the same key rules as Campo1 to Campo4.
    ''' </summary>
    Private Sub Campo4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo4.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo4.Text = ""
            Call AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub Campo4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo4.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Picking a value in any of the four combos reapplies all filters at once through
    ''' AggiornaGrigliaArticoli.
    ''' </summary>
    Private Sub Campo1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo1.SelectedIndexChanged
        Call AggiornaGrigliaArticoli()
    End Sub

    Private Sub Campo2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo2.SelectedIndexChanged
        Call AggiornaGrigliaArticoli()
    End Sub

    Private Sub Campo3_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo3.SelectedIndexChanged
        Call AggiornaGrigliaArticoli()
    End Sub

    Private Sub Campo4_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo4.SelectedIndexChanged
        Call AggiornaGrigliaArticoli()
    End Sub

    ''' <summary>
    ''' Clears only the two text search fields. The four combo filters keep their values.
    ''' </summary>
    Private Sub ResetCampi_Click(sender As System.Object, e As System.EventArgs) Handles ResetCampi.Click
        CodiceRic.Text = ""
        DescrizioneRic.Text = ""
        Call AggiornaGrigliaArticoli()
    End Sub

    ''' <summary>
    ''' Runs on every key release, including arrow and shift keys, so the article grid is requeried
    ''' even when the text did not change.
    ''' </summary>
    Private Sub CodiceRic_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CodiceRic.KeyUp
        Call AggiornaGrigliaArticoli()
    End Sub

    Private Sub DescrizioneRic_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DescrizioneRic.KeyUp
        Call AggiornaGrigliaArticoli()
    End Sub

    Private Sub CercaIniziali_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CercaIniziali.MouseUp
        Call AggiornaGrigliaArticoli()
    End Sub

    Private Sub CercaInQualunqueParte_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CercaInQualunqueParte.MouseUp
        Call AggiornaGrigliaArticoli()
    End Sub

    Private Sub Crescente_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Call AggiornaGrigliaArticoli()
    End Sub

    Private Sub Decrescente_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Call AggiornaGrigliaArticoli()
    End Sub

    ''' <summary>
    ''' The chosen ordering is stored with ScriviVarString under "F_DistintaBase_Ordinamento" before
    ''' the grid is refreshed with it.
    ''' </summary>
    Private Sub Ordinamento_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Ordinamento.SelectedIndexChanged
        Call ScriviVarString("F_DistintaBase_Ordinamento", Ordinamento.Text)
        Call AggiornaGrigliaArticoli()
    End Sub


    ''' <summary>
    ''' Cancella la distinta base dal database
    ''' </summary>
    Sub Cancella()

        ' Deletes every component row of the article in IndiceArticoloTMP. Salva_Click calls it
        ' before inserting, so a save replaces the whole stored list rather than merging with it.
        Dim CmmCancellaDistinta As New OleDb.OleDbCommand

        g_Comando = "DELETE from TabellaDistintaBase where IndiceArticoloComposto = " & Val(IndiceArticoloTMP) & " "

        CmmCancellaDistinta.CommandText = g_Comando
        CmmCancellaDistinta.Connection = ConnessioneDB
        CmmCancellaDistinta.ExecuteNonQuery()
        CmmCancellaDistinta.Dispose()

    End Sub


    Private Sub CancellaDistinta_Click(sender As System.Object, e As System.EventArgs) Handles CancellaDistinta.Click

        ' Answering No leaves both the database and the grid untouched.
        If MsgBox("Cancellare la distinta base?", vbQuestion + vbYesNo) = vbNo Then Exit Sub

        Call Cancella()

        ' The log entry uses the article label as shown on the form.
        If g_DisabilitaLogOperazioni = False Then
            Call ScriviLog(g_Utente, My.Computer.Name, Now, "Cancellazione distinte base articolo: " & LabelArticolo.Text, False)
        End If

        'Pulisce la lista degli articoli componenti
        GrigliaComponenti.DataSource = Nothing
        ' The grid is unbound and emptied the same way CaricaComponenti does it, and the total
        ' then drops to 0. Modificato is not changed here.
        GrigliaComponenti.RowCount = 0
        GrigliaComponenti.Refresh()
        CalcolaTotaleArticoloComposto()

        F_MsgBox.ShowDialog()

    End Sub


    Private Sub Salva_Click(sender As System.Object, e As System.EventArgs) Handles SalvaDistinta.Click

        Dim CmmSalva As New OleDb.OleDbCommand
        Dim CmmSalvaComponente As New OleDb.OleDbCommand
        Dim RowCounter As Integer

        ' An empty list asks for confirmation with No as the default button. Saving it still
        ' deletes the stored rows and inserts none.
        If GrigliaComponenti.RowCount < 1 Then
            If MsgBox("Attenzione, non è stato associato alcun componente all'articolo, continuare ugualmente?", vbQuestion + vbYesNo + vbDefaultButton2) = vbNo Then Exit Sub
        End If
        ' When NonVisualizzareMsgboxQuestion is set, the save confirmation is skipped.
        If Not NonVisualizzareMsgboxQuestion Then
            If MsgBox("Salvare la distinta base?", vbQuestion + vbYesNo) = vbNo Then Exit Sub
        End If

        Call Cancella()

        ' Stores the two combo choices on the composite article itself. ConvertiInStringa is
        ' applied to each text before it is wrapped in quotes.
        g_Comando = "UPDATE TabellaArticoli SET "

        g_Comando = g_Comando & "TipologiaPrezziDistinta = '" & ConvertiInStringa(TipologiaPrezziDistinta.Text) & "', "
        g_Comando = g_Comando & "ListinoDaAggiornareDaDistinta = '" & ConvertiInStringa(ListinoDaAggiornare.Text) & "' "
        g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceArticoloTMP) & " "

        CmmSalva.CommandText = g_Comando
        CmmSalva.Connection = ConnessioneDB
        CmmSalva.ExecuteNonQuery()
        CmmSalva.Dispose()

        For RowCounter = 0 To (GrigliaComponenti.RowCount - 1)

            g_Comando = "INSERT INTO TabellaDistintaBase (IndiceArticoloComposto, CodiceArticoloComposto, DescrizioneArticoloComposto, IndiceArticolo, CodiceArticolo, DescrizioneArticolo, UMArticolo, QuantitaArticolo, PrezzoArticolo, Ordinamento, NascondiCodiceEDescrizioneKIT, Listino) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(IndiceArticoloTMP) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceArticoloTMP) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(DescrizioneArticoloTMP) & "', "

            ' The component index is read with Val, so an empty cell is saved as 0.
            g_Comando = g_Comando & "" & Val(GrigliaComponenti.Rows(RowCounter).Cells(1).FormattedValue) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(RowCounter).Cells(2).FormattedValue) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(RowCounter).Cells(3).FormattedValue) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(RowCounter).Cells(4).FormattedValue) & "', "
            ' Str always writes a period as the decimal separator, whatever the culture. For
            ' example, a quantity shown as "2,5" is written as " 2.5".
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(GrigliaComponenti.Rows(RowCounter).Cells(5).FormattedValue)) & ", "
            ' A price of 0, or one that ConvertiInNumero reads as 0, is stored as NULL rather than
            ' 0.
            If ConvertiInNumero(GrigliaComponenti.Rows(RowCounter).Cells(7).FormattedValue) = 0 Then
                g_Comando = g_Comando & "NULL, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(GrigliaComponenti.Rows(RowCounter).Cells(7).FormattedValue)) & ", "
            End If
            ' The loop counter becomes Ordinamento, so the stored order runs from 0 to n−1 in grid
            ' order. This is the order CaricaComponenti sorts by.
            g_Comando = g_Comando & "" & RowCounter & ", "
            ' GetHashCode on a Boolean gives 1 for True and 0 for False. The same checkbox value
            ' is written on every row.
            g_Comando = g_Comando & "" & NascondiCodiceEDescrizioneKIT.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(RowCounter).Cells(8).FormattedValue) & "' "
            g_Comando = g_Comando & ")"

            CmmSalvaComponente.CommandText = g_Comando
            CmmSalvaComponente.Connection = ConnessioneDB
            CmmSalvaComponente.ExecuteNonQuery()
            CmmSalvaComponente.Dispose()

        Next

        ' Only articles whose Tipologia is not "ArticoloCompostoKit" have the total copied into a
        ' price list.
        If Not TrovaDatiArticolo(CodiceArticoloTMP, "Tipologia") = "ArticoloCompostoKit" Then
            Call ImpostaPrezzoDistintaInListino()
        End If

        If g_DisabilitaLogOperazioni = False Then
            Call ScriviLog(g_Utente, My.Computer.Name, Now, "Salvataggio distinte base articolo: " & LabelArticolo.Text, False)
        End If

        ' Reloading from the database makes the grid show what was actually stored. Modificato
        ' goes back to False here.
        Call AggiornaGrigliaComponenti()
        Call CaricaComponenti()
        ' Modificato is cleared only after the reload, because CaricaComponenti does not touch it.
        Modificato = False
        RegistrazioneCompletata = True
        F_MsgBox.ShowDialog()

    End Sub

    ''' <summary>
    ''' Writes the total of the bill of materials into the price list chosen in ListinoDaAggiornare
    ''' ("Imposta come: X"), as FunzioniGenerali.AggiornaPrezzoArticoloComposto does; "« Cancella
    ''' Prezzi Articolo »" empties the item's prices, and an empty choice leaves them alone.
    ''' </summary>
    Sub ImpostaPrezzoDistintaInListino()

        ' Sums price × quantity from the grid as it stands when called, with the same formula as
        ' CalcolaTotaleArticoloComposto. For example, 2 × 10.50 + 3 × 1.00 gives 24.
        Dim Totale As Double = 0
        Dim Listino As String = ""

        For Riga As Integer = 0 To GrigliaComponenti.RowCount - 1
            Totale = Totale + ConvertiInNumero(GrigliaComponenti.Rows(Riga).Cells(7).FormattedValue) * ConvertiInNumero(GrigliaComponenti.Rows(Riga).Cells(5).FormattedValue)
        Next

        ' Maps the combo text to a price list name. For example, "Imposta come: Vendita 2" becomes
        ' "Vendita2".
        Select Case ListinoDaAggiornare.Text
            Case "Imposta come: Acquisto" : Listino = "Acquisto"
            Case "Imposta come: Vendita 1" : Listino = "Vendita1"
            Case "Imposta come: Vendita 2" : Listino = "Vendita2"
            Case "Imposta come: Vendita 3" : Listino = "Vendita3"
            Case "Imposta come: Vendita 4" : Listino = "Vendita4"
            Case "Imposta come: Vendita 5" : Listino = "Vendita5"
            Case "« Cancella Prezzi Articolo »"
                Dim Comando As New OleDb.OleDbCommand
                ' Sets every purchase and sales price, with and without VAT, to null for the
                ' article. The match is on Codice, while the other statements here match on the
                ' index.
                Comando.CommandText = "UPDATE TabellaArticoli SET PrezzoAcquisto = null, PrezzoVendita1 = null, PrezzoVendita2 = null, PrezzoVendita3 = null, PrezzoVendita4 = null, PrezzoVendita5 = null, " &
                    "PrezzoAcquistoIvaInclusa = null, PrezzoVendita1IvaInclusa = null, PrezzoVendita2IvaInclusa = null, PrezzoVendita3IvaInclusa = null, PrezzoVendita4IvaInclusa = null, PrezzoVendita5IvaInclusa = null WHERE Codice = ?"
                ' OleDb binds "?" placeholders by position, so the parameter name is not used for
                ' matching.
                Comando.Parameters.AddWithValue("Codice", CodiceArticoloTMP)
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
                Exit Sub
            ' Any other text, including an empty combo, leaves the article's prices unchanged.
            Case Else
                Exit Sub
        End Select

        ' Passes the article code, the chosen list and the total, along with the VAT value looked
        ' up from the article's CodiceIva.
        AggiornaPrezziArticolo(CodiceArticoloTMP, Listino, Totale, "", 0, 0, TrovaValoreCodiceIva(TrovaDatiArticolo(CodiceArticoloTMP, "CodiceIva")), False, "")

    End Sub

End Class
