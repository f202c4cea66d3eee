' Manages the Bollo entries of the vehicle form and several small UI behaviours. Saving inserts or
' updates a row in TabellaRigheAutomezziAziendali tagged 'Bollo'. IndiceBollo.Text holds the key
' of the grid row loaded into the edit fields, and it decides between UPDATE and INSERT. A grid
' row is deleted with the Delete key or a click in column 5. Every write is followed by
' AggiornaGrigliaBollo, AggiornaGrigliaRiepilogo and PulisciCampiBollo, in that order. The other
' handlers toggle Litri, persist a Km/Ore label per vehicle, cover the scadenza fields and swap
' button images.
Imports System.Data.OleDb

Partial Public Class F_SchedaAutomezzo
    Inherits System.Windows.Forms.Form

    Private Sub InserisciBollo_Click(sender As System.Object, e As System.EventArgs) Handles InserisciBollo.Click
        Dim Comando As New OleDbCommand
        Dim Tabella As OleDbDataReader

        ' Without activation the licence form is closed and then reopened modally, and nothing is
        ' saved.
        If g_Attivato = False Then
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        ' A zero amount is rejected here, so the Null branches below only run if ConvertiInNumero
        ' gives a different result on the same text.
        If ConvertiInNumero(ImportoBollo.Text) = 0 Then
            MsgBox("Attenzione valorizzare l'importo del bollo!", MsgBoxStyle.Critical)
            ImportoBollo.Focus()
            Exit Sub
        End If

        If IsDateCris(DataBollo.Text) = False Then
            MsgBox("Attenzione inserire la data!", MsgBoxStyle.Critical)
            DataBollo.Focus()
            Exit Sub
        End If

        ' Val of an empty IndiceBollo is 0, so with no row loaded the lookup searches for Indice 0
        ' and normally falls through to the INSERT branch.
        g_Comando = "Select Indice FROM TabellaRigheAutomezziAziendali where indice = " & Val(IndiceBollo.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Tabella = Comando.ExecuteReader

        If Tabella.HasRows Then
            If MsgBox("Attenzione modificare il movimento selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                ' The reader is closed before leaving, because the same connection runs every
                ' later command.
                Tabella.Close()
                Exit Sub
            Else
                g_Comando = "UPDATE TabellaRigheAutomezziAziendali SET "
                g_Comando = g_Comando & "IndiceAutomezzo = " & Val(Indice.Text) & ", "
                g_Comando = g_Comando & "TipoManutenzione = 'Bollo', "
                ' DateValue parses the text, and concatenation then renders the Date in the
                ' current culture's format inside quotes.
                g_Comando = g_Comando & "Data = '" & DateValue(DataBollo.Text) & "', "
                g_Comando = g_Comando & "NumeroIdentificativoBollo = '" & ConvertiInStringa(NumeroIdentificativoBollo.Text) & "', "
                If ConvertiInNumero(ImportoBollo.Text) = 0 Then
                    g_Comando = g_Comando & "Imponibile = Null "
                Else
                    ' Str always uses a period as the decimal separator and puts a leading space
                    ' on positive values; for example, 123.5 becomes " 123.5" whatever the
                    ' regional settings.
                    g_Comando = g_Comando & "Imponibile = " & Str(ConvertiInNumero(ImportoBollo.Text)) & " "
                End If
                g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceBollo.Text) & " "
            End If
        Else
            g_Comando = "INSERT INTO TabellaRigheAutomezziAziendali (IndiceAutomezzo, TipoManutenzione, Data, NumeroIdentificativoBollo, Imponibile) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "'Bollo', "
            g_Comando = g_Comando & "'" & DateValue(DataBollo.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(NumeroIdentificativoBollo.Text) & "', "
            If ConvertiInNumero(ImportoBollo.Text) = 0 Then
                g_Comando = g_Comando & "Null "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(ImportoBollo.Text)) & " "
            End If
            g_Comando = g_Comando & ")"
        End If
        ' The reader must be closed before ExecuteNonQuery reuses the command on the same
        ' connection.
        Tabella.Close()

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' The grids are reloaded before the fields are cleared, so the new or changed row shows at
        ' once.
        AggiornaGrigliaBollo()
        AggiornaGrigliaRiepilogo()
        PulisciCampiBollo()

        DataBollo.Focus()
    End Sub

    Private Sub GrigliaBollo_Click(sender As System.Object, e As System.EventArgs) Handles GrigliaBollo.Click
        ' Errors while reading the current row, such as having no current row, are ignored, and
        ' the fields keep their previous values.
        On Error Resume Next
        ' The flag is set after a delete, so the click that follows only clears the selection;
        ' MouseDown resets it so the next real click loads a row.
        If NoGrigliaBolloClick = True Then
            GrigliaBollo.ClearSelection()
            Exit Sub
        End If

        'CARICO I DATI SELEZIONATI NEL GRIDVIEW
        IndiceBollo.Text = GrigliaBollo.Rows(GrigliaBollo.CurrentRow.Index).Cells(0).FormattedValue
        DataBollo.Text = GrigliaBollo.Rows(GrigliaBollo.CurrentRow.Index).Cells(2).FormattedValue
        NumeroIdentificativoBollo.Text = GrigliaBollo.Rows(GrigliaBollo.CurrentRow.Index).Cells(3).FormattedValue
        ImportoBollo.Text = GrigliaBollo.Rows(GrigliaBollo.CurrentRow.Index).Cells(4).FormattedValue

        NoGrigliaBolloClick = False
        On Error GoTo ErroreCancellazione
        ' A delete happens only when the grid itself raised the click on column 5;
        ' SelectionChanged passes "" as the sender, so keyboard selection only loads the fields.
        ' Errors during the delete are shown in a message box.
        If GrigliaBollo.CurrentCellAddress.X = 5 AndAlso sender Is GrigliaBollo Then
            CancellaBollo()
            NoGrigliaBolloClick = True
        End If
        Exit Sub
ErroreCancellazione:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    Private Sub GrigliaBollo_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaBollo.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaBollo_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaBollo.CellMouseMove
        ' Column 5 acts as the delete button, so it gets a hand cursor.
        If e.ColumnIndex = 5 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub GrigliaBollo_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles GrigliaBollo.MouseDown
        NoGrigliaBolloClick = False
    End Sub

    Private Sub GrigliaBollo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles GrigliaBollo.KeyPress
        ' Escape (27) clears the edit fields without touching the grid.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Select Case KeyAscii
            Case 27 'ESCAPE
                PulisciCampiBollo()
        End Select
    End Sub

    Private Sub GrigliaBollo_SelectionChanged(sender As Object, e As System.EventArgs) Handles GrigliaBollo.SelectionChanged
        If GrigliaBollo.SelectedRows.Count > 0 Then
            ' The "" sender makes the column 5 test in GrigliaBollo_Click fail, so a selection
            ' change can never delete a row.
            GrigliaBollo_Click("", AcceptButton)
        Else
            PulisciCampiBollo()
        End If
    End Sub

    Private Sub GrigliaBollo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GrigliaBollo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing Enter stops the grid's default move to the next row, which would
            ' otherwise change the loaded entry.
            e.SuppressKeyPress = True
        End If

        If e.KeyCode = Keys.Delete Then
            ' Deletes the row whose key is in IndiceBollo, which the selection handlers keep in
            ' step with the current row.
            CancellaBollo()
        End If
    End Sub

    Private Sub GrigliaBollo_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaBollo.ColumnHeaderMouseClick
        ' Sorting reorders the rows, so the loaded entry is cleared rather than left pointing at a
        ' row that has moved.
        PulisciCampiBollo()
    End Sub

    Sub CancellaBollo()
        Dim Comando As New OleDbCommand

        ' An empty or non-numeric IndiceBollo gives 0, which means that no row is loaded.
        If Val(IndiceBollo.Text) = 0 Then
            MsgBox("Attenzione selezionare il movimento da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Answering No also clears the fields, dropping the loaded row.
        If MsgBox("Attenzione cancellare il movimento selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            PulisciCampiBollo()
            Exit Sub
        End If

        g_Comando = "DELETE from TabellaRigheAutomezziAziendali where indice = " & Val(IndiceBollo.Text)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        AggiornaGrigliaBollo()
        AggiornaGrigliaRiepilogo()
        PulisciCampiBollo()
    End Sub

    Private Sub ResetCampiBollo_Click(sender As System.Object, e As System.EventArgs) Handles ResetCampiBollo.Click
        PulisciCampiBollo()
    End Sub

    Private Sub TabControl1_Enter(sender As Object, e As System.EventArgs) Handles TabControl1.Enter
        ' The selection is cleared on the timer's next tick instead of here, so it acts after the
        ' grid has finished its own selection on entry.
        TimerTabBollo.Start()
    End Sub

    Private Sub TimerTabBollo_Tick(sender As System.Object, e As System.EventArgs) Handles TimerTabBollo.Tick
        GrigliaBollo.ClearSelection()
        TimerTabBollo.Stop()
        ' The timer stops itself on its first tick, so the clearing runs once per entry into the
        ' TabControl.
        TimerTabBollo.Enabled = False
    End Sub

    Private Sub IndiceManutenzione_TextChanged(sender As System.Object, e As System.EventArgs) Handles IndiceManutenzione.TextChanged
        ' Builds the attachment folder per maintenance row; for example, index 42 gives
        ' PercorsoAllegati\Manutenzione Automezzi Aziendali\42. Index 0 or empty text gives "".
        If Val(IndiceManutenzione.Text) = 0 Then
            PercorsoAllegatiManutenzione = ""
        Else
            PercorsoAllegatiManutenzione = PercorsoAllegati & "\Manutenzione Automezzi Aziendali\" & Val(IndiceManutenzione.Text)
        End If
    End Sub

    Private Sub DocumentoDiRiferimento_TextChanged(sender As System.Object, e As System.EventArgs) Handles DocumentoDiRiferimento.TextChanged
    End Sub

    Private Sub TipoManutenzione_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TipoManutenzione.SelectedIndexChanged
        ' Litri applies only to "Carburante"; a list selection also empties it, while typed text
        ' (the handler below) only disables it.
        If TipoManutenzione.Text <> "Carburante" Then
            Litri.Enabled = False
            Litri.Text = ""
        Else
            Litri.Enabled = True
        End If
    End Sub

    Private Sub TipoManutenzione_TextChanged(sender As System.Object, e As System.EventArgs) Handles TipoManutenzione.TextChanged
        If TipoManutenzione.Text <> "Carburante" Then
            Litri.Enabled = False
        Else
            Litri.Enabled = True
        End If
    End Sub

    Private Sub LabelKmOre_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LabelKmOre.MouseUp
        ' The label flips between Km and Ore and is saved per vehicle; for example, vehicle 7 uses
        ' the key "F_SchedaAutomezzo_LabelKmOre_7".
        If LabelKmOre.Text = "Km" Then
            LabelKmOre.Text = "Ore"
        Else
            LabelKmOre.Text = "Km"
        End If
        ScriviVarString("F_SchedaAutomezzo_LabelKmOre_" & Val(Indice.Text), LabelKmOre.Text)
    End Sub

    Private Sub Stampa_Click(sender As System.Object, e As System.EventArgs) Handles Stampa.Click
        ' Unsaved changes go through VerificaModificato first, and a False result cancels the
        ' print.
        If Modificato Then
            If VerificaModificato() = False Then Exit Sub
        End If

        If Val(Indice.Text) = 0 Then
            MsgBox("Selezionare la scheda automezzo da stampare!", MsgBoxStyle.Critical)
            Codice.Focus()
            Exit Sub
        End If

        ' The report name and an empty selection query are set as shared globals before the
        ' preview form opens.
        g_ReportStampa = "StampaSchedaAutomezzo"
        g_QuerySelezioneReport = ""

        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub AbilitaScadenzaAssicurazione_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles AbilitaScadenzaAssicurazione.CheckedChanged
        ' The cover control is shown while a scadenza is disabled, hiding its fields; the same
        ' pattern is repeated for Bollo and Revisione.
        If AbilitaScadenzaAssicurazione.Checked = True Then
            CopriScadenzaAssicurazione.Visible = False
        Else
            CopriScadenzaAssicurazione.Visible = True
        End If
    End Sub

    Private Sub AbilitaScadenzaBollo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles AbilitaScadenzaBollo.CheckedChanged
        If AbilitaScadenzaBollo.Checked = True Then
            CopriScadenzaBollo.Visible = False
        Else
            CopriScadenzaBollo.Visible = True
        End If
    End Sub

    Private Sub AbilitaScadenzaRevisione_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles AbilitaScadenzaRevisione.CheckedChanged
        If AbilitaScadenzaRevisione.Checked = True Then
            CopriScadenzaRevisione.Visible = False
        Else
            CopriScadenzaRevisione.Visible = True
        End If
    End Sub

    Private Sub CopriScadenzaAssicurazione_Click(sender As System.Object, e As System.EventArgs) Handles CopriScadenzaAssicurazione.Click
        ' Clicking the cover only reapplies the checkbox state, so the cover stays visible while
        ' the checkbox is unchecked.
        If AbilitaScadenzaAssicurazione.Checked = True Then
            CopriScadenzaAssicurazione.Visible = False
        Else
            CopriScadenzaAssicurazione.Visible = True
        End If
    End Sub

    Private Sub CopriScadenzaBollo_Click(sender As System.Object, e As System.EventArgs) Handles CopriScadenzaBollo.Click
        If AbilitaScadenzaBollo.Checked = True Then
            CopriScadenzaBollo.Visible = False
        Else
            CopriScadenzaBollo.Visible = True
        End If
    End Sub

    Private Sub CopriScadenzaRevisione_Click(sender As System.Object, e As System.EventArgs) Handles CopriScadenzaRevisione.Click
        If AbilitaScadenzaRevisione.Checked = True Then
            CopriScadenzaRevisione.Visible = False
        Else
            CopriScadenzaRevisione.Visible = True
        End If
    End Sub

    Private Sub AbilitaScadenzaAssicurazione_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles AbilitaScadenzaAssicurazione.MouseUp
        ' MouseUp is used instead of CheckedChanged, so setting Checked in code does not mark the
        ' record as modified.
        Modificato = True
    End Sub

    Private Sub AbilitaScadenzaBollo_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles AbilitaScadenzaBollo.MouseUp
        Modificato = True
    End Sub

    Private Sub AbilitaScadenzaRevisione_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles AbilitaScadenzaRevisione.MouseUp
        Modificato = True
    End Sub

    Private Sub Allegati_EnabledChanged(sender As Object, e As System.EventArgs) Handles Allegati.EnabledChanged
        ' Image 1 is used when enabled and image 0 when disabled, with white text on disabled
        ' buttons; Cancella and Stampa follow the same rule.
        If Allegati.Enabled = True Then
            Allegati.Image = ImmagineAllegati1.Image
            Allegati.ForeColor = Color.Black
        Else
            Allegati.Image = ImmagineAllegati0.Image
            Allegati.ForeColor = Color.White
        End If
    End Sub

    Private Sub Cancella_EnabledChanged(sender As Object, e As System.EventArgs) Handles Cancella.EnabledChanged
        If Cancella.Enabled = True Then
            Cancella.Image = ImmagineCancella1.Image
            Cancella.ForeColor = Color.Black
        Else
            Cancella.Image = ImmagineCancella0.Image
            Cancella.ForeColor = Color.White
        End If
    End Sub

    Private Sub Stampa_EnabledChanged(sender As Object, e As System.EventArgs) Handles Stampa.EnabledChanged
        If Stampa.Enabled = True Then
            Stampa.Image = ImmagineStampa1.Image
            Stampa.ForeColor = Color.Black
        Else
            Stampa.Image = ImmagineStampa0.Image
            Stampa.ForeColor = Color.White
        End If
    End Sub

    Private Sub Attivo_CheckedChanged(sender As Object, e As System.EventArgs) Handles Attivo.CheckedChanged
        ' The colour and caption follow the checkbox, green for active and maroon for inactive.
        If Attivo.Checked = True Then
            Attivo.ForeColor = Color.Green
            Attivo.Text = "Automezzo Attivo"
        Else
            Attivo.ForeColor = Color.Maroon
            Attivo.Text = "Automezzo non Attivo"
        End If
    End Sub

End Class
