' Fills the analysis grid with monthly amounts and keeps its total label in step. CaricaGriglia
' clears the grid and picks a loader from the type chosen in Tipo. It then recomputes the total,
' refreshes the chart and clears the selection, so each loader only has to add and fill rows.
' CaricaGrigliaNormale builds twelve month rows for the year in Anno and runs two grouped queries
' on the shared ConnessioneDB: one on own documents by document date, one on third-party documents
' by reference date. It writes the sums into columns 3 and 4 and their difference into column 5.
' CalcolaTotaleGriglia reads those formatted cells back, so it must run after a loader.
Imports System.Data.OleDb
Partial Public Class F_Analisi
    Inherits System.Windows.Forms.Form

    Public Sub CaricaGriglia()

        ' Sizing runs before the early exit, so the grid layout follows the current settings even
        ' when refreshing is suppressed.
        DimensionaGriglia()

        If NonAggiornareGrigliaEGrafico = True Then
            Exit Sub
        End If

        ' The loaders only append rows, so old rows are dropped here first to avoid stacking a
        ' second set of months.
        Griglia.RowCount = 0

        If Tipo.Text = "Vendite" Or Tipo.Text = "Acquisti" Or Tipo.Text = "Vendite e Acquisti" _
                Or Tipo.Text = "Flussi" Then
            CaricaGrigliaNormale()
            Anno.Enabled = True
        ElseIf Tipo.Text = "Confronto anni" Then
            ' Comparing years needs a concrete year, so "Tutti" is replaced by the current year
            ' and the grid is sized again for that year before loading.
            If Anno.Text = "Tutti" Then
                Anno.Text = Now.Year
                DimensionaGriglia()
            End If

            CaricaGrigliaConfrontoAnni()
            Anno.Enabled = False
        ElseIf Tipo.Text = "Confronto anni/mesi (Vendite)" OrElse Tipo.Text = "Confronto anni/mesi (Acquisti)" Then
            DimensionaGrigliaAnniMesi()
            CaricaGrigliaConfrontoAnniMesi()
            Anno.Enabled = False
        End If

        ' The total, chart and selection steps run for every type, after the loader has filled the
        ' cells they read.
        CalcolaTotaleGriglia()

        AggiornaGrafico()

        Griglia.ClearSelection()

    End Sub

    Public Sub CalcolaTotaleGriglia()

        TotaleGriglia.Text = ""

        ' Only single-column types get a total; for the comparison types and "Vendite e Acquisti"
        ' the label stays empty.
        If Tipo.Text <> "Vendite" And Tipo.Text <> "Acquisti" And Tipo.Text <> "Flussi" Then
            Exit Sub
        End If

        Dim Indice As Integer

        Dim Totale As Double

        For Indice = 0 To Griglia.RowCount - 1
            ' A row counts only while its first cell holds 1; CaricaGrigliaNormale sets 1 on all
            ' twelve rows, so a row is left out only after that cell is changed.
            If Griglia.Rows(Indice).Cells(0).Value = 1 Then
                Select Case Tipo.Text
                    Case "Vendite"
                        ' The sum is rebuilt from each cell's displayed text, so these cells must
                        ' already hold formatted amounts such as "1.234,50 €".
                        Totale = Totale + ConvertiInNumero(Griglia.Rows(Indice).Cells(3).FormattedValue)
                    Case "Acquisti"
                        Totale = Totale + ConvertiInNumero(Griglia.Rows(Indice).Cells(4).FormattedValue)
                    Case "Flussi"
                        Totale = Totale + ConvertiInNumero(Griglia.Rows(Indice).Cells(5).FormattedValue)
                End Select
            End If

        Next

        TotaleGriglia.Text = FormatNumber(Totale, g_DecimaliValuta) & " €"

    End Sub

    Public Sub CaricaGrigliaNormale()

        Dim Comando As New OleDbCommand
        Dim Comando1 As New OleDbCommand
        Dim Indice As Integer
        Dim Query As String

        Dim ConsideraImponibile As String

        ' The label chooses which signed document total is summed by both queries below: the
        ' taxable amount or the amount shown in the document search.
        If LabelImponibileIvato.Text = "Imponibile" Then
            ConsideraImponibile = "sum(TabellaDocumenti.TotaleImponibileConSegno)"
        Else
            ConsideraImponibile = "sum(TabellaDocumenti.TotaleDaVisualizzareInCercaDocumentiConSegno)"
        End If

        ' Twelve fixed rows, one per month, so months with no documents still appear. The year
        ' cell holds "< year >", which the reader loops below parse back.
        For Indice = 1 To 12
            Griglia.Rows.Add()
            Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = 1
            Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = "< " & Anno.Text & " >"
            Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = ConvertiMeseInStringa(Indice)
        Next

        ' First(DataDocumento) gives one date from each year/month group; its year and month are
        ' enough to find the matching grid row.
        Query = "Select First(DataDocumento) as Data, " & ConsideraImponibile & " as SommaTotale " &
            "From (TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = " &
            "TabellaDocumenti.CodiceDocumento) LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = " &
            "TabellaDocumenti.CodiceAnagrafica WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 0 and " &
            "(TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) "

        ' Each filter is added only when its box is not empty; with every box empty the query
        ' covers all records.
        If Campo1Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo1 = '" & ConvertiInStringa(Campo1Anagrafiche.Text) & "' "
        End If
        If Campo2Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo2 = '" & ConvertiInStringa(Campo2Anagrafiche.Text) & "' "
        End If
        If Campo3Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo3 = '" & ConvertiInStringa(Campo3Anagrafiche.Text) & "' "
        End If
        If Campo4Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo4 = '" & ConvertiInStringa(Campo4Anagrafiche.Text) & "' "
        End If
        If Campo5Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo5 = '" & ConvertiInStringa(Campo5Anagrafiche.Text) & "' "
        End If
        If Campo6Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo6 = '" & ConvertiInStringa(Campo6Anagrafiche.Text) & "' "
        End If
        If Campo7Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo7 = '" & ConvertiInStringa(Campo7Anagrafiche.Text) & "' "
        End If
        If Campo8Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo8 = '" & ConvertiInStringa(Campo8Anagrafiche.Text) & "' "
        End If
        If Campo9Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo9 = '" & ConvertiInStringa(Campo9Anagrafiche.Text) & "' "
        End If

        ' Val returns 0 for non-numeric text such as "Tutti", and then no year condition is added.
        If Val(Anno.Text) > 0 Then
            Query = Query & " and Year(DataDocumento) = " & Val(Anno.Text) & " "
        End If
        If Val(IndiceAnagrafica.Text) > 0 Then
            Query = Query & " and IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & " "
        End If
        If ComboRiferimentoDocumento.Text <> "" Then
            Query = Query & " and ComboRiferimentoDocumento = '" & ConvertiInStringa(ComboRiferimentoDocumento.Text) & "' "
        End If

        ' Grouping by year and month gives at most one result row per month of the grid.
        Query = Query & " GROUP BY Year(DataDocumento), Month(DataDocumento) ORDER BY Year(DataDocumento), Month(DataDocumento)"

        ' The query is written in Access syntax (First, Year, Month), so it is passed through
        ' TraduciQueryPerSQL when the archive is in the cloud.
        If g_ArchivioinCloud = True Then
            Query = TraduciQueryPerSQL(Query)
        End If

        Comando.CommandText = Query
        Comando.Connection = ConnessioneDB

        ' ExecuteReader needs ConnessioneDB to be open already; this method never opens or closes
        ' the connection.
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader

        If Lettore.HasRows = True Then

            Do While Lettore.Read

                For Indice = 0 To Griglia.RowCount - 1
                    ' Mid(text, 3, 4) skips the "< " prefix: for "< 2024 >" it yields "2024",
                    ' which is compared with the year of the group's date.
                    If Val(Mid(Griglia.Rows(Indice).Cells(1).FormattedValue, 3, 4)) = Val(DateValue(Lettore("Data")).Year) Then

                        ' The month is matched on its first three characters, with both sides
                        ' coming from ConvertiMeseInStringa.
                        If Mid(Griglia.Rows(Indice).Cells(2).FormattedValue, 1, 3) = Mid(ConvertiMeseInStringa(DateValue(Lettore("Data")).Month),
                                1, 3) Then

                            ' A null sum leaves the cell empty; the final loop turns empty cells
                            ' into formatted amounts.
                            If IsDBNull(Lettore("SommaTotale")) = False Then
                                Griglia.Rows(Indice).Cells(3).Value = FormatNumber(Lettore("SommaTotale"), g_DecimaliValuta) & " €"
                            End If

                            ' Each group fills exactly one row, so the search stops at the first
                            ' match.
                            Exit For

                        End If

                    End If
                Next


            Loop

        End If

        ' The second command reuses the same connection, so this reader is closed before that
        ' command runs.
        Lettore.Close()

        ' Same query shape for third-party documents, grouped by DataRiferimento instead of the
        ' document date; these sums go to column 4.
        Query = "Select First(DataRiferimento) as Data, " & ConsideraImponibile & " as SommaTotale " &
            "From (TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = " &
            "TabellaDocumenti.CodiceDocumento) LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = " &
            "TabellaDocumenti.CodiceAnagrafica WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 1 and " &
            "(TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1)"

        If Campo1Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo1 = '" & ConvertiInStringa(Campo1Anagrafiche.Text) & "' "
        End If
        If Campo2Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo2 = '" & ConvertiInStringa(Campo2Anagrafiche.Text) & "' "
        End If
        If Campo3Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo3 = '" & ConvertiInStringa(Campo3Anagrafiche.Text) & "' "
        End If
        If Campo4Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo4 = '" & ConvertiInStringa(Campo4Anagrafiche.Text) & "' "
        End If
        If Campo5Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo5 = '" & ConvertiInStringa(Campo5Anagrafiche.Text) & "' "
        End If
        If Campo6Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo6 = '" & ConvertiInStringa(Campo6Anagrafiche.Text) & "' "
        End If
        If Campo7Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo7 = '" & ConvertiInStringa(Campo7Anagrafiche.Text) & "' "
        End If
        If Campo8Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo8 = '" & ConvertiInStringa(Campo8Anagrafiche.Text) & "' "
        End If
        If Campo9Anagrafiche.Text <> "" Then
            Query = Query & " and TabellaAnagrafiche.Campo9 = '" & ConvertiInStringa(Campo9Anagrafiche.Text) & "' "
        End If

        If Val(Anno.Text) > 0 Then
            Query = Query & " and Year(DataRiferimento) = " & Val(Anno.Text) & " "
        End If
        If Val(IndiceAnagrafica.Text) > 0 Then
            Query = Query & " and IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & " "
        End If
        If ComboRiferimentoDocumento.Text <> "" Then
            Query = Query & " and ComboRiferimentoDocumento = '" & ConvertiInStringa(ComboRiferimentoDocumento.Text) & "' "
        End If

        Query = Query & " GROUP BY Year(DataRiferimento), Month(DataRiferimento) ORDER BY Year(DataRiferimento), Month(DataRiferimento)"

        If g_ArchivioinCloud = True Then
            Query = TraduciQueryPerSQL(Query)
        End If

        Comando1.CommandText = Query
        Comando1.Connection = ConnessioneDB

        Dim Lettore1 As OleDbDataReader = Comando1.ExecuteReader
        Indice = 0

        If Lettore1.HasRows = True Then

            Do While Lettore1.Read

                ' A group whose First date is null cannot be placed in a month, so it is skipped.
                If IsDBNull(Lettore1("Data")) = False Then
                    For Indice = 0 To Griglia.RowCount - 1
                        If Val(Mid(Griglia.Rows(Indice).Cells(1).FormattedValue, 3, 4)) = Val(DateValue(Lettore1("Data")).Year) Then

                            If Mid(Griglia.Rows(Indice).Cells(2).FormattedValue, 1, 3) = Mid(ConvertiMeseInStringa(DateValue(Lettore1("Data")).Month),
                                    1, 3) Then

                                If IsDBNull(Lettore1("SommaTotale")) = False Then
                                    ' Math.Abs stores the amount without its sign, so column 4 is
                                    ' always shown as a positive amount and is then subtracted
                                    ' from column 3.
                                    Griglia.Rows(Indice).Cells(4).Value = FormatNumber(Math.Abs(Lettore1("SommaTotale")), g_DecimaliValuta) & " €"
                                End If

                                Exit For

                            End If

                        End If
                    Next
                End If

            Loop

        End If

        Lettore1.Close()

        ' Cells 3 and 4 are re-formatted through ConvertiInNumeroPerDB, so months that no query
        ' filled also show a formatted amount.
        For Indice = 0 To Griglia.RowCount - 1
            Griglia.Rows(Indice).Cells(3).Value = FormatNumber(ConvertiInNumeroPerDB(Griglia.Rows(Indice).Cells(3).FormattedValue), g_DecimaliValuta) & " €"
            Griglia.Rows(Indice).Cells(4).Value = FormatNumber(ConvertiInNumeroPerDB(Griglia.Rows(Indice).Cells(4).FormattedValue), g_DecimaliValuta) & " €"
            ' Column 5 is column 3 minus column 4. For example, 1.500,00 € and 400,00 € give
            ' 1.100,00 €, and 200,00 € and 350,00 € give -150,00 €.
            Griglia.Rows(Indice).Cells(5).Value = FormatNumber(ConvertiInNumeroPerDB(Griglia.Rows(Indice).Cells(3).FormattedValue) -
                                                               ConvertiInNumeroPerDB(Griglia.Rows(Indice).Cells(4).FormattedValue), g_DecimaliValuta) & " €"

            ' Any cell whose text differs from "0,00 €" is shown in bold, so months with amounts
            ' stand out.
            If Griglia.Rows(Indice).Cells(3).FormattedValue <> "0,00 €" Then
                Griglia(3, Indice).Style.Font = New Font("Arial", 9, FontStyle.Bold)
            Else
                Griglia(3, Indice).Style.Font = New Font("Arial", 9, FontStyle.Regular)
            End If
            If Griglia.Rows(Indice).Cells(4).FormattedValue <> "0,00 €" Then
                Griglia(4, Indice).Style.Font = New Font("Arial", 9, FontStyle.Bold)
            Else
                Griglia(4, Indice).Style.Font = New Font("Arial", 9, FontStyle.Regular)
            End If
            If Griglia.Rows(Indice).Cells(5).FormattedValue <> "0,00 €" Then
                Griglia(5, Indice).Style.Font = New Font("Arial", 9, FontStyle.Bold)
            Else
                Griglia(5, Indice).Style.Font = New Font("Arial", 9, FontStyle.Regular)
            End If

        Next

        ' Only the column for the chosen type is shown; "Vendite e Acquisti" hides all three
        ' amount columns.
        Select Case Tipo.Text
            Case "Vendite"
                Griglia.Columns(3).Visible = True
                Griglia.Columns(4).Visible = False
                Griglia.Columns(5).Visible = False
            Case "Acquisti"
                Griglia.Columns(3).Visible = False
                Griglia.Columns(4).Visible = True
                Griglia.Columns(5).Visible = False
            Case "Flussi"
                Griglia.Columns(3).Visible = False
                Griglia.Columns(4).Visible = False
                Griglia.Columns(5).Visible = True
            Case "Vendite e Acquisti"
                Griglia.Columns(3).Visible = False
                Griglia.Columns(4).Visible = False
                Griglia.Columns(5).Visible = False
        End Select
        Griglia.PerformLayout() ' Mono: the Mese fill column is sized again only on a layout

    End Sub


End Class
