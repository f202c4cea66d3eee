' Fills the analysis grid with yearly totals of documents that create a credit or a debit, either
' as a full year-by-year comparison or as the year rows a month comparison starts from. Both
' procedures read the same filters (nine registry text boxes, IndiceAnagrafica and
' ComboRiferimentoDocumento) and the label that picks the summed amount column, build each OLE DB
' query as text, and run it on the shared ConnessioneDB. A first grouped query adds one grid row
' per year, labelled "< yyyy >", and later steps read the year back out of that label. Each reader
' is closed before the next command runs on the same connection.
Imports System.Data.OleDb
Imports System.Math
Partial Public Class F_Analisi
    Inherits System.Windows.Forms.Form


    ' aggiorno la griglia per il confronto intra-anno
    Public Sub CaricaGrigliaConfrontoAnni()

        ' A failed query or read goes to ErroreCaricamento, which closes the readers and shows the
        ' error. A null total (no amounts to sum) leaves its cell empty.
        On Error GoTo ErroreCaricamento

        ' Year of the row being filled, parsed back out of the label in column 1 on each pass of
        ' the second loop.
        Dim Anno2 As Integer

        Dim Comando As New OleDbCommand
        Dim Comando1 As New OleDbCommand
        ' rec serves the base query and the own-document totals, rec1 the third-party totals; both
        ' are declared at procedure level because the error block below inspects them.
        Dim rec As OleDbDataReader
        Dim rec1 As OleDbDataReader

        Dim Query As String

        Dim IndiceRiga As Integer

        Dim NomeCampo As String


        ' Only the exact text "Imponibile" selects the taxable total; any other label text selects
        ' the display total. The one expression chosen here feeds every query below, so all the
        ' columns sum the same measure.
        If LabelImponibileIvato.Text = "Imponibile" Then
            NomeCampo = "sum(TabellaDocumenti.TotaleImponibileConSegno)"
        Else
            NomeCampo = "sum(TabellaDocumenti.TotaleDaVisualizzareInCercaDocumentiConSegno)"
        End If


        ' The INNER JOIN drops documents with no parameter row, while the LEFT JOIN keeps
        ' documents with no registry entry unless a registry filter is set, because a NULL field
        ' never equals the filter text. This query does not split by DocumentoDaTerzi, so it lists
        ' every document year of both kinds.
        Query = "Select First(DataDocumento) as Data, " & NomeCampo & " as SommaTotale From (TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento) LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDocumenti.CodiceAnagrafica WHERE (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) "

        ' Each non-empty registry box adds one equality test, ANDed to the rest; with every box
        ' empty the query is not narrowed by registry at all.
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

        ' Val reads only the leading number of the text: "12abc" gives 12, while empty or
        ' non-numeric text gives 0 and adds no condition.
        If Val(IndiceAnagrafica.Text) > 0 Then
            Query = Query & " and IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & " "
        End If

        If ComboRiferimentoDocumento.Text <> "" Then
            Query = Query & " and ComboRiferimentoDocumento = '" & ConvertiInStringa(ComboRiferimentoDocumento.Text) & "' "
        End If

        ' Grouping by year gives one result row per calendar year in ascending order;
        ' First(DataDocumento) supplies a date from each group so that its year can be read.
        Query = Query & " GROUP BY Year(DataDocumento) ORDER BY Year(DataDocumento)"


        ' When the cloud archive flag is set, the text goes through TraduciQueryPerSQL before it
        ' runs, so every query built here has to be acceptable to that step.
        If g_ArchivioinCloud = True Then
            Query = TraduciQueryPerSQL(Query)
        End If
        Comando.CommandText = Query

        Comando.Connection = ConnessioneDB

        rec = Comando.ExecuteReader

        If rec.HasRows = True Then
            Do While rec.Read
                Griglia.Rows.Add()
                ' Column 0 is set to 1 on each new row; column 1 holds the year, so a group whose
                ' first date falls in 2023 yields "< 2023 >".
                Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = 1
                Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = "< " & DateValue(rec("Data")).Year & " >"

            Loop
        End If
        ' The reader has to be closed before the connection runs the next command, because an OLE
        ' DB connection allows only one open reader.
        rec.Close()


        ' Second pass: for each year row, two more queries fill column 3 with own documents and
        ' column 4 with third-party documents.
        For IndiceRiga = 0 To Griglia.RowCount - 1

            ' Mid from character 3 for 4 characters skips the "< " prefix: "< 2023 >" gives
            ' "2023", so Anno2 is 2023. This offset has to stay in step with the label format set
            ' above.
            Anno2 = Val(Mid(Griglia.Rows(IndiceRiga).Cells(1).FormattedValue, 3, 4))

            ' Own documents only (DocumentoDaTerzi = 0). The filters repeat those of the base
            ' query, and the row's year is then added on DataDocumento.
            Query = "Select First(DataDocumento) as Data, " & NomeCampo & " as SommaTotale From (TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento) LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDocumenti.CodiceAnagrafica WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 0 and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1)"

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

            ' The row's year is added whenever the row label holds a positive year, so each row
            ' gets the total of its own year.
            If Anno2 > 0 Then
                Query = Query & " and Year(DataDocumento) = " & Anno2 & " "
            End If

            If Val(IndiceAnagrafica.Text) > 0 Then
                Query = Query & " and IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & " "
            End If

            If ComboRiferimentoDocumento.Text <> "" Then
                Query = Query & " and ComboRiferimentoDocumento = '" & ConvertiInStringa(ComboRiferimentoDocumento.Text) & "' "
            End If

            ' With the year filter in place at most one year group remains, so the reader returns
            ' at most one row.
            Query = Query & " GROUP BY Year(DataDocumento) ORDER BY Year(DataDocumento)"


            If g_ArchivioinCloud = True Then
                Query = TraduciQueryPerSQL(Query)
            End If
            Comando.CommandText = Query

            Comando.Connection = ConnessioneDB

            ' The same command object is given new text on each iteration, which works only
            ' because rec was closed after the previous query.
            rec = Comando.ExecuteReader

            If rec.HasRows = True Then
                Do While rec.Read
                    ' Math.Abs drops the sign, so a sum of -1500 is shown the same as +1500, with
                    ' g_DecimaliValuta decimals and " €" appended. A NULL sum leaves the cell as
                    ' it was, which is empty on a newly added row.
                    If Not IsDBNull(rec("SommaTotale")) Then Griglia.Rows(IndiceRiga).Cells(3).Value = FormatNumber(Math.Abs(rec("SommaTotale")), g_DecimaliValuta) & " €"
                Loop
            End If
            rec.Close()

            ' ora devo fare il ciclo anche con la tabella dei documenti di riferimento

            'Compongo il campo totale per tutti i documenti di riferimento 
            Query = "Select First(DataRiferimento) as Data, " & NomeCampo & " as SommaTotale From (TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento) LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDocumenti.CodiceAnagrafica WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 1 and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1)"

            ' Third-party documents (DocumentoDaTerzi = 1) are matched and grouped by
            ' DataRiferimento rather than DataDocumento, so each one counts in the year of its
            ' reference date. The filters mirror the own-document query.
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

            ' Here the row's year is compared with the reference date, so a third-party document
            ' can land in a different row than its document date would give.
            If Anno2 > 0 Then
                Query = Query & " and Year(DataRiferimento) = " & Anno2 & " "
            End If

            If Val(IndiceAnagrafica.Text) > 0 Then
                Query = Query & " and IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & " "
            End If

            If ComboRiferimentoDocumento.Text <> "" Then
                Query = Query & " and ComboRiferimentoDocumento = '" & ConvertiInStringa(ComboRiferimentoDocumento.Text) & "' "
            End If


            Query = Query & " GROUP BY Year(DataRiferimento) ORDER BY Year(DataRiferimento)"


            If g_ArchivioinCloud = True Then
                Query = TraduciQueryPerSQL(Query)
            End If
            ' Column 4 uses its own command and reader, and rec1 is still closed before the next
            ' iteration reuses the connection.
            Comando1.CommandText = Query

            Comando1.Connection = ConnessioneDB

            rec1 = Comando1.ExecuteReader

            If rec1.HasRows = True Then
                Do While rec1.Read
                    ' Column 4 receives the absolute third-party total in the same format as
                    ' column 3.
                    If Not IsDBNull(rec1("SommaTotale")) Then Griglia.Rows(IndiceRiga).Cells(4).Value = FormatNumber(Math.Abs(rec1("SommaTotale")), g_DecimaliValuta) & " €"
                Loop
            End If
            rec1.Close()

        Next

        For IndiceRiga = 0 To Griglia.RowCount - 1

            ' Column 5 is column 3 minus column 4, with both parsed back from their displayed text
            ' by ConvertiInNumeroPerDB. Cells showing 1200 and 300 give 900, formatted with
            ' g_DecimaliValuta decimals and " €". Both inputs are absolute values, so a year in
            ' which third-party totals exceed own totals gives a negative difference.
            Griglia.Rows(IndiceRiga).Cells(5).Value = FormatNumber(ConvertiInNumeroPerDB(Griglia.Rows(IndiceRiga).Cells(3).FormattedValue) - ConvertiInNumeroPerDB(Griglia.Rows(IndiceRiga).Cells(4).FormattedValue), g_DecimaliValuta) & " €"

        Next

        ' The four computed columns are only hidden; their values stay in the cells.
        Griglia.Columns(2).Visible = False
        Griglia.Columns(3).Visible = False
        Griglia.Columns(4).Visible = False
        Griglia.Columns(5).Visible = False

        ' Resetting the handler and exiting keeps the success path from running into the error
        ' block below.
        On Error GoTo 0
        Exit Sub

