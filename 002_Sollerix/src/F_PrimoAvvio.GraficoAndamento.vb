' Builds a month-by-month chart of document totals for the years ticked in GrigliaPerGrafico, and
' handles a few clicks on the start form. CaricaGrigliaAnniMesiTMP queries the documents once per
' ticked year and fills GrigliaAnniMesi with one row per month, adding zero rows for skipped
' months and raising the shared ValoreMassimoGrafico. AggiornaGraficoConfrontoAnniMesi then
' rebuilds the chart series from GrigliaPerGrafico and plots points read back from
' GrigliaAnniMesi, so it needs the grid filled first. The remaining handlers open the operations
' log, an external link, and the sent/received update form after some guard checks.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends month rows to GrigliaAnniMesi for every row of GrigliaPerGrafico whose first cell is
    ''' 1; the year column is written as "&lt; year &gt;" so the chart code can read the year back
    ''' with the same Mid call.
    ''' </summary>
    Public Sub CaricaGrigliaAnniMesiTMP()

        ' Runtime errors do not stop the method; Err.Number is checked by hand after the query and
        ' while reading.
        On Error Resume Next

        Dim Query As String

        Dim Cmd As New OleDbCommand
        Dim CmDb2 As New OleDbCommand

        Dim Tabella As OleDbDataReader
        Dim AnnoInes As Integer
        Dim MeseInEs As Integer
        Dim DifferenzaMeseInEs As Integer
        Dim index As Integer
        Dim MeseAtt As Integer
        Dim ProgMese As Integer


        AnnoInes = 0
        MeseInEs = 0
        DifferenzaMeseInEs = 0

        For index = 0 To GrigliaPerGrafico.RowCount - 1

            If GrigliaPerGrafico.Rows(index).Cells(0).Value = 1 Then
                ' ProgMese is the month number expected next, restarted for each year so gaps are
                ' measured from January.
                ProgMese = 0
                Err.Clear()

                ' Mid from position 3 with length 4 takes the year out of a cell formatted as "<
                ' 2023 >", giving 2023; Val turns anything else into 0.
                AnnoInes = Val(Mid(GrigliaPerGrafico.Rows(index).Cells(1).FormattedValue, 3, 4))
                ' Sums the signed taxable total of documents whose type is not from third parties
                ' and creates a credit or a debit, one result row per month; First(DataDocumento)
                ' gives one date of that month so its month number can be read back.
                Query = "Select First(DataDocumento) as Data, sum(TabellaDocumenti.TotaleImponibileConSegno) as SommaTotale From TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 0 and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) and Year(DataDocumento) = " & AnnoInes
                Query = Query & " GROUP BY Year(DataDocumento), Month(DataDocumento) ORDER BY Year(DataDocumento), Month(DataDocumento)"
                ' Cloud archives receive the query translated to SQL syntax by TraduciQueryPerSQL.
                If g_ArchivioinCloud = True Then
                    Query = TraduciQueryPerSQL(Query)
                End If
                Cmd.CommandText = Query
                Cmd.Connection = ConnessioneDB
                Tabella = Cmd.ExecuteReader

                ' Rows are read only when opening the reader raised no error, so a failed query
                ' adds nothing for that year.
                If Err.Number = 0 AndAlso Tabella.HasRows = True Then
                    Do While Tabella.Read
                        If Err.Number <> 0 Then Exit Do
                        ProgMese = ProgMese + 1
                        ' Worked example: data for January and April only. The first row has
                        ' ProgMese 1 and month 1, so the gap is 0. The second row has ProgMese 2
                        ' and month 4, so the gap is 2.
                        If Month(DateValue(Tabella.Item("Data"))) <> ProgMese Then
                            DifferenzaMeseInEs = Month(DateValue(Tabella.Item("Data"))) - ProgMese
                        Else
                            DifferenzaMeseInEs = 0
                        End If


                        ' Adds a zero-amount row for each skipped month and advances ProgMese. In
                        ' the example this adds February and March, leaving ProgMese at 4 before
                        ' the April row. Months after the last month with data get no rows.
                        Do While DifferenzaMeseInEs > 0
                            GrigliaAnniMesi.Rows.Add()
                            GrigliaAnniMesi.Rows(GrigliaAnniMesi.RowCount - 1).Cells(0).Value = 1
                            GrigliaAnniMesi.Rows(GrigliaAnniMesi.RowCount - 1).Cells(1).Value = "< " & AnnoInes & " >"
                            GrigliaAnniMesi.Rows(GrigliaAnniMesi.RowCount - 1).Cells(2).Value = ConvertiMeseInStringa(ProgMese)
                            GrigliaAnniMesi.Rows(GrigliaAnniMesi.RowCount - 1).Cells(3).Value = FormatNumber(ConvertiInNumeroPerDB("0"), g_DecimaliValuta) & " €"
                            DifferenzaMeseInEs = DifferenzaMeseInEs - 1
                            ProgMese = ProgMese + 1
                        Loop
                        ' The row for the month actually returned by the query.
                        GrigliaAnniMesi.Rows.Add()
                        GrigliaAnniMesi.Rows(GrigliaAnniMesi.RowCount - 1).Cells(0).Value = 1
                        GrigliaAnniMesi.Rows(GrigliaAnniMesi.RowCount - 1).Cells(1).Value = "< " & Year(DateValue(Tabella.Item("Data"))) & " >"
                        GrigliaAnniMesi.Rows(GrigliaAnniMesi.RowCount - 1).Cells(2).Value = ConvertiMeseInStringa(Month(DateValue(Tabella.Item("Data"))))
                        ' The absolute value is shown, so a negative monthly sum appears as a
                        ' positive amount.
                        GrigliaAnniMesi.Rows(GrigliaAnniMesi.RowCount - 1).Cells(3).Value = FormatNumber(Math.Abs(Tabella.Item("SommaTotale")), g_DecimaliValuta) & " €"

                        ' ValoreMassimoGrafico is only ever raised here.
                        ' AggiornaGraficoConfrontoAnniMesi uses it for the Y-axis maximum.
                        If Math.Abs(Tabella.Item("SommaTotale")) > ValoreMassimoGrafico Then
                            ValoreMassimoGrafico = Math.Abs(Tabella.Item("SommaTotale"))
                        End If
                        Err.Clear()
                    Loop
                End If
                Tabella.Close()
            End If
        Next

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Clears the chart, creates one SplineArea series per ticked year named after that year,
    ''' styles the axes, and plots every GrigliaAnniMesi row into the series matching its year.
    ''' </summary>
    Public Sub AggiornaGraficoConfrontoAnniMesi()

        'prendo selezione
        Dim DataIncio As DateTime
        Dim DataSeelzionata As DateTime
        Dim MeseSelezionato As Integer
        Dim AnnoSelezionato As Integer
        Dim Index As Integer
        Dim I As Integer

        ' The array is indexed by row position plus 1. With one row the only year is blue. With
        ' two rows the first row is WhiteSmoke and the second is blue.
        Dim ArrayColori(2) As Color
        If GrigliaPerGrafico.RowCount = 1 Then
            ArrayColori(1) = Color.FromArgb(1, 120, 200)
            ArrayColori(2) = Color.WhiteSmoke
        Else
            ArrayColori(1) = Color.WhiteSmoke
            ArrayColori(2) = Color.FromArgb(1, 120, 200)
        End If

        'Clear series data
        For Index = 0 To Grafico.Series.Count - 1
            ' Always removing the first series, Count times, empties the collection without
            ' shifting indexes.
            Grafico.Series.Remove(Grafico.Series(0))
        Next
        ' clean secondary axis
        Grafico.ResetAutoValues()

        For Index = 0 To GrigliaPerGrafico.RowCount - 1

            ' Errors while creating or styling a series are skipped, and normal error handling is
            ' restored at the end of each row.
            On Error Resume Next

            If GrigliaPerGrafico.Rows(Index).Cells(0).Value = 1 Then
                ' The series name is the year text, which later lookups rebuild from
                ' GrigliaAnniMesi column 1.
                Grafico.Series.Add(Mid(GrigliaPerGrafico.Rows(Index).Cells(1).FormattedValue, 3, 4))
                Grafico.Series(Mid(GrigliaPerGrafico.Rows(Index).Cells(1).FormattedValue, 3, 4)).Color = ArrayColori(Index + 1)

                Grafico.Series(Mid(GrigliaPerGrafico.Rows(Index).Cells(1).FormattedValue, 3, 4)).Label = "#VAL{N2}"
                Grafico.Series(Mid(GrigliaPerGrafico.Rows(Index).Cells(1).FormattedValue, 3, 4)).Font = New Font("Arial", 9, FontStyle.Bold)
                Grafico.Series(Mid(GrigliaPerGrafico.Rows(Index).Cells(1).FormattedValue, 3, 4)).LabelAngle = 90
                ' Point labels show the value with the "c" format, rotated 90 degrees.
                Grafico.Series(Mid(GrigliaPerGrafico.Rows(Index).Cells(1).FormattedValue, 3, 4)).LabelFormat = "c"

                Grafico.Series(Mid(GrigliaPerGrafico.Rows(Index).Cells(1).FormattedValue, 3, 4)).IsValueShownAsLabel = True

                If GrigliaPerGrafico.RowCount = 1 Then
                    Grafico.Series(Mid(GrigliaPerGrafico.Rows(Index).Cells(1).FormattedValue, 3, 4)).LabelForeColor = Color.Black
                Else

                    ' With two rows the first year's labels are gray, matching its pale fill, and
                    ' the second year's labels are black.
                    If Index = 0 Then
                        Grafico.Series(Mid(GrigliaPerGrafico.Rows(Index).Cells(1).FormattedValue, 3, 4)).LabelForeColor = Color.Gray
                    Else
                        Grafico.Series(Mid(GrigliaPerGrafico.Rows(Index).Cells(1).FormattedValue, 3, 4)).LabelForeColor = Color.Black
                    End If

                End If

                Grafico.Series(Mid(GrigliaPerGrafico.Rows(Index).Cells(1).FormattedValue, 3, 4)).ChartType = DataVisualization.Charting.SeriesChartType.SplineArea

            End If

            On Error GoTo 0

        Next

        ' With exactly two rows an extra gray spline line is added, so the earlier year is also
        ' drawn as a visible line over its pale area.
        If GrigliaPerGrafico.RowCount = 2 Then
            Grafico.Series.Add("LineaAnnoPrecedente")
            Grafico.Series("LineaAnnoPrecedente").Color = Color.Gray
            Grafico.Series("LineaAnnoPrecedente").ChartType = DataVisualization.Charting.SeriesChartType.Spline

        End If
        Grafico.ChartAreas("ChartArea1").AxisX.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount

        'colora linee di sfondo
        Grafico.ChartAreas("ChartArea1").AxisX.MajorGrid.LineColor = Color.WhiteSmoke
        Grafico.ChartAreas("ChartArea1").AxisY.MajorGrid.LineColor = Color.WhiteSmoke

        'colora assi x e y
        Grafico.ChartAreas("ChartArea1").AxisX.LineColor = Color.Gainsboro
        Grafico.ChartAreas("ChartArea1").AxisY.LineColor = Color.Gainsboro

        'Carattere e colore carattere sulle linee
        Grafico.ChartAreas("ChartArea1").AxisX.LabelStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Grafico.ChartAreas("ChartArea1").AxisY.LabelStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Grafico.ChartAreas("ChartArea1").AxisX.LabelStyle.ForeColor = Color.DimGray
        Grafico.ChartAreas("ChartArea1").AxisY.LabelStyle.ForeColor = Color.DimGray

        Grafico.ChartAreas("ChartArea1").AxisX.IsLabelAutoFit = False
        Grafico.ChartAreas("ChartArea1").AxisY.IsLabelAutoFit = False
        Grafico.ChartAreas("ChartArea1").AxisX.IsLogarithmic = False
        Grafico.ChartAreas("ChartArea1").AxisY.IsLogarithmic = False

        Grafico.ChartAreas("ChartArea1").AxisX.IsMarginVisible = False
        Grafico.ChartAreas("ChartArea1").AxisY.IsMarginVisible = False


        'popola serie di colonne con valore su x e valore su y
        For Index = 0 To GrigliaAnniMesi.RowCount - 1

            'popolazione serie anno in corso
            Dim serieCW As System.Windows.Forms.DataVisualization.Charting.DataPointCollection = Grafico.Series(Mid(GrigliaAnniMesi.Rows(Index).Cells(1).FormattedValue, 3, 4)).Points
            ' The X value is the first three letters of the month name plus a dot. The Y value is
            ' the formatted amount cell converted back to a number.
            serieCW.AddXY(Mid(GrigliaAnniMesi.Rows(Index).Cells(2).FormattedValue, 1, 3) & ".", ConvertiInNumeroPerDB(GrigliaAnniMesi.Rows(Index).Cells(3).FormattedValue))

            'popolazione serie anno precedente
            Dim serieCR As System.Windows.Forms.DataVisualization.Charting.DataPointCollection
            ' Rows of any year before the current one are also copied onto the line series, when
            ' that series exists.
            If Val(Mid(GrigliaAnniMesi.Rows(Index).Cells(1).FormattedValue, 3, 4)) < Now.Year Then
                If Grafico.Series.Contains(Grafico.Series.FindByName("LineaAnnoPrecedente")) = True Then
                    serieCR = Grafico.Series("LineaAnnoPrecedente").Points
                    serieCR.AddXY(Mid(GrigliaAnniMesi.Rows(Index).Cells(2).FormattedValue, 1, 3) & ".", ConvertiInNumeroPerDB(GrigliaAnniMesi.Rows(Index).Cells(3).FormattedValue))
                End If
            End If
        Next

        If ValoreMassimoGrafico > 1 Then
            ' Adds 10% headroom above the largest monthly value, for example 5000 gives an axis
            ' maximum of 5500. Values of 1 or less leave the axis on automatic.
            Grafico.ChartAreas("ChartArea1").AxisY.Maximum = ValoreMassimoGrafico + ValoreMassimoGrafico / 100 * 10
        End If

        ' Legend visibility follows the number of rows in GrigliaPerGrafico, whether or not they
        ' are ticked.
        If GrigliaPerGrafico.RowCount = 2 Then
            ColoreLegendaAnnoInCorso.Visible = True
            LegendaAnnoInCorso.Visible = True
            ColoreLegendaAnnoPrecedente.Visible = True
            LegendaAnnoPrecedente.Visible = True
        End If
        If GrigliaPerGrafico.RowCount = 1 Then
            ColoreLegendaAnnoInCorso.Visible = True
            LegendaAnnoInCorso.Visible = True
            ColoreLegendaAnnoPrecedente.Visible = False
            LegendaAnnoPrecedente.Visible = False

        End If
        If GrigliaPerGrafico.RowCount = 0 Then
            ColoreLegendaAnnoInCorso.Visible = False
            LegendaAnnoInCorso.Visible = False
            ColoreLegendaAnnoPrecedente.Visible = False
            LegendaAnnoPrecedente.Visible = False

        End If

        If GrigliaPerGrafico.RowCount = 1 Then
            ' With a single row the current-year legend shows that row's year.
            LegendaAnnoInCorso.Text = Mid(GrigliaPerGrafico.Rows(0).Cells(1).FormattedValue, 3, 4)
        End If


    End Sub

    Private Sub LogOperazioni_Click(sender As System.Object, e As System.EventArgs) Handles LogOperazioni.Click
        On Error Resume Next

        ' Shows the wait cursor while the log form opens, restores it, then puts focus on the log
        ' grid. Any error is ignored.
        Me.Cursor = Cursors.WaitCursor
        F_LogOperazioni.Show()
        F_LogOperazioni.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
        F_LogOperazioni.Griglia.Focus()

        On Error GoTo 0
    End Sub

    Private Sub Label12_Click(sender As System.Object, e As System.EventArgs) Handles Label12.Click

        ' Does nothing when no link is configured.
        If Trim(g_LinkAppPerSmartphone) = "" Then
            Exit Sub
        End If

        On Error Resume Next

        ' Opens the link in Chrome when ChromeInstallato returns a path, otherwise hands it to the
        ' system's default handler.
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), g_LinkAppPerSmartphone)
        Else
            Process.Start(g_LinkAppPerSmartphone)
        End If

        On Error GoTo 0

    End Sub

    Private Sub InviateToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InviateToolStripMenuItem.Click

        ' Ignores the click while the update form is already visible, then requires an internet
        ' connection and no web-service maintenance flag.
        If F_AggiornamentoFEInCorso.Visible = True Then
            Exit Sub
        End If

        If EsistenzaConnessioneInternet() = False Then
            MsgBox("Attenzione, connessione ad internet non presente, impossibile continuare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If g_WebServiceInManutenzione = True Then
            MsgBox(g_DicituraManutenzioneWebService, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Stores which menu entry opened the update form in the shared g_ChiChiamaFormInvio before
        ' showing the form.
        g_ChiChiamaFormInvio = "Inviate"
        F_AggiornamentoFEInCorso.Show()

    End Sub

    Private Sub RicevuteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RicevuteToolStripMenuItem.Click

        ' Same guards as the "Inviate" entry: the form must not be open, and there must be a
        ' connection and no maintenance.
        If F_AggiornamentoFEInCorso.Visible = True Then
            Exit Sub
        End If

        If EsistenzaConnessioneInternet() = False Then
            MsgBox("Attenzione, connessione ad internet non presente, impossibile continuare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If g_WebServiceInManutenzione = True Then
            MsgBox(g_DicituraManutenzioneWebService, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Marks the request as "Ricevute" for the update form before showing it.
        g_ChiChiamaFormInvio = "Ricevute"
        F_AggiornamentoFEInCorso.Show()

    End Sub

End Class
