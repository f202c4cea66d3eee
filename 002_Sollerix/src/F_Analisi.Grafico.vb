' Rebuilds the Chart control from the rows ticked in one of two grids, choosing which series to
' draw by the text of the Tipo selector, and handles the chart's title, printing and context menu.
' AggiornaGraficoNormale reads Griglia and draws fixed Vendite/Acquisti/Saldo series, while
' AggiornaGraficoConfrontoAnniMesi reads GrigliaAnniMesi and makes one series per ticked row. Both
' first empty the chart, then create and style the series, then apply the chart type from
' whichever context-menu item is checked, and only then add points, because points need their
' series to exist. The menu handlers keep one chart-type item checked before calling
' AggiornaGrafico, and several other handlers refresh through CaricaGriglia. The anagrafica field
' handlers show a hint label over each empty, unfocused text box.
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class F_Analisi
    Inherits System.Windows.Forms.Form


#Region "Procedure varie"


    ''' <summary>
    ''' Gets its result in three passes over shared form state: Tipo.Text picks the series, the
    ''' three menu checks pick the drawing style, and only Griglia rows whose first cell equals 1
    ''' supply points. A Tipo value not named in the first Select adds no series and then draws
    ''' nothing.
    ''' </summary>
    Public Sub AggiornaGraficoNormale()
        Dim CiclaSerie, i As Integer
        ' The loop bound is read once at the start, and each pass removes whatever is now at index
        ' 0, so every series goes even as the indices shift down.
        For CiclaSerie = 0 To Grafico.Series.Count - 1
            Grafico.Series.Remove(Grafico.Series.Item(0))
        Next
        ' Resets the chart's auto-calculated values, such as the axis range, so scales from the
        ' previous data are not kept.
        Grafico.ResetAutoValues()
        Select Case Tipo.Text
            Case "Vendite"
                Grafico.Series.Add("Vendite")
                Grafico.Series("Vendite").Color = Color.FromArgb(0, 192, 0)
                Grafico.Series("Vendite").Font = New Font("Arial", 9, FontStyle.Bold)
                ' The #VAL{N2} keyword labels each point with its Y value to two decimals in the
                ' current culture's format, so 1234.5 shows with two decimal places. With the
                ' option unchecked, no label is set.
                If VisualizzaImportiSuGrafico.Checked Then Grafico.Series("Vendite").Label = "#VAL{N2}"
                Grafico.Series("Vendite").LabelAngle = 90
            Case "Acquisti"
                Grafico.Series.Add("Acquisti")
                Grafico.Series("Acquisti").Color = Color.FromArgb(192, 0, 0)
                Grafico.Series("Acquisti").Font = New Font("Arial", 9, FontStyle.Bold)
                If VisualizzaImportiSuGrafico.Checked Then Grafico.Series("Acquisti").Label = "#VAL{N2}"
            Case "Flussi"
                Grafico.Series.Add("Vendite")
                Grafico.Series("Vendite").Color = Color.FromArgb(0, 192, 0)
                Grafico.Series("Vendite").Font = New Font("Arial", 9, FontStyle.Bold)
                If VisualizzaImportiSuGrafico.Checked Then Grafico.Series("Vendite").Label = "#VAL{N2}"
                Grafico.Series("Vendite").LabelAngle = 90
                Grafico.Series.Add("Acquisti")
                Grafico.Series("Acquisti").Color = Color.FromArgb(192, 0, 0)
                Grafico.Series("Acquisti").Font = New Font("Arial", 9, FontStyle.Bold)
                If VisualizzaImportiSuGrafico.Checked Then Grafico.Series("Acquisti").Label = "#VAL{N2}"
                Grafico.Series.Add("Saldo")
                Grafico.Series("Saldo").Color = Color.FromArgb(255, 128, 0)
                Grafico.Series("Saldo").Font = New Font("Arial", 9, FontStyle.Bold)
                If VisualizzaImportiSuGrafico.Checked Then Grafico.Series("Saldo").Label = "#VAL{N2}"
            ' Confronto anni uses the same two series as Vendite e Acquisti. Only the X values
            ' chosen in the second Select differ.
            Case "Vendite e Acquisti", "Confronto anni"
                Grafico.Series.Add("Vendite")
                Grafico.Series("Vendite").Color = Color.FromArgb(0, 192, 0)
                Grafico.Series("Vendite").Font = New Font("Arial", 9, FontStyle.Bold)
                If VisualizzaImportiSuGrafico.Checked Then Grafico.Series("Vendite").Label = "#VAL{N2}"
                Grafico.Series("Vendite").LabelAngle = 90
                Grafico.Series.Add("Acquisti")
                Grafico.Series("Acquisti").Color = Color.FromArgb(192, 0, 0)
                Grafico.Series("Acquisti").Font = New Font("Arial", 9, FontStyle.Bold)
                If VisualizzaImportiSuGrafico.Checked Then Grafico.Series("Acquisti").Label = "#VAL{N2}"
        End Select
        ' VariableCount lets the chart change the number of X-axis intervals as the chart area
        ' resizes.
        Grafico.ChartAreas("ChartArea1").AxisX.IntervalAutoMode = IntervalAutoMode.VariableCount
        Grafico.ChartAreas("ChartArea1").AxisX.MajorGrid.LineColor = Color.Gainsboro
        Grafico.ChartAreas("ChartArea1").AxisY.MajorGrid.LineColor = Color.Gainsboro
        ' The three checks are tested in turn, so if more than one were checked the last one wins:
        ' Area over Linee over Colonne. If none is checked, the series keep the control's default
        ' type.
        If ColonneToolStripMenuItem.Checked Then
            For CiclaSerie = 0 To Grafico.Series.Count - 1
                Grafico.Series(CiclaSerie).ChartType = DataVisualization.Charting.SeriesChartType.Column
            Next
        End If
        If LineeToolStripMenuItem.Checked Then
            For CiclaSerie = 0 To Grafico.Series.Count - 1
                Grafico.Series(CiclaSerie).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            Next
        End If
        If AreaToolStripMenuItem.Checked Then
            For CiclaSerie = 0 To Grafico.Series.Count - 1
                Grafico.Series(CiclaSerie).ChartType = DataVisualization.Charting.SeriesChartType.Area
            Next
        End If
        ' Each ticked row gives one point per series. The X label is the first three characters of
        ' cell 2 plus a period, so "Gennaio" becomes "Gen.". The Y value comes from
        ' ConvertiInNumeroPerDB applied to the formatted text of a cell: cell 3 feeds Vendite, 4
        ' feeds Acquisti and 5 feeds Saldo.
        Select Case Tipo.Text
            Case "Vendite"
                For i = 0 To Griglia.RowCount - 1
                    If Griglia.Rows(i).Cells(0).Value = 1 Then
                        Grafico.Series("Vendite").Points.AddXY(Mid(Griglia.Rows(i).Cells(2).FormattedValue, 1, 3) & ".", ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(3).FormattedValue))
                    End If
                Next
            Case "Acquisti"
                For i = 0 To Griglia.RowCount - 1
                    If Griglia.Rows(i).Cells(0).Value = 1 Then
                        Grafico.Series("Acquisti").Points.AddXY(Mid(Griglia.Rows(i).Cells(2).FormattedValue, 1, 3) & ".", ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue))
                    End If
                Next
            Case "Flussi"
                For i = 0 To Griglia.RowCount - 1
                    If Griglia.Rows(i).Cells(0).Value = 1 Then
                        Grafico.Series("Vendite").Points.AddXY(Mid(Griglia.Rows(i).Cells(2).FormattedValue, 1, 3) & ".", ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(3).FormattedValue))
                        Grafico.Series("Acquisti").Points.AddXY(Mid(Griglia.Rows(i).Cells(2).FormattedValue, 1, 3) & ".", ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue))
                        Grafico.Series("Saldo").Points.AddXY(Mid(Griglia.Rows(i).Cells(2).FormattedValue, 1, 3) & ".", ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(5).FormattedValue))
                    End If
                Next
            Case "Vendite e Acquisti"
                For i = 0 To Griglia.RowCount - 1
                    If Griglia.Rows(i).Cells(0).Value = 1 Then
                        Grafico.Series("Vendite").Points.AddXY(Mid(Griglia.Rows(i).Cells(2).FormattedValue, 1, 3) & ".", ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(3).FormattedValue))
                        Grafico.Series("Acquisti").Points.AddXY(Mid(Griglia.Rows(i).Cells(2).FormattedValue, 1, 3) & ".", ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue))
                    End If
                Next
            ' Here the X label is the four characters of cell 1 starting at position 3. For
            ' example, "AB1234CD" gives "1234".
            Case "Confronto anni"
                For i = 0 To Griglia.RowCount - 1
                    If Griglia.Rows(i).Cells(0).Value = 1 Then
                        Grafico.Series("Vendite").Points.AddXY(Mid(Griglia.Rows(i).Cells(1).FormattedValue, 3, 4), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(3).FormattedValue))
                        Grafico.Series("Acquisti").Points.AddXY(Mid(Griglia.Rows(i).Cells(1).FormattedValue, 3, 4), ConvertiInNumeroPerDB(Griglia.Rows(i).Cells(4).FormattedValue))
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Makes one series per ticked GrigliaAnniMesi row. Each series is named by characters 3 to 6
    ''' of cell 1, and points are then routed to series by the same key. Errors are ignored while
    ''' series are created, but the styling and point-adding steps after that loop run with error
    ''' trapping off.
    ''' </summary>
    Public Sub AggiornaGraficoConfrontoAnniMesi()
        On Error Resume Next
        Dim CiclaSerie, i As Integer
        ' Declares elements 0 to 10. Element 0 is never assigned or read, because row N takes
        ' colour N+1, so the first row gets the dark red of element 1.
        Dim ColoriSerie(10) As Color
        ColoriSerie(1) = Color.FromArgb(192, 0, 0)
        ColoriSerie(2) = Color.Blue
        ColoriSerie(3) = Color.Gold
        ColoriSerie(4) = Color.FromArgb(0, 192, 0)
        ColoriSerie(5) = Color.Magenta
        ColoriSerie(6) = Color.Indigo
        ColoriSerie(7) = Color.DarkOrange
        ColoriSerie(8) = Color.Pink
        ColoriSerie(9) = Color.IndianRed
        ColoriSerie(10) = Color.Tan
        ' Removes index 0 once per series counted at the start, which empties the collection.
        For CiclaSerie = 0 To Grafico.Series.Count - 1
            Grafico.Series.Remove(Grafico.Series.Item(0))
        Next
        Grafico.ResetAutoValues()
        For CiclaSerie = 0 To GrigliaAnniMesi.RowCount - 1
            ' Resume Next is re-armed for every row, so a failing statement is skipped. If two
            ' ticked rows share a key, the second Add throws and the lines after it restyle the
            ' existing series. A row at position 10 or later asks for a colour index above 10,
            ' which fails, so that assignment is skipped and the series keeps its default colour.
            On Error Resume Next
            If GrigliaAnniMesi.Rows(CiclaSerie).Cells(0).Value = 1 Then
                Grafico.Series.Add(Mid(GrigliaAnniMesi.Rows(CiclaSerie).Cells(1).FormattedValue, 3, 4))
                Grafico.Series(Mid(GrigliaAnniMesi.Rows(CiclaSerie).Cells(1).FormattedValue, 3, 4)).Color = ColoriSerie(CiclaSerie + 1)
                If VisualizzaImportiSuGrafico.Checked Then Grafico.Series(Mid(GrigliaAnniMesi.Rows(CiclaSerie).Cells(1).FormattedValue, 3, 4)).Label = "#VAL{N2}"
                Grafico.Series(Mid(GrigliaAnniMesi.Rows(CiclaSerie).Cells(1).FormattedValue, 3, 4)).Font = New Font("Arial", 9, FontStyle.Bold)
                Grafico.Series(Mid(GrigliaAnniMesi.Rows(CiclaSerie).Cells(1).FormattedValue, 3, 4)).LabelAngle = 90
            End If
            ' Turns error trapping off after each row. It stays off after the loop ends, so later
            ' errors up to the end of the method raise normally.
            On Error GoTo 0
        Next
        Grafico.ChartAreas("ChartArea1").AxisX.IntervalAutoMode = IntervalAutoMode.VariableCount
        Grafico.ChartAreas("ChartArea1").AxisX.MajorGrid.LineColor = Color.Gainsboro
        Grafico.ChartAreas("ChartArea1").AxisY.MajorGrid.LineColor = Color.Gainsboro
        If ColonneToolStripMenuItem.Checked Then
            For CiclaSerie = 0 To Grafico.Series.Count - 1
                Grafico.Series(CiclaSerie).ChartType = DataVisualization.Charting.SeriesChartType.Column
            Next
        End If
        If LineeToolStripMenuItem.Checked Then
            For CiclaSerie = 0 To Grafico.Series.Count - 1
                Grafico.Series(CiclaSerie).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            Next
        End If
        If AreaToolStripMenuItem.Checked Then
            For CiclaSerie = 0 To Grafico.Series.Count - 1
                Grafico.Series(CiclaSerie).ChartType = DataVisualization.Charting.SeriesChartType.Area
            Next
        End If
        ' Scans every row, ticked or not, and adds a point wherever a series with the row's key
        ' exists. An unticked row whose key matches a ticked row's key therefore still adds
        ' points. The X label is the first three characters of cell 2 plus a period, and the value
        ' comes from cell 3 for sales.
        If Tipo.Text = "Confronto anni/mesi (Vendite)" Then
            For i = 0 To GrigliaAnniMesi.RowCount - 1
                ' FindByName gives Nothing when no series has that name, and Contains is then
                ' False, so rows without a series are skipped rather than throwing.
                If Grafico.Series.Contains(Grafico.Series.FindByName(Mid(GrigliaAnniMesi.Rows(i).Cells(1).FormattedValue, 3, 4))) Then
                    Grafico.Series(Mid(GrigliaAnniMesi.Rows(i).Cells(1).FormattedValue, 3, 4)).Points.AddXY(Mid(GrigliaAnniMesi.Rows(i).Cells(2).FormattedValue, 1, 3) & ".", ConvertiInNumeroPerDB(GrigliaAnniMesi.Rows(i).Cells(3).FormattedValue))
                End If
            Next
        End If
        ' Same routing as the sales case, but the value comes from cell 4.
        If Tipo.Text = "Confronto anni/mesi (Acquisti)" Then
            For i = 0 To GrigliaAnniMesi.RowCount - 1
                If Grafico.Series.Contains(Grafico.Series.FindByName(Mid(GrigliaAnniMesi.Rows(i).Cells(1).FormattedValue, 3, 4))) Then
                    Grafico.Series(Mid(GrigliaAnniMesi.Rows(i).Cells(1).FormattedValue, 3, 4)).Points.AddXY(Mid(GrigliaAnniMesi.Rows(i).Cells(2).FormattedValue, 1, 3) & ".", ConvertiInNumeroPerDB(GrigliaAnniMesi.Rows(i).Cells(4).FormattedValue))
                End If
            Next
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Sets the title text from Tipo. For a Tipo not listed, the previous title stays and the name
    ''' suffix below is appended to it again.
    ''' </summary>
    Public Sub InserisciTitolo()
        Select Case Tipo.Text
            Case "Vendite" : Grafico.Titles("Titolo").Text = "Vendite"
            Case "Acquisti" : Grafico.Titles("Titolo").Text = "Acquisti"
            Case "Flussi" : Grafico.Titles("Titolo").Text = "Flussi (Vendite - Acquisti)"
            Case "Vendite e Acquisti" : Grafico.Titles("Titolo").Text = "Vendite e Acquisti"
            Case "Confronto anni" : Grafico.Titles("Titolo").Text = "Confronto di anni"
            Case "Confronto anni/mesi (Vendite)" : Grafico.Titles("Titolo").Text = "Confronto di anni/mesi (Vendite)"
            Case "Confronto anni/mesi (Acquisti)" : Grafico.Titles("Titolo").Text = "Confronto di anni/mesi (Acquisti)"
        End Select
        ' Appends two spaces and the selected name in parentheses, so with Tipo "Vendite" and name
        ' "ABC" the title reads "Vendite  (ABC)". This is skipped when the combo is empty or shows
        ' its placeholder text.
        If Not RagioneSociale.Text = "" And Not RagioneSociale.Text = "----------------- Seleziona anagrafica -----------------" Then Grafico.Titles("Titolo").Text = Grafico.Titles("Titolo").Text & "  (" & RagioneSociale.Text & ")"
    End Sub



