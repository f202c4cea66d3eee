' Manages the price list and warehouse settings for the document's line grid `Righe`.
' Duplicate-article checks compare a code, and then the article code its barcode resolves to,
' against column 0 of every other row. The price-list click handlers save the choice per document
' code and set `LabelListinoInUso`. `ModificaPrezziRighe` compares that label's exact text to
' decide which list to apply, so the label is the state shared between the handlers and the
' repricing. Warehouse loading fills two parallel combos kept in step by index, and a flag raised
' during loading suppresses the per-line prompt and the modified mark.
Imports System.Math
Imports System.Data.OleDb
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when any row other than `NumeroRiga` already holds the article. The first pass
    ''' compares codes directly, ignoring case. The second pass resolves `CodiceArticolo` as a
    ''' barcode. For example, a scanned barcode whose associated article is A matches a row already
    ''' holding A, even though the barcode text itself appears nowhere.
    ''' </summary>
    Public Function TrovatoArticoloGiaInDocumento(ByVal CodiceArticolo As String, ByVal NumeroRiga As Integer) As Boolean
        Dim Trovato As Boolean
        Dim I As Integer
        Trovato = False

        ' Leaving here returns the function's default, False, so every article counts as new while
        ' this flag is set.
        If NonFareControlloEsistenzaArticoloRipetuto = True Then
            Exit Function
        End If


        'CERCO PER CODICE
        For I = 0 To Righe.RowCount - 1
            ' Skipping the row being edited keeps the row from matching its own code.
            If I <> NumeroRiga Then
                ' Rows whose code cell is empty or unset never match.
                If Righe.Rows(I).Cells(0).Value <> "" Then
                    If UCase(CodiceArticolo) = UCase(ConvertiInStringa(Righe.Rows(I).Cells(0).Value)) Then
                        Trovato = True
                        Exit For
                    End If
                End If
            End If
        Next


        If Trovato = False Then
            For I = 0 To Righe.RowCount - 1
                If I <> NumeroRiga Then
                    If Righe.Rows(I).Cells(0).Value <> "" Then
                        ' The barcode lookup runs a query on every loop iteration. When no barcode
                        ' matches it returns "", and rows with "" are already skipped, so an
                        ' unknown barcode cannot match.
                        If UCase(EsistenzaCodiceCodiceABarre(CodiceArticolo)) = UCase(ConvertiInStringa(Righe.Rows(I).Cells(0).Value)) Then
                            Trovato = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If


        TrovatoArticoloGiaInDocumento = Trovato
    End Function

    ''' <summary>
    ''' Looks up `TabellaCodiciABarre` and returns the associated article code from the first
    ''' matching row. It returns "" when no row matches.
    ''' </summary>
    Public Function EsistenzaCodiceCodiceABarre(ByVal CodiceArticolo As String) As String
        Dim Risposta As String = ""
        Dim Mycomand As New OleDbCommand
        Dim MyReader As OleDbDataReader

        ' `g_Comando` is overwritten here, so it holds this query after the call.
        g_Comando = "Select CodiceArticoloAssociato FROM TabellaCodiciABarre where CodiceABarre = ? "

        Mycomand.CommandText = g_Comando
        ' OleDb binds `?` placeholders by position, so only the order of added parameters matters,
        ' not the name given.
        Mycomand.Parameters.AddWithValue("@CodiceABarre", ConvertiInStringa(CodiceArticolo))
        ' `ExecuteReader` needs `ConnessioneDB` to be open already; this method does not open it.
        Mycomand.Connection = ConnessioneDB
        MyReader = Mycomand.ExecuteReader

        If MyReader.HasRows = True Then
            MyReader.Read()
            Risposta = MyReader.Item("CodiceArticoloAssociato")
        Else
            Risposta = ""
        End If
        ' Closing the reader releases the connection for the next command run on it.
        MyReader.Close()
        EsistenzaCodiceCodiceABarre = (Risposta)
    End Function


    ''' <summary>
    ''' Turns a row into a text-only line when `Codice` matches, ignoring case, an entry in
    ''' `VDiciture`. Column 1 holds codes and column 2 holds the text. The scan stops at the first
    ''' empty code, so entries must be contiguous from index 1. Totals are recalculated whether or
    ''' not a match was found.
    ''' </summary>
    Public Sub InserisciDicituraInRiga(ByVal Codice As String, ByVal Riga As Integer)
        ' Any runtime error from here on, such as an out-of-range row, is skipped and execution
        ' continues with the next statement.
        On Error Resume Next
        Dim I As Integer
        For I = 1 To 100
            If VDiciture(I, 1) <> "" Then
                If UCase(VDiciture(I, 1)) = UCase(ConvertiInStringa(Codice)) Then
                    Righe.Rows(Riga).Cells(0).Value = ""
                    ' The description column receives the text, while code, price, discount and
                    ' total cells are cleared.
                    Righe.Rows(Riga).Cells(1).Value = VDiciture(I, 2)
                    Righe.Rows(Riga).Cells(2).Value = ""
                    Righe.Rows(Riga).Cells(3).Value = ""
                    Righe.Rows(Riga).Cells(9).Value = ""
                    Righe.Rows(Riga).Cells(4).Value = ""
                    Righe.Rows(Riga).Cells(7).Value = ""
                    Righe.Rows(Riga).Cells(8).Value = ""
                    Righe.Rows(Riga).Cells(NumColPrezzoTotale).Value = ""
                    ' Zero marks the row as not an article. `ModificaPrezziRighe` and
                    ' `CambiaMagazziniInRighe` only touch rows where this cell is 1.
                    Righe.Rows(Riga).Cells(NumColArticolo).Value = 0
                    Exit For
                End If
            Else
                Exit For
            End If
        Next
        CalcolaTotali()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Saves the list under a key built from the document code, so each document type remembers its
    ''' own list. The label text set here must match character for character the string
    ''' `ModificaPrezziRighe` compares. The article picker is refreshed before the lines are
    ''' repriced.
    ''' </summary>
    Private Sub ListinoAcquisto_Click(sender As Object, e As EventArgs) Handles ListinoAcquisto.Click
        ScriviVarString("F_Documenti_ListinoInUso" & CodiceDocumento.Text, "Acquisto")
        GroupBoxListinoInUso.Visible = False
        LabelListinoInUso.Text = "Listino in uso: "" Acquisto """
        AggiornaGrigliaArticoli()
        ModificaPrezziRighe()
    End Sub


    ''' <summary>
    ''' Same sequence as the purchase list, for sales list 1; only the stored name and label differ.
    ''' </summary>
    Private Sub ListinoVendita1_Click(sender As Object, e As EventArgs) Handles ListinoVendita1.Click
        ScriviVarString("F_Documenti_ListinoInUso" & CodiceDocumento.Text, "Vendita 1")
        GroupBoxListinoInUso.Visible = False
        LabelListinoInUso.Text = "Listino in uso: "" Vendita 1 """
        AggiornaGrigliaArticoli()
        ModificaPrezziRighe()
    End Sub
    Private Sub ListinoVendita2_Click(sender As Object, e As EventArgs) Handles ListinoVendita2.Click
        ScriviVarString("F_Documenti_ListinoInUso" & CodiceDocumento.Text, "Vendita 2")
        GroupBoxListinoInUso.Visible = False
        LabelListinoInUso.Text = "Listino in uso: "" Vendita 2 """
        AggiornaGrigliaArticoli()
        ModificaPrezziRighe()
    End Sub
    Private Sub ListinoVendita3_Click(sender As Object, e As EventArgs) Handles ListinoVendita3.Click
        ScriviVarString("F_Documenti_ListinoInUso" & CodiceDocumento.Text, "Vendita 3")
        GroupBoxListinoInUso.Visible = False
        LabelListinoInUso.Text = "Listino in uso: "" Vendita 3 """
        AggiornaGrigliaArticoli()
        ModificaPrezziRighe()
    End Sub
    Private Sub ListinoVendita4_Click(sender As Object, e As EventArgs) Handles ListinoVendita4.Click
        ScriviVarString("F_Documenti_ListinoInUso" & CodiceDocumento.Text, "Vendita 4")
        GroupBoxListinoInUso.Visible = False
        LabelListinoInUso.Text = "Listino in uso: "" Vendita 4 """
        AggiornaGrigliaArticoli()
        ModificaPrezziRighe()
    End Sub
    ''' <summary>
    ''' Any new list needs the same label string added as a branch in `ModificaPrezziRighe`, or its
    ''' lines keep their old prices.
    ''' </summary>
    Private Sub ListinoVendita5_Click(sender As Object, e As EventArgs) Handles ListinoVendita5.Click
        ScriviVarString("F_Documenti_ListinoInUso" & CodiceDocumento.Text, "Vendita 5")
        GroupBoxListinoInUso.Visible = False
        LabelListinoInUso.Text = "Listino in uso: "" Vendita 5 """
        AggiornaGrigliaArticoli()
        ModificaPrezziRighe()
    End Sub

    ''' <summary>
    ''' Reprices every article row from the list named in the label. For each row it writes the
    ''' price to column 4 and copies the discount globals to columns 7, 8 and 6, then recomputes the
    ''' line total and finally the document totals. The confirmation is asked only when at least one
    ''' row exists besides the trailing blank one; with a single row the method returns silently.
    ''' </summary>
    Public Sub ModificaPrezziRighe()
        ' RICONTROLLA TUTTO GLI ARTICOLO CONTENUTO NELLE RIGHE POI MODIFICA IL PREZZO DI AQUEL ITEM IN BASE AL LISTINO IN USO.
        Dim I As Integer

        If Righe.RowCount > 1 Then 'ho 2 righe c'è l'ultima vuota
            If MsgBox("Modificare i prezzi degli articoli inseriti nel documento in base al listino selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        ' Stopping at `RowCount - 2` leaves out the trailing new-row placeholder.
        For I = 0 To Righe.RowCount - 2

            ' At most one of the six label branches can match a row. If the label matches none,
            ' prices stay as they are, but line totals are still recomputed below.
            If LabelListinoInUso.Text = "Listino in uso: "" Acquisto """ Then
                ' `And` evaluates both sides, so the article flag cell is read even when the code
                ' is empty.
                If Righe.Rows(I).Cells(0).FormattedValue <> "" And Righe.Rows(I).Cells(NumColArticolo).Value = 1 Then
                    If EsistenzaCodice(Righe.Rows(I).Cells(0).FormattedValue, "Articolo") = True Then
                        ' `FormatNumber` stores a string in the current culture's format. For
                        ' example, 12.5 with 2 price decimals becomes 12.50.
                        Righe.Rows(I).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(Righe.Rows(I).Cells(0).Value, "Acquisto", IvaInclusa.Checked, "Prezzo"), DecimaliPrezzoDocumento)
                        ' A zero discount clears the cell rather than writing 0, and an empty text
                        ' discount clears column 6 the same way.
                        If g_Sconto1ArticoloCercato <> 0 Then
                            Righe.Rows(I).Cells(7).Value = g_Sconto1ArticoloCercato
                        Else
                            Righe.Rows(I).Cells(7).Value = ""
                        End If
                        If g_Sconto2ArticoloCercato <> 0 Then
                            Righe.Rows(I).Cells(8).Value = g_Sconto2ArticoloCercato
                        Else
                            Righe.Rows(I).Cells(8).Value = ""
                        End If
                        If g_ScontoTEXTArticoloCercato <> "" Then
                            Righe.Rows(I).Cells(6).Value = g_ScontoTEXTArticoloCercato
                        Else
                            Righe.Rows(I).Cells(6).Value = ""
                        End If
                    End If
                End If
            End If


            If LabelListinoInUso.Text = "Listino in uso: "" Vendita 1 """ Then
                If Righe.Rows(I).Cells(0).FormattedValue <> "" And Righe.Rows(I).Cells(NumColArticolo).Value = 1 Then
                    If EsistenzaCodice(Righe.Rows(I).Cells(0).FormattedValue, "Articolo") = True Then
                        Righe.Rows(I).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(Righe.Rows(I).Cells(0).Value, "Vendita 1", IvaInclusa.Checked, "Prezzo"), DecimaliPrezzoDocumento)
                        If g_Sconto1ArticoloCercato <> 0 Then
                            Righe.Rows(I).Cells(7).Value = g_Sconto1ArticoloCercato
                        Else
                            Righe.Rows(I).Cells(7).Value = ""
                        End If
                        If g_Sconto2ArticoloCercato <> 0 Then
                            Righe.Rows(I).Cells(8).Value = g_Sconto2ArticoloCercato
                        Else
                            Righe.Rows(I).Cells(8).Value = ""
                        End If
                        If g_ScontoTEXTArticoloCercato <> "" Then
                            Righe.Rows(I).Cells(6).Value = g_ScontoTEXTArticoloCercato
                        Else
                            Righe.Rows(I).Cells(6).Value = ""
                        End If
                    End If
                End If
            End If

            If LabelListinoInUso.Text = "Listino in uso: "" Vendita 2 """ Then
                If Righe.Rows(I).Cells(0).FormattedValue <> "" And Righe.Rows(I).Cells(NumColArticolo).Value = 1 Then
                    If EsistenzaCodice(Righe.Rows(I).Cells(0).FormattedValue, "Articolo") = True Then
                        Righe.Rows(I).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(Righe.Rows(I).Cells(0).FormattedValue, "Vendita 2", IvaInclusa.Checked, "Prezzo"), DecimaliPrezzoDocumento)
                        If g_Sconto1ArticoloCercato <> 0 Then
                            Righe.Rows(I).Cells(7).Value = g_Sconto1ArticoloCercato
                        Else
                            Righe.Rows(I).Cells(7).Value = ""
                        End If
                        If g_Sconto2ArticoloCercato <> 0 Then
                            Righe.Rows(I).Cells(8).Value = g_Sconto2ArticoloCercato
                        Else
                            Righe.Rows(I).Cells(8).Value = ""
                        End If
                        If g_ScontoTEXTArticoloCercato <> "" Then
                            Righe.Rows(I).Cells(6).Value = g_ScontoTEXTArticoloCercato
                        Else
                            Righe.Rows(I).Cells(6).Value = ""
                        End If
                    End If
                End If
            End If

            If LabelListinoInUso.Text = "Listino in uso: "" Vendita 3 """ Then
                If Righe.Rows(I).Cells(0).FormattedValue <> "" And Righe.Rows(I).Cells(NumColArticolo).Value = 1 Then
                    If EsistenzaCodice(Righe.Rows(I).Cells(0).FormattedValue, "Articolo") = True Then
                        Righe.Rows(I).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(Righe.Rows(I).Cells(0).Value, "Vendita 3", IvaInclusa.Checked, "Prezzo"), DecimaliPrezzoDocumento)
                        If g_Sconto1ArticoloCercato <> 0 Then
                            Righe.Rows(I).Cells(7).Value = g_Sconto1ArticoloCercato
                        Else
                            Righe.Rows(I).Cells(7).Value = ""
                        End If
                        If g_Sconto2ArticoloCercato <> 0 Then
                            Righe.Rows(I).Cells(8).Value = g_Sconto2ArticoloCercato
                        Else
                            Righe.Rows(I).Cells(8).Value = ""
                        End If
                        If g_ScontoTEXTArticoloCercato <> "" Then
                            Righe.Rows(I).Cells(6).Value = g_ScontoTEXTArticoloCercato
                        Else
                            Righe.Rows(I).Cells(6).Value = ""
                        End If
                    End If
                End If
            End If

            If LabelListinoInUso.Text = "Listino in uso: "" Vendita 4 """ Then
                If Righe.Rows(I).Cells(0).FormattedValue <> "" And Righe.Rows(I).Cells(NumColArticolo).Value = 1 Then
                    If EsistenzaCodice(Righe.Rows(I).Cells(0).FormattedValue, "Articolo") = True Then
                        Righe.Rows(I).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(Righe.Rows(I).Cells(0).Value, "Vendita 4", IvaInclusa.Checked, "Prezzo"), DecimaliPrezzoDocumento)
                        If g_Sconto1ArticoloCercato <> 0 Then
                            Righe.Rows(I).Cells(7).Value = g_Sconto1ArticoloCercato
                        Else
                            Righe.Rows(I).Cells(7).Value = ""
                        End If
                        If g_Sconto2ArticoloCercato <> 0 Then
                            Righe.Rows(I).Cells(8).Value = g_Sconto2ArticoloCercato
                        Else
                            Righe.Rows(I).Cells(8).Value = ""
                        End If
                        If g_ScontoTEXTArticoloCercato <> "" Then
                            Righe.Rows(I).Cells(6).Value = g_ScontoTEXTArticoloCercato
                        Else
                            Righe.Rows(I).Cells(6).Value = ""
                        End If
                    End If
                End If
            End If

            If LabelListinoInUso.Text = "Listino in uso: "" Vendita 5 """ Then
                If Righe.Rows(I).Cells(0).FormattedValue <> "" And Righe.Rows(I).Cells(NumColArticolo).Value = 1 Then
                    If EsistenzaCodice(Righe.Rows(I).Cells(0).FormattedValue, "Articolo") = True Then
                        Righe.Rows(I).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(Righe.Rows(I).Cells(0).Value, "Vendita 5", IvaInclusa.Checked, "Prezzo"), DecimaliPrezzoDocumento)
                        If g_Sconto1ArticoloCercato <> 0 Then
                            Righe.Rows(I).Cells(7).Value = g_Sconto1ArticoloCercato
                        Else
                            Righe.Rows(I).Cells(7).Value = ""
                        End If
                        If g_Sconto2ArticoloCercato <> 0 Then
                            Righe.Rows(I).Cells(8).Value = g_Sconto2ArticoloCercato
                        Else
                            Righe.Rows(I).Cells(8).Value = ""
                        End If
                        If g_ScontoTEXTArticoloCercato <> "" Then
                            Righe.Rows(I).Cells(6).Value = g_ScontoTEXTArticoloCercato
                        Else
                            Righe.Rows(I).Cells(6).Value = ""
                        End If
                    End If
                End If
            End If


            ' Runs for every non-placeholder row, including text rows, using the currency decimals
            ' rather than the price decimals.
            Righe.Rows(I).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(I), g_DecimaliValuta)
        Next

        ' Document totals are recalculated once, after all rows have been updated.
        CalcolaTotali()
    End Sub
    ''' <summary>
    ''' After confirmation, writes "code - description" of the selected warehouse into each article
    ''' row. For example, code 01 with description Centrale gives "01 - Centrale". Like repricing,
    ''' it does nothing when only the placeholder row exists.
    ''' </summary>
    Public Sub CambiaMagazziniInRighe()
        Dim I As Integer
        If Righe.RowCount > 1 Then 'ho 2 righe c'è l'ultima vuota
            If MsgBox("Modificare i codici dei magazzini degli articoli inseriti nel documento in base al magazzino selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
            For I = 0 To Righe.RowCount - 2
                ' Text lines, whose article flag is 0, keep their warehouse cell unchanged.
                If Righe.Rows(I).Cells(0).FormattedValue <> "" And Righe.Rows(I).Cells(NumColArticolo).Value = 1 Then
                    Righe.Rows(I).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino.Text & " - " & TrovaDescrizioneCodiceMagazzino(CodiceMagazzino.Text)
                End If
            Next
        Else
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Fills the warehouse combos (codes and descriptions in step), as F_CreazioneMultiplaDocumenti
    ''' does, and selects the default warehouse.
    ''' </summary>
    Public Sub CaricaMagazzini()
        ' Raising the flag keeps the `Text` assignments below, which can fire the combos' change
        ' handlers, from prompting to rewrite each line or marking the document modified.
        NonChiedereDiModificareIMgazziniDiOgniArticolo = True
        CodiceMagazzino.Text = ""
        CodiceMagazzino.Items.Clear()
        Magazzino.Text = ""
        Magazzino.Items.Clear()
        If g_EsistenzaPiuMagazzini Then
            ' Reads `VMagazzini` from index 1 and stops at the first empty code. Codes and
            ' descriptions are added in step, so position i in one combo always matches position i
            ' in the other.
            For Indice As Integer = 1 To 99
                If VMagazzini(Indice, 1) = "" Then Exit For
                CodiceMagazzino.Items.Add(VMagazzini(Indice, 1))
                Magazzino.Items.Add(VMagazzini(Indice, 2))
            Next
            Magazzino.Enabled = True
        Else
            ' Appending "" turns an unset global into an empty string. With a single warehouse the
            ' description combo is disabled.
            CodiceMagazzino.Items.Add(g_CodiceMagazzino & "")
            Magazzino.Items.Add(g_DescrizioneMagazzino & "")
            Magazzino.Enabled = False
        End If
        CodiceMagazzino.Text = g_CodiceMagazzino
        Magazzino.Text = g_DescrizioneMagazzino
        ' The flag is lowered only at the end, so user changes after loading are handled normally.
        NonChiedereDiModificareIMgazziniDiOgniArticolo = False
    End Sub

    ''' <summary>
    ''' Maps the chosen description to the code at the same index. Setting the code's `Text` then
    ''' triggers its own handler, which sets this index back to the same value and so does not loop.
    ''' </summary>
    Private Sub Magazzino_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Magazzino.SelectedIndexChanged
        If Magazzino.SelectedIndex < 0 Or Magazzino.SelectedIndex >= CodiceMagazzino.Items.Count Then Exit Sub
        CodiceMagazzino.Text = CodiceMagazzino.Items.Item(Magazzino.SelectedIndex)
    End Sub

    Private Sub CodiceMagazzino_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceMagazzino.SelectedIndexChanged
        ' The bounds check guards against a code list longer than the description list, which
        ' would break the index mapping.
        If CodiceMagazzino.SelectedIndex < 0 Or CodiceMagazzino.SelectedIndex >= Magazzino.Items.Count Then Exit Sub
        Magazzino.SelectedIndex = CodiceMagazzino.SelectedIndex
        ' The picker follows the warehouse; otherwise the lines may follow it too.
        If GroupBoxArticoli.Visible = True Then
            AggiornaGrigliaArticoli()
        ElseIf NonChiedereDiModificareIMgazziniDiOgniArticolo = False Then
            CambiaMagazziniInRighe()
        End If
        ' The document is flagged as modified only for user-driven changes, not during
        ' `CaricaMagazzini`.
        If NonChiedereDiModificareIMgazziniDiOgniArticolo = False Then Modificato = True
    End Sub

End Class
