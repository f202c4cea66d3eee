' Computes, stores and exports the periodic VAT settlement shown on F_RegistroIva. Each amount box
' turns a typed period into a comma, recalculates through Calcola on every key release, and on
' losing focus reformats itself and saves through SalvaRiepilogoIva. CaricaRiepilogoIva reads the
' stored row for the selected month or quarter back into those boxes. The TextChanged handlers of
' the two result boxes decide whether the carry-forward options appear. All database work shares
' the global g_Comando string and ConnessioneDB, and Calcola reads the TotaleADebitoTMP and
' TotaleACreditoTMP fields without ever writing them.
Imports System.IO
Imports System.Data.OleDb

Partial Public Class F_RegistroIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every grid row as one line of tab-separated text. It uses only visible columns, skips
    ''' cells whose formatted type is Image or Boolean, trims each value and passes it through
    ''' PulisciStringaPerEsportazioniInTXT.
    ''' </summary>
    Private Sub EsportaInTXTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsportaInTXTToolStripMenuItem.Click
        ' Stays False until the error handler runs once. It keeps the error message from repeating
        ' and hides the final success message.
        Dim Annullato As Boolean
        On Error GoTo ErrorHandler
        Dim StringaTMP As String
        Dim i As Int32
        Dim j As Int32
        Dim NomeFileEsportato As String
        Dim StringaIntestazione As String
        Dim SottoStringa As String

        SottoStringa = ""
        StringaIntestazione = ""

        ' When the program is not activated, the export stops and the licence form is shown as a
        ' modal dialog, after any open instance is closed.
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", vbExclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", vbCritical)
            Exit Sub
        End If

        ' Despite its name, this is the column separator, a tab, placed only between values and
        ' never before the first value.
        StringaIntestazione = ChrW(9)

        ' The bar gets one step per row, so it reaches its maximum exactly when the last row is
        ' written.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            NomeFileEsportato = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' File.CreateText overwrites any existing file at the chosen path.
        Dim MyStream As System.IO.StreamWriter = File.CreateText(NomeFileEsportato)
        For i = 0 To Griglia.RowCount - 1
            SottoStringa = ""
            StringaTMP = ""

            For j = 0 To Griglia.ColumnCount - 1
                If Griglia.Columns.Item(j).Visible = True And Griglia.Rows.Item(i).Cells(j).FormattedValueType.Name <> "Image" And Griglia.Rows.Item(i).Cells(j).FormattedValueType.Name <> "Boolean" Then
                    StringaTMP = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows.Item(i).Cells(j).FormattedValue))
                    ' A row whose exported cells are all skipped is still written as an empty
                    ' line.
                    If SottoStringa = "" Then
                        SottoStringa = StringaTMP
                    Else
                        SottoStringa = SottoStringa & StringaIntestazione & StringaTMP
                    End If
                End If
            Next

            MyStream.WriteLine(SottoStringa)

            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ' Lets the form repaint the progress bar during long exports.
            Application.DoEvents()
        Next i
        MyStream.Close()

        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Esportazione liquidazione iva", False)

        Me.Cursor = Cursors.Default

        If Annullato = False Then
            MsgBox("Esportazione completata!", vbInformation)
        End If
        ' The timer clears the progress bar after its interval, so the full bar stays visible
        ' briefly after the export.
        TimerProgressBarEsportazione.Start()

        On Error GoTo 0
        Exit Sub

ErrorHandler:
        ' Error 57 is handled as a file in use. The stream is closed if it was opened, the cursor
        ' is restored and the export is abandoned without the generic message.
        If Err.Number = 57 Then
            If MyStream IsNot Nothing Then MyStream.Close()
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", vbCritical)
            Exit Sub
        End If

        ' Any other error shows the message once and marks the run. Resume Next then carries on
        ' from the statement after the failing one, so later rows are still written.
        If Annullato = False Then
            MsgBox("Esportazione completata con errori!", vbExclamation)
        End If

        Annullato = True
        Resume Next
    End Sub

    Private Sub InformazioneEsportazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioneEsportazione.Click
        On Error Resume Next

        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Fires once: it resets the bar and then disables the timer until the next export starts it
    ''' again.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub

    ''' <summary>
    ''' Builds the two totals, compares them after rounding to g_DecimaliValuta decimals, and fills
    ''' exactly one of three outcomes: balanced, net credit, or net debit with surcharge. It ends by
    ''' refreshing the summary grid.
    ''' </summary>
    Sub Calcola()
        Dim TotaleADebitoTMPNumero As Double
        Dim TotaleACreditoTMPNumero As Double
        TotaleADebitoTMPNumero = TotaleADebitoTMP + ConvertiInNumero(SaldoPrecedenteADebito.Text)
        ' The previous credit balance and the advance already paid both reduce what is owed, so
        ' both are added to the credit side.
        TotaleACreditoTMPNumero = TotaleACreditoTMP + ConvertiInNumero(SaldoPrecedenteACredito.Text) + ConvertiInNumero(AccontoGiaVersato.Text)

        IvaADebito.Text = FormatNumber(TotaleADebitoTMPNumero, g_DecimaliValuta) + " €"
        IvaACredito.Text = FormatNumber(TotaleACreditoTMPNumero, g_DecimaliValuta) + " €"

        ' Comparing the formatted-then-parsed values means totals that differ only beyond the
        ' shown decimals count as equal. For example, 100.004 and 100.001 with two decimals both
        ' become 100,00 and take this branch.
        If ConvertiInNumero(FormatNumber(TotaleACreditoTMPNumero, g_DecimaliValuta)) = ConvertiInNumero(FormatNumber(TotaleADebitoTMPNumero, g_DecimaliValuta)) Then
            IvaDaVersareADebito.Text = "0,00 €"
            IvaDaVersareACredito.Text = "0,00 €"

            IvaDaVersareACredito.Visible = False
            IvaDaVersareADebito.Visible = False

            RiportaCreditoInPeriodoSuccessivo.Visible = False

            LabelCalcoli.Text = ""

            ' The surcharge applies only to a net debt, so it is cleared and locked whenever the
            ' result is not a debit.
            Maggiorazione.Enabled = False
            Maggiorazione.Text = ""
        End If

        If ConvertiInNumero(FormatNumber(TotaleACreditoTMPNumero, g_DecimaliValuta)) > ConvertiInNumero(FormatNumber(TotaleADebitoTMPNumero, g_DecimaliValuta)) Then
            IvaDaVersareACredito.Text = FormatNumber(TotaleACreditoTMPNumero - TotaleADebitoTMPNumero, g_DecimaliValuta) + " €"
            IvaDaVersareADebito.Visible = False
            IvaDaVersareADebito.Text = ""
            IvaDaVersareACredito.Visible = True
            LabelCalcoli.Text = "Tot. iva a credito:"
            Maggiorazione.Enabled = False
            Maggiorazione.Text = ""
        End If

        If ConvertiInNumero(FormatNumber(TotaleACreditoTMPNumero, g_DecimaliValuta)) < ConvertiInNumero(FormatNumber(TotaleADebitoTMPNumero, g_DecimaliValuta)) Then
            Maggiorazione.Enabled = True
            IvaDaVersareADebito.Text = FormatNumber(TotaleADebitoTMPNumero - TotaleACreditoTMPNumero, g_DecimaliValuta) + " €"
            ' Overwrites the text from the line above, so the TextChanged check of the minimum
            ' amount sees the surcharged figure.
            IvaDaVersareADebito.Text = FormatNumber(ConvertiInNumero(IvaDaVersareADebito.Text) + (ConvertiInNumero(IvaDaVersareADebito.Text) / 100 * ConvertiInNumero(Maggiorazione.Text)), g_DecimaliValuta) + " €"
            IvaDaVersareACredito.Visible = False
            IvaDaVersareACredito.Text = ""
            IvaDaVersareADebito.Visible = True
            LabelCalcoli.Text = "Tot. iva da versare:"
        End If

        AggiornaGrigliaRiepilogo()

    End Sub

    ''' <summary>
    ''' The amount boxes are shown with a comma as decimal separator (for example "0,00 €"). Turning
    ''' ASCII 46 (period) into 44 (comma) lets a typed period act as the decimal key.
    ''' </summary>
    Private Sub SaldoPrecedenteADebito_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SaldoPrecedenteADebito.KeyPress
        Dim KeyAsc As Short
        KeyAsc = Asc(e.KeyChar)

        If KeyAsc = 46 Then
            e.KeyChar = ChrW(44)
        End If
    End Sub

    Private Sub Maggiorazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Maggiorazione.KeyPress
        Dim KeyAsc As Short
        KeyAsc = Asc(e.KeyChar)

        If KeyAsc = 46 Then
            e.KeyChar = ChrW(44)
        End If
    End Sub

    Private Sub SaldoPrecedenteACredito_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SaldoPrecedenteACredito.KeyPress
        Dim KeyAsc As Short
        KeyAsc = Asc(e.KeyChar)

        If KeyAsc = 46 Then
            e.KeyChar = ChrW(44)
        End If
    End Sub

    Private Sub AccontoGiaVersato_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AccontoGiaVersato.KeyPress
        Dim KeyAsc As Short
        KeyAsc = Asc(e.KeyChar)

        If KeyAsc = 46 Then
            e.KeyChar = ChrW(44)
        End If
    End Sub

    ''' <summary>
    ''' Recalculating on every key release keeps the results current while the user types, before
    ''' the value is reformatted on focus loss.
    ''' </summary>
    Private Sub SaldoPrecedenteADebito_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SaldoPrecedenteADebito.KeyUp
        Calcola()
    End Sub

    Private Sub SaldoPrecedenteACredito_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SaldoPrecedenteACredito.KeyUp
        Calcola()
    End Sub

    Private Sub Maggiorazione_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Maggiorazione.KeyUp
        Calcola()
    End Sub

    Private Sub AccontoGiaVersato_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AccontoGiaVersato.KeyUp
        Calcola()
    End Sub

    ''' <summary>
    ''' Normalises the box to a fixed-decimal euro string and saves. A value that parses to zero is
    ''' always shown as "0,00 €".
    ''' </summary>
    Private Sub SaldoPrecedenteADebito_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaldoPrecedenteADebito.LostFocus
        If ConvertiInNumero(SaldoPrecedenteADebito.Text) <> 0 Then
            SaldoPrecedenteADebito.Text = FormatNumber(ConvertiInNumero(SaldoPrecedenteADebito.Text), g_DecimaliValuta) + " €"
        Else
            SaldoPrecedenteADebito.Text = "0,00 €"
        End If

        SalvaRiepilogoIva()
    End Sub

    Private Sub SaldoPrecedenteACredito_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaldoPrecedenteACredito.LostFocus
        If ConvertiInNumero(SaldoPrecedenteACredito.Text) <> 0 Then
            SaldoPrecedenteACredito.Text = FormatNumber(ConvertiInNumero(SaldoPrecedenteACredito.Text), g_DecimaliValuta) + " €"
        Else
            SaldoPrecedenteACredito.Text = "0,00 €"
        End If

        SalvaRiepilogoIva()
    End Sub

    Private Sub AccontoGiaVersato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccontoGiaVersato.LostFocus
        If ConvertiInNumero(AccontoGiaVersato.Text) <> 0 Then
            AccontoGiaVersato.Text = FormatNumber(ConvertiInNumero(AccontoGiaVersato.Text), g_DecimaliValuta) + " €"
        Else
            AccontoGiaVersato.Text = "0,00 €"
        End If

        SalvaRiepilogoIva()
    End Sub

    ''' <summary>
    ''' The surcharge box is saved as typed, without reformatting, because Calcola reads it as a
    ''' plain percentage.
    ''' </summary>
    Private Sub Maggiorazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Maggiorazione.LostFocus
        SalvaRiepilogoIva()
    End Sub

    ''' <summary>
    ''' Upserts the settlement row for the selected period. It first looks up an existing Indice for
    ''' the same flags, period and year, then builds an UPDATE for that row or an INSERT when none
    ''' exists.
    ''' </summary>
    Sub SalvaRiepilogoIva()
        Dim ComandaSQL As New OleDbCommand
        Dim TabellaImpostazioniGenerali As OleDbDataReader

        ' With neither monthly nor quarterly selected, for example on an annual view, nothing is
        ' stored.
        If Mensile.Checked = False And Trimestrale.Checked = False Then
            Exit Sub
        End If

        If Trimestrale.Checked = True Then
            g_Comando = "Select Indice FROM TabellaRiepilogoIva where Mensile = " & ConvertiTrueFalse(Mensile.Checked) & " and Trimestrale = " & ConvertiTrueFalse(Trimestrale.Checked) & "  and Trimestre = '" & ConvertiInStringa(Trimestre.Text) & "' and Anno = '" & ConvertiInStringa(Anno.Text) & "' "
        End If

        ' Runs after the quarterly check, so if both options were checked, the monthly lookup
        ' replaces the quarterly one.
        If Mensile.Checked = True Then
            g_Comando = "Select Indice FROM TabellaRiepilogoIva where Mensile = " & ConvertiTrueFalse(Mensile.Checked) & " and Trimestrale = " & ConvertiTrueFalse(Trimestrale.Checked) & "  and Mese = '" & ConvertiInStringa(Mese.Text) & "' and Anno = '" & ConvertiInStringa(Anno.Text) & "' "
        End If

        ComandaSQL.CommandText = g_Comando
        ComandaSQL.Connection = ConnessioneDB
        TabellaImpostazioniGenerali = ComandaSQL.ExecuteReader()

        If TabellaImpostazioniGenerali.HasRows = True Then
            TabellaImpostazioniGenerali.Read()

            g_Comando = "UPDATE TabellaRiepilogoIva SET "
            g_Comando = g_Comando & "Mensile = " & ConvertiTrueFalse(Mensile.Checked) & ", "
            g_Comando = g_Comando & "Trimestrale = " & ConvertiTrueFalse(Trimestrale.Checked) & ", "
            g_Comando = g_Comando & "Mese = '" & ConvertiInStringa(Mese.Text) & "', "
            g_Comando = g_Comando & "Trimestre = '" & ConvertiInStringa(Trimestre.Text) & "', "
            g_Comando = g_Comando & "Anno = '" & ConvertiInStringa(Anno.Text) & "', "
            ' Str always writes a period as decimal separator and does not follow the locale,
            ' which keeps the SQL numeric literal parseable even though the boxes use commas.
            g_Comando = g_Comando & "AccontoGiaVersato = " & Str(ConvertiInNumero(AccontoGiaVersato.Text)) & ", "
            g_Comando = g_Comando & "SaldoPrecedenteADebito = " & Str(ConvertiInNumero(SaldoPrecedenteADebito.Text)) & ", "
            g_Comando = g_Comando & "SaldoPrecedenteACredito = " & Str(ConvertiInNumero(SaldoPrecedenteACredito.Text)) & ", "
            g_Comando = g_Comando & "Maggiorazione = " & Str(ConvertiInNumero(Maggiorazione.Text)) & " "
            ' Indice is read here, while the reader is still open, because the reader is closed
            ' before the write runs.
            g_Comando = g_Comando & "WHERE Indice = " & TabellaImpostazioniGenerali.Item("Indice") & " "
        Else
            g_Comando = "INSERT INTO TabellaRiepilogoIva (Mensile, Trimestrale, Mese, Trimestre, Anno, AccontoGiaVersato, SaldoPrecedenteADebito, SaldoPrecedenteACredito, Maggiorazione) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & ConvertiTrueFalse(Mensile.Checked) & ", "
            g_Comando = g_Comando & "" & ConvertiTrueFalse(Trimestrale.Checked) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Mese.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Trimestre.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Anno.Text) & "', "
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(AccontoGiaVersato.Text)) & ", "
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(SaldoPrecedenteADebito.Text)) & ", "
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(SaldoPrecedenteACredito.Text)) & ", "
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(Maggiorazione.Text)) & " "
            g_Comando = g_Comando & ")"
        End If

        ' The reader must be closed before the same connection runs the UPDATE or INSERT.
        TabellaImpostazioniGenerali.Close()

        ComandaSQL.CommandText = g_Comando
        ComandaSQL.Connection = ConnessioneDB
        ComandaSQL.ExecuteNonQuery()

        ComandaSQL.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the four input boxes from the stored row of the selected month or quarter, using the
    ''' same lookup as SalvaRiepilogoIva. When no row exists, it resets them to zero amounts and an
    ''' empty surcharge. It does not recalculate; the caller decides when to run Calcola.
    ''' </summary>
    Sub CaricaRiepilogoIva()
        Dim DatiComanda As New OleDbCommand
        Dim TabellaImpostazioniGenerali As OleDbDataReader

        If Mensile.Checked = False And Trimestrale.Checked = False Then
            Exit Sub
        End If

        If Trimestrale.Checked = True Then
            g_Comando = "Select * FROM TabellaRiepilogoIva where Mensile = " & ConvertiTrueFalse(Mensile.Checked) & " and Trimestrale = " & ConvertiTrueFalse(Trimestrale.Checked) & "  and Trimestre = '" & ConvertiInStringa(Trimestre.Text) & "' and Anno = '" & ConvertiInStringa(Anno.Text) & "' "
        End If

        If Mensile.Checked = True Then
            g_Comando = "Select * FROM TabellaRiepilogoIva where Mensile = " & ConvertiTrueFalse(Mensile.Checked) & " and Trimestrale = " & ConvertiTrueFalse(Trimestrale.Checked) & "  and Mese = '" & ConvertiInStringa(Mese.Text) & "' and Anno = '" & ConvertiInStringa(Anno.Text) & "' "
        End If

        DatiComanda.CommandText = g_Comando
        DatiComanda.Connection = ConnessioneDB
        TabellaImpostazioniGenerali = DatiComanda.ExecuteReader()

        If TabellaImpostazioniGenerali.HasRows = True Then
            TabellaImpostazioniGenerali.Read()

            AccontoGiaVersato.Text = FormatNumber(TabellaImpostazioniGenerali.Item("AccontoGiaVersato"), g_DecimaliValuta) + " €"
            SaldoPrecedenteADebito.Text = FormatNumber(TabellaImpostazioniGenerali.Item("SaldoPrecedenteADebito"), g_DecimaliValuta) + " €"
            SaldoPrecedenteACredito.Text = FormatNumber(TabellaImpostazioniGenerali.Item("SaldoPrecedenteACredito"), g_DecimaliValuta) + " €"

            ' A NULL surcharge is shown as an empty box, not as a value.
            If IsDBNull(TabellaImpostazioniGenerali.Item("Maggiorazione")) = False Then
                Maggiorazione.Text = TabellaImpostazioniGenerali.Item("Maggiorazione")
            Else
                Maggiorazione.Text = ""
            End If

            ' A stored 0 surcharge is also shown as empty, so an unset surcharge always looks the
            ' same.
            If Maggiorazione.Text = "0" Then
                Maggiorazione.Text = ""
            End If
        Else
            AccontoGiaVersato.Text = "0,00 €"
            SaldoPrecedenteADebito.Text = "0,00 €"
            SaldoPrecedenteACredito.Text = "0,00 €"
            Maggiorazione.Text = ""
        End If

        TabellaImpostazioniGenerali.Close()


    End Sub

    ''' <summary>
    ''' Offers to carry a credit into the next period only when the credit is positive and the view
    ''' is not annual. An empty or zero text hides the option.
    ''' </summary>
    Private Sub IvaDaVersareACredito_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IvaDaVersareACredito.TextChanged
        If ConvertiInNumero(IvaDaVersareACredito.Text) > 0 And Annuale.Checked = False Then
            RiportaCreditoInPeriodoSuccessivo.Visible = True
        Else
            RiportaCreditoInPeriodoSuccessivo.Visible = False

        End If
    End Sub

    Private Sub IvaDaVersareADebito_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IvaDaVersareADebito.TextChanged
        ' Offers to carry the debt forward only when it is positive and below
        ' g_ImportoMinimoLiquidazioneIva, outside the annual view. For example, with a minimum of
        ' 30, a debt of 20,00 € shows the option and 45,00 € hides it.
        If ConvertiInNumero(IvaDaVersareADebito.Text) > 0 And (ConvertiInNumero(IvaDaVersareADebito.Text) < g_ImportoMinimoLiquidazioneIva) And Annuale.Checked = False Then
            RiportaDebitoInPeriodoSuccessivo.Visible = True
        Else
            RiportaDebitoInPeriodoSuccessivo.Visible = False
        End If
    End Sub


End Class