#End Region

#Region "Menu contestuale sul grafico"

    ''' <summary>
    ''' Ties the print dialog to the chart's own PrintDocument, so the printer and page choices
    ''' apply to the chart print. Landscape is forced only after the user confirms, and just before
    ''' Print.
    ''' </summary>
    Private Sub StampaGrafico_Click(sender As Object, e As EventArgs) Handles StampaGrafico.Click
        Dim DialogoStampa As New PrintDialog
        DialogoStampa.Document = Grafico.Printing.PrintDocument
        ' Enables the page-range option in the dialog.
        DialogoStampa.AllowSomePages = True
        If DialogoStampa.ShowDialog = DialogResult.OK Then
            Grafico.Printing.PrintDocument.DefaultPageSettings.Landscape = True
            Grafico.Printing.PrintDocument.Print()
        End If
    End Sub

    ''' <summary>
    ''' While NonAggiornareGrigliaEGrafico is True, the click is ignored and the checks stay as they
    ''' were. Otherwise exactly one style is checked before redrawing, which keeps the override
    ''' order in the chart builders from mattering.
    ''' </summary>
    Private Sub ColonneToolStripMenuItem_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColonneToolStripMenuItem.MouseUp
        If NonAggiornareGrigliaEGrafico = True Then Exit Sub
        ColonneToolStripMenuItem.Checked = True
        LineeToolStripMenuItem.Checked = False
        AreaToolStripMenuItem.Checked = False
        AggiornaGrafico()
    End Sub

    ''' <summary>
    ''' Same exclusive-check pattern as Colonne, selecting the spline style.
    ''' </summary>
    Private Sub LineeToolStripMenuItem_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LineeToolStripMenuItem.MouseUp
        If NonAggiornareGrigliaEGrafico = True Then Exit Sub
        ColonneToolStripMenuItem.Checked = False
        LineeToolStripMenuItem.Checked = True
        AreaToolStripMenuItem.Checked = False
        AggiornaGrafico()
    End Sub

    ''' <summary>
    ''' Same exclusive-check pattern, selecting the area style.
    ''' </summary>
    Private Sub AreaToolStripMenuItem_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AreaToolStripMenuItem.MouseUp
        If NonAggiornareGrigliaEGrafico = True Then Exit Sub
        ColonneToolStripMenuItem.Checked = False
        LineeToolStripMenuItem.Checked = False
        AreaToolStripMenuItem.Checked = True
        AggiornaGrafico()
    End Sub

    ''' <summary>
    ''' Redraws without checking NonAggiornareGrigliaEGrafico, so toggling value labels always
    ''' rebuilds the chart.
    ''' </summary>
    Private Sub VisualizzaImportiSuGrafico_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaImportiSuGrafico.MouseUp
        AggiornaGrafico()
    End Sub

