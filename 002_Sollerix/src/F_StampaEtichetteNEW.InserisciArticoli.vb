' Copies articles from the source grid Griglia into the label grid GrigliaEtichette, one label row
' per article, skipping articles coded ARTGEN. Five selector boxes, TipoColonnaRiga1 to
' TipoColonnaRiga5, each choose which source field or computed price goes into label columns 0 to
' 4. A sixth selector decides whether the barcode goes into column 6, and column 5 is set to "1".
' A row left with no text in those six columns is removed again, and focus then moves to the label
' grid's last row.
Partial Public Class F_StampaEtichetteNEW
    Inherits Form

    ''' <summary>
    ''' Appends to GrigliaEtichette and never clears it, so rows already present stay and a second
    ''' call adds a second copy of each eligible article. The content comes from the Text of the
    ''' selector boxes, matched against fixed strings and against the globals g_NomeCampo1Articolo
    ''' to g_NomeCampo4Articolo. Price precision comes from g_DecimaliPrezzo. All of these must be
    ''' set before the call.
    ''' </summary>
    Sub InserisciArticoli()
        ' Walks every row of Griglia by index from top to bottom, so label rows come out in source
        ' order. Griglia is only read here, so its row count stays fixed for the whole loop.
        For i As Integer = 0 To Griglia.RowCount - 1
            ' Rows whose column 1 displays ARTGEN get no label row at all. The test uses the
            ' displayed value, so it matches only when the cell's formatted text is exactly that
            ' string.
            If Griglia.Rows(i).Cells(1).FormattedValue <> "ARTGEN" Then
                ' With the grid's trailing new-row entry enabled, Rows.Add inserts just before it,
                ' so the fresh row sits at RowCount - 2, and every write below relies on that
                ' index. For example, one existing label plus the new-row entry gives 2 rows;
                ' after Add there are 3 and index 1 is the fresh row.
                GrigliaEtichette.Rows.Add()
                ' The first selector fills label column 0. Select Case stops at the first case
                ' whose expression equals the text. There is no Case Else, so text that matches
                ' nothing, including an empty selector, leaves column 0 blank.
                Select Case TipoColonnaRiga1.Text
                    ' Source column 1 is the same cell tested against ARTGEN above; like every
                    ' plain-text case, it is copied as displayed text rather than as the
                    ' underlying cell value.
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    ' Plain fields sit at the front of the source row: code in column 1,
                    ' description in 2, unit in 3.
                    Case "Descrizione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "UM"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(3).FormattedValue
                    ' This case reads column 28, which lies past the price block 4 to 27 rather
                    ' than next to the other plain-text fields.
                    Case "CodiceIVA"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(28).FormattedValue
                    ' Every price case follows one layout: four adjacent source columns holding a
                    ' base value, an alternative base used by the matching ii case, and two
                    ' further values that both variants share. For group k, counting the purchase
                    ' group as 0 and the sale groups as 1 to 5, the columns are 4+4k to 7+4k.
                    Case "PrezzoAcquisto"
                        ' Each of the three cells goes through ConvertiInNumeroPerDB and is passed
                        ' to CalcolaSconto in the order base, column 6, column 7. FormatNumber
                        ' turns the numeric result back into text with g_DecimaliPrezzo digits
                        ' after the separator and regional defaults for leading zero, negative
                        ' parentheses and grouping. For example, a result of 7.5 with
                        ' g_DecimaliPrezzo at 2 becomes 7.50, shown with the regional decimal
                        ' separator.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(6).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(7).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' The ii variant changes only the base column, 5 instead of 4, and keeps
                    ' columns 6 and 7. So both variants of one group are always computed with the
                    ' same two extra values.
                    Case "PrezzoAcquistoii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(5).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(6).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(7).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' Sale group 1, k equal to 1: base in column 8, shared values in 10 and 11.
                    Case "PrezzoVendita1"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(8).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(10).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(11).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' Variant base in column 9, paired with the same 10 and 11 as the case above.
                    Case "PrezzoVendita1ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(9).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(10).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(11).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' k equal to 2 gives base 12 and shared columns 14 and 15.
                    Case "PrezzoVendita2"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(12).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(14).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(15).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' Variant of group 2 reads base 13.
                    Case "PrezzoVendita2ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(13).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(14).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(15).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' k equal to 3: for example PrezzoVendita3 uses 16, 18 and 19.
                    Case "PrezzoVendita3"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(16).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(18).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(19).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' PrezzoVendita3ii uses 17, 18 and 19.
                    Case "PrezzoVendita3ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(17).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(18).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(19).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' k equal to 4 gives base 20 and shared columns 22 and 23.
                    Case "PrezzoVendita4"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(20).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(22).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(23).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' Variant of group 4 reads base 21.
                    Case "PrezzoVendita4ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(21).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(22).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(23).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' k equal to 5 gives base 24 and shared columns 26 and 27, the last price
                    ' columns before column 28.
                    Case "PrezzoVendita5"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(24).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(26).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(27).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' Variant of group 5 reads base 25, the highest alternative-base column.
                    Case "PrezzoVendita5ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(25).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(26).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(27).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' User-defined field cases match the global name with its last character cut
                    ' off: Mid$ from position 1 with length Len - 1, so a name stored as Campo1X
                    ' is matched as Campo1. These expressions are evaluated only when no earlier
                    ' literal has matched. Each global must then hold at least one character,
                    ' because an empty name gives a negative length and Mid$ raises
                    ' ArgumentException. If a trimmed name equals a literal case, the literal wins
                    ' because it is tested first.
                    Case Mid$(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1)
                        ' User-defined fields 1 to 4 come from source columns 29 to 32 in that
                        ' order, copied as displayed text.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(29).FormattedValue
                    ' If two globals trim to the same text, only the earlier of these cases can
                    ' ever be taken.
                    Case Mid$(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(30).FormattedValue
                    ' Third user-defined field, source column 31.
                    Case Mid$(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(31).FormattedValue
                    ' Fourth user-defined field, source column 32.
                    Case Mid$(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(32).FormattedValue
                    ' The selector text must match exactly, including the space and the trailing
                    ' period. The value comes from column 33, the last text column before the
                    ' barcode in 34.
                    Case "Gruppo Provv."
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(33).FormattedValue
                End Select
                ' The second selector uses the same case list and source columns as the first but
                ' writes label column 1. The five selectors are independent, so two of them may
                ' name the same field and the label then shows it twice.
                Select Case TipoColonnaRiga2.Text
                    Case "Codice"
                        ' Same source as the first block's code case; only the destination cell
                        ' differs. Any change to a source column index must be repeated in all
                        ' five blocks, or the label columns will disagree.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "Descrizione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "UM"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(3).FormattedValue
                    Case "CodiceIVA"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(28).FormattedValue
                    Case "PrezzoAcquisto"
                        ' The price is recomputed for each selector that asks for it, so
                        ' CalcolaSconto and ConvertiInNumeroPerDB run once per matching selector,
                        ' not once per article.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(6).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(7).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoAcquistoii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(5).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(6).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(7).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita1"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(8).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(10).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(11).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita1ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(9).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(10).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(11).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita2"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(12).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(14).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(15).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita2ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(13).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(14).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(15).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita3"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(16).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(18).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(19).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita3ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(17).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(18).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(19).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita4"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(20).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(22).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(23).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita4ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(21).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(22).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(23).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita5"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(24).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(26).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(27).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita5ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(25).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(26).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(27).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' As in the first block, reaching these cases with an empty global makes Mid$
                    ' throw. The exception leaves the loop with earlier articles' rows already
                    ' added and the current row half filled.
                    Case Mid$(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(29).FormattedValue
                    Case Mid$(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(30).FormattedValue
                    Case Mid$(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(31).FormattedValue
                    Case Mid$(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(32).FormattedValue
                    ' Group value from column 33 for label column 1, with the same exact-text rule
                    ' as in the first block.
                    Case "Gruppo Provv."
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(33).FormattedValue
                End Select
                ' Third selector, writing label column 2 with the identical mapping.
                Select Case TipoColonnaRiga3.Text
                    Case "Codice"
                        ' Code from source column 1 into label column 2.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "Descrizione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "UM"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(3).FormattedValue
                    Case "CodiceIVA"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(28).FormattedValue
                    Case "PrezzoAcquisto"
                        ' Purchase price for label column 2: base 4 with shared columns 6 and 7,
                        ' formatted with g_DecimaliPrezzo decimals like every other price case.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(6).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(7).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoAcquistoii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(5).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(6).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(7).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita1"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(8).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(10).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(11).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita1ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(9).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(10).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(11).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita2"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(12).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(14).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(15).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita2ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(13).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(14).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(15).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita3"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(16).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(18).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(19).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita3ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(17).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(18).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(19).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita4"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(20).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(22).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(23).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita4ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(21).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(22).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(23).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita5"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(24).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(26).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(27).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita5ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(25).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(26).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(27).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' User field 1, column 29, for label column 2; same trimmed-name comparison.
                    Case Mid$(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(29).FormattedValue
                    Case Mid$(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(30).FormattedValue
                    Case Mid$(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(31).FormattedValue
                    Case Mid$(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(32).FormattedValue
                    Case "Gruppo Provv."
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(33).FormattedValue
                End Select
                ' Fourth selector, writing label column 3 with the identical mapping.
                Select Case TipoColonnaRiga4.Text
                    Case "Codice"
                        ' Code from source column 1 into label column 3.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "Descrizione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "UM"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(3).FormattedValue
                    Case "CodiceIVA"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(28).FormattedValue
                    Case "PrezzoAcquisto"
                        ' Purchase price for label column 3, same base and shared columns as the
                        ' other blocks.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(6).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(7).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoAcquistoii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(5).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(6).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(7).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita1"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(8).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(10).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(11).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita1ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(9).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(10).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(11).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita2"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(12).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(14).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(15).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita2ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(13).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(14).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(15).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita3"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(16).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(18).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(19).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita3ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(17).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(18).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(19).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita4"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(20).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(22).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(23).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita4ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(21).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(22).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(23).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita5"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(24).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(26).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(27).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita5ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(25).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(26).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(27).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' User field 1, column 29, for label column 3.
                    Case Mid$(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(29).FormattedValue
                    Case Mid$(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(30).FormattedValue
                    Case Mid$(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(31).FormattedValue
                    Case Mid$(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(32).FormattedValue
                    Case "Gruppo Provv."
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(33).FormattedValue
                End Select
                ' Fifth and last selector, writing label column 4. After this block, the row's
                ' text columns 0 to 4 are settled.
                Select Case TipoColonnaRiga5.Text
                    Case "Codice"
                        ' Code from source column 1 into label column 4.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "Descrizione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "UM"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(3).FormattedValue
                    Case "CodiceIVA"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(28).FormattedValue
                    Case "PrezzoAcquisto"
                        ' Purchase price for label column 4: base 4, shared columns 6 and 7.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(6).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(7).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoAcquistoii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(5).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(6).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(7).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita1"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(8).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(10).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(11).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita1ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(9).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(10).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(11).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita2"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(12).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(14).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(15).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita2ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(13).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(14).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(15).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita3"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(16).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(18).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(19).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita3ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(17).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(18).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(19).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita4"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(20).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(22).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(23).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita4ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(21).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(22).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(23).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita5"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(24).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(26).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(27).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Case "PrezzoVendita5ii"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(25).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(26).FormattedValue), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(27).FormattedValue)), g_DecimaliPrezzo, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' User field 1, column 29, for label column 4. An empty global throws here as
                    ' in the other blocks.
                    Case Mid$(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(29).FormattedValue
                    Case Mid$(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(30).FormattedValue
                    Case Mid$(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(31).FormattedValue
                    Case Mid$(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(32).FormattedValue
                    ' Group value from column 33 for label column 4.
                    Case "Gruppo Provv."
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(33).FormattedValue
                End Select
                ' Column 5 receives the string 1 for every added row, whatever the selectors say.
                ' The emptiness test below leaves this column out, so the constant alone never
                ' keeps a row.
                GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(5).Value = "1"
                ' The barcode is copied only when this selector reads exactly Barcode; any other
                ' text leaves column 6 blank.
                If TipoColonnaBarcode.Text = "Barcode" Then
                    ' The barcode comes from source column 34, the highest column read from
                    ' Griglia.
                    GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(6).Value = Griglia.Rows(i).Cells(34).FormattedValue
                End If
                ' A row is dropped when columns 0 to 4 and 6 all display empty text. That happens
                ' when no selector matched, when the chosen source fields were blank, or both. A
                ' row with a selected price never qualifies, because FormatNumber always yields
                ' digits, for example 0.00 for a zero result with two decimals.
                If GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).FormattedValue = "" And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).FormattedValue = "" And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).FormattedValue = "" And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).FormattedValue = "" And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).FormattedValue = "" And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(6).FormattedValue = "" Then
                    ' Removing the index that was just filled returns the grid to its size before
                    ' Rows.Add. So the next article's row again lands at RowCount - 2.
                    GrigliaEtichette.Rows.RemoveAt(GrigliaEtichette.RowCount - 2)
                End If
            End If
        Next
        ' Runs once after the loop, so focus moves only after every article has been handled.
        GrigliaEtichette.Focus()
        ' Puts the current cell in column 0 of the last row, which with the trailing new-row entry
        ' enabled is that entry rather than the last label. The grid needs at least one row here,
        ' because an empty grid gives a row index of -1 and Item throws.
        GrigliaEtichette.CurrentCell = GrigliaEtichette.Item(0, GrigliaEtichette.RowCount - 1)
    End Sub

End Class
