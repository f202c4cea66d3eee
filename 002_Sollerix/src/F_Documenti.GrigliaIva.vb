' Builds the VAT summary grid on the documents form from the document rows and the expense,
' collection-charge and stamp fields. AggiornaGrigliaIva rebuilds the grid's four columns: code,
' rate, taxable and tax. CompilaGrigliaIva then clears the rows and writes one row per distinct
' VAT code, rounding and sorting at the end. ValorizzaColonnePerCalcoli fills each row's taxable,
' gross and tax columns, which CompilaGrigliaIva reads when IvaInclusa is checked, so those
' columns must be current before it runs. The IvaInclusa checkbox decides everywhere whether
' entered amounts are net or VAT-inclusive.
Imports Ionic.Zip
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
Imports System.ComponentModel

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the summary rows from scratch on every call, so nothing is adjusted incrementally.
    ''' Column indices 0 to 3 must match the order set in AggiornaGrigliaIva.
    ''' </summary>
    Sub CompilaGrigliaIva()
        GrigliaIvaDocumento.RowCount = 0
        Dim Bollo As Boolean
        Dim SpeseIncasso As Boolean
        Dim Spese As Boolean
        ' Found flag for the current document row's code. It is reset at the bottom of each outer
        ' iteration.
        Dim Cella As Boolean = False
        ' Running totals for one VAT code. They are cleared after each new summary row is written.
        Dim ImpTot As Double
        Dim IvaTot As Double
        Dim Riga As Integer
        Dim j As Integer
        Dim CodIva As String
        Dim I As Integer

        'Aggiorno i valori delle celle messe a 0
        For I = 0 To Righe.RowCount - 1
            CodIva = Righe.Item(9, I).GetEditedFormattedValue(I, DataGridViewDataErrorContexts.CurrentCellChange)
            ' Rows with a blank code are skipped and contribute nothing to any total.
            If CodIva <> "" Then
                'controllo nella griglia inserimento iva se è già presente il codice preso dalla riga documento
                For j = 0 To GrigliaIvaDocumento.RowCount - 1
                    If GrigliaIvaDocumento.Rows(j).Cells(0).Value = CodIva Then
                        Cella = True
                        Exit For
                    End If
                Next
                If Cella = False Then 'quando non trovo nessun codice iva lo inserisco nella griglia e sommo i vari ivati
                    GrigliaIvaDocumento.Rows.Add(1)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(0).Value = CodIva
                    ' The rate stored here is the value the grid is sorted on at the end.
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(1).Value = TrovaValoreCodiceIva(CodIva)
                    ' Scans every document row again and sums those with the same edited code into
                    ' this single summary row.
                    For Riga = 0 To Righe.RowCount - 1
                        If Righe.Item(9, Riga).GetEditedFormattedValue(Riga, DataGridViewDataErrorContexts.CurrentCellChange) = CodIva Then
                            If IvaInclusa.Checked = False Then
                                ' The cell may hold an uncommitted combo choice; its edited value,
                                ' tested above, decides the row's code. Tax is price total / 100 *
                                ' rate and is not rounded here. For example, 200 at a rate of 22
                                ' gives 44. Rounding happens in the final pass.
                                IvaTot += ConvertiInNumero(Righe.Item(NumColPrezzoTotale, Riga).Value) / 100 * TrovaValoreCodiceIva(CodIva)
                                ImpTot += ConvertiInNumero(Righe.Item(NumColPrezzoTotale, Riga).Value)
                            Else
                                ' In inclusive mode the row's own precomputed tax and taxable
                                ' cells are summed. Blank cells are skipped so CDbl is never given
                                ' an empty string.
                                If Righe.Item(NumColIva, Riga).FormattedValue <> "" Then
                                    IvaTot += CDbl(Righe.Item(NumColIva, Riga).Value)
                                End If
                                If Righe.Item(NumColImponibile, Riga).FormattedValue <> "" Then
                                    ImpTot += CDbl(Righe.Item(NumColImponibile, Riga).Value)
                                End If
                            End If
                        End If
                    Next
                    ' Stored as raw Doubles here; the final pass turns them into formatted text.
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(2).Value = ImpTot
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(3).Value = IvaTot
                    IvaTot = 0
                    ImpTot = 0
                End If
            End If
            ' Reset so the next document row's search starts as not found.
            Cella = False
        Next

        ' IMPOSTO I CALCOLI DELLE SPESE AL CODICE IVA INSERITO NELLE SPESE
        Spese = False
        ' Expenses count only when the amount is non-zero and a code is entered.
        If ConvertiInNumero(Me.ImportoSpese.Text) <> 0 And Me.IvaSpese.Text <> "" Then
            If IvaInclusa.Checked = False Then
                For j = 0 To GrigliaIvaDocumento.RowCount - 1
                    ' Codes in the grid are distinct by construction, so at most one row matches.
                    If GrigliaIvaDocumento.Rows(j).Cells(0).Value = Me.IvaSpese.Text Then
                        Spese = True
                        ' In net mode the amount goes to taxable and amount / 100 * rate to tax,
                        ' both rounded to g_DecimaliValuta. For example, 10 at a rate of 22 adds
                        ' 10 to taxable and 2.2 to tax.
                        GrigliaIvaDocumento.Rows(j).Cells(2).Value = FormatNumber(CDbl(GrigliaIvaDocumento.Rows(j).Cells(2).Value) + ConvertiInNumero(Me.ImportoSpese.Text), DichiarazioniGenerali.g_DecimaliValuta) 'calcolo imponibile
                        GrigliaIvaDocumento.Rows(j).Cells(3).Value = FormatNumber(((ConvertiInNumero(Me.ImportoSpese.Text) / 100) * TrovaValoreCodiceIva(Me.IvaSpese.Text)) + CDbl(GrigliaIvaDocumento.Rows(j).Cells(3).Value), DichiarazioniGenerali.g_DecimaliValuta) 'calcolo iva
                    End If
                Next
                ' With no existing row for the expense code, a new row is added holding just the
                ' expense.
                If Spese = False Then 'quando non trovo nessun codice iva per le spese lo inserisco nella griglia e sommo i vari ivati
                    GrigliaIvaDocumento.Rows.Add(1)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(0).Value = Me.IvaSpese.Text
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(1).Value = TrovaValoreCodiceIva(Me.IvaSpese.Text)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(2).Value = ConvertiInNumero(Me.ImportoSpese.Text)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(3).Value = ((ConvertiInNumero(Me.ImportoSpese.Text) / 100) * TrovaValoreCodiceIva(Me.IvaSpese.Text))
                End If
            Else  'PRENDO IL VALORE INCLUSIVO E LO SCORPORO
                ' In inclusive mode the entered amount already contains VAT. SottraiIva gives the
                ' net part and tax is the remainder, so taxable plus tax always equals the entered
                ' amount.
                Dim ImportoSpeseInclusiva, ImponibileSpeseSconto As Double
                Dim IvaSpeseSconto As Double
                ImportoSpeseInclusiva = ConvertiInNumero(Me.ImportoSpese.Text)
                ImponibileSpeseSconto = SottraiIva(ImportoSpeseInclusiva, TrovaValoreCodiceIva(Me.IvaSpese.Text))
                IvaSpeseSconto = ImportoSpeseInclusiva - ImponibileSpeseSconto
                For j = 0 To GrigliaIvaDocumento.RowCount - 1
                    If GrigliaIvaDocumento.Rows(j).Cells(0).Value = Me.IvaSpese.Text Then
                        Spese = True
                        GrigliaIvaDocumento.Rows(j).Cells(2).Value = ImponibileSpeseSconto + GrigliaIvaDocumento.Rows(j).Cells(2).Value
                        GrigliaIvaDocumento.Rows(j).Cells(3).Value = IvaSpeseSconto + GrigliaIvaDocumento.Rows(j).Cells(3).Value
                    End If
                Next
                If Spese = False Then 'quando non trovo nessun codice iva per le spese lo inserisco nella griglia e sommo i vari ivati
                    GrigliaIvaDocumento.Rows.Add(1)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(0).Value = Me.IvaSpese.Text
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(1).Value = TrovaValoreCodiceIva(Me.IvaSpese.Text)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(2).Value = ImponibileSpeseSconto
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(3).Value = IvaSpeseSconto
                End If
            End If
        End If

        ' IMPOSTO I CALCOLI DELLE SPESE DI INCASSO AL CODICE IVA INSERITO NELLE SPESE
        SpeseIncasso = False
        ' Collection charges follow the same rules as expenses, using their own amount and code
        ' fields.
        If ConvertiInNumero(Me.ImportoSpeseIncasso.Text) <> 0 And Me.CodiceIvaSpeseIncasso.Text <> "" Then
            ' Net branch: the amount is added as taxable, with amount / 100 * rate as tax.
            If IvaInclusa.Checked = False Then
                For j = 0 To GrigliaIvaDocumento.RowCount - 1
                    If GrigliaIvaDocumento.Rows(j).Cells(0).Value = Me.CodiceIvaSpeseIncasso.Text Then
                        SpeseIncasso = True
                        GrigliaIvaDocumento.Rows(j).Cells(2).Value = FormatNumber(CDbl(GrigliaIvaDocumento.Rows(j).Cells(2).Value) + ConvertiInNumero(Me.ImportoSpeseIncasso.Text), DichiarazioniGenerali.g_DecimaliValuta) 'calcolo imponibile
                        GrigliaIvaDocumento.Rows(j).Cells(3).Value = FormatNumber(((ConvertiInNumero(Me.ImportoSpeseIncasso.Text) / 100) * TrovaValoreCodiceIva(Me.CodiceIvaSpeseIncasso.Text)) + CDbl(GrigliaIvaDocumento.Rows(j).Cells(3).Value), DichiarazioniGenerali.g_DecimaliValuta) 'calcolo iva
                    End If
                Next
                If SpeseIncasso = False Then 'quando non trovo nessun codice iva per le spese lo inserisco nella griglia e sommo i vari ivati
                    GrigliaIvaDocumento.Rows.Add(1)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(0).Value = Me.CodiceIvaSpeseIncasso.Text
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(1).Value = TrovaValoreCodiceIva(Me.CodiceIvaSpeseIncasso.Text)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(2).Value = ConvertiInNumero(Me.ImportoSpeseIncasso.Text)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(3).Value = ((ConvertiInNumero(Me.ImportoSpeseIncasso.Text) / 100) * TrovaValoreCodiceIva(Me.CodiceIvaSpeseIncasso.Text))
                End If
            Else  'PRENDO IL VALORE INCLUSIVO E LO SCORPORO
                Dim ImportoSpeseIncasso, ImponibileSpeseIncassoConSconto As Double
                Dim IvaSpeseIncassoConSconto As Double
                ImportoSpeseIncasso = ConvertiInNumero(Me.ImportoSpeseIncasso.Text)
                ImponibileSpeseIncassoConSconto = SottraiIva(ImportoSpeseIncasso, TrovaValoreCodiceIva(Me.CodiceIvaSpeseIncasso.Text))
                IvaSpeseIncassoConSconto = ImportoSpeseIncasso - ImponibileSpeseIncassoConSconto
                For j = 0 To GrigliaIvaDocumento.RowCount - 1
                    If GrigliaIvaDocumento.Rows(j).Cells(0).Value = Me.CodiceIvaSpeseIncasso.Text Then
                        SpeseIncasso = True
                        GrigliaIvaDocumento.Rows(j).Cells(2).Value = ImponibileSpeseIncassoConSconto + GrigliaIvaDocumento.Rows(j).Cells(2).Value
                        GrigliaIvaDocumento.Rows(j).Cells(3).Value = IvaSpeseIncassoConSconto + GrigliaIvaDocumento.Rows(j).Cells(3).Value
                    End If
                Next
                If SpeseIncasso = False Then 'quando non trovo nessun codice iva per le spese lo inserisco nella griglia e sommo i vari ivati
                    GrigliaIvaDocumento.Rows.Add(1)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(0).Value = Me.CodiceIvaSpeseIncasso.Text
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(1).Value = TrovaValoreCodiceIva(Me.CodiceIvaSpeseIncasso.Text)
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(2).Value = ImponibileSpeseIncassoConSconto
                    GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(3).Value = IvaSpeseIncassoConSconto
                End If
            End If
        End If

        ' IMPOSTO I CALCOLI BOLLI AL CODICE IVA INSERITO NEL BOLLO
        Bollo = False
        ' The stamp has no inclusive branch. Its amount is always treated as net, whatever
        ' IvaInclusa says.
        If ConvertiInNumero(Me.ImportoBollo.Text) <> 0 And Me.IvaBollo.Text <> "" Then
            For j = 0 To GrigliaIvaDocumento.RowCount - 1
                If GrigliaIvaDocumento.Rows(j).Cells(0).Value = Me.IvaBollo.Text Then
                    Bollo = True
                    GrigliaIvaDocumento.Rows(j).Cells(2).Value = CDbl(GrigliaIvaDocumento.Rows(j).Cells(2).Value) + ConvertiInNumero(Me.ImportoBollo.Text)
                    GrigliaIvaDocumento.Rows(j).Cells(3).Value = ((ConvertiInNumero(Me.ImportoBollo.Text) / 100) * TrovaValoreCodiceIva(Me.IvaBollo.Text)) + CDbl(GrigliaIvaDocumento.Rows(j).Cells(3).Value)
                End If
            Next
            ' If no row exists for the stamp code, a new row is created holding only the stamp.
            If Bollo = False Then 'quando non trovo nessun codice iva per le spese lo inserisco nella griglia e sommo i vari ivati
                GrigliaIvaDocumento.Rows.Add(1)
                GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(0).Value = Me.IvaBollo.Text
                GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(1).Value = TrovaValoreCodiceIva(Me.IvaBollo.Text)
                GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(2).Value = ConvertiInNumero(Me.ImportoBollo.Text)
                GrigliaIvaDocumento.Rows(GrigliaIvaDocumento.RowCount - 1).Cells(3).Value = ((ConvertiInNumero(Me.ImportoBollo.Text) / 100) * TrovaValoreCodiceIva(Me.IvaBollo.Text))
            End If
        End If

        'Formatto i valori per la validazione
        For I = 0 To GrigliaIvaDocumento.RowCount - 1
            ' Final rounding pass. Each taxable and tax cell becomes FormatNumber text with
            ' g_DecimaliValuta decimals in the current culture, so 2.2 with two decimals is stored
            ' as text showing 2.20.
            GrigliaIvaDocumento.Rows(I).Cells(2).Value = FormatNumber(CDbl(GrigliaIvaDocumento.Rows(I).Cells(2).Value), DichiarazioniGenerali.g_DecimaliValuta)
            GrigliaIvaDocumento.Rows(I).Cells(3).Value = FormatNumber(CDbl(GrigliaIvaDocumento.Rows(I).Cells(3).Value), DichiarazioniGenerali.g_DecimaliValuta)
        Next

        ' Errors raised while setting the width or sorting are ignored, and the method goes on to
        ' clear the selection.
        On Error Resume Next
        If GrigliaIvaDocumento.ColumnCount > 1 Then
            ' Up to three rows, the code column is 58 wide; with more rows it is 41.
            If GrigliaIvaDocumento.RowCount <= 3 Then
                GrigliaIvaDocumento.Columns(0).Width = 58
            Else
                GrigliaIvaDocumento.Columns(0).Width = 41
            End If
            ' Sorts rows ascending by the rate column filled from TrovaValoreCodiceIva.
            GrigliaIvaDocumento.Sort(Me.GrigliaIvaDocumento.Columns(1), ListSortDirection.Ascending)   'FINITO QUESTO ORDINO LA GRIGLIA
        End If
        ' Restores normal error handling, so errors after this point are raised again.
        On Error GoTo 0
        GrigliaIvaDocumento.ClearSelection()
    End Sub

    ''' <summary>
    ''' For each document row, derives the taxable, gross and tax cells from quantity, unit price
    ''' and the values in columns 7 and 8. In net mode the taxable amount is computed first and VAT
    ''' is added; in inclusive mode the gross amount comes first and VAT is taken out.
    ''' </summary>
    Sub ValorizzaColonnePerCalcoli()
        'imposto questo valore a due perchè sono le ultime 2 righe
        Dim FormaPagamento As String
        Dim i As Integer
        Dim Prezzo As Double
        Dim Qta As Double

        ' Stops at RowCount - 2, so the grid's last row is never processed.
        For i = 0 To Righe.RowCount - 2
            ' Column 3 is read as quantity and column 4 as unit price. Blank or non-numeric text
            ' passes through ConvertiInNumero.
            Qta = ConvertiInNumero(Righe.Rows(i).Cells(3).Value)
            ' Column 9 is the same code column CompilaGrigliaIva groups on. Its formatted text is
            ' what TrovaValoreCodiceIva looks up.
            FormaPagamento = Righe.Rows(i).Cells(9).FormattedValue
            Prezzo = ConvertiInNumero(Righe.Rows(i).Cells(4).Value)
            If IvaInclusa.Checked = False Then
                ' Net mode: the taxable amount is price * quantity passed through CalcolaSconto
                ' with the values from columns 7 and 8.
                Righe.Rows(i).Cells(NumColImponibile).Value = CalcolaSconto((Prezzo * Qta), ConvertiInNumero(Righe.Rows(i).Cells(7).Value), ConvertiInNumero(Righe.Rows(i).Cells(8).Value))
                ' The taxable value is rounded before AggiungiIva, so the gross amount derives
                ' from the displayed figure.
                Righe.Rows(i).Cells(NumColIvato).Value = AggiungiIva(FormatNumber(ConvertiInNumero(Righe.Rows(i).Cells(NumColImponibile).Value), DichiarazioniGenerali.g_DecimaliValuta), TrovaValoreCodiceIva(FormaPagamento)) 'Appoggio
            Else
                ' Inclusive mode: the same CalcolaSconto result, rounded, is the gross amount.
                Righe.Rows(i).Cells(NumColIvato).Value = FormatNumber(CalcolaSconto((Prezzo * Qta), ConvertiInNumero(Righe.Rows(i).Cells(7).Value), ConvertiInNumero(Righe.Rows(i).Cells(8).Value)), DichiarazioniGenerali.g_DecimaliValuta)
                ' The net part is taken out of the rounded gross amount with SottraiIva.
                Righe.Rows(i).Cells(NumColImponibile).Value = SottraiIva(FormatNumber(ConvertiInNumero(Righe.Rows(i).Cells(NumColIvato).Value), DichiarazioniGenerali.g_DecimaliValuta), TrovaValoreCodiceIva(FormaPagamento)) 'Appoggio
            End If
            ' Tax is the difference, so taxable plus tax always equals gross. For example, gross
            ' 122 and taxable 100 give tax 22.
            Righe.Rows(i).Cells(NumColIva).Value = ConvertiInNumero(Righe.Rows(i).Cells(NumColIvato).Value) - ConvertiInNumero(Righe.Rows(i).Cells(NumColImponibile).Value)
        Next
    End Sub

    ''' <summary>
    ''' Colors the evaded-quantity cell of one row by comparing it with the quantity in column 3.
    ''' For example, quantity 10 and evaded 4 show orange, while evaded 10 or more shows green. A
    ''' blank cell is left as it is.
    ''' </summary>
    Sub ColoraFontCellaEvasi(ByVal RigaTMP As Integer)
        ' Errors are ignored, for example an out-of-range row index, so a failure here leaves the
        ' color unchanged.
        On Error Resume Next
        If Righe.Rows(RigaTMP).Cells(NumColEvaso).FormattedValue <> "" Then
            If ConvertiInNumero(Righe.Rows(RigaTMP).Cells(NumColEvaso).Value) < ConvertiInNumero(Righe.Rows(RigaTMP).Cells(3).Value) Then
                Righe.Item(NumColEvaso, RigaTMP).Style.ForeColor = Color.FromArgb(255, 128, 0)
            Else
                Righe.Item(NumColEvaso, RigaTMP).Style.ForeColor = Color.Green
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Rebuilds the summary grid's four unbound text columns and leaves it sorted and unselected.
    ''' CompilaGrigliaIva depends on the column indices set here.
    ''' </summary>
    Sub AggiornaGrigliaIva()
        'Cancello le eventuali righe già inserite
        GrigliaIvaDocumento.DataSource = Nothing
        GrigliaIvaDocumento.RowCount = 1
        ' Removing every column also removes every row before the new columns are inserted.
        GrigliaIvaDocumento.ColumnCount = 0
        GrigliaIvaDocumento.Refresh()

        Dim CodIva As New DataGridViewTextBoxColumn()
            CodIva.HeaderText = "Cod."
            CodIva.Width = 41
            CodIva.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            ' The code column takes its background from the ColoreIva control, and the selection
            ' background is the same, so selecting a cell does not change the column's look.
            CodIva.DefaultCellStyle.BackColor = ColoreIva.BackColor
            CodIva.DefaultCellStyle.SelectionBackColor = ColoreIva.BackColor

        Dim Perc As New DataGridViewTextBoxColumn()
            Perc.HeaderText = "%"
            Perc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Perc.Width = 30

        Dim Imponibile As New DataGridViewTextBoxColumn()
            Imponibile.HeaderText = "Imponibile"
            Imponibile.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' g_FormatoValuta applies only to numeric cell values. The text written by the final
            ' pass of CompilaGrigliaIva is shown as it is.
            Imponibile.DefaultCellStyle.Format = DichiarazioniGenerali.g_FormatoValuta
            Imponibile.Width = 88

        Dim Iva As New DataGridViewTextBoxColumn()
            Iva.HeaderText = "              Iva"
            Iva.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Iva.DefaultCellStyle.Format = DichiarazioniGenerali.g_FormatoValuta
            Iva.Width = 70

        ' The insertion order fixes indices 0 to 3: code, rate, taxable and tax.
        GrigliaIvaDocumento.Columns.Insert(0, CodIva)
        GrigliaIvaDocumento.Columns.Insert(1, Perc)
        GrigliaIvaDocumento.Columns.Insert(2, Imponibile)
        GrigliaIvaDocumento.Columns.Insert(3, Iva)
        'disabilito l'ordinamento
        GrigliaIvaDocumento.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaIvaDocumento.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaIvaDocumento.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaIvaDocumento.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        ' The sort and the width rule match the end of CompilaGrigliaIva, so the empty grid starts
        ' with the same layout.
        GrigliaIvaDocumento.Sort(Me.GrigliaIvaDocumento.Columns(1), ListSortDirection.Ascending)   'FINITO QUESTO ORDINO LA GRIGLIA
        If GrigliaIvaDocumento.RowCount <= 3 Then
            GrigliaIvaDocumento.Columns(0).Width = 58
        Else
            GrigliaIvaDocumento.Columns(0).Width = 41
        End If
        ' Clears the selection so no cell shows as selected when the grid is first shown.
        GrigliaIvaDocumento.ClearSelection()

    End Sub
End Class
