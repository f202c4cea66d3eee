' Saves, reloads and sums up the line items of the OFT document layout. The items live in the
' form-level array VRigaOFT, with rows from 1 to ScrollBarRigheOFT.Maximum and columns 1 to 6:
' description, quantity, unit price, VAT code, line total and RTF description. Saving inserts one
' TabellaRighe record per array row, keyed by the document fields on the form. Loading reads the
' records back for the current Indice and rebuilds the array, the scrollbar range and the grids.
' The VAT summary grid and the taxable total both come from column 5 and switch between net and
' VAT-inclusive arithmetic on IvaInclusa, while the grid handlers keep the grid row and the
' scrollbar position in step.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts each array row as a new TabellaRighe record over the shared ConnessioneDB and adds
    ''' up the deductible VAT in TotaleIvaACreditoDebito as it goes; this method only inserts and
    ''' deletes nothing.
    ''' </summary>
    Public Sub SalvaRigheSuDBOFT()
        Dim Comando As New OleDb.OleDbCommand
        Dim Totale As Double
        Dim Imponibile As Double
        Dim Iva As Double
        Dim ContRighe As Integer


        ' Reset so that the total covers only the rows written by this call.
        TotaleIvaACreditoDebito = 0
        ' Array rows are one-based, and the scrollbar's Maximum serves as the row count.
        For ContRighe = 1 To ScrollBarRigheOFT.Maximum
            'Salvataggio della Riga
            Comando.Parameters.Clear()
            ' OleDb binds ? placeholders by position, not by name, so each AddWithValue must come
            ' in the same order as its ? in the text. Fixed values (empty strings, 0, NULL) are
            ' written as literals with no parameter, which keeps the 44 column names aligned with
            ' 44 values.
            g_Comando = "INSERT INTO TabellaRighe (IndiceDocumento, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, Codice, Descrizione, UM, Qta, PrezzoUnitario, Sconto1, Sconto2, CodiceIva, ValoreIva, Totale, Ritenuta, Articolo, Scarica, Carica, Impegna, OrdinaPerCliente, OrdinaAFornitore, CodiceAnagrafica, TotaleIva, TotaleIvato, CodiceAgente, Agente, PercentualeProvvigioneAgente, Cap, Comune, Provincia, ProvvigioneAgente, Seriale, ModelloX, Imponibile, Iva, Ivato, Descrizione255, CodiceMagazzino, NumeroLotto, ScadenzaLotto, DescrizioneRTF, TotaleEvasi ) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "?, "
            ' Val reads the leading number of the text, giving 0 for text that does not start with
            ' digits.
            Comando.Parameters.AddWithValue("@IndiceDocumento", Val(Indice.Text))
            g_Comando = g_Comando & "?, "
            Comando.Parameters.AddWithValue("@CodiceDocumento", Convert.ToString(CodiceDocumento.Text))
            g_Comando = g_Comando & "?, "
            Comando.Parameters.AddWithValue("@TipoDocumento", Convert.ToString(TipoDocumento.Text))
            g_Comando = g_Comando & "?, "
            Comando.Parameters.AddWithValue("@NumeroDocumento", Val(NumeroDocumento.Text))
            g_Comando = g_Comando & "?, "
            Comando.Parameters.AddWithValue("@SerieDocumento", Convert.ToString(SerieDocumento.Text))
            g_Comando = g_Comando & "?, "
            ' DateValue parses the form's date text; text that is not a date raises an error and
            ' stops the save at this row.
            Comando.Parameters.AddWithValue("@DataDocumento", DateValue(DataDocumento.Text))
            ' Codice is stored as an empty string, and likewise UM after the description.
            g_Comando = g_Comando & "'',"
            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@Descrizione", Convert.ToString(VRigaOFT(ContRighe, 1)))
            g_Comando = g_Comando & "'',"
            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@Qta", FunzioniGenerali.ConvertiInNumero(VRigaOFT(ContRighe, 2)))
            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@PrezzoUnitario", FunzioniGenerali.ConvertiInNumero(VRigaOFT(ContRighe, 3)))
            ' Sconto1 and Sconto2 are stored as 0.
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@CodiceIva", Convert.ToString(VRigaOFT(ContRighe, 4)))
            g_Comando = g_Comando & "?,"
            ' ValoreIva is the rate looked up from the VAT code in column 4.
            Comando.Parameters.AddWithValue("@ValoreIva", FunzioniGenerali.TrovaValoreCodiceIva(VRigaOFT(ContRighe, 4)))
            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@Totale", ConvertiInNumero(VRigaOFT(ContRighe, 5)))
            ' Literal zeros for Ritenuta, Articolo, Scarica, Carica, Impegna, OrdinaPerCliente and
            ' OrdinaAFornitore, in that order.
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "0,"

            Iva = 0
            Imponibile = 0
            Totale = 0

            ' Column 5 is treated as a net amount here whatever IvaInclusa says. Example: a total
            ' of 200 at rate 22 gives Iva = 200 / 100 * 22 = 44 and Imponibile = 44 + 200 = 244.
            ' So the local Imponibile holds the VAT-inclusive figure, which goes to TotaleIvato
            ' and Ivato, while Totale goes to the Imponibile column.
            Totale = FunzioniGenerali.ConvertiInNumero(VRigaOFT(ContRighe, 5))
            Iva = FunzioniGenerali.ConvertiInNumero(VRigaOFT(ContRighe, 5)) / 100 * FunzioniGenerali.TrovaValoreCodiceIva(VRigaOFT(ContRighe, 4))
            Imponibile = FunzioniGenerali.ConvertiInNumero(VRigaOFT(ContRighe, 5)) / 100 * FunzioniGenerali.TrovaValoreCodiceIva(VRigaOFT(ContRighe, 4)) + FunzioniGenerali.ConvertiInNumero(VRigaOFT(ContRighe, 5))

            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@CodiceAnagrafica", Convert.ToString(CodiceAnagrafica.Text))
            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@TotaleIva", Iva)
            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@TotaleIvato", Imponibile)

            ' The agent columns are filled only when agents exist, the Agenti box is ticked and an
            ' agent code is entered; otherwise two empty strings and a NULL percentage take their
            ' three places.
            If g_EsistenzaAgenti = True And Agenti.Checked = True And CodiceAgente.Text <> "" Then

                g_Comando = g_Comando & "?,"
                Comando.Parameters.AddWithValue("@CodiceAgente", Convert.ToString(CodiceAgente.Text))
                g_Comando = g_Comando & "?,"
                Comando.Parameters.AddWithValue("@Agente", Convert.ToString(Agente.Text))
                ' A zero percentage is stored as NULL rather than 0.
                If TrovaPercentualeAgente(CodiceAgente.Text) <> 0 Then
                    g_Comando = g_Comando & "?, "
                    Comando.Parameters.AddWithValue("@PercentualeProvvigioneAgente", TrovaPercentualeAgente(CodiceAgente.Text))
                Else
                    g_Comando = g_Comando & "NULL, "
                End If
            Else
                g_Comando = g_Comando & "'',"
                g_Comando = g_Comando & "'',"
                g_Comando = g_Comando & "NULL, "
            End If
            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@Cap", Convert.ToString(Cap.Text))
            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@Comune", Convert.ToString(Comune.Text))
            g_Comando = g_Comando & "?, "
            Comando.Parameters.AddWithValue("@Provincia", Convert.ToString(Provincia.Text))

            ' Commission is the line total / 100 * the agent percentage, so 200 at 5 gives 10; a
            ' zero result is stored as NULL.
            If g_EsistenzaAgenti = True And Agenti.Checked Then
                If Not (FunzioniGenerali.ConvertiInNumero(ConvertiInNumero(VRigaOFT(ContRighe, 5)) / 100 * TrovaPercentualeAgente(CodiceAgente.Text)) = 0) Then
                    g_Comando = g_Comando & "?, "
                    Comando.Parameters.AddWithValue("@ProvvigioneAgente", FunzioniGenerali.ConvertiInNumero(ConvertiInNumero(VRigaOFT(ContRighe, 5)) / 100 * TrovaPercentualeAgente(CodiceAgente.Text)))
                Else
                    g_Comando = g_Comando & "NULL, "
                End If
            Else
                g_Comando = g_Comando & "NULL, "
            End If

            ' Seriale is empty, and ModelloX.Checked.GetHashCode yields 1 for True and 0 for
            ' False, which is written inline as the ModelloX value.
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "" & ModelloX.Checked.GetHashCode & ","
            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@Imponibile", Totale)
            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@Iva", Iva)
            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@Ivato", Imponibile)
            g_Comando = g_Comando & "?, "
            ' Mid keeps at most the first 255 characters of the description.
            Comando.Parameters.AddWithValue("@Descrizione255", Mid(Convert.ToString(VRigaOFT(ContRighe, 1)), 1, 255))
            ' CodiceMagazzino and NumeroLotto are empty and ScadenzaLotto is NULL, then the RTF
            ' text and a NULL TotaleEvasi close the list.
            g_Comando = g_Comando & "'', "

            g_Comando = g_Comando & "'',"
            g_Comando = g_Comando & "NULL, "
            g_Comando = g_Comando & "?,"
            Comando.Parameters.AddWithValue("@DescrizioneRTF", Convert.ToString(VRigaOFT(ContRighe, 6)))
            g_Comando = g_Comando & "Null "
            g_Comando = g_Comando & ")"

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The deductible VAT is the line total / 100 * rate / 100 * deduction percentage; for
            ' example 200 at 22 with 40 deductible adds 200 / 100 * 22 / 100 * 40 = 17.6.
            PercentualeDetrazione = TrovaPercentualeDetrazioneCodiceIva(ConvertiInStringa(VRigaOFT(ContRighe, 4)))
            TotaleIvaACreditoDebito = TotaleIvaACreditoDebito + FunzioniGenerali.ConvertiInNumero(VRigaOFT(ContRighe, 5)) / 100 * FunzioniGenerali.TrovaValoreCodiceIva(VRigaOFT(ContRighe, 4)) / 100 * PercentualeDetrazione
        Next
        ' Runs once, after every row has been inserted.
        AggiornaTabellaMovimentiArticoli()
    End Sub

    ''' <summary>
    ''' Rebuilds VRigaOFT from the records of the document whose Indice is on the form, in the order
    ''' of their Indice, then refreshes the editor, the grids and the totals.
    ''' </summary>
    Public Sub CaricaRigheDaDBOFT()
        Dim Comando As New OleDb.OleDbCommand
        Dim ContRighe As Integer
        Dim rd As OleDb.OleDbDataReader

        PulisciVRigheOFT()

        ' Val turns the Indice text into a number before it is joined into the SQL text.
        g_Comando = "Select Descrizione, Qta, PrezzoUnitario, CodiceIva, Qta, DescrizioneRTF, Descrizione FROM TabellaRighe where IndiceDocumento = " & Val(Indice.Text) & " ORDER BY Indice "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        rd = Comando.ExecuteReader
        ' ContRighe ends one past the last filled row, so ContRighe - 1 is the row count.
        ContRighe = 1
        If rd.HasRows Then
            Do While rd.Read
                VRigaOFT(ContRighe, 1) = rd("Descrizione")
                VRigaOFT(ContRighe, 2) = rd("Qta").ToString()
                VRigaOFT(ContRighe, 3) = rd("PrezzoUnitario").ToString()
                VRigaOFT(ContRighe, 4) = rd("CodiceIva").ToString()
                ' The line total is recomputed as Qta * PrezzoUnitario instead of read from the
                ' stored Totale; for example 3 * 12.5 gives 37.5.
                VRigaOFT(ContRighe, 5) = (rd("Qta") * rd("PrezzoUnitario")).ToString()
                ' Records with no RTF text fall back to the plain description for column 6.
                If IsDBNull(rd("DescrizioneRTF")) = False Then
                    VRigaOFT(ContRighe, 6) = rd("DescrizioneRTF")
                Else
                    VRigaOFT(ContRighe, 6) = rd("Descrizione")
                End If
                ContRighe = ContRighe + 1
            Loop
        End If
        rd.Close()

        ' With no records the method stops here and leaves the scrollbar range, grids and totals
        ' as they were.
        If ContRighe = 1 Then Exit Sub
        ' Maximum is set before Value = 1 because a ScrollBar rejects a Value outside
        ' Minimum..Maximum; it also sets the row count read by the save and VAT loops.
        ScrollBarRigheOFT.Maximum = ContRighe - 1
        CaricaRigaOFT(1)
        ScrollBarRigheOFT.Value = 1
        AggiornaGrigliaOFT()
        CompilaGrigliaIvaOFT()
        CalcolaTotaleOFT()
    End Sub

    ''' <summary>
    ''' Undoes the hover effect of CellMouseMove by restoring the white selection colour,
    ''' deselecting the row's column 1 cell and restoring the cursor, then recolours through
    ''' ColoraSezioniOFT.
    ''' </summary>
    Private Sub Griglia_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles GrigliaOFT.CellMouseLeave
        GrigliaOFT.DefaultCellStyle.SelectionBackColor = Color.White
        ' RowIndex is -1 over the header, where there is no row to deselect.
        If e.RowIndex >= 0 Then GrigliaOFT.Rows(e.RowIndex).Cells(1).Selected = False
        Me.Cursor = Cursors.Default
        ColoraSezioniOFT()
    End Sub

    Private Sub GrigliaOFT_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaOFT.CellMouseMove
        ' Hover highlighting selects cell 1 of the row under the mouse with a light grey selection
        ' colour and shows a hand cursor.
        GrigliaOFT.DefaultCellStyle.SelectionBackColor = Color.LightGray
        If e.RowIndex >= 0 Then GrigliaOFT.Rows(e.RowIndex).Cells(1).Selected = True
        Me.Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' Moves the scrollbar to the clicked row and loads that row into the editor.
    ''' </summary>
    Private Sub GrigliaOFT_Click(sender As System.Object, e As System.EventArgs) Handles GrigliaOFT.Click
        ' Per disabilitare il messaggio d'errore 
        On Error Resume Next

        ' Grid rows are zero-based and array rows one-based, hence the + 1.
        ScrollBarRigheOFT.Value = GrigliaOFT.CurrentRow.Index + 1
        CaricaRigaOFT(ScrollBarRigheOFT.Value)

        On Error GoTo 0

    End Sub

    Private Sub GrigliaOFT_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GrigliaOFT.KeyDown
        ' The KeyPress for Enter is suppressed, and every key, Enter or not, is marked as handled.
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Rebuilds GrigliaIvaDocumento with one row per distinct VAT code (column 0 code, 1 rate, 2
    ''' taxable, 3 VAT), then folds in the collection charge and sorts by rate.
    ''' </summary>
    Public Sub CompilaGrigliaIvaOFT()
        Dim ContRighe As Integer
        Dim CodiceIva As String
        Dim Imponibile As Double
        Dim Iva As Double
        Dim Esiste As Boolean
        Dim c As Integer
        Dim r As Integer
        Dim ImponibileS As Double
        Dim Esisteva As Boolean

        GrigliaIvaDocumento.RowCount = 0
        Esiste = False
        For ContRighe = 1 To ScrollBarRigheOFT.Maximum
            CodiceIva = VRigaOFT(ContRighe, 4)
            ' Rows with an empty VAT code are left out of the summary.
            If CodiceIva <> "" Then
                ' A code already in the grid was fully summed at its first occurrence, so later
                ' rows carrying it are skipped.
                For c = 0 To GrigliaIvaDocumento.RowCount - 1
                    If GrigliaIvaDocumento.Rows(c).Cells(0).Value = CodiceIva Then
                        Esiste = True
                        Exit For
                    End If
                Next
                If Esiste = False Then
                    GrigliaIvaDocumento.Rows.Add(1)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(0).Value = CodiceIva
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(1).Value = FunzioniGenerali.TrovaValoreCodiceIva(CodiceIva)
                    ' Sums every array row that shares this code; for example net totals 100 and
                    ' 50 at rate 22 give taxable 150 and VAT 33.
                    For r = 1 To ScrollBarRigheOFT.Maximum
                        If VRigaOFT(r, 4) = CodiceIva Then
                            If IvaInclusa.Checked = False Then
                                Iva += FunzioniGenerali.ConvertiInNumero(VRigaOFT(r, 5)) / 100 * FunzioniGenerali.TrovaValoreCodiceIva(VRigaOFT(r, 4))
                                Imponibile += FunzioniGenerali.ConvertiInNumero(VRigaOFT(r, 5))
                            Else
                                ' With prices that include VAT, the total is first rounded to
                                ' g_DecimaliValuta and SottraiIva yields the taxable part. The VAT
                                ' is the rounded total minus that part, so the two add up to the
                                ' rounded total.
                                ImponibileS = FunzioniGenerali.SottraiIva(FormatNumber(FunzioniGenerali.ConvertiInNumero(VRigaOFT(r, 5)), g_DecimaliValuta), FunzioniGenerali.TrovaValoreCodiceIva(VRigaOFT(r, 4)))
                                Imponibile += ImponibileS
                                Dim TotaleRiga As Double = FormatNumber(FunzioniGenerali.ConvertiInNumero(VRigaOFT(r, 5)), g_DecimaliValuta)
                                Iva += TotaleRiga - ImponibileS
                            End If
                        End If
                    Next

                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(2).Value = FormatNumber(Imponibile, g_DecimaliValuta)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(3).Value = FormatNumber(Iva, g_DecimaliValuta)
                    ' Cleared for the next code; Esiste is cleared at the bottom of every pass.
                    Iva = 0
                    Imponibile = 0
                End If
            End If
            Esiste = False
        Next
        Esisteva = False
        ' The collection charge counts only when its amount is non-zero and it has a VAT code.
        If FunzioniGenerali.ConvertiInNumero(Me.ImportoSpeseIncasso.Text) <> 0 And Me.CodiceIvaSpeseIncasso.Text <> "" Then
            If IvaInclusa.Checked = False Then
                ' In the net case the charge is added to the taxable amount, and charge / 100 *
                ' rate to the VAT, of the row with the same code; 5 at 22 adds 5 and 1.1. Cells 2
                ' and 3 hold formatted text, so CDbl converts them back before the addition.
                For c = 0 To GrigliaIvaDocumento.RowCount - 1
                    If GrigliaIvaDocumento.Rows(c).Cells(0).Value = Me.CodiceIvaSpeseIncasso.Text Then
                        Esisteva = True
                        GrigliaIvaDocumento.Rows(c).Cells(2).Value = FormatNumber(CDbl(GrigliaIvaDocumento.Rows(c).Cells(2).Value) + FunzioniGenerali.ConvertiInNumero(Me.ImportoSpeseIncasso.Text), g_DecimaliValuta)
                        GrigliaIvaDocumento.Rows(c).Cells(3).Value = FormatNumber(FunzioniGenerali.ConvertiInNumero(Me.ImportoSpeseIncasso.Text) / 100 * FunzioniGenerali.TrovaValoreCodiceIva(Me.CodiceIvaSpeseIncasso.Text) + CDbl(GrigliaIvaDocumento.Rows(c).Cells(3).Value), g_DecimaliValuta)
                    End If
                Next
                ' When no row has the charge's code yet, a new row holds the charge alone.
                If Esisteva = False Then
                    GrigliaIvaDocumento.Rows.Add(1)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(0).Value = Me.CodiceIvaSpeseIncasso.Text
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(1).Value = FunzioniGenerali.TrovaValoreCodiceIva(Me.CodiceIvaSpeseIncasso.Text)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(2).Value = FunzioniGenerali.ConvertiInNumero(Me.ImportoSpeseIncasso.Text)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(3).Value = FunzioniGenerali.ConvertiInNumero(Me.ImportoSpeseIncasso.Text) / 100 * FunzioniGenerali.TrovaValoreCodiceIva(Me.CodiceIvaSpeseIncasso.Text)
                End If
            Else
                ' In the VAT-inclusive case the charge is split like a line total: SottraiIva
                ' gives the taxable part and the VAT is the remainder.
                Dim ImportoSpese As Double = FunzioniGenerali.ConvertiInNumero(Me.ImportoSpeseIncasso.Text)
                Dim ImponibileSpese As Double = FunzioniGenerali.SottraiIva(ImportoSpese, FunzioniGenerali.TrovaValoreCodiceIva(Me.CodiceIvaSpeseIncasso.Text))
                Dim IvaSpese As Double = ImportoSpese - ImponibileSpese

                For c = 0 To GrigliaIvaDocumento.RowCount - 1
                    If GrigliaIvaDocumento.Rows(c).Cells(0).Value = Me.CodiceIvaSpeseIncasso.Text Then
                        Esisteva = True
                        GrigliaIvaDocumento.Rows(c).Cells(2).Value = FormatNumber(ImponibileSpese + CDbl(GrigliaIvaDocumento.Rows(c).Cells(2).Value), g_DecimaliValuta)
                        GrigliaIvaDocumento.Rows(c).Cells(3).Value = FormatNumber(IvaSpese + CDbl(GrigliaIvaDocumento.Rows(c).Cells(3).Value), g_DecimaliValuta)
                    End If
                Next
                If Esisteva = False Then
                    GrigliaIvaDocumento.Rows.Add(1)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(0).Value = Me.CodiceIvaSpeseIncasso.Text
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(1).Value = FunzioniGenerali.TrovaValoreCodiceIva(Me.CodiceIvaSpeseIncasso.Text)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(2).Value = ImponibileSpese
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(3).Value = IvaSpese
                End If
            End If
        End If

        ' Sorted by the rate column in ascending order; ClearSelection leaves no row highlighted.
        GrigliaIvaDocumento.Sort(GrigliaIvaDocumento.Columns.Item(1), System.ComponentModel.ListSortDirection.Ascending)
        GrigliaIvaDocumento.ClearSelection()
    End Sub

    ''' <summary>
    ''' Returns the taxable total of column 5 plus the collection charge, using the same net or
    ''' VAT-inclusive split as the VAT grid.
    ''' </summary>
    Public Function CalcolaTotaleImponibileOFT() As Double
        Dim ContRighe As Integer
        Dim Imponibile As Double
        Dim ImportoSpese As Double = FunzioniGenerali.ConvertiInNumero(Me.ImportoSpeseIncasso.Text)

        If IvaInclusa.Checked = False Then
            For ContRighe = 1 To ScrollBarRigheOFT.Maximum
                Imponibile += FunzioniGenerali.ConvertiInNumero(VRigaOFT(ContRighe, 5))
            Next
            ' Here the charge is added whenever its amount is non-zero, whether or not it has a
            ' VAT code.
            If ImportoSpese <> 0 Then Imponibile += ImportoSpese
        Else
            For ContRighe = 1 To ScrollBarRigheOFT.Maximum
                ' Each line total is rounded to g_DecimaliValuta before SottraiIva, as in
                ' CompilaGrigliaIvaOFT.
                Imponibile += FunzioniGenerali.SottraiIva(FormatNumber(FunzioniGenerali.ConvertiInNumero(VRigaOFT(ContRighe, 5)), g_DecimaliValuta), FunzioniGenerali.TrovaValoreCodiceIva(VRigaOFT(ContRighe, 4)))
            Next
            ' The charge's taxable part uses the rate of CodiceIvaSpeseIncasso.
            If ImportoSpese <> 0 Then Imponibile += FunzioniGenerali.SottraiIva(FormatNumber(ImportoSpese, g_DecimaliValuta), FunzioniGenerali.TrovaValoreCodiceIva(Me.CodiceIvaSpeseIncasso.Text))
        End If
        CalcolaTotaleImponibileOFT = Imponibile
    End Function

End Class
