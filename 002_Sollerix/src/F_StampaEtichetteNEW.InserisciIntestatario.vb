' Copies the rows of Griglia into GrigliaEtichette as label rows, taking only source rows that
' have text in their second column. For each of the five label lines, the text chosen in
' TipoColonnaRiga1 to TipoColonnaRiga5 decides which source column fills cells 0 to 4 of the new
' row; one choice builds a combined postcode, town and province string instead. Cell 5 is set to
' "1", and a row whose cells 0 to 4 and 6 are all still empty is removed again. Finally the grid
' gets focus on its last row. New rows go after any rows already present, so calling the method
' twice adds the same entries twice.
Imports System.Drawing.Printing

Partial Public Class F_StampaEtichetteNEW
    Inherits System.Windows.Forms.Form

#Region "Griglia Nuova"

    ''' <summary>
    ''' Reads the five TipoColonnaRiga selections and CampoAltroTMP on every source row, so these
    ''' must be set before the call. Changing a selection afterwards does not rewrite rows that were
    ''' already added.
    ''' </summary>
    Public Sub InserisciIntestatarioDocumento()

        'COPIA COLONNE NELLA GRIGLIA
        Dim RigaGriglia_c As Integer
        ' With no rows in Griglia, RowCount - 1 is -1 and the loop body never runs, so only the
        ' focus and current-cell steps at the end take effect.
        For RigaGriglia_c = 0 To Griglia.RowCount - 1
            ' Skips source rows whose second cell is blank or whitespace after Trim. Those rows
            ' get no label, even if other cells such as the code or address hold text.
            If Trim(Griglia.Rows(RigaGriglia_c).Cells(1).FormattedValue) <> "" Then

                ' Rows.Add places the row before the grid's trailing new-row entry, so every
                ' following reference to RowCount - 2 is the row just added. If the grid stops
                ' keeping that trailing entry, RowCount - 2 would point at the previous row
                ' instead.
                GrigliaEtichette.Rows.Add()

                ' Maps the line-1 choice to a source column: Codice 0, RagioneSociale 1, Cognome
                ' 2, Nome 3, Indirizzo 4, Cap 5, Comune 6, Provincia 7, and the CampoAltroTMP
                ' value 8. If the text matches none of these, cell 0 is left empty.
                Select Case TipoColonnaRiga1.Text
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(RigaGriglia_c).Cells(0).FormattedValue
                    Case "RagioneSociale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(RigaGriglia_c).Cells(1).FormattedValue
                    Case "Cognome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(RigaGriglia_c).Cells(2).FormattedValue
                    Case "Nome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(RigaGriglia_c).Cells(3).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(RigaGriglia_c).Cells(4).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(RigaGriglia_c).Cells(5).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(RigaGriglia_c).Cells(6).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(RigaGriglia_c).Cells(7).FormattedValue
                    ' With Cap "00100", Comune "Roma" and Provincia "RM", the result is "00100
                    ' Roma (RM)". Empty parts still keep their separators; with only Comune
                    ' filled, the result is " Roma ()".
                    Case "Cap Comune (Pr.)"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(RigaGriglia_c).Cells(5).FormattedValue & " " & Griglia.Rows(RigaGriglia_c).Cells(6).FormattedValue & " (" & Griglia.Rows(RigaGriglia_c).Cells(7).FormattedValue & ")"
                    ' CampoAltroTMP is compared at run time and only after the fixed strings. If
                    ' it ever holds one of those strings, the earlier literal case wins and column
                    ' 8 is not used.
                    Case CampoAltroTMP
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(RigaGriglia_c).Cells(8).FormattedValue
                End Select

                Select Case TipoColonnaRiga2.Text
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(RigaGriglia_c).Cells(0).FormattedValue
                    Case "RagioneSociale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(RigaGriglia_c).Cells(1).FormattedValue
                    Case "Cognome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(RigaGriglia_c).Cells(2).FormattedValue
                    Case "Nome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(RigaGriglia_c).Cells(3).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(RigaGriglia_c).Cells(4).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(RigaGriglia_c).Cells(5).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(RigaGriglia_c).Cells(6).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(RigaGriglia_c).Cells(7).FormattedValue
                    Case "Cap Comune (Pr.)"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(RigaGriglia_c).Cells(5).FormattedValue & " " & Griglia.Rows(RigaGriglia_c).Cells(6).FormattedValue & " (" & Griglia.Rows(RigaGriglia_c).Cells(7).FormattedValue & ")"
                    Case CampoAltroTMP
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(RigaGriglia_c).Cells(8).FormattedValue
                End Select

                ' The line-3 choice fills cell 2 using the same mapping. Any edit to the mapping
                ' has to be repeated in all five blocks to keep the lines consistent.
                Select Case TipoColonnaRiga3.Text
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(RigaGriglia_c).Cells(0).FormattedValue
                    Case "RagioneSociale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(RigaGriglia_c).Cells(1).FormattedValue
                    Case "Cognome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(RigaGriglia_c).Cells(2).FormattedValue
                    Case "Nome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(RigaGriglia_c).Cells(3).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(RigaGriglia_c).Cells(4).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(RigaGriglia_c).Cells(5).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(RigaGriglia_c).Cells(6).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(RigaGriglia_c).Cells(7).FormattedValue
                    Case "Cap Comune (Pr.)"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(RigaGriglia_c).Cells(5).FormattedValue & " " & Griglia.Rows(RigaGriglia_c).Cells(6).FormattedValue & " (" & Griglia.Rows(RigaGriglia_c).Cells(7).FormattedValue & ")"
                    Case CampoAltroTMP
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(RigaGriglia_c).Cells(8).FormattedValue
                End Select

                ' The line-4 choice fills cell 3 using the same mapping.
                Select Case TipoColonnaRiga4.Text
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(RigaGriglia_c).Cells(0).FormattedValue
                    Case "RagioneSociale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(RigaGriglia_c).Cells(1).FormattedValue
                    Case "Cognome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(RigaGriglia_c).Cells(2).FormattedValue
                    Case "Nome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(RigaGriglia_c).Cells(3).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(RigaGriglia_c).Cells(4).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(RigaGriglia_c).Cells(5).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(RigaGriglia_c).Cells(6).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(RigaGriglia_c).Cells(7).FormattedValue
                    Case "Cap Comune (Pr.)"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(RigaGriglia_c).Cells(5).FormattedValue & " " & Griglia.Rows(RigaGriglia_c).Cells(6).FormattedValue & " (" & Griglia.Rows(RigaGriglia_c).Cells(7).FormattedValue & ")"
                    Case CampoAltroTMP
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(RigaGriglia_c).Cells(8).FormattedValue
                End Select

                ' The line-5 choice fills cell 4 using the same mapping. This is the last label
                ' line; no selection controls cells beyond 4.
                Select Case TipoColonnaRiga5.Text
                    Case "Codice"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(RigaGriglia_c).Cells(0).FormattedValue
                    Case "RagioneSociale"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(RigaGriglia_c).Cells(1).FormattedValue
                    Case "Cognome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(RigaGriglia_c).Cells(2).FormattedValue
                    Case "Nome"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(RigaGriglia_c).Cells(3).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(RigaGriglia_c).Cells(4).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(RigaGriglia_c).Cells(5).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(RigaGriglia_c).Cells(6).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(RigaGriglia_c).Cells(7).FormattedValue
                    Case "Cap Comune (Pr.)"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(RigaGriglia_c).Cells(5).FormattedValue & " " & Griglia.Rows(RigaGriglia_c).Cells(6).FormattedValue & " (" & Griglia.Rows(RigaGriglia_c).Cells(7).FormattedValue & ")"
                    Case CampoAltroTMP
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(RigaGriglia_c).Cells(8).FormattedValue
                End Select

                ' Every row kept from this loop gets the fixed text "1" in cell 5. That is why
                ' cell 5 is left out of the emptiness test below: it would never be empty.
                GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(5).Value = "1"

                ' The row is dropped when none of the five chosen sources produced text and cell 6
                ' is empty. Cell 6 is not written here, so its value comes from the grid's
                ' defaults for a new row. The And operator does not short-circuit, so all six
                ' cells are read every time. Removing at RowCount - 2 takes the row just added and
                ' leaves earlier rows and the trailing entry in place.
                If GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).FormattedValue = "" And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).FormattedValue = "" And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).FormattedValue = "" And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).FormattedValue = "" And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).FormattedValue = "" And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(6).FormattedValue = "" Then GrigliaEtichette.Rows.RemoveAt(GrigliaEtichette.RowCount - 2)
            End If

        Next
        ' The focus call comes before the current-cell change, so the selection shows in an active
        ' grid when the method returns.
        GrigliaEtichette.Focus()
        ' RowCount - 1 is the last row, which is the trailing new-row entry while the grid keeps
        ' one. The cursor therefore lands in column 0 just below the added labels, ready for
        ' typing a further row by hand.
        GrigliaEtichette.CurrentCell = GrigliaEtichette.Item(0, GrigliaEtichette.RowCount - 1)

    End Sub

#End Region

End Class
