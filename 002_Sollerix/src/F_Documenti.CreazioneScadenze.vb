' Builds the payment schedule of a document. The payment code's parameters are copied from the
' VPagamenti table into form fields. The document total, less any deposit, is then split into
' installments whose dates and amounts are added to GrigliaScadenze through the same insert
' handler a manual insert uses. A second pass moves rows falling in August or December according
' to the payment's rules, and a lighter path rewrites only the amounts of an existing schedule
' while keeping its dates. Both schedule routines read their parameters only from those form
' fields, so the fields must be loaded first.
Imports System.Threading.Thread
Imports System.Math
Imports ActiveReports
Imports System.Net.Mail
Imports System.ComponentModel.DataAnnotations
Imports System.Drawing.Printing
Imports ActiveReports.Export.Pdf


Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column indices exposed as public constants, so other code can address these columns by name
    ''' rather than by bare number.
    ''' </summary>
    Public Const NumColEnasarco As Integer = 12
    Public Const NumColArticolo As Integer = 13
    Public Const NumColScarica As Integer = 14
    Public Const NumColCarica As Integer = 15
    Public Const NumColPulsanteSu As Integer = 21
    Public Const NumColPulsanteGiu As Integer = 22
    Public Const NumColImponibile As Integer = 23
    Public Const NumColIva As Integer = 24

    ''' <summary>
    ''' Val returns 0 for empty or non-numeric text, so a blank index also gives the Inserisci
    ''' caption; any non-zero value switches the button to Modifica.
    ''' </summary>
    Private Sub IndiceScadenza_TextChanged(sender As Object, e As EventArgs) Handles IndiceScadenza.TextChanged
        On Error Resume Next
        If Val(IndiceScadenza.Text) = 0 Then
            InserisciScadenza.Text = "Inserisci"
        Else
            InserisciScadenza.Text = "Modifica"
        End If
        On Error GoTo 0
    End Sub

    Sub CaricaParametriPagamento()

        ' Every field is blanked first, so a code with no matching row leaves the parameters empty
        ' instead of keeping those of the previous payment.
        pagNumeroRate.Text = ""
        pagGiorniTraRate.Text = ""
        pagGiorniDaFineMese.Text = ""
        pagMesiTraRate.Text = ""
        pagDecorrenzaRate.Text = ""
        pagGiorniDaPrimaRata.Text = ""
        pagMesiDaPrimaRata.Text = ""
        PagRipartizioneIva.Text = ""
        TipoPagamento.Text = ""
        ImpostaDocumentoComePagato.Checked = False
        RateDiAgosto.Text = ""
        RateDiDicembre.Text = ""
        GiorniPosticipaAgosto.Text = ""
        GiorniPosticipaDicembre.Text = ""

        ' Rows are scanned in order, and the scan stops at the first row with an empty first
        ' column, which ends the filled table; only the first row whose second column matches the
        ' code, ignoring case, is copied.
        For i As Integer = 1 To 100
            If VPagamenti(i, 1) <> "" Then
                If UCase(VPagamenti(i, 2)) = UCase(ConvertiInStringa(CodicePagamento.Text)) Then
                    pagNumeroRate.Text = VPagamenti(i, 5)
                    pagGiorniTraRate.Text = VPagamenti(i, 9)
                    pagGiorniDaFineMese.Text = VPagamenti(i, 12)
                    pagMesiTraRate.Text = VPagamenti(i, 8)
                    pagDecorrenzaRate.Text = VPagamenti(i, 11)
                    pagGiorniDaPrimaRata.Text = VPagamenti(i, 7)
                    pagMesiDaPrimaRata.Text = VPagamenti(i, 6)
                    PagRipartizioneIva.Text = VPagamenti(i, 10)
                    ImpostaDocumentoComePagato.Checked = Val(VPagamenti(i, 13)) <> 0
                    ' Columns 14 and 15 act as two flags: 1/0 gives Riba, 0/1 Bonifico and 1/1
                    ' RibaBonifico, while 0/0 leaves the type blank.
                    If Val(VPagamenti(i, 14)) = 1 And Val(VPagamenti(i, 15)) = 0 Then TipoPagamento.Text = "Riba"
                    If Val(VPagamenti(i, 14)) = 0 And Val(VPagamenti(i, 15)) = 1 Then TipoPagamento.Text = "Bonifico"
                    If Val(VPagamenti(i, 14)) = 1 And Val(VPagamenti(i, 15)) = 1 Then TipoPagamento.Text = "RibaBonifico"
                    RateDiAgosto.Text = VPagamenti(i, 21)
                    RateDiDicembre.Text = VPagamenti(i, 23)
                    GiorniPosticipaAgosto.Text = VPagamenti(i, 22)
                    GiorniPosticipaDicembre.Text = VPagamenti(i, 24)
                    Exit For
                End If
            Else
                Exit For
            End If
        Next i

    End Sub

    Sub CreaScadenze()

        ' A manually kept schedule is never regenerated, and without a valid document date nothing
        ' is built.
        If ScadenzeManuali.Checked Then
            Exit Sub
        End If

        If Not IsDateCris(DataDocumento.Text) Then Exit Sub

        Dim Data As Date

        ' Third-party documents count from the reference date when it is a valid date, otherwise
        ' from the document date.
        If DaTerzi.Checked Then
            If IsDateCris(DataRiferimento.Text) Then
                Data = DateValue(DataRiferimento.Text)
            Else
                Data = DateValue(DataDocumento.Text)
            End If
        Else
            Data = DateValue(DataDocumento.Text)
        End If

        Dim TotImponibile As Double
        Dim TotDaPagare As Double
        Dim TotRata As Double
        Dim TotRata1 As Double
        Dim ResiduoRata As Double

        ' The deposit is taken off both totals. The net amount replaces the document total when it
        ' is non-zero or the net discount is enabled. ModelloX documents take both values from the
        ' OFT totals and subtract no deposit.
        If Not ModelloX.Checked Then
            TotImponibile = ConvertiInNumero(TotaleImponibile.Text) - ConvertiInNumero(ImportoAcconto.Text)
            If ConvertiInNumero(NettoDaPagare.Text) <> 0 Or AbilitaScontoNettoDaPagare.Checked Then
                TotDaPagare = ConvertiInNumero(NettoDaPagare.Text) - ConvertiInNumero(ImportoAcconto.Text)
            Else
                TotDaPagare = ConvertiInNumero(TotaleDocumento.Text) - ConvertiInNumero(ImportoAcconto.Text)
            End If
        Else
            TotImponibile = CalcolaTotaleImponibileOFT()
            TotDaPagare = ConvertiInNumero(TotaleOFT.Text)
        End If

        ' With nothing to pay there is no schedule, so the grid is emptied.
        If TotDaPagare = 0 Then
            GrigliaScadenze.RowCount = 0
            Exit Sub
        End If

        ' Amounts are rounded to g_DecimaliValuta decimals, and the rounding remainder goes on the
        ' last installment. With 122 to pay, 100 taxable and 3 installments at 2 decimals,
        ' spreading VAT over all rates gives 40.67, 40.67, 40.66; a VAT-only first rate gives 22,
        ' 50, 50; and all VAT on the first gives 55.33, 33.33, 33.34. A split text matching none
        ' of the three leaves every amount at zero.
        If Val(pagNumeroRate.Text) > 1 Then
            If PagRipartizioneIva.Text = "Iva su tutte le rate" Then
                TotRata = FormatNumber(TotDaPagare / Val(pagNumeroRate.Text), g_DecimaliValuta)
                ResiduoRata = TotDaPagare - (TotRata * Val(pagNumeroRate.Text))
                TotRata1 = TotRata
            End If
            If PagRipartizioneIva.Text = "1° rata solo iva" Then
                TotRata1 = TotDaPagare - TotImponibile
                TotRata = FormatNumber(TotImponibile / (Val(pagNumeroRate.Text) - 1), g_DecimaliValuta)
                ResiduoRata = TotImponibile - (TotRata * (Val(pagNumeroRate.Text) - 1))
            End If
            If PagRipartizioneIva.Text = "Iva tutta sulla 1° rata" Then
                TotRata = FormatNumber(TotImponibile / Val(pagNumeroRate.Text), g_DecimaliValuta)
                ResiduoRata = TotImponibile - (TotRata * Val(pagNumeroRate.Text))
                TotRata1 = TotRata + TotDaPagare - TotImponibile
            End If
        Else
            ' A single installment carries the whole amount.
            TotRata1 = TotDaPagare
            ResiduoRata = 0
            TotRata = 0
        End If

        If IsDateCris(Data) Then

            GrigliaScadenze.RowCount = 0

            Dim i As Long
            ' An empty or zero installment count gives no iterations, so the grid stays empty.
            Dim NumRate2 As Long = Int(ConvertiInNumero(pagNumeroRate.Text))
            Dim TotaleRataVisualizzato As Double

            For i = 1 To NumRate2
                ' The first installment always gets TotRata1, even when it is also the last;
                ' otherwise the last installment adds ResiduoRata to absorb rounding.
                If i < Val(pagNumeroRate.Text) Then
                    If i = 1 Then TotaleRataVisualizzato = TotRata1 Else TotaleRataVisualizzato = TotRata
                Else
                    If i = 1 Then TotaleRataVisualizzato = TotRata1 Else TotaleRataVisualizzato = TotRata + ResiduoRata
                End If
                ' Each installment is written into the entry fields and inserted through
                ' InserisciScadenza_Click, as a manual insert would be, and the fields are then
                ' cleared for the next one. CalcolaData derives the date of installment i from the
                ' base date and the payment parameters.
                DataScadenza.Text = CalcolaData(Data, i, Val(pagNumeroRate.Text), Val(pagGiorniDaPrimaRata.Text), Val(pagGiorniTraRate.Text), Val(pagMesiTraRate.Text), Val(pagMesiDaPrimaRata.Text), pagDecorrenzaRate.Text, Val(pagGiorniDaFineMese.Text))
                ImportoScadenza.Text = TotaleRataVisualizzato
                InserisciScadenza_Click("", AcceptButton)
                PulisciCampiScadenze()
            Next i

        End If

        ' Month rules run only after every row exists, because skipping shifts later rows relative
        ' to earlier ones.
        If RateDiAgosto.Text <> "" Or RateDiDicembre.Text <> "" Then
            CalcolaAgostoDicembre()
        End If

        GrigliaScadenze.ClearSelection()

    End Sub

    Sub CreaScadenzeSoloImporti()

        If ScadenzeManuali.Checked Then
            Exit Sub
        End If

        If Not IsDateCris(DataDocumento.Text) Then Exit Sub

        ' A zero count is written back into the field as 1, so a single installment is assumed
        ' from here on.
        If Val(pagNumeroRate.Text) = 0 Then pagNumeroRate.Text = 1

        Dim Data As Date

        If DaTerzi.Checked Then
            If IsDateCris(DataRiferimento.Text) Then
                Data = DateValue(DataRiferimento.Text)
            Else
                Data = DateValue(DataDocumento.Text)
            End If
        Else
            Data = DateValue(DataDocumento.Text)
        End If

        Dim TotImponibile As Double
        Dim TotDaPagare As Double
        Dim TotRata As Double
        Dim TotRata1 As Double
        Dim ResiduoRata As Double

        If Not ModelloX.Checked Then
            TotImponibile = ConvertiInNumero(TotaleImponibile.Text) - ConvertiInNumero(ImportoAcconto.Text)
            If ConvertiInNumero(NettoDaPagare.Text) <> 0 Or AbilitaScontoNettoDaPagare.Checked Then
                TotDaPagare = ConvertiInNumero(NettoDaPagare.Text) - ConvertiInNumero(ImportoAcconto.Text)
            Else
                TotDaPagare = ConvertiInNumero(TotaleDocumento.Text) - ConvertiInNumero(ImportoAcconto.Text)
            End If
        Else
            TotImponibile = CalcolaTotaleImponibileOFT()
            TotDaPagare = ConvertiInNumero(TotaleOFT.Text)
        End If

        ' An empty grid is first built in full, which also sets the dates.
        If GrigliaScadenze.RowCount = 0 Then
            CreaScadenze()
        End If

        If Val(pagNumeroRate.Text) > 1 Then
            If PagRipartizioneIva.Text = "Iva su tutte le rate" Then
                TotRata = FormatNumber(TotDaPagare / Val(pagNumeroRate.Text), g_DecimaliValuta)
                ResiduoRata = TotDaPagare - (TotRata * Val(pagNumeroRate.Text))
                TotRata1 = TotRata
            End If
            If PagRipartizioneIva.Text = "1° rata solo iva" Then
                TotRata1 = TotDaPagare - TotImponibile
                TotRata = FormatNumber(TotImponibile / (Val(pagNumeroRate.Text) - 1), g_DecimaliValuta)
                ResiduoRata = TotImponibile - (TotRata * (Val(pagNumeroRate.Text) - 1))
            End If
            If PagRipartizioneIva.Text = "Iva tutta sulla 1° rata" Then
                TotRata = FormatNumber(TotImponibile / Val(pagNumeroRate.Text), g_DecimaliValuta)
                ResiduoRata = TotImponibile - (TotRata * Val(pagNumeroRate.Text))
                TotRata1 = TotRata + TotDaPagare - TotImponibile
            End If
        Else
            TotRata1 = TotDaPagare
            ResiduoRata = 0
            TotRata = 0
        End If

        If IsDateCris(Data) Then

            ' Amounts are rewritten only when the row count equals the installment count, so a
            ' schedule with added or removed rows is left as it is.
            If GrigliaScadenze.RowCount <> Val(pagNumeroRate.Text) Then Exit Sub

            Dim NumRata As Long
            Dim NumRate2 As Long = Int(ConvertiInNumero(pagNumeroRate.Text))
            Dim TotaleScadenzaRata As Double

            For NumRata = 1 To NumRate2
                If NumRata < Val(pagNumeroRate.Text) Then
                    If NumRata = 1 Then
                        TotaleScadenzaRata = TotRata1
                    Else
                        TotaleScadenzaRata = TotRata
                    End If
                Else
                    If NumRata = 1 Then
                        TotaleScadenzaRata = TotRata1
                    Else
                        TotaleScadenzaRata = TotRata + ResiduoRata
                    End If
                End If
                DataScadenza.Text = CalcolaData(Data, NumRata, Val(pagNumeroRate.Text), Val(pagGiorniDaPrimaRata.Text), Val(pagGiorniTraRate.Text), Val(pagMesiTraRate.Text), Val(pagMesiDaPrimaRata.Text), pagDecorrenzaRate.Text, Val(pagGiorniDaFineMese.Text))
                ImportoScadenza.Text = TotaleScadenzaRata
                ' Only the amount cell of the existing row changes; its date in column 0 is kept,
                ' including any August or December shift.
                GrigliaScadenze.Rows(NumRata - 1).Cells(1).Value = FormatNumber(TotaleScadenzaRata, g_DecimaliValuta)
                PulisciCampiScadenze()
            Next NumRata

        End If

        ColoraStatoScadenze()
        GrigliaScadenze.ClearSelection()

    End Sub

    Sub CalcolaAgostoDicembre()

        Dim NumRiga As Integer
        Dim Data As Date

        ' The skip flags are reset on every call and set once a row in that month is skipped.
        RataAgostoSaltata = False
        RataDicembreSaltata = False

        ' In the August pass, Salta moves the row on by pagMesiTraRate months and moves every
        ' later row by the same amount, keeping the spacing; the other choices move only that row,
        ' by one month or by GiorniPosticipaAgosto days. With monthly installments 31/07, 31/08,
        ' 30/09 and Salta, the rows become 31/07, 30/09, 30/10, since DateAdd turns 31 August plus
        ' one month into 30 September. Rows before the August row are not moved.
        For NumRiga = 0 To GrigliaScadenze.Rows.Count - 1
            ' Dates are read back from the cell text, so they pass through the current culture's
            ' short-date format in both directions.
            Data = DateValue(GrigliaScadenze.Rows(NumRiga).Cells(0).FormattedValue)
            If Data.Month = 8 Then
                Select Case RateDiAgosto.Text
                    Case "Salta"
                        RataAgostoSaltata = True
                        GrigliaScadenze.Rows(NumRiga).Cells(0).Value = FormatDateTime(DateValue(DateAdd(DateInterval.Month, Val(pagMesiTraRate.Text), Data)), DateFormat.ShortDate)
                    Case "Posticipa a settembre"
                        GrigliaScadenze.Rows(NumRiga).Cells(0).Value = FormatDateTime(DateValue(DateAdd(DateInterval.Month, 1, Data)), DateFormat.ShortDate)
                    Case "Posticipa di"
                        GrigliaScadenze.Rows(NumRiga).Cells(0).Value = FormatDateTime(DateValue(DateAdd(DateInterval.Day, Val(GiorniPosticipaAgosto.Text), Data)), DateFormat.ShortDate)
                End Select
            ElseIf RataAgostoSaltata Then
                GrigliaScadenze.Rows(NumRiga).Cells(0).Value = FormatDateTime(DateValue(DateAdd(DateInterval.Month, Val(pagMesiTraRate.Text), Data)), DateFormat.ShortDate)
            End If
        Next NumRiga


        ' The December pass rereads the dates after the August pass, so a row pushed into December
        ' there is handled by the December rule as well. A blank or unrecognised rule text matches
        ' no case and leaves the rows unchanged.
        For NumRiga = 0 To GrigliaScadenze.Rows.Count - 1
            Data = DateValue(GrigliaScadenze.Rows(NumRiga).Cells(0).FormattedValue)
            If Data.Month = 12 Then
                Select Case RateDiDicembre.Text
                    Case "Salta"
                        RataDicembreSaltata = True
                        GrigliaScadenze.Rows(NumRiga).Cells(0).Value = FormatDateTime(DateValue(DateAdd(DateInterval.Month, Val(pagMesiTraRate.Text), Data)), DateFormat.ShortDate)
                    Case "Posticipa a gennaio"
                        GrigliaScadenze.Rows(NumRiga).Cells(0).Value = FormatDateTime(DateValue(DateAdd(DateInterval.Month, 1, Data)), DateFormat.ShortDate)
                    Case "Posticipa di"
                        GrigliaScadenze.Rows(NumRiga).Cells(0).Value = FormatDateTime(DateValue(DateAdd(DateInterval.Day, Val(GiorniPosticipaDicembre.Text), Data)), DateFormat.ShortDate)
                End Select
            ElseIf RataDicembreSaltata Then
                GrigliaScadenze.Rows(NumRiga).Cells(0).Value = FormatDateTime(DateValue(DateAdd(DateInterval.Month, Val(pagMesiTraRate.Text), Data)), DateFormat.ShortDate)
            End If
        Next NumRiga

    End Sub

    Private Sub AnnullaSelezioneScadenza_Click(sender As Object, e As EventArgs) Handles AnnullaSelezioneScadenza.Click
        PulisciCampiScadenze()              ' Pulisco i campi della scadenza.
        DataScadenza.Focus()                ' Pongo il focus sulla data della scadenza.
    End Sub

    Private Sub GrigliaScadenze_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles GrigliaScadenze.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaScadenze_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaScadenze.CellMouseMove
        ' Columns 2 and 3 show a hand cursor on hover; other columns, and leaving a cell, restore
        ' the default cursor.
        If e.ColumnIndex = 3 Or e.ColumnIndex = 2 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