ErroreCaricamento:
        ' A reader may still be Nothing if the failure came before its first ExecuteReader, and
        ' may already be closed if the failure came between queries, so both checks are needed
        ' before Close.
        If rec IsNot Nothing AndAlso Not rec.IsClosed Then rec.Close()
        If rec1 IsNot Nothing AndAlso Not rec1.IsClosed Then rec1.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub


    ' aggiorno la griglia per il confronto intra-anno-mese
    Public Sub CaricaGrigliaConfrontoAnniMesi()

        ' As in the yearly comparison, a failed query or read goes to ErroreCaricamento, which
        ' closes the reader and shows the error.
        On Error GoTo ErroreCaricamento

        Dim Comando As New OleDbCommand
        Dim Comando1 As New OleDbCommand
        Dim rec As OleDbDataReader

        Dim Query As String

        Dim NomeCampo As String

        ' This is the same measure choice as in the yearly comparison, so both grids sum the same
        ' amount column.
        If LabelImponibileIvato.Text = "Imponibile" Then
            NomeCampo = "sum(TabellaDocumenti.TotaleImponibileConSegno)"
        Else
            NomeCampo = "sum(TabellaDocumenti.TotaleDaVisualizzareInCercaDocumentiConSegno)"
        End If


        ' Same base query as the yearly comparison, listing every year that has credit- or
        ' debit-creating documents under the current filters.
        Query = "Select First(DataDocumento) as Data, " & NomeCampo & " as SommaTotale From (TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento) LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDocumenti.CodiceAnagrafica WHERE (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1)"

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

        If Val(IndiceAnagrafica.Text) > 0 Then
            Query = Query & " and IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & " "
        End If

        If ComboRiferimentoDocumento.Text <> "" Then
            Query = Query & " and ComboRiferimentoDocumento = '" & ConvertiInStringa(ComboRiferimentoDocumento.Text) & "' "
        End If


        ' As in the yearly comparison, this yields one row per year in ascending order, with First
        ' supplying the date the year is read from.
        Query = Query & " GROUP BY Year(DataDocumento) ORDER BY Year(DataDocumento)"


        If g_ArchivioinCloud = True Then
            Query = TraduciQueryPerSQL(Query)
        End If
        Comando.CommandText = Query

        Comando.Connection = ConnessioneDB

        rec = Comando.ExecuteReader

        If rec.HasRows = True Then
            Do While rec.Read
                Griglia.Rows.Add()
                Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = 1
                ' Row labels use the same "< yyyy >" format as the yearly comparison, and column 0
                ' is again set to 1.
                Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = "< " & DateValue(rec("Data")).Year & " >"
            Loop
        End If
        ' The year rows are in the grid before CaricaGrigliaAnniMesiTMP runs just below; unlike
        ' the yearly comparison, this procedure computes no per-year totals itself.
        rec.Close()


        'Lancio la subroutine che aggiunge le colonne di inserimento da mese a mese
        CaricaGrigliaAnniMesiTMP()

        ' Columns 2 to 5 are hidden only after CaricaGrigliaAnniMesiTMP has returned.
        Griglia.Columns(2).Visible = False
        Griglia.Columns(3).Visible = False
        Griglia.Columns(4).Visible = False
        Griglia.Columns(5).Visible = False

        On Error GoTo 0
        Exit Sub

ErroreCaricamento:
        ' This procedure opens only rec, so only rec is checked and closed here before the message
        ' is shown.
        If rec IsNot Nothing AndAlso Not rec.IsClosed Then rec.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

End Class
