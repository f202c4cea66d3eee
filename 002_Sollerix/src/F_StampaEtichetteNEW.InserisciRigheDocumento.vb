' Copies the rows of the document grid Griglia into the label grid GrigliaEtichette, giving one
' label row for each source row whose description cell is not blank. For each of the five label
' lines, the field picked in the matching TipoColonnaRiga control decides which source column
' fills that label cell. The sixth cell always takes source column 9, and the seventh holds the
' barcode text picked through TipoColonnaBarcode. Prices and totals are reformatted with the
' global decimal settings. A label row that ends up with no line or barcode text is removed again,
' and focus then moves to the label grid's last row.
Partial Public Class F_StampaEtichetteNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends to whatever GrigliaEtichette already holds and never clears it, so calling this
    ''' twice duplicates the labels. Every source cell is read through FormattedValue, so label
    ''' cells get the text the user sees rather than the underlying value.
    ''' </summary>
    Sub InserisciRigheDocumento()

        'ricopio le righe nella griglia di stampa
        For i = 0 To Griglia.RowCount - 1
            ' Source column 1 is the description; a row whose description is empty or only spaces
            ' produces no label at all, even if its code or other cells are filled.
            If Not Trim(Griglia.Rows(i).Cells(1).FormattedValue) = "" Then
                ' Every later access uses index RowCount - 2 rather than RowCount - 1. This relies
                ' on the grid keeping its trailing new-row placeholder as the last row, so the row
                ' just added sits one place above it.
                GrigliaEtichette.Rows.Add()
                'Riga 1
                Select Case TipoColonnaRiga1.Text
                    ' Source column layout used by all five blocks: 0 code, 1 description, 2 unit,
                    ' 3 price, 4 total, 5 VAT code, 6 article identifier, 7 lot, 8 lot expiry, 9
                    ' the sixth label cell. A choice matching no case leaves the label cell empty.
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(0).FormattedValue
                    Case "Descrizione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "UM"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "CodiceIVA"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(5).FormattedValue
                    Case "Prezzo"
                        ' The price text is turned into a number and rounded to g_DecimaliPrezzo
                        ' decimals; for example, with 2 decimals a value of 3.5 shows as 3.50.
                        ' TriState.UseDefault leaves leading zero, parentheses for negatives and
                        ' digit grouping to the regional settings.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(FunzioniGenerali.ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(3).FormattedValue), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "Totale"
                        ' Totals use g_DecimaliValuta instead of the price decimals, so a price
                        ' and a total from the same row can show a different number of decimals.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(FunzioniGenerali.ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "Lotto"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(7).FormattedValue
                    Case "ScadenzaLotto"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(8).FormattedValue
                    ' The identifier case compares against a global variable, not a literal.
                    ' Select Case stops at the first match, so if that variable ever equals one of
                    ' the fixed names above, the fixed case wins and column 6 is never used.
                    Case g_NomeCodiceIdentificativoArticolo
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(6).FormattedValue
                End Select
                'Riga 2
                Select Case TipoColonnaRiga2.Text
                    ' The second label line repeats the same mapping into label cell 1; a change
                    ' to the column layout must be made in all five blocks.
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(0).FormattedValue
                    Case "Descrizione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "UM"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "CodiceIVA"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(5).FormattedValue
                    Case "Prezzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(FunzioniGenerali.ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(3).FormattedValue), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "Totale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(FunzioniGenerali.ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "Lotto"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(7).FormattedValue
                    Case "ScadenzaLotto"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(8).FormattedValue
                    Case g_NomeCodiceIdentificativoArticolo
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(6).FormattedValue
                End Select
                'Riga 3
                Select Case TipoColonnaRiga3.Text
                    ' Label cell 2 for the third line, with the same source columns and formatting
                    ' as the blocks above.
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(0).FormattedValue
                    Case "Descrizione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "UM"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "CodiceIVA"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(5).FormattedValue
                    Case "Prezzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(FunzioniGenerali.ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(3).FormattedValue), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "Totale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(FunzioniGenerali.ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "Lotto"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(7).FormattedValue
                    Case "ScadenzaLotto"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(8).FormattedValue
                    Case g_NomeCodiceIdentificativoArticolo
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(6).FormattedValue
                End Select
                'Riga 4
                Select Case TipoColonnaRiga4.Text
                    ' Label cell 3 for the fourth line; the same field may be chosen for several
                    ' lines, in which case it is simply copied more than once.
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(0).FormattedValue
                    Case "Descrizione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "UM"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "CodiceIVA"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(5).FormattedValue
                    Case "Prezzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(FunzioniGenerali.ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(3).FormattedValue), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "Totale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(FunzioniGenerali.ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "Lotto"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(7).FormattedValue
                    Case "ScadenzaLotto"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(8).FormattedValue
                    Case g_NomeCodiceIdentificativoArticolo
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(6).FormattedValue
                End Select
                'Riga 5
                Select Case TipoColonnaRiga5.Text
                    ' Label cell 4 for the fifth and last selectable line; after this block, cell
                    ' 5 is filled from source column 9 no matter what the user chose.
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(0).FormattedValue
                    Case "Descrizione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "UM"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "CodiceIVA"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(5).FormattedValue
                    Case "Prezzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(FunzioniGenerali.ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(3).FormattedValue), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "Totale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(FunzioniGenerali.ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "Lotto"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(7).FormattedValue
                    Case "ScadenzaLotto"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(8).FormattedValue
                    Case g_NomeCodiceIdentificativoArticolo
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(6).FormattedValue
                End Select
                'Riga 6
                GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(5).Value = Griglia.Rows(i).Cells(9).FormattedValue
                'Riga Barcode
                If TipoColonnaBarcode.Text = g_NomeCodiceIdentificativoArticolo Then GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(6).Value = Griglia.Rows(i).Cells(6).FormattedValue
                ' The two barcode tests are independent Ifs, not an ElseIf chain. If the
                ' identifier name were "Barcode", the lookup by article code (source column 0)
                ' would overwrite the identifier just written. Any other choice leaves cell 6
                ' empty.
                If TipoColonnaBarcode.Text = "Barcode" Then GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(6).Value = FunzioniGenerali.TrovaCodiceABarreArticolo(Griglia.Rows(i).Cells(0).FormattedValue)
                ' The empty-row test skips cell 5, so a label row carrying only the column 9 value
                ' is still removed. It compares FormattedValue to an empty string, which covers
                ' cells that the Select blocks never assigned.
                If GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).FormattedValue = "" And
                   GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).FormattedValue = "" And
                   GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).FormattedValue = "" And
                   GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).FormattedValue = "" And
                   GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).FormattedValue = "" And
                   GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(6).FormattedValue = "" Then

                    ' Removes the row added in this iteration at the same RowCount - 2 index. The
                    ' loop index i walks the source grid, so removing rows here does not disturb
                    ' the iteration.
                    GrigliaEtichette.Rows.RemoveAt(GrigliaEtichette.RowCount - 2)
                End If
            End If
        Next

        ' Focus is set before CurrentCell so the grid is active when the selection moves.
        GrigliaEtichette.Focus()
        ' Selects column 0 of the last row, which is the new-row placeholder. This places the
        ' cursor where the user can type further labels by hand.
        GrigliaEtichette.CurrentCell = GrigliaEtichette(0, GrigliaEtichette.RowCount - 1)
    End Sub


End Class
