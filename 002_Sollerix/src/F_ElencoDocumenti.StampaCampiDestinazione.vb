' Filters and prints the document list. The agent and bank combos, the destination text boxes and
' the date pickers each refresh the grid through AggiornaGriglia. The print button copies the
' grid's visible rows into TabellaStampa and then shows the preview form. Most text boxes here
' have an overlaid label that works as a placeholder: clicking it or focusing the box hides it,
' and it comes back only over an empty, unfocused box. For the three date boxes, the label opens
' F_Calendario instead, passing the date through the shared g_DataSelezionata, and text typed into
' them is normalized or cleared when focus leaves.
Imports Sollerix.DichiarazioniGenerali

Partial Public Class F_ElencoDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Agente and CodiceAgente are kept in step by position only. Both lists must be filled in the
    ''' same order and with the same count, or the wrong agent's code is picked or setting
    ''' SelectedIndex throws for an index out of range.
    ''' </summary>
    Private Sub Agente_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Agente.SelectedIndexChanged
        CodiceAgente.SelectedIndex = Agente.SelectedIndex
        ' An empty code clears the percentage label instead of looking it up. Otherwise whatever
        ' TrovaPercentualeAgente returns is wrapped in brackets, so a result of 5 shows as "(5
        ' %)".
        If CodiceAgente.Text <> "" Then
            PercentualeProvvigioneAgente.Text = "(" & TrovaPercentualeAgente(CodiceAgente.Text) & " %)"
        Else
            PercentualeProvvigioneAgente.Text = ""
        End If
        ' The refresh runs after both combos and the label are updated, so it sees the new
        ' selection.
        AggiornaGriglia()
    End Sub

    Private Sub Stampa_Click(sender As System.Object, e As System.EventArgs) Handles Stampa.Click
        ' The connection is opened outside the Try because PreparaStampa needs it open. If Open
        ' itself fails, the Finally is skipped, and there is nothing yet to undo.
        ConnessioneDBLSollerix.Open()
        Try
            ' g_ReportStampa is a shared global, set before the preview form is shown so it holds
            ' this report's name when Show runs.
            g_ReportStampa = "StampaElencoDocumenti"
            ' The wait cursor covers the table rebuild, which runs one insert per grid row.
            Cursor = Cursors.WaitCursor
            PreparaStampa()
            ' Show is non-modal and returns at once. The Finally therefore closes the connection
            ' and restores the cursor while the preview is still open.
            F_AnteprimaDiStampa.Show()
        Finally
            Cursor = Cursors.Default
            ConnessioneDBLSollerix.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Public entry point that rebuilds TabellaStampa from the rows currently in Griglia. The
    ''' caller must open ConnessioneDBLSollerix first, because this method never opens or closes it.
    ''' Values come from FormattedValue, so the print shows the grid's display text rather than the
    ''' underlying cell values.
    ''' </summary>
    Public Sub PreparaStampa()
        ' One command object serves the delete and every insert; only its text and parameters
        ' change between uses.
        Dim MyCommand As New OleDb.OleDbCommand
        Dim i As Integer
        Dim Descrizione1 As String
        Dim Descrizione2 As String
        Dim Descrizione3 As String

        ' The maximum equals the row count and the loop adds one per row, so the bar ends exactly
        ' full before it is reset.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        'Prima di aprire la connessione al database di lavoro, mi assicuro di cancellare tutte le righe inutili
        g_Comando = "DELETE from TabellaStampa "
        With MyCommand
            .CommandText = g_Comando
            .Connection = ConnessioneDBLSollerix
            .ExecuteNonQuery()
            .Dispose()         'libero le risorse occupate dall'oggetto command
        End With

        ' RowCount and Rows.Count give the same number. With an empty grid the loop is skipped and
        ' TabellaStampa stays empty after the delete, so no earlier list is printed.
        If Griglia.Rows.Count > 0 Then
            For i = 0 To Griglia.RowCount - 1
                ' The command text is the same on every pass. OleDb binds ? placeholders by
                ' position, not by name, so the six AddWithValue calls below must stay in the
                ' order of this column list.
                g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4, Descrizione5, Descrizione6) "
                g_Comando = g_Comando & "VALUES (?, ?, ?, ?, ?, ?)"
                ' Descrizione1 joins cells 1 to 5 with fixed separators; cell 0 is never printed.
                ' With cells A, B, 12, X and D the result is "A - B n° 12 X del D".
                Descrizione1 = ConvertiInStringa(Griglia.Rows(i).Cells(1).FormattedValue) & " - " & ConvertiInStringa(Griglia.Rows(i).Cells(2).FormattedValue) & " n° " & ConvertiInStringa(Griglia.Rows(i).Cells(3).FormattedValue) & " " & ConvertiInStringa(Griglia.Rows(i).Cells(4).FormattedValue) & " del " & ConvertiInStringa(Griglia.Rows(i).Cells(5).FormattedValue)
                ' Cell 6 decides whether Descrizione2 is built. If cell 6 is blank after trimming,
                ' an empty string is stored and cell 7 is dropped even when it holds text.
                If Trim(Griglia.Rows(i).Cells(6).FormattedValue) <> "" Then
                    Descrizione2 = ConvertiInStringa(Griglia.Rows(i).Cells(6).FormattedValue) & " - " & ConvertiInStringa(Griglia.Rows(i).Cells(7).FormattedValue)
                Else
                    Descrizione2 = ""
                End If
                ' Cell 8 gates Descrizione3 the same way. Cells P, 7 and D give "P n° 7 del D",
                ' while a blank cell 8 causes cells 9 and 10 to be ignored.
                If Trim(Griglia.Rows(i).Cells(8).FormattedValue) <> "" Then
                    Descrizione3 = ConvertiInStringa(Griglia.Rows(i).Cells(8).FormattedValue) & " n° " & ConvertiInStringa(Griglia.Rows(i).Cells(9).FormattedValue) & " del " & ConvertiInStringa(Griglia.Rows(i).Cells(10).FormattedValue)
                Else
                    Descrizione3 = ""
                End If

                With MyCommand
                    .CommandText = g_Comando
                    .Connection = ConnessioneDBLSollerix
                    ' Clearing is needed because the same command is reused on every row. Without
                    ' it, the second row would carry twelve parameters against six placeholders.
                    .Parameters.Clear()
                    .Parameters.AddWithValue("?", Descrizione1)
                    .Parameters.AddWithValue("?", Descrizione2)
                    .Parameters.AddWithValue("?", Descrizione3)
                    ' Cells 11 to 13 go straight into Descrizione4 to Descrizione6 as the grid
                    ' displays them, with no joining or gating.
                    .Parameters.AddWithValue("?", ConvertiInStringa(Griglia.Rows(i).Cells(11).FormattedValue))
                    .Parameters.AddWithValue("?", ConvertiInStringa(Griglia.Rows(i).Cells(12).FormattedValue))
                    .Parameters.AddWithValue("?", ConvertiInStringa(Griglia.Rows(i).Cells(13).FormattedValue))
                    .ExecuteNonQuery()
                    .Dispose()         'libero le risorse occupate dall'oggetto command
                End With

                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ' This lets the progress bar repaint during the loop. Other queued form events,
                ' such as the KeyUp and SelectedIndexChanged handlers that call AggiornaGriglia,
                ' do not run here while Griglia is being read.
                ProgressBarMenu.Refresh()
            Next i
        End If

        ' Resetting to zero leaves the bar empty for the next operation. This line is not reached
        ' if an insert throws.
        ProgressBarMenu.Value = 0
    End Sub

    ''' <summary>
    ''' Each cleared Text raises that box's TextChanged. Because the button holds focus, every box
    ''' is unfocused and its placeholder label reappears. Causale is cleared along with the
    ''' destination fields.
    ''' </summary>
    Private Sub ResetDestinazione_Click(sender As Object, e As EventArgs) Handles ResetDestinazione.Click
        CodiceDestinazione.Text = ""
        RagioneSocialeDestinazione.Text = ""
        IndirizzoDestinazione.Text = ""
        CapDestinazione.Text = ""
        ComuneDestinazione.Text = ""
        ProvinciaDestinazione.Text = ""
        StatoDestinazione.Text = ""
        TelefonoDestinazione.Text = ""
        Causale.Text = ""
        ' Setting Text in code does not raise KeyUp, so the grid is refreshed once here instead of
        ' once per field.
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Every key release re-runs AggiornaGriglia, including keys such as arrows that leave the text
    ''' unchanged. The seven handlers that follow do the same for the other destination boxes.
    ''' </summary>
    Private Sub CodiceDestinazione_KeyUp(sender As Object, e As KeyEventArgs) Handles CodiceDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub RagioneSocialeDestinazione_KeyUp(sender As Object, e As KeyEventArgs) Handles RagioneSocialeDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub IndirizzoDestinazione_KeyUp(sender As Object, e As KeyEventArgs) Handles IndirizzoDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub CapDestinazione_KeyUp(sender As Object, e As KeyEventArgs) Handles CapDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub ComuneDestinazione_KeyUp(sender As Object, e As KeyEventArgs) Handles ComuneDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub ProvinciaDestinazione_KeyUp(sender As Object, e As KeyEventArgs) Handles ProvinciaDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub StatoDestinazione_KeyUp(sender As Object, e As KeyEventArgs) Handles StatoDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub TelefonoDestinazione_KeyUp(sender As Object, e As KeyEventArgs) Handles TelefonoDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' As with the agent, CodiceBanca follows Banca by position only, so the two lists must line up
    ''' entry for entry. No percentage or label is shown for a bank.
    ''' </summary>
    Private Sub Banca_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Banca.SelectedIndexChanged
        CodiceBanca.SelectedIndex = Banca.SelectedIndex
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Clicking the placeholder label hides it and sends focus to the box beneath, so the user
    ''' types where the label was.
    ''' </summary>
    Private Sub LabelCodiceDestinazione_Click(sender As Object, e As EventArgs) Handles LabelCodiceDestinazione.Click
        LabelCodiceDestinazione.Visible = False
        CodiceDestinazione.Focus()
    End Sub

    Private Sub CodiceDestinazione_GotFocus(sender As Object, e As EventArgs) Handles CodiceDestinazione.GotFocus
        LabelCodiceDestinazione.Visible = False
        ' Selecting the existing text lets the first keystroke replace it; an empty box needs no
        ' selection.
        If CodiceDestinazione.Text <> "" Then CodiceDestinazione.SelectAll()
    End Sub

    ''' <summary>
    ''' On leaving, the label returns only over an empty box, so a filled box keeps showing its
    ''' value.
    ''' </summary>
    Private Sub CodiceDestinazione_LostFocus(sender As Object, e As EventArgs) Handles CodiceDestinazione.LostFocus
        If CodiceDestinazione.Text = "" Then
            LabelCodiceDestinazione.Visible = True
        Else
            LabelCodiceDestinazione.Visible = False
        End If
    End Sub

    Private Sub CodiceDestinazione_TextChanged(sender As Object, e As EventArgs) Handles CodiceDestinazione.TextChanged
        ' The Focused test keeps the label hidden while the user deletes all the text inside the
        ' box. A clear done from code, as in ResetDestinazione_Click, leaves the box unfocused and
        ' shows the label at once.
        If CodiceDestinazione.Text = "" And Not CodiceDestinazione.Focused Then
            LabelCodiceDestinazione.Visible = True
        Else
            LabelCodiceDestinazione.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same placeholder pattern, but the label is named LabelDestinazione while the box is
    ''' RagioneSocialeDestinazione. The pairing exists only in these four handlers.
    ''' </summary>
    Private Sub LabelDestinazione_Click(sender As Object, e As EventArgs) Handles LabelDestinazione.Click
        LabelDestinazione.Visible = False
        RagioneSocialeDestinazione.Focus()
    End Sub

    Private Sub RagioneSocialeDestinazione_GotFocus(sender As Object, e As EventArgs) Handles RagioneSocialeDestinazione.GotFocus
        LabelDestinazione.Visible = False
        If RagioneSocialeDestinazione.Text <> "" Then RagioneSocialeDestinazione.SelectAll()
    End Sub

    Private Sub RagioneSocialeDestinazione_LostFocus(sender As Object, e As EventArgs) Handles RagioneSocialeDestinazione.LostFocus
        If RagioneSocialeDestinazione.Text = "" Then
            LabelDestinazione.Visible = True
        Else
            LabelDestinazione.Visible = False
        End If
    End Sub

    Private Sub RagioneSocialeDestinazione_TextChanged(sender As Object, e As EventArgs) Handles RagioneSocialeDestinazione.TextChanged
        If RagioneSocialeDestinazione.Text = "" And Not RagioneSocialeDestinazione.Focused Then
            LabelDestinazione.Visible = True
        Else
            LabelDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelIndirizzoDestinazione_Click(sender As Object, e As EventArgs) Handles LabelIndirizzoDestinazione.Click
        LabelIndirizzoDestinazione.Visible = False
        IndirizzoDestinazione.Focus()
    End Sub

    Private Sub IndirizzoDestinazione_GotFocus(sender As Object, e As EventArgs) Handles IndirizzoDestinazione.GotFocus
        LabelIndirizzoDestinazione.Visible = False
        If IndirizzoDestinazione.Text <> "" Then IndirizzoDestinazione.SelectAll()
    End Sub

    Private Sub IndirizzoDestinazione_LostFocus(sender As Object, e As EventArgs) Handles IndirizzoDestinazione.LostFocus
        If IndirizzoDestinazione.Text = "" Then
            LabelIndirizzoDestinazione.Visible = True
        Else
            LabelIndirizzoDestinazione.Visible = False
        End If
    End Sub

    Private Sub IndirizzoDestinazione_TextChanged(sender As Object, e As EventArgs) Handles IndirizzoDestinazione.TextChanged
        If IndirizzoDestinazione.Text = "" And Not IndirizzoDestinazione.Focused Then
            LabelIndirizzoDestinazione.Visible = True
        Else
            LabelIndirizzoDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelCapDestinazione_Click(sender As Object, e As EventArgs) Handles LabelCapDestinazione.Click
        LabelCapDestinazione.Visible = False
        CapDestinazione.Focus()
    End Sub

    Private Sub CapDestinazione_GotFocus(sender As Object, e As EventArgs) Handles CapDestinazione.GotFocus
        LabelCapDestinazione.Visible = False
        If CapDestinazione.Text <> "" Then CapDestinazione.SelectAll()
    End Sub

    Private Sub CapDestinazione_LostFocus(sender As Object, e As EventArgs) Handles CapDestinazione.LostFocus
        If CapDestinazione.Text = "" Then
            LabelCapDestinazione.Visible = True
        Else
            LabelCapDestinazione.Visible = False
        End If
    End Sub

    Private Sub CapDestinazione_TextChanged(sender As Object, e As EventArgs) Handles CapDestinazione.TextChanged
        If CapDestinazione.Text = "" And Not CapDestinazione.Focused Then
            LabelCapDestinazione.Visible = True
        Else
            LabelCapDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelComuneDestinazione_Click(sender As Object, e As EventArgs) Handles LabelComuneDestinazione.Click
        LabelComuneDestinazione.Visible = False
        ComuneDestinazione.Focus()
    End Sub

    Private Sub ComuneDestinazione_GotFocus(sender As Object, e As EventArgs) Handles ComuneDestinazione.GotFocus
        LabelComuneDestinazione.Visible = False
        If ComuneDestinazione.Text <> "" Then ComuneDestinazione.SelectAll()
    End Sub

    Private Sub ComuneDestinazione_LostFocus(sender As Object, e As EventArgs) Handles ComuneDestinazione.LostFocus
        If ComuneDestinazione.Text = "" Then
            LabelComuneDestinazione.Visible = True
        Else
            LabelComuneDestinazione.Visible = False
        End If
    End Sub

    Private Sub ComuneDestinazione_TextChanged(sender As Object, e As EventArgs) Handles ComuneDestinazione.TextChanged
        If ComuneDestinazione.Text = "" And Not ComuneDestinazione.Focused Then
            LabelComuneDestinazione.Visible = True
        Else
            LabelComuneDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelProvinciaDestinazione_Click(sender As Object, e As EventArgs) Handles LabelProvinciaDestinazione.Click
        LabelProvinciaDestinazione.Visible = False
        ProvinciaDestinazione.Focus()
    End Sub

    Private Sub ProvinciaDestinazione_GotFocus(sender As Object, e As EventArgs) Handles ProvinciaDestinazione.GotFocus
        LabelProvinciaDestinazione.Visible = False
        If ProvinciaDestinazione.Text <> "" Then ProvinciaDestinazione.SelectAll()
    End Sub

    Private Sub ProvinciaDestinazione_LostFocus(sender As Object, e As EventArgs) Handles ProvinciaDestinazione.LostFocus
        If ProvinciaDestinazione.Text = "" Then
            LabelProvinciaDestinazione.Visible = True
        Else
            LabelProvinciaDestinazione.Visible = False
        End If
    End Sub

    Private Sub ProvinciaDestinazione_TextChanged(sender As Object, e As EventArgs) Handles ProvinciaDestinazione.TextChanged
        If ProvinciaDestinazione.Text = "" And Not ProvinciaDestinazione.Focused Then
            LabelProvinciaDestinazione.Visible = True
        Else
            LabelProvinciaDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelStatoDestinazione_Click(sender As Object, e As EventArgs) Handles LabelStatoDestinazione.Click
        LabelStatoDestinazione.Visible = False
        StatoDestinazione.Focus()
    End Sub

    Private Sub StatoDestinazione_GotFocus(sender As Object, e As EventArgs) Handles StatoDestinazione.GotFocus
        LabelStatoDestinazione.Visible = False
        If StatoDestinazione.Text <> "" Then StatoDestinazione.SelectAll()
    End Sub

    Private Sub StatoDestinazione_LostFocus(sender As Object, e As EventArgs) Handles StatoDestinazione.LostFocus
        If StatoDestinazione.Text = "" Then
            LabelStatoDestinazione.Visible = True
        Else
            LabelStatoDestinazione.Visible = False
        End If
    End Sub

    Private Sub StatoDestinazione_TextChanged(sender As Object, e As EventArgs) Handles StatoDestinazione.TextChanged
        If StatoDestinazione.Text = "" And Not StatoDestinazione.Focused Then
            LabelStatoDestinazione.Visible = True
        Else
            LabelStatoDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelTelefonoDestinazione_Click(sender As Object, e As EventArgs) Handles LabelTelefonoDestinazione.Click
        LabelTelefonoDestinazione.Visible = False
        TelefonoDestinazione.Focus()
    End Sub

    Private Sub TelefonoDestinazione_GotFocus(sender As Object, e As EventArgs) Handles TelefonoDestinazione.GotFocus
        LabelTelefonoDestinazione.Visible = False
        If TelefonoDestinazione.Text <> "" Then TelefonoDestinazione.SelectAll()
    End Sub

    Private Sub TelefonoDestinazione_LostFocus(sender As Object, e As EventArgs) Handles TelefonoDestinazione.LostFocus
        If TelefonoDestinazione.Text = "" Then
            LabelTelefonoDestinazione.Visible = True
        Else
            LabelTelefonoDestinazione.Visible = False
        End If
    End Sub

    Private Sub TelefonoDestinazione_TextChanged(sender As Object, e As EventArgs) Handles TelefonoDestinazione.TextChanged
        If TelefonoDestinazione.Text = "" And Not TelefonoDestinazione.Focused Then
            LabelTelefonoDestinazione.Visible = True
        Else
            LabelTelefonoDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelRiferimento_Click(sender As Object, e As EventArgs) Handles LabelRiferimento.Click
        LabelRiferimento.Visible = False
        Riferimento.Focus()
    End Sub

    Private Sub Riferimento_GotFocus(sender As Object, e As EventArgs) Handles Riferimento.GotFocus
        LabelRiferimento.Visible = False
        If Riferimento.Text <> "" Then Riferimento.SelectAll()
    End Sub

    Private Sub Riferimento_LostFocus(sender As Object, e As EventArgs) Handles Riferimento.LostFocus
        If Riferimento.Text = "" Then
            LabelRiferimento.Visible = True
        Else
            LabelRiferimento.Visible = False
        End If
    End Sub

    Private Sub Riferimento_TextChanged(sender As Object, e As EventArgs) Handles Riferimento.TextChanged
        If Riferimento.Text = "" And Not Riferimento.Focused Then
            LabelRiferimento.Visible = True
        Else
            LabelRiferimento.Visible = False
        End If
    End Sub

    Private Sub LabelNumeroRiferimento_Click(sender As Object, e As EventArgs) Handles LabelNumeroRiferimento.Click
        LabelNumeroRiferimento.Visible = False
        NumeroRiferimento.Focus()
    End Sub

    Private Sub NumeroRiferimento_GotFocus(sender As Object, e As EventArgs) Handles NumeroRiferimento.GotFocus
        LabelNumeroRiferimento.Visible = False
        If NumeroRiferimento.Text <> "" Then NumeroRiferimento.SelectAll()
    End Sub

    Private Sub NumeroRiferimento_LostFocus(sender As Object, e As EventArgs) Handles NumeroRiferimento.LostFocus
        If NumeroRiferimento.Text = "" Then
            LabelNumeroRiferimento.Visible = True
        Else
            LabelNumeroRiferimento.Visible = False
        End If
    End Sub

    Private Sub NumeroRiferimento_TextChanged(sender As Object, e As EventArgs) Handles NumeroRiferimento.TextChanged
        If NumeroRiferimento.Text = "" And Not NumeroRiferimento.Focused Then
            LabelNumeroRiferimento.Visible = True
        Else
            LabelNumeroRiferimento.Visible = False
        End If
    End Sub

    Private Sub LabelDalRiferimento_Click(sender As Object, e As EventArgs) Handles LabelDalRiferimento.Click
        ' With On Error Resume Next, a failure in any step, such as the dialog or the grid
        ' refresh, is skipped and the following lines still run, so focus still returns to the
        ' box.
        On Error Resume Next
        ' g_DataSelezionata carries the date both ways: it holds the box's current text when the
        ' dialog opens and is read back after ShowDialog returns. If it comes back empty, the box
        ' keeps its old text.
        g_DataSelezionata = DalRiferimento.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            DalRiferimento.Text = g_DataSelezionata
        End If
        ' A date set here is not passed through ConvertiInData until the box next loses focus, but
        ' the grid is refreshed straight away.
        AggiornaGriglia()
        ' Focusing the box runs DalRiferimento_GotFocus, which hides the label. Unlike the other
        ' labels, this one is not hidden in its click handler.
        DalRiferimento.Focus()
        On Error GoTo 0
    End Sub

    Private Sub DalRiferimento_GotFocus(sender As Object, e As EventArgs) Handles DalRiferimento.GotFocus
        LabelDalRiferimento.Visible = False
        If DalRiferimento.Text <> "" Then DalRiferimento.SelectAll()
    End Sub

    ''' <summary>
    ''' The label is chosen on the text as it stands. If the normalized text is then rejected and
    ''' cleared, TextChanged sees an empty, unfocused box and shows the label again.
    ''' </summary>
    Private Sub DalRiferimento_LostFocus(sender As Object, e As EventArgs) Handles DalRiferimento.LostFocus
        If DalRiferimento.Text = "" Then
            LabelDalRiferimento.Visible = True
        Else
            LabelDalRiferimento.Visible = False
        End If
        'Verifico se la data è valida oppure se è stata inserita una data errata
        DalRiferimento.Text = ConvertiInData(DalRiferimento.Text)
        ' Any text that IsDateCris rejects is cleared, so this box holds either a checked date
        ' or nothing. No grid refresh happens here.
        If IsDateCris(DalRiferimento.Text) = False Then
            DalRiferimento.Text = ""
        End If
    End Sub

    Private Sub DalRiferimento_TextChanged(sender As Object, e As EventArgs) Handles DalRiferimento.TextChanged
        If DalRiferimento.Text = "" And Not DalRiferimento.Focused Then
            LabelDalRiferimento.Visible = True
        Else
            LabelDalRiferimento.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same calendar exchange as LabelDalRiferimento_Click, writing to AlRiferimento; errors are
    ''' skipped the same way and the grid is refreshed before focus returns.
    ''' </summary>
    Private Sub LabelAlRiferimento_Click(sender As Object, e As EventArgs) Handles LabelAlRiferimento.Click
        On Error Resume Next
        g_DataSelezionata = AlRiferimento.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            AlRiferimento.Text = g_DataSelezionata
        End If
        AggiornaGriglia()
        AlRiferimento.Focus()
        On Error GoTo 0
    End Sub

    Private Sub AlRiferimento_GotFocus(sender As Object, e As EventArgs) Handles AlRiferimento.GotFocus
        LabelAlRiferimento.Visible = False
        If AlRiferimento.Text <> "" Then AlRiferimento.SelectAll()
    End Sub

    ''' <summary>
    ''' Runs the same visibility, normalize and check sequence as DalRiferimento_LostFocus, and
    ''' likewise does not call AggiornaGriglia.
    ''' </summary>
    Private Sub AlRiferimento_LostFocus(sender As Object, e As EventArgs) Handles AlRiferimento.LostFocus
        If AlRiferimento.Text = "" Then
            LabelAlRiferimento.Visible = True
        Else
            LabelAlRiferimento.Visible = False
        End If
        'Verifico se la data è valida oppure se è stata inserita una data errata
        AlRiferimento.Text = ConvertiInData(AlRiferimento.Text)
        ' Only text that IsDateCris accepts after ConvertiInData is kept; anything else empties
        ' the box.
        If IsDateCris(AlRiferimento.Text) = False Then
            AlRiferimento.Text = ""
        End If
    End Sub

    Private Sub AlRiferimento_TextChanged(sender As Object, e As EventArgs) Handles AlRiferimento.TextChanged
        If AlRiferimento.Text = "" And Not AlRiferimento.Focused Then
            LabelAlRiferimento.Visible = True
        Else
            LabelAlRiferimento.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' LabelCodice covers CodiceAnagrafica. The pairing exists only in these four handlers, so
    ''' renaming either control means updating all four.
    ''' </summary>
    Private Sub LabelCodice_Click(sender As Object, e As EventArgs) Handles LabelCodice.Click
        LabelCodice.Visible = False
        CodiceAnagrafica.Focus()
    End Sub

    Private Sub CodiceAnagrafica_GotFocus(sender As Object, e As EventArgs) Handles CodiceAnagrafica.GotFocus
        LabelCodice.Visible = False
        If CodiceAnagrafica.Text <> "" Then CodiceAnagrafica.SelectAll()
    End Sub

    Private Sub CodiceAnagrafica_LostFocus(sender As Object, e As EventArgs) Handles CodiceAnagrafica.LostFocus
        If CodiceAnagrafica.Text = "" Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    Private Sub CodiceAnagrafica_TextChanged(sender As Object, e As EventArgs) Handles CodiceAnagrafica.TextChanged
        If CodiceAnagrafica.Text = "" And Not CodiceAnagrafica.Focused Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    Private Sub LabelRagioneSociale_Click(sender As Object, e As EventArgs) Handles LabelRagioneSociale.Click
        LabelRagioneSociale.Visible = False
        RagioneSociale.Focus()
    End Sub

    Private Sub RagioneSociale_GotFocus(sender As Object, e As EventArgs) Handles RagioneSociale.GotFocus
        LabelRagioneSociale.Visible = False
        If RagioneSociale.Text <> "" Then RagioneSociale.SelectAll()
    End Sub

    Private Sub RagioneSociale_LostFocus(sender As Object, e As EventArgs) Handles RagioneSociale.LostFocus
        If RagioneSociale.Text = "" Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If
    End Sub

    Private Sub RagioneSociale_TextChanged(sender As Object, e As EventArgs) Handles RagioneSociale.TextChanged
        If RagioneSociale.Text = "" And Not RagioneSociale.Focused Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If
    End Sub

    Private Sub LabelPartitaIva_Click(sender As Object, e As EventArgs) Handles LabelPartitaIva.Click
        LabelPartitaIva.Visible = False
        PartitaIva.Focus()
    End Sub

    Private Sub PartitaIva_GotFocus(sender As Object, e As EventArgs) Handles PartitaIva.GotFocus
        LabelPartitaIva.Visible = False
        If PartitaIva.Text <> "" Then PartitaIva.SelectAll()
    End Sub

    Private Sub PartitaIva_LostFocus(sender As Object, e As EventArgs) Handles PartitaIva.LostFocus
        If PartitaIva.Text = "" Then
            LabelPartitaIva.Visible = True
        Else
            LabelPartitaIva.Visible = False
        End If
    End Sub

    Private Sub PartitaIva_TextChanged(sender As Object, e As EventArgs) Handles PartitaIva.TextChanged
        If PartitaIva.Text = "" And Not PartitaIva.Focused Then
            LabelPartitaIva.Visible = True
        Else
            LabelPartitaIva.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Me. here refers to the same form field as the unqualified names elsewhere; the pattern is
    ''' unchanged.
    ''' </summary>
    Private Sub LabelCodiceFiscale_Click(sender As Object, e As EventArgs) Handles LabelCodiceFiscale.Click
        LabelCodiceFiscale.Visible = False
        Me.CodiceFiscale.Focus()
    End Sub

    Private Sub CodiceFiscale_GotFocus(sender As Object, e As EventArgs) Handles CodiceFiscale.GotFocus
        LabelCodiceFiscale.Visible = False
        If Me.CodiceFiscale.Text <> "" Then Me.CodiceFiscale.SelectAll()
    End Sub

    Private Sub CodiceFiscale_LostFocus(sender As Object, e As EventArgs) Handles CodiceFiscale.LostFocus
        If Me.CodiceFiscale.Text = "" Then
            LabelCodiceFiscale.Visible = True
        Else
            LabelCodiceFiscale.Visible = False
        End If
    End Sub

    Private Sub CodiceFiscale_TextChanged(sender As Object, e As EventArgs) Handles CodiceFiscale.TextChanged
        If Me.CodiceFiscale.Text = "" And Not Me.CodiceFiscale.Focused Then
            LabelCodiceFiscale.Visible = True
        Else
            LabelCodiceFiscale.Visible = False
        End If
    End Sub

    Private Sub LabelNumeroDocumento_Click(sender As Object, e As EventArgs) Handles LabelNumeroDocumento.Click
        LabelNumeroDocumento.Visible = False
        NumeroDocumento.Focus()
    End Sub

    Private Sub NumeroDocumento_GotFocus(sender As Object, e As EventArgs) Handles NumeroDocumento.GotFocus
        LabelNumeroDocumento.Visible = False
        If NumeroDocumento.Text <> "" Then NumeroDocumento.SelectAll()
    End Sub

    Private Sub NumeroDocumento_LostFocus(sender As Object, e As EventArgs) Handles NumeroDocumento.LostFocus
        If NumeroDocumento.Text = "" Then
            LabelNumeroDocumento.Visible = True
        Else
            LabelNumeroDocumento.Visible = False
        End If
    End Sub

    Private Sub NumeroDocumento_TextChanged(sender As Object, e As EventArgs) Handles NumeroDocumento.TextChanged
        If NumeroDocumento.Text = "" And Not NumeroDocumento.Focused Then
            LabelNumeroDocumento.Visible = True
        Else
            LabelNumeroDocumento.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This label covers Dal and opens the same calendar. g_DataSelezionata is shared with the two
    ''' reference-date labels, so each click overwrites it with this box's text before the dialog
    ''' opens.
    ''' </summary>
    Private Sub LabelDalDocumento_Click(sender As Object, e As EventArgs) Handles LabelDalDocumento.Click
        On Error Resume Next
        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Dal.Text = g_DataSelezionata
        End If
        AggiornaGriglia()
        Dal.Focus()
        On Error GoTo 0
    End Sub

    Private Sub Dal_GotFocus(sender As Object, e As EventArgs) Handles Dal.GotFocus
        LabelDalDocumento.Visible = False
        If Dal.Text <> "" Then Dal.SelectAll()
    End Sub

    ''' <summary>
    ''' As with the reference dates, label visibility is set first, then the text is normalized and
    ''' checked, and no grid refresh follows.
    ''' </summary>
    Private Sub Dal_LostFocus(sender As Object, e As EventArgs) Handles Dal.LostFocus
        If Dal.Text = "" Then
            LabelDalDocumento.Visible = True
        Else
            LabelDalDocumento.Visible = False
        End If
        'Verifico se la data è valida oppure se è stata inserita una data errata
        Dal.Text = ConvertiInData(Dal.Text)
        ' Dal ends up holding either text that IsDateCris accepts or nothing.
        If IsDateCris(Dal.Text) = False Then
            Dal.Text = ""
        End If
    End Sub

    Private Sub Dal_TextChanged(sender As Object, e As EventArgs) Handles Dal.TextChanged
        ' The label returns when Dal is emptied from code or by the date check in Dal_LostFocus,
        ' since the box is unfocused at that point.
        If Dal.Text = "" And Not Dal.Focused Then
            LabelDalDocumento.Visible = True
        Else
            LabelDalDocumento.Visible = False
        End If
    End Sub
End Class