#End Region

#Region "Gestione entrate frecce e link"

    ''' <summary>
    ''' Keeps IndiceAnagrafica on the same position as the visible name, so both combos must hold
    ''' their items in the same order. The grid is reloaded after the index is synced.
    ''' </summary>
    Private Sub RagioneSociale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged
        IndiceAnagrafica.SelectedIndex = RagioneSociale.SelectedIndex
        CaricaGriglia()
    End Sub

    Private Sub RagioneSociale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.TextChanged
    End Sub

    ''' <summary>
    ''' The link's own text is the toggle state: "Tot. dovuto" switches to "Imponibile", and any
    ''' other text switches to "Tot. dovuto". The grid is reloaded afterwards.
    ''' </summary>
    Private Sub LabelImponibileIvato_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelImponibileIvato.LinkClicked
        If LabelImponibileIvato.Text = "Tot. dovuto" Then LabelImponibileIvato.Text = "Imponibile" Else LabelImponibileIvato.Text = "Tot. dovuto"
        CaricaGriglia()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any change of document reference reloads the grid.
    ''' </summary>
    Private Sub ComboRiferimentoDocumento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboRiferimentoDocumento.SelectedIndexChanged
        CaricaGriglia()
    End Sub

#End Region

#Region "Gestione riempimento campi anagrafica"

    ''' <summary>
    ''' The label sits over the text box as a hint. Clicking it hides the hint and moves focus into
    ''' the field.
    ''' </summary>
    Private Sub LabelCampo1Anagrafiche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo1Anagrafiche.Click
        LabelCampo1Anagrafiche.Visible = False
        Campo1Anagrafiche.Focus()
    End Sub

    ''' <summary>
    ''' On leaving the field, the hint comes back only when nothing was typed.
    ''' </summary>
    Private Sub Campo1Anagrafiche_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo1Anagrafiche.LostFocus
        If Campo1Anagrafiche.Text = "" Then LabelCampo1Anagrafiche.Visible = True Else LabelCampo1Anagrafiche.Visible = False
    End Sub

    ''' <summary>
    ''' Also covers text cleared from code: the hint shows only when the box is empty and does not
    ''' have focus, so it never covers a field being typed in.
    ''' </summary>
    Private Sub Campo1Anagrafiche_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo1Anagrafiche.TextChanged
        If Campo1Anagrafiche.Text = "" And Not Campo1Anagrafiche.Focused Then LabelCampo1Anagrafiche.Visible = True Else LabelCampo1Anagrafiche.Visible = False
    End Sub

    ''' <summary>
    ''' Same hint pattern as field 1.
    ''' </summary>
    Private Sub LabelCampo2Anagrafiche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo2Anagrafiche.Click
        LabelCampo2Anagrafiche.Visible = False
        Campo2Anagrafiche.Focus()
    End Sub

    ''' <summary>
    ''' Restores the hint on leaving an empty field.
    ''' </summary>
    Private Sub Campo2Anagrafiche_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo2Anagrafiche.LostFocus
        If Campo2Anagrafiche.Text = "" Then LabelCampo2Anagrafiche.Visible = True Else LabelCampo2Anagrafiche.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the hint for an empty, unfocused field.
    ''' </summary>
    Private Sub Campo2Anagrafiche_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo2Anagrafiche.TextChanged
        If Campo2Anagrafiche.Text = "" And Not Campo2Anagrafiche.Focused Then LabelCampo2Anagrafiche.Visible = True Else LabelCampo2Anagrafiche.Visible = False
    End Sub

    ''' <summary>
    ''' Same hint pattern as field 1.
    ''' </summary>
    Private Sub LabelCampo3Anagrafiche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo3Anagrafiche.Click
        LabelCampo3Anagrafiche.Visible = False
        Campo3Anagrafiche.Focus()
    End Sub

    ''' <summary>
    ''' Restores the hint on leaving an empty field.
    ''' </summary>
    Private Sub Campo3Anagrafiche_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo3Anagrafiche.LostFocus
        If Campo3Anagrafiche.Text = "" Then LabelCampo3Anagrafiche.Visible = True Else LabelCampo3Anagrafiche.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the hint for an empty, unfocused field.
    ''' </summary>
    Private Sub Campo3Anagrafiche_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo3Anagrafiche.TextChanged
        If Campo3Anagrafiche.Text = "" And Not Campo3Anagrafiche.Focused Then LabelCampo3Anagrafiche.Visible = True Else LabelCampo3Anagrafiche.Visible = False
    End Sub

    ''' <summary>
    ''' Same hint pattern as field 1.
    ''' </summary>
    Private Sub LabelCampo4Anagrafiche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo4Anagrafiche.Click
        LabelCampo4Anagrafiche.Visible = False
        Campo4Anagrafiche.Focus()
    End Sub

    ''' <summary>
    ''' Restores the hint on leaving an empty field.
    ''' </summary>
    Private Sub Campo4Anagrafiche_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo4Anagrafiche.LostFocus
        If Campo4Anagrafiche.Text = "" Then LabelCampo4Anagrafiche.Visible = True Else LabelCampo4Anagrafiche.Visible = False
    End Sub

#End Region

End Class
