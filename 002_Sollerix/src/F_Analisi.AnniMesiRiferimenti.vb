' Builds the year-by-month comparison shown in GrigliaAnniMesi and wires the grid, combo and chart
' events that drive it. Each ticked row of Griglia gets twelve month rows filled from two grouped
' queries: documents with DocumentoDaTerzi = 0, dated by DataDocumento, go into column 3, and
' those with DocumentoDaTerzi = 1, dated by DataRiferimento, go into column 4. Column 5 holds
' their difference. Both queries use the same optional filters taken from the Campo1Anagrafiche to
' Campo9Anagrafiche boxes, IndiceAnagrafica and ComboRiferimentoDocumento, whose list
' CaricaRiferimenti fills. Clicking Griglia toggles a tick and rebuilds this grid for the
' comparison types, then refreshes the chart.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms

Partial Public Class F_Analisi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends rows to GrigliaAnniMesi rather than replacing them, so Griglia_Click calls
    ''' DimensionaGrigliaAnniMesi before it. Each ticked year runs two queries, and results are
    ''' matched to rows by the year label and month name text.
    ''' </summary>
    Public Sub CaricaGrigliaAnniMesiTMP()

        On Error GoTo ErroreCaricamento

        Dim Ctrl As Integer
        Dim Ciclo As Integer
        Dim Ciclo1 As Integer
        Dim Query As String
        Dim StringaCampo As String
        Dim Command1 As New OleDbCommand
        Dim Command2 As New OleDbCommand
        Dim Reader1 As OleDbDataReader
        Dim Reader2 As OleDbDataReader

        ' The label picks which signed total is summed, either the taxable amount or the displayed
        ' document total, and the same field serves both queries.
        If LabelImponibileIvato.Text = "Imponibile" Then
            StringaCampo = "sum(TabellaDocumenti.TotaleImponibileConSegno)"
        Else
            StringaCampo = "sum(TabellaDocumenti.TotaleDaVisualizzareInCercaDocumentiConSegno)"
        End If

        For Ciclo = 0 To Griglia.RowCount - 1
            If Griglia.Rows(Ciclo).Cells(0).Value = 1 Then
                ' For a label laid out like "< 2024 >", Mid from position 3 for 4 characters gives
                ' "2024". Text that is not numeric gives Val = 0, so the year filter matches
                ' nothing.
                Ctrl = Val(Mid(Griglia.Rows(Ciclo).Cells(1).FormattedValue, 3, 4))
                ' Twelve rows per ticked year, each tagged "< year >" plus the month name, which
                ' is exactly the text the reader loops compare against later.
                For Ciclo1 = 1 To 12
                    GrigliaAnniMesi.Rows.Add()
                    GrigliaAnniMesi.Rows(GrigliaAnniMesi.RowCount - 1).Cells(0).Value = 1
                    GrigliaAnniMesi.Rows(GrigliaAnniMesi.RowCount - 1).Cells(1).Value = "< " & Ctrl & " >"
                    GrigliaAnniMesi.Rows(GrigliaAnniMesi.RowCount - 1).Cells(2).Value = ConvertiMeseInStringa(Ciclo1)
                Next
                Query = "Select First(DataDocumento) as Data, " & StringaCampo & " as SommaTotale From (TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento) LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDocumenti.CodiceAnagrafica WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 0 and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) and Year(DataDocumento) = " & Ctrl & " "
                ' Command1 is reused for every ticked year, so old parameters must be cleared or
                ' they pile up and no longer line up with the placeholders.
                Command1.Parameters.Clear()

                ' OleDb binds "?" placeholders by position, so each AddWithValue must stay in the
                ' same order as the clause it belongs to, whatever its name.
                If Campo1Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo1 = ? "
                    Command1.Parameters.AddWithValue("Campo1", Campo1Anagrafiche.Text)
                End If
                If Campo2Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo2 = ? "
                    Command1.Parameters.AddWithValue("Campo2", Campo2Anagrafiche.Text)
                End If
                If Campo3Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo3 = ? "
                    Command1.Parameters.AddWithValue("Campo3", Campo3Anagrafiche.Text)
                End If
                If Campo4Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo4 = ? "
                    Command1.Parameters.AddWithValue("Campo4", Campo4Anagrafiche.Text)
                End If
                If Campo5Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo5 = ? "
                    Command1.Parameters.AddWithValue("Campo5", Campo5Anagrafiche.Text)
                End If
                If Campo6Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo6 = ? "
                    Command1.Parameters.AddWithValue("Campo6", Campo6Anagrafiche.Text)
                End If
                If Campo7Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo7 = ? "
                    Command1.Parameters.AddWithValue("Campo7", Campo7Anagrafiche.Text)
                End If
                If Campo8Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo8 = ? "
                    Command1.Parameters.AddWithValue("Campo8", Campo8Anagrafiche.Text)
                End If
                If Campo9Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo9 = ? "
                    Command1.Parameters.AddWithValue("Campo9", Campo9Anagrafiche.Text)
                End If
                ' The numeric index is written into the SQL directly instead of as a parameter, so
                ' it does not shift the positional order. Zero or non-numeric text skips the
                ' filter.
                If Val(IndiceAnagrafica.Text) > 0 Then
                    Query = Query & " and IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & " "
                End If
                If ComboRiferimentoDocumento.Text <> "" Then
                    Query = Query & " and ComboRiferimentoDocumento = ? "
                    Command1.Parameters.AddWithValue("ComboRiferimentoDocumento", ComboRiferimentoDocumento.Text)
                End If

                ' Grouping by year and month yields at most one row per month, and
                ' First(DataDocumento) supplies a date inside that month for matching.
                Query = Query & " GROUP BY Year(DataDocumento), Month(DataDocumento) ORDER BY Year(DataDocumento), Month(DataDocumento)"

                ' The query is written in Access syntax and only rewritten when the archive is in
                ' the cloud.
                If g_ArchivioinCloud = True Then Query = TraduciQueryPerSQL(Query)
                Command1.CommandText = Query
                Command1.Connection = ConnessioneDB
                Reader1 = Command1.ExecuteReader()

                Dim Data As Date
                If Reader1.HasRows Then
                    While Reader1.Read()
                        ' While one record is copied in, errors are skipped line by line instead
                        ' of jumping to the handler. The handler is restored at the end of each
                        ' record.
                        On Error Resume Next
                        ' Every row of the grid is scanned, including months of years added
                        ' earlier, but only the row with the same year label and month name gets
                        ' this total.
                        For Ciclo1 = 0 To GrigliaAnniMesi.RowCount - 1
                            If Not IsDBNull(Reader1("Data")) Then
                                Data = DateValue(Reader1("Data"))
                                If GrigliaAnniMesi.Rows(Ciclo1).Cells(1).FormattedValue = "< " & Data.Year & " >" And GrigliaAnniMesi.Rows(Ciclo1).Cells(2).FormattedValue = ConvertiMeseInStringa(DateValue(Reader1("Data")).Month) Then
                                    If Not IsDBNull(Reader1("SommaTotale")) Then
                                        ' Sums are signed, so Math.Abs shows them as magnitudes: a
                                        ' month totalling -300 shows as 300 in the currency
                                        ' format.
                                        GrigliaAnniMesi.Rows(Ciclo1).Cells(3).Value = FormatNumber(Math.Abs(Reader1("SommaTotale")), g_DecimaliValuta) & " €"
                                    End If
                                End If
                            Else
                                GrigliaAnniMesi.Rows(Ciclo1).Cells(3).Value = FormatNumber(ConvertiInNumeroPerDB("0"), g_DecimaliValuta) & " €"
                            End If
                        Next
                        On Error GoTo ErroreCaricamento
                    End While
                End If
                ' The reader must be closed before Command2 runs on the same connection.
                Reader1.Close()

                ' Same structure as the first query, but it selects third-party documents and
                ' groups them by DataRiferimento instead of DataDocumento.
                Query = "Select First(DataRiferimento) as Data, " & StringaCampo & " as SommaTotale From (TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento) LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDocumenti.CodiceAnagrafica WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 1 and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) and Year(DataRiferimento) = " & Ctrl & " "
                ' Command2 is reused across years like Command1, so clearing its parameters keeps
                ' them matched to this query's placeholders.
                Command2.Parameters.Clear()

                If Campo1Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo1 = ? "
                    Command2.Parameters.AddWithValue("Campo1", Campo1Anagrafiche.Text)
                End If
                If Campo2Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo2 = ? "
                    Command2.Parameters.AddWithValue("Campo2", Campo2Anagrafiche.Text)
                End If
                If Campo3Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo3 = ? "
                    Command2.Parameters.AddWithValue("Campo3", Campo3Anagrafiche.Text)
                End If
                If Campo4Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo4 = ? "
                    Command2.Parameters.AddWithValue("Campo4", Campo4Anagrafiche.Text)
                End If
                If Campo5Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo5 = ? "
                    Command2.Parameters.AddWithValue("Campo5", Campo5Anagrafiche.Text)
                End If
                If Campo6Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo6 = ? "
                    Command2.Parameters.AddWithValue("Campo6", Campo6Anagrafiche.Text)
                End If
                If Campo7Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo7 = ? "
                    Command2.Parameters.AddWithValue("Campo7", Campo7Anagrafiche.Text)
                End If
                If Campo8Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo8 = ? "
                    Command2.Parameters.AddWithValue("Campo8", Campo8Anagrafiche.Text)
                End If
                If Campo9Anagrafiche.Text <> "" Then
                    Query = Query & " and TabellaAnagrafiche.Campo9 = ? "
                    Command2.Parameters.AddWithValue("Campo9", Campo9Anagrafiche.Text)
                End If
                If Val(IndiceAnagrafica.Text) > 0 Then
                    Query = Query & " and IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & " "
                End If
                If ComboRiferimentoDocumento.Text <> "" Then
                    Query = Query & " and ComboRiferimentoDocumento = ? "
                    Command2.Parameters.AddWithValue("ComboRiferimentoDocumento", ComboRiferimentoDocumento.Text)
                End If

                Query = Query & " GROUP BY Year(DataRiferimento), Month(DataRiferimento) ORDER BY Year(DataRiferimento), Month(DataRiferimento)"

                If g_ArchivioinCloud = True Then Query = TraduciQueryPerSQL(Query)
                Command2.CommandText = Query
                Command2.Connection = ConnessioneDB
                Reader2 = Command2.ExecuteReader()
                If Reader2.HasRows Then
                    While Reader2.Read()
                        On Error Resume Next

                        For Ciclo1 = 0 To GrigliaAnniMesi.RowCount - 1
                            If Not IsDBNull(Reader2("Data")) Then
                                If GrigliaAnniMesi.Rows(Ciclo1).Cells(1).FormattedValue = "< " & DateValue(Reader2("Data")).Year & " >" And GrigliaAnniMesi.Rows(Ciclo1).Cells(2).FormattedValue = ConvertiMeseInStringa(DateValue(Reader2("Data")).Month) Then
                                    If Not IsDBNull(Reader2("SommaTotale")) Then
                                        ' Third-party totals go to column 4, beside the column 3
                                        ' figure for the same month.
                                        GrigliaAnniMesi.Rows(Ciclo1).Cells(4).Value = FormatNumber(Math.Abs(Reader2("SommaTotale")), g_DecimaliValuta) & " €"
                                    End If
                                End If
                            Else
                                GrigliaAnniMesi.Rows(Ciclo1).Cells(4).Value = FormatNumber(ConvertiInNumeroPerDB("0"), g_DecimaliValuta) & " €"
                            End If
                        Next

                        On Error GoTo ErroreCaricamento
                    End While
                End If
                Reader2.Close()

                ' Recomputes the difference for every row, including earlier years: 1200 in column
                ' 3 and 450 in column 4 give 750. The cells are read back from their formatted
                ' text through ConvertiInNumeroPerDB.
                For Ciclo1 = 0 To GrigliaAnniMesi.RowCount - 1
                    GrigliaAnniMesi.Rows(Ciclo1).Cells(5).Value = FormatNumber(ConvertiInNumeroPerDB(GrigliaAnniMesi.Rows(Ciclo1).Cells(3).FormattedValue) - ConvertiInNumeroPerDB(GrigliaAnniMesi.Rows(Ciclo1).Cells(4).FormattedValue), g_DecimaliValuta) & " €"
                Next

            End If
        Next
        On Error GoTo 0
        Exit Sub

' Closes whichever reader is still open so the shared connection is not left busy, then reports
' the error. Rows already added stay in the grid.
ErroreCaricamento:
        If Reader1 IsNot Nothing AndAlso Not Reader1.IsClosed Then Reader1.Close()
        If Reader2 IsNot Nothing AndAlso Not Reader2.IsClosed Then Reader2.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Fills the reference combo with the distinct values found in TabellaDocumenti. Any error is
    ''' ignored, which can leave the list partly loaded.
    ''' </summary>
    Public Sub CaricaRiferimenti()

        On Error Resume Next

        Dim Ciclo As Integer
        Dim Reader As OleDbDataReader
        Dim Command As New OleDbCommand

        ComboRiferimentoDocumento.Text = ""
        ComboRiferimentoDocumento.Items.Clear()
        ' The blank first item lets the user choose no reference, and the grid queries skip that
        ' filter when the text is empty.
        ComboRiferimentoDocumento.Items.Add("")

        ' Grouping on the column makes each value appear once, sorted. First() supplies the value
        ' itself under an alias.
        g_Comando = " select First(ComboRiferimentoDocumento) as PrimoComboRiferimentoDocumento from TabellaDocumenti where Indice > 0 group by ComboRiferimentoDocumento ORDER by ComboRiferimentoDocumento "
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        Command.CommandText = g_Comando
        Command.Connection = ConnessioneDB
        Reader = Command.ExecuteReader()
        ' With Resume Next active, a failed ExecuteReader leaves Reader as Nothing, and this check
        ' stops before using it.
        If Reader Is Nothing Then Exit Sub
        If Reader.HasRows Then
            While Reader.Read()
                If Not IsDBNull(Reader("PrimoComboRiferimentoDocumento")) Then
                    ' Null and empty values are skipped, so the blank entry added above is the
                    ' only empty item.
                    If Reader("PrimoComboRiferimentoDocumento") <> "" Then ComboRiferimentoDocumento.Items.Add(Reader("PrimoComboRiferimentoDocumento"))
                End If
            End While
        End If
        Reader.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Changing the analysis type reloads the main grid.
    ''' </summary>
    Private Sub Tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Tipo.SelectedIndexChanged
        CaricaGriglia()
    End Sub

    ''' <summary>
    ''' Changing the year reloads the main grid in the same way.
    ''' </summary>
    Private Sub Anno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Anno.SelectedIndexChanged
        CaricaGriglia()
    End Sub

    Private Sub Griglia_Click(sender As Object, e As EventArgs) Handles Griglia.Click

        ' Only a click in column 0 toggles the tick. Any value other than 1 there, including an
        ' empty cell, becomes 1.
        If Griglia.CurrentCellAddress.X = 0 Then
            If Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).Value = 1 Then
                Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).Value = 0
            Else
                Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).Value = 1
            End If
        End If

        ' The month grid is rebuilt on every click for the comparison types, so it always reflects
        ' the currently ticked years.
        If Tipo.Text = "Confronto anni/mesi (Vendite)" Or Tipo.Text = "Confronto anni/mesi (Acquisti)" Then
            DimensionaGrigliaAnniMesi()
            CaricaGrigliaAnniMesiTMP()
        End If

        ' The chart is refreshed on every click, whatever the type.
        AggiornaGrafico()

        ' Totals are recalculated only for the plain listing types, not the comparisons.
        If Tipo.Text = "Vendite" Or Tipo.Text = "Acquisti" Or Tipo.Text = "Flussi" Then
            CalcolaTotaleGriglia()
        End If

        Griglia.ClearSelection()

    End Sub

    Private Sub Griglia_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Griglia_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove
        ' The hand cursor marks column 0 as the clickable tick column handled by Griglia_Click.
        If e.ColumnIndex = 0 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Public Sub AggiornaGrafico()

        ' The comparison types get their own chart routine, and every other type uses the normal
        ' one.
        If Tipo.Text = "Confronto anni/mesi (Vendite)" Or Tipo.Text = "Confronto anni/mesi (Acquisti)" Then
            AggiornaGraficoConfrontoAnniMesi()
        Else
            AggiornaGraficoNormale()
        End If

        ' The title is set after either chart routine has run.
        InserisciTitolo()

    End Sub

End Class
