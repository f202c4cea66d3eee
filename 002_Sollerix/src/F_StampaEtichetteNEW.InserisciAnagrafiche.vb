Partial Public Class F_StampaEtichetteNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one label row to GrigliaEtichette for every row of Griglia whose code is not
    ''' "CLIGEN". It fills label columns 0 to 4 from the fields chosen in TipoColonnaRiga1 to
    ''' TipoColonnaRiga5, and removes the row again if it comes out blank. Existing label rows are
    ''' not cleared, so a second call appends every customer again.
    ''' </summary>
    Public Sub InserisciAnagrafiche()
        ' Griglia column layout relied on below: 1 code, 2 to 8 the name and address fields, 14 to
        ' 17 the phone numbers, 23 to 31 custom fields 1 to 9. Cells 0, 9 to 13 and 18 to 22 are
        ' never read. These indices must follow any change to Griglia's columns.
        For i = 0 To Griglia.RowCount - 1
            ' Cell 1 is the same code cell the "Codice" choice reads. The generic customer is
            ' excluded by an exact match on its formatted text.
            If Griglia.Rows(i).Cells(1).FormattedValue <> "CLIGEN" Then
                ' Rows.Add on a grid that keeps its trailing new-entry row inserts the new row
                ' above it. The row just added is therefore at RowCount - 2, and RowCount - 1
                ' stays the empty entry row. Every RowCount - 2 below depends on that. Without the
                ' entry row, the first pass would address index -1.
                GrigliaEtichette.Rows.Add()
                ' Picks the source for label column 0 from the text of TipoColonnaRiga1, tried
                ' against each Case in turn. A text that matches no Case leaves cell 0 unassigned
                ' for this row, so that label line stays empty. The Case expressions are evaluated
                ' again for every customer row and for each of the five label columns.
                Select Case TipoColonnaRiga1.Text
                    Case "Codice"
                        ' The label gets the source cell's displayed text, FormattedValue, rather
                        ' than its underlying Value, so any formatting Griglia applies is what the
                        ' label shows. The same holds for every assignment in the five blocks.
                        ' Label rows are appended in Griglia's row order, so the label list keeps
                        ' the customers' order, minus skipped and removed rows.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "RagioneSociale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "Cognome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(3).FormattedValue
                    Case "Nome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(4).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(5).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(6).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(7).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(8).FormattedValue
                    ' This is the only choice that joins several source cells. The parts always
                    ' appear in the order Cap, Comune, Provincia with fixed separators, whatever
                    ' the other four selectors hold.
                    Case "Cap Comune (Pr.)"
                        ' For example, Cap "20121", Comune "Milano" and Provincia "MI" give "20121
                        ' Milano (MI)". With all three empty the result is " ()", which is not
                        ' blank, so a row using this choice is never dropped by the test below.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(6).FormattedValue & " " & Griglia.Rows(i).Cells(7).FormattedValue & " (" & Griglia.Rows(i).Cells(8).FormattedValue & ")"
                    ' The phone choices read cells 14 to 17 directly. A customer with nothing in
                    ' the chosen phone cell gets an empty label column, and that empty column
                    ' counts toward the blank test further down.
                    Case "TelefonoCasa"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(14).FormattedValue
                    Case "TelefonoUfficio"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(15).FormattedValue
                    Case "CellularePersonale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(16).FormattedValue
                    Case "CellulareUfficio"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(17).FormattedValue
                    ' Custom field names are compared with their last character removed. Cases are
                    ' tried in order and the first match wins. So a trimmed custom name equal to a
                    ' fixed choice such as "Nome" reads the fixed column, and two custom names
                    ' that trim to the same text both map to the lower-numbered field. Any name
                    ' the selection reaches must be at least one character long: for an empty name
                    ' Len - 1 is -1 and Mid throws ArgumentException.
                    Case Mid(g_NomeCampo1Anagrafica, 1, Len(g_NomeCampo1Anagrafica) - 1)
                        ' Custom fields 1 to 9 sit in Griglia cells 23 to 31, one cell per field
                        ' in order.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(23).FormattedValue
                    ' A later custom case is reached only when every earlier case has failed, so
                    ' its Mid call runs only for selector texts that match none of the fixed
                    ' choices and none of the lower-numbered custom names. For example, with
                    ' g_NomeCampo2Anagrafica equal to "Zona.", the selector text "Zona" fills cell
                    ' 0 from cell 24, while "Zona." itself matches nothing.
                    Case Mid(g_NomeCampo2Anagrafica, 1, Len(g_NomeCampo2Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(24).FormattedValue
                    ' A custom name exactly one character long trims to an empty string. The first
                    ' such case then also catches an empty selector text and fills the column from
                    ' that custom field instead of leaving it empty.
                    Case Mid(g_NomeCampo3Anagrafica, 1, Len(g_NomeCampo3Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(25).FormattedValue
                    Case Mid(g_NomeCampo4Anagrafica, 1, Len(g_NomeCampo4Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(26).FormattedValue
                    ' If a Mid call here throws, the loop ends at once. The label row already
                    ' added for this customer stays in the grid with only the columns filled so
                    ' far, and rows added for earlier customers are kept, because nothing in this
                    ' method removes them on failure.
                    Case Mid(g_NomeCampo5Anagrafica, 1, Len(g_NomeCampo5Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(27).FormattedValue
                    Case Mid(g_NomeCampo6Anagrafica, 1, Len(g_NomeCampo6Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(28).FormattedValue
                    Case Mid(g_NomeCampo7Anagrafica, 1, Len(g_NomeCampo7Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(29).FormattedValue
                    Case Mid(g_NomeCampo8Anagrafica, 1, Len(g_NomeCampo8Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(30).FormattedValue
                    Case Mid(g_NomeCampo9Anagrafica, 1, Len(g_NomeCampo9Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(i).Cells(31).FormattedValue
                End Select
                ' Second label column, written to cell 1 from TipoColonnaRiga2. The five Select
                ' blocks are separate copies of one list that differ only in the selector and the
                ' target cell. Adding, renaming or re-indexing a choice therefore means changing
                ' all five blocks in the same way, or the label columns will accept different sets
                ' of choices.
                Select Case TipoColonnaRiga2.Text
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "RagioneSociale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "Cognome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(3).FormattedValue
                    Case "Nome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(4).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(5).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(6).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(7).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(8).FormattedValue
                    Case "Cap Comune (Pr.)"
                        ' The " ()" result for a customer with empty Cap, Comune and Provincia
                        ' applies in this column too. Choosing this option in any one of the five
                        ' selectors keeps every customer's row.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(6).FormattedValue & " " & Griglia.Rows(i).Cells(7).FormattedValue & " (" & Griglia.Rows(i).Cells(8).FormattedValue & ")"
                    Case "TelefonoCasa"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(14).FormattedValue
                    Case "TelefonoUfficio"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(15).FormattedValue
                    Case "CellularePersonale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(16).FormattedValue
                    Case "CellulareUfficio"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(17).FormattedValue
                    ' The custom names are trimmed again here with the same Mid expression as in
                    ' the first block. The same one-character minimum and the same first-match
                    ' order apply to this column.
                    Case Mid(g_NomeCampo1Anagrafica, 1, Len(g_NomeCampo1Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(23).FormattedValue
                    Case Mid(g_NomeCampo2Anagrafica, 1, Len(g_NomeCampo2Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(24).FormattedValue
                    Case Mid(g_NomeCampo3Anagrafica, 1, Len(g_NomeCampo3Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(25).FormattedValue
                    Case Mid(g_NomeCampo4Anagrafica, 1, Len(g_NomeCampo4Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(26).FormattedValue
                    Case Mid(g_NomeCampo5Anagrafica, 1, Len(g_NomeCampo5Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(27).FormattedValue
                    Case Mid(g_NomeCampo6Anagrafica, 1, Len(g_NomeCampo6Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(28).FormattedValue
                    Case Mid(g_NomeCampo7Anagrafica, 1, Len(g_NomeCampo7Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(29).FormattedValue
                    Case Mid(g_NomeCampo8Anagrafica, 1, Len(g_NomeCampo8Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(30).FormattedValue
                    Case Mid(g_NomeCampo9Anagrafica, 1, Len(g_NomeCampo9Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(i).Cells(31).FormattedValue
                End Select
                ' Third label column, written to cell 2 from TipoColonnaRiga3. Nothing prevents
                ' two selectors from naming the same field, and in that case two label columns
                ' carry the same text.
                Select Case TipoColonnaRiga3.Text
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "RagioneSociale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "Cognome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(3).FormattedValue
                    Case "Nome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(4).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(5).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(6).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(7).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(8).FormattedValue
                    Case "Cap Comune (Pr.)"
                        ' The concatenation uses &, which turns the three displayed values into
                        ' one string and treats a Nothing part as empty text. The space and both
                        ' parentheses are therefore always present.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(6).FormattedValue & " " & Griglia.Rows(i).Cells(7).FormattedValue & " (" & Griglia.Rows(i).Cells(8).FormattedValue & ")"
                    Case "TelefonoCasa"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(14).FormattedValue
                    Case "TelefonoUfficio"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(15).FormattedValue
                    Case "CellularePersonale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(16).FormattedValue
                    Case "CellulareUfficio"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(17).FormattedValue
                    Case Mid(g_NomeCampo1Anagrafica, 1, Len(g_NomeCampo1Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(23).FormattedValue
                    Case Mid(g_NomeCampo2Anagrafica, 1, Len(g_NomeCampo2Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(24).FormattedValue
                    Case Mid(g_NomeCampo3Anagrafica, 1, Len(g_NomeCampo3Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(25).FormattedValue
                    Case Mid(g_NomeCampo4Anagrafica, 1, Len(g_NomeCampo4Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(26).FormattedValue
                    Case Mid(g_NomeCampo5Anagrafica, 1, Len(g_NomeCampo5Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(27).FormattedValue
                    Case Mid(g_NomeCampo6Anagrafica, 1, Len(g_NomeCampo6Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(28).FormattedValue
                    Case Mid(g_NomeCampo7Anagrafica, 1, Len(g_NomeCampo7Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(29).FormattedValue
                    Case Mid(g_NomeCampo8Anagrafica, 1, Len(g_NomeCampo8Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(30).FormattedValue
                    Case Mid(g_NomeCampo9Anagrafica, 1, Len(g_NomeCampo9Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(i).Cells(31).FormattedValue
                End Select
                ' Fourth label column, written to cell 3 from TipoColonnaRiga4. No block reads the
                ' label cells written by another block, so the order of the five blocks does not
                ' change the result for a row.
                Select Case TipoColonnaRiga4.Text
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "RagioneSociale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "Cognome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(3).FormattedValue
                    Case "Nome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(4).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(5).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(6).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(7).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(8).FormattedValue
                    Case "Cap Comune (Pr.)"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(6).FormattedValue & " " & Griglia.Rows(i).Cells(7).FormattedValue & " (" & Griglia.Rows(i).Cells(8).FormattedValue & ")"
                    Case "TelefonoCasa"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(14).FormattedValue
                    Case "TelefonoUfficio"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(15).FormattedValue
                    Case "CellularePersonale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(16).FormattedValue
                    Case "CellulareUfficio"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(17).FormattedValue
                    ' The source cells are the same in all five blocks: custom field 1 is always
                    ' Griglia cell 23, and so on. Only the target label cell changes, from 0 in
                    ' the first block to 4 in the last.
                    Case Mid(g_NomeCampo1Anagrafica, 1, Len(g_NomeCampo1Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(23).FormattedValue
                    Case Mid(g_NomeCampo2Anagrafica, 1, Len(g_NomeCampo2Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(24).FormattedValue
                    Case Mid(g_NomeCampo3Anagrafica, 1, Len(g_NomeCampo3Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(25).FormattedValue
                    Case Mid(g_NomeCampo4Anagrafica, 1, Len(g_NomeCampo4Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(26).FormattedValue
                    Case Mid(g_NomeCampo5Anagrafica, 1, Len(g_NomeCampo5Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(27).FormattedValue
                    Case Mid(g_NomeCampo6Anagrafica, 1, Len(g_NomeCampo6Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(28).FormattedValue
                    Case Mid(g_NomeCampo7Anagrafica, 1, Len(g_NomeCampo7Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(29).FormattedValue
                    Case Mid(g_NomeCampo8Anagrafica, 1, Len(g_NomeCampo8Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(30).FormattedValue
                    Case Mid(g_NomeCampo9Anagrafica, 1, Len(g_NomeCampo9Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(i).Cells(31).FormattedValue
                End Select
                ' Fifth and last label column, written to cell 4 from TipoColonnaRiga5. No
                ' selector writes a label cell beyond 4; only cell 5 gets a fixed value below.
                Select Case TipoColonnaRiga5.Text
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(1).FormattedValue
                    Case "RagioneSociale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(2).FormattedValue
                    Case "Cognome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(3).FormattedValue
                    Case "Nome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(4).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(5).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(6).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(7).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(8).FormattedValue
                    Case "Cap Comune (Pr.)"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(6).FormattedValue & " " & Griglia.Rows(i).Cells(7).FormattedValue & " (" & Griglia.Rows(i).Cells(8).FormattedValue & ")"
                    Case "TelefonoCasa"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(14).FormattedValue
                    Case "TelefonoUfficio"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(15).FormattedValue
                    Case "CellularePersonale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(16).FormattedValue
                    Case "CellulareUfficio"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(17).FormattedValue
                    Case Mid(g_NomeCampo1Anagrafica, 1, Len(g_NomeCampo1Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(23).FormattedValue
                    Case Mid(g_NomeCampo2Anagrafica, 1, Len(g_NomeCampo2Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(24).FormattedValue
                    Case Mid(g_NomeCampo3Anagrafica, 1, Len(g_NomeCampo3Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(25).FormattedValue
                    Case Mid(g_NomeCampo4Anagrafica, 1, Len(g_NomeCampo4Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(26).FormattedValue
                    Case Mid(g_NomeCampo5Anagrafica, 1, Len(g_NomeCampo5Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(27).FormattedValue
                    Case Mid(g_NomeCampo6Anagrafica, 1, Len(g_NomeCampo6Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(28).FormattedValue
                    Case Mid(g_NomeCampo7Anagrafica, 1, Len(g_NomeCampo7Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(29).FormattedValue
                    Case Mid(g_NomeCampo8Anagrafica, 1, Len(g_NomeCampo8Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(30).FormattedValue
                    ' When no case in this block matches, cell 4 keeps the value the new row
                    ' started with. The blank test below then reads that value.
                    Case Mid(g_NomeCampo9Anagrafica, 1, Len(g_NomeCampo9Anagrafica) - 1)
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(i).Cells(31).FormattedValue
                End Select
                ' Column 5 is set on every row before the blank test, which is why the test skips
                ' it. If it were included, no row would ever be removed.
                GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(5).Value = "1"
                ' The row counts as blank only if all six tested cells format to an empty string.
                ' And, not AndAlso, is used, so all six reads run every time. Cell 6 is never
                ' written in this method, so the test sees whatever value the new row starts with
                ' there; if that formats as non-empty, no row is ever removed. For example, with
                ' selectors set to Nome and Cognome and the other three matching nothing, a
                ' customer with both fields empty is dropped, while one with only a Cognome keeps
                ' its row.
                If GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).FormattedValue = "" And _
                   GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).FormattedValue = "" And _
                   GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).FormattedValue = "" And _
                   GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).FormattedValue = "" And _
                   GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).FormattedValue = "" And _
                   GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(6).FormattedValue = "" Then
                    ' Removes only the row just added. The trailing entry row is kept, so on the
                    ' next pass RowCount - 2 again points at a freshly added row.
                    GrigliaEtichette.Rows.RemoveAt(GrigliaEtichette.RowCount - 2)
                End If
            End If
        Next
        ' The grid gets input focus before the current cell moves, so the user can type into the
        ' entry row straight away. Setting CurrentCell also scrolls the grid to show that cell, so
        ' after a long load the view jumps to the end of the label list.
        GrigliaEtichette.Focus()
        ' RowCount - 1 is the trailing entry row, so the current cell lands on its first column,
        ' below every label row. The grid holds at least that row, so the index is never negative
        ' here.
        GrigliaEtichette.CurrentCell = GrigliaEtichette.Item(0, GrigliaEtichette.RowCount - 1)
    End Sub
End Class
