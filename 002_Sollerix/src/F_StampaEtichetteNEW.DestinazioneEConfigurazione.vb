' Fills the label grid GrigliaEtichette from the destinations listed in Griglia, totals how many
' labels will print, and opens the label configuration dialog. InserisciDestinazioneDocumento
' builds one label row per destination, with up to five text lines chosen by the TipoColonnaRiga1
' to TipoColonnaRiga5 boxes and a count column. CalcolaNumeroEtichette_Click later sums that count
' column. Both configuration handlers recreate the dialog, show it modally, reload the label names
' and then restore the user's label and index selection. The shared g_IndiceEtichetta is set only
' by ApriConfigurazioneEtichette_Click.
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Math

Partial Public Class F_StampaEtichetteNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one label row for each Griglia row whose first cell is not blank after trimming, so
    ''' rows without a destination name are skipped. Each new row is addressed at RowCount - 2,
    ''' which treats the last row of GrigliaEtichette as the grid's new-row placeholder that stays
    ''' below the added rows.
    ''' </summary>
    Public Sub InserisciDestinazioneDocumento()
        For n As Integer = 0 To Griglia.RowCount - 1
            If Trim(Griglia.Rows(n).Cells(0).FormattedValue) <> "" Then
                GrigliaEtichette.Rows.Add()
                Select Case TipoColonnaRiga1.Text
                    Case "Destinazione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(n).Cells(0).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(n).Cells(1).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(n).Cells(2).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(n).Cells(3).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(n).Cells(4).FormattedValue
                    Case "Cap Comune (Pr.)"
                        ' The combined choice joins three columns, so Cap 20100, Comune Milano and
                        ' Provincia MI give "20100 Milano (MI)". When all three are blank the
                        ' result is " ()", which is not empty.
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(n).Cells(2).FormattedValue & " " & Griglia.Rows(n).Cells(3).FormattedValue & " (" & Griglia.Rows(n).Cells(4).FormattedValue & ")"
                    Case "Nazione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(n).Cells(5).FormattedValue
                    Case "Telefono"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(n).Cells(6).FormattedValue
                    Case "Note"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).Value = Griglia.Rows(n).Cells(7).FormattedValue
                End Select

                Select Case TipoColonnaRiga2.Text
                    Case "Destinazione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(n).Cells(0).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(n).Cells(1).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(n).Cells(2).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(n).Cells(3).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(n).Cells(4).FormattedValue
                    Case "Cap Comune (Pr.)"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(n).Cells(2).FormattedValue & " " & Griglia.Rows(n).Cells(3).FormattedValue & " (" & Griglia.Rows(n).Cells(4).FormattedValue & ")"
                    Case "Nazione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(n).Cells(5).FormattedValue
                    Case "Telefono"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(n).Cells(6).FormattedValue
                    Case "Note"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).Value = Griglia.Rows(n).Cells(7).FormattedValue
                End Select

                Select Case TipoColonnaRiga3.Text
                    Case "Destinazione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(n).Cells(0).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(n).Cells(1).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(n).Cells(2).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(n).Cells(3).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(n).Cells(4).FormattedValue
                    Case "Cap Comune (Pr.)"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(n).Cells(2).FormattedValue & " " & Griglia.Rows(n).Cells(3).FormattedValue & " (" & Griglia.Rows(n).Cells(4).FormattedValue & ")"
                    Case "Nazione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(n).Cells(5).FormattedValue
                    Case "Telefono"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(n).Cells(6).FormattedValue
                    Case "Note"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).Value = Griglia.Rows(n).Cells(7).FormattedValue
                End Select

                Select Case TipoColonnaRiga4.Text
                    Case "Destinazione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(n).Cells(0).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(n).Cells(1).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(n).Cells(2).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(n).Cells(3).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(n).Cells(4).FormattedValue
                    Case "Cap Comune (Pr.)"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(n).Cells(2).FormattedValue & " " & Griglia.Rows(n).Cells(3).FormattedValue & " (" & Griglia.Rows(n).Cells(4).FormattedValue & ")"
                    Case "Nazione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(n).Cells(5).FormattedValue
                    Case "Telefono"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(n).Cells(6).FormattedValue
                    Case "Note"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).Value = Griglia.Rows(n).Cells(7).FormattedValue
                End Select

                Select Case TipoColonnaRiga5.Text
                    Case "Destinazione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(n).Cells(0).FormattedValue
                    Case "Indirizzo"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(n).Cells(1).FormattedValue
                    Case "Cap"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(n).Cells(2).FormattedValue
                    Case "Comune"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(n).Cells(3).FormattedValue
                    Case "Provincia"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(n).Cells(4).FormattedValue
                    Case "Cap Comune (Pr.)"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(n).Cells(2).FormattedValue & " " & Griglia.Rows(n).Cells(3).FormattedValue & " (" & Griglia.Rows(n).Cells(4).FormattedValue & ")"
                    Case "Nazione"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(n).Cells(5).FormattedValue
                    Case "Telefono"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(n).Cells(6).FormattedValue
                    Case "Note"
                        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).Value = Griglia.Rows(n).Cells(7).FormattedValue
                End Select

                ' Cell 5 is the number of copies for the label. Each new row starts at one, and
                ' CalcolaNumeroEtichette_Click adds these values together.
                GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(5).Value = "1"

                ' Drops the new row when every text cell is empty. Cell 5 is left out of the test
                ' because it was just set to "1". Cell 6 is tested even though this method never
                ' writes it. Because of the " ()" result above, a row using the combined choice is
                ' never dropped by this test.
                If GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(0).FormattedValue = "" _
                      And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(1).FormattedValue = "" _
                      And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(2).FormattedValue = "" _
                      And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(3).FormattedValue = "" _
                      And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(4).FormattedValue = "" _
                      And GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 2).Cells(6).FormattedValue = "" Then GrigliaEtichette.Rows.RemoveAt(GrigliaEtichette.RowCount - 2)

            End If
        Next

        ' Leaves the cursor in the first column of the placeholder row, so the user can type
        ' further labels by hand after the imported ones.
        GrigliaEtichette.Focus()
        GrigliaEtichette.CurrentCell = GrigliaEtichette(0, GrigliaEtichette.RowCount - 1)
    End Sub

    ''' <summary>
    ''' Counts the labels to print by adding the copy counts in cell 5 of every row except the last,
    ''' which is the placeholder row. For example, rows with 1, 2 and 5 show "Da Stampare: 8". Each
    ''' value goes through FunzioniGenerali.ConvertiInNumeroPerDB before it is added.
    ''' </summary>
    Private Sub CalcolaNumeroEtichette_Click(sender As Object, e As EventArgs) Handles CalcolaNumeroEtichette.Click
        Dim i As Integer
        Dim c As Integer = 0

        Me.Cursor = Cursors.WaitCursor

        For i = 0 To GrigliaEtichette.RowCount - 2
            c = c + FunzioniGenerali.ConvertiInNumeroPerDB(GrigliaEtichette.Rows(i).Cells(5).FormattedValue)
        Next

        ' After the count is shown, the button's colour is set to DimGray and its font style to
        ' Regular, while the font name and size are kept.
        CalcolaNumeroEtichette.Text = "Da Stampare: " & c
        CalcolaNumeroEtichette.ForeColor = Color.DimGray
        CalcolaNumeroEtichette.Font = New Font(CalcolaNumeroEtichette.Font.Name, CalcolaNumeroEtichette.Font.Size, FontStyle.Regular)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Stores the current Indice.Text in the shared g_IndiceEtichetta before the dialog opens, so
    ''' the configuration form can read the label index that is selected now.
    ''' </summary>
    Private Sub ApriConfigurazioneEtichette_Click(sender As Object, e As EventArgs) Handles ApriConfigurazioneEtichette.Click
        g_IndiceEtichetta = Indice.Text
        ' Disposing the default form instance means that the next access to
        ' F_StampaEtichetteNEWConfigurazione creates a new instance, so each opening starts with a
        ' fresh form.
        F_StampaEtichetteNEWConfigurazione.Dispose()
        F_StampaEtichetteNEWConfigurazione.ShowDialog()
        ' Captures the label name and index only after the modal dialog has closed, then calls
        ' CaricaNomiEtichette and writes both values back. Indice is restored last because setting
        ' NomeEtichetta.Text can raise SelectedIndexChanged, and that handler overwrites Indice.
        Dim NomeEtichettaTemp As String = NomeEtichetta.Text
        Dim IndiceEtichettaTemp As String = Indice.Text
        CaricaNomiEtichette()
        NomeEtichetta.Text = NomeEtichettaTemp
        Indice.Text = IndiceEtichettaTemp
    End Sub

    ''' <summary>
    ''' Works the same way as ApriConfigurazioneEtichette_Click but does not update
    ''' g_IndiceEtichetta, so the dialog sees whatever value that variable already holds.
    ''' </summary>
    Private Sub ConfigurazioneEtichette_Click(sender As Object, e As EventArgs) Handles ConfigurazioneEtichette.Click
        F_StampaEtichetteNEWConfigurazione.Dispose()
        F_StampaEtichetteNEWConfigurazione.ShowDialog()

        Dim NomeEtichettaTemp As String = NomeEtichetta.Text
        Dim IndiceEtichettaTemp As String = Indice.Text
        CaricaNomiEtichette()
        NomeEtichetta.Text = NomeEtichettaTemp
        Indice.Text = IndiceEtichettaTemp
    End Sub

    ''' <summary>
    ''' Indice.Items is read as a list that runs parallel to the NomeEtichetta items, and the index
    ''' is taken at the same position as the selected name. If the position is out of range, for
    ''' example -1 when the selection is cleared, the error is ignored and Indice keeps its previous
    ''' text.
    ''' </summary>
    Private Sub NomeEtichetta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NomeEtichetta.SelectedIndexChanged
        On Error Resume Next
        Indice.Text = Indice.Items.Item(NomeEtichetta.SelectedIndex)
        ' Turns error handling back on so that the ignored error covers only the assignment above.
        On Error GoTo 0
    End Sub

End Class
