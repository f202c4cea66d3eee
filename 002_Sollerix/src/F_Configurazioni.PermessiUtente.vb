' Manages the users tab of the configuration form. It clears the user fields, loads one user's
' permission checkboxes from TabellaUtenti, deletes the selected user and stores the users grid's
' sort in TabellaOrdinamentoGriglia. IndiceSelezioneUtente drives the form: when it is empty or
' zero the form is in insert mode, otherwise the matching grid row is selected and the form is in
' edit mode. Each query here is built into the shared g_Comando string and run on ConnessioneDB.
' The remaining handlers set the shared Modificato flag when company or password fields change,
' and clamp the decimal-place fields to 0–6 when they lose focus.
Imports System.Windows.Forms.VisualStyles

Partial Public Class F_Configurazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the user panel back into blank, insert-ready state: the user is active by default, and
    ''' no permission is granted.
    ''' </summary>
    Sub PulisciCampiUtente()
        ' If any assignment below fails, it is skipped so that the remaining controls are still
        ' reset.
        On Error Resume Next
        ' Emptying the index raises IndiceSelezioneUtente_TextChanged. Val("") is 0 there, so the
        ' button reads "Inserisci" and delete is disabled.
        IndiceSelezioneUtente.Text = ""
        NomeUtente.Text = ""
        PasswordUtente.Text = ""
        ConfermaPasswordUtente.Text = ""
        Attivo.Checked = True
        PercorsoImmagineUtente.Text = ""
        PercorsoImmagineFinePagina.Text = ""
        ' If PermessiDocumenti was checked, unchecking it raises its CheckedChanged handler, which
        ' disables the advanced-search box. That box is also cleared on the next line.
        PermessiDocumenti.Checked = False
        PermessiDocumentiRicercaAvanzata.Checked = False
        ' The checkboxes reset here are the same 26 that CaricaPermessiUtente loads, so a new
        ' permission needs a line in both methods.
        PermessiAnagrafiche.Checked = False
        PermessiAnagraficheRicercaAvanzata.Checked = False
        PermessiScadenzario.Checked = False
        PermessiStatistiche.Checked = False
        PermessiAnalisi.Checked = False
        PermessiMagazzino.Checked = False
        PermessiTabelle.Checked = False
        PermessiUtility.Checked = False
        PermessiPrimaNota.Checked = False
        PermessiElencoClientiFornitori.Checked = False
        PermessiRegistroELiquidazioneIva.Checked = False
        PermessiRitenuteDAcconto.Checked = False
        PermessiRiba.Checked = False
        PermessiProvvigioniAgenti.Checked = False
        PermessiRaggruppamentoDocumenti.Checked = False
        PermessiBanco.Checked = False
        PermessiStampaMultiplaDocumenti.Checked = False
        PermessiDiarioPresenze.Checked = False
        PermessiGestioneAutomezziAziendali.Checked = False
        PermessiStampaEtichette.Checked = False
        PermessiConsultazioneCommesse.Checked = False
        PermessiSollecitiPagamenti.Checked = False
        PermessiCalendarioAppuntamenti.Checked = False
        PermessiInterventi.Checked = False
        ' Clearing the grid selection can raise SelectionChanged. With no rows selected, that
        ' handler calls this method again.
        GrigliaUtenti.ClearSelection()
        ' Focus goes to the name box so a new user can be typed straight away.
        NomeUtente.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Reads the TabellaUtenti row whose indice equals IndiceTMP and copies each permission column
    ''' onto its checkbox. Other user fields are not touched here.
    ''' </summary>
    Sub CaricaPermessiUtente(ByVal IndiceTMP As Long)
        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader

        ' IndiceTMP is a Long, so it is written into the SQL as a bare number with no quotes.
        g_Comando = "Select * from TabellaUtenti where indice = " & IndiceTMP & ""
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        lettore = Comando.ExecuteReader

        ' If no row matches, every checkbox keeps its current state. The caller needs to clear the
        ' panel first if stale values matter.
        If lettore.HasRows = True Then
            lettore.Read()

            ' A NULL column counts as no permission, so records stored before a column existed
            ' load as unchecked.
            If IsDBNull(lettore("PermessiDocumenti")) = True Then
                PermessiDocumenti.CheckState = CheckState.Unchecked
            Else
                ' The stored value is converted straight to the CheckState enum, so 0 gives
                ' Unchecked, 1 gives Checked and 2 gives Indeterminate.
                PermessiDocumenti.CheckState = lettore("PermessiDocumenti")
            End If

            ' The child box is loaded after PermessiDocumenti. That parent's CheckedChanged
            ' handler may clear and disable it, and loading it afterwards makes the stored value
            ' win.
            If IsDBNull(lettore("PermessiDocumentiRicercaAvanzata")) = True Then
                PermessiDocumentiRicercaAvanzata.CheckState = CheckState.Unchecked
            Else
                PermessiDocumentiRicercaAvanzata.CheckState = lettore("PermessiDocumentiRicercaAvanzata")
            End If

            If IsDBNull(lettore("PermessiAnagrafiche")) = True Then
                PermessiAnagrafiche.CheckState = CheckState.Unchecked
            Else
                PermessiAnagrafiche.CheckState = lettore("PermessiAnagrafiche")
            End If

            ' As with Documenti, the advanced-search box is loaded after its parent so the
            ' parent's handler cannot wipe the stored value.
            If IsDBNull(lettore("PermessiAnagraficheRicercaAvanzata")) = True Then
                PermessiAnagraficheRicercaAvanzata.CheckState = CheckState.Unchecked
            Else
                PermessiAnagraficheRicercaAvanzata.CheckState = lettore("PermessiAnagraficheRicercaAvanzata")
            End If

            If IsDBNull(lettore("PermessiScadenzario")) = True Then
                PermessiScadenzario.CheckState = CheckState.Unchecked
            Else
                PermessiScadenzario.CheckState = lettore("PermessiScadenzario")
            End If

            If IsDBNull(lettore("PermessiStatistiche")) = True Then
                PermessiStatistiche.CheckState = CheckState.Unchecked
            Else
                PermessiStatistiche.CheckState = lettore("PermessiStatistiche")
            End If

            If IsDBNull(lettore("PermessiAnalisi")) = True Then
                PermessiAnalisi.CheckState = CheckState.Unchecked
            Else
                PermessiAnalisi.CheckState = lettore("PermessiAnalisi")
            End If

            If IsDBNull(lettore("PermessiMagazzino")) = True Then
                PermessiMagazzino.CheckState = CheckState.Unchecked
            Else
                PermessiMagazzino.CheckState = lettore("PermessiMagazzino")
            End If

            If IsDBNull(lettore("PermessiTabelle")) = True Then
                PermessiTabelle.CheckState = CheckState.Unchecked
            Else
                PermessiTabelle.CheckState = lettore("PermessiTabelle")
            End If

            If IsDBNull(lettore("PermessiUtility")) = True Then
                PermessiUtility.CheckState = CheckState.Unchecked
            Else
                PermessiUtility.CheckState = lettore("PermessiUtility")
            End If

            If IsDBNull(lettore("PermessiRegistroELiquidazioneIva")) = True Then
                PermessiRegistroELiquidazioneIva.CheckState = CheckState.Unchecked
            Else
                PermessiRegistroELiquidazioneIva.CheckState = lettore("PermessiRegistroELiquidazioneIva")
            End If

            If IsDBNull(lettore("PermessiRiba")) = True Then
                PermessiRiba.CheckState = CheckState.Unchecked
            Else
                PermessiRiba.CheckState = lettore("PermessiRiba")
            End If

            If IsDBNull(lettore("PermessiProvvigioniAgenti")) = True Then
                PermessiProvvigioniAgenti.CheckState = CheckState.Unchecked
            Else
                PermessiProvvigioniAgenti.CheckState = lettore("PermessiProvvigioniAgenti")
            End If

            If IsDBNull(lettore("PermessiRaggruppamentoDocumenti")) = True Then
                PermessiRaggruppamentoDocumenti.CheckState = CheckState.Unchecked
            Else
                PermessiRaggruppamentoDocumenti.CheckState = lettore("PermessiRaggruppamentoDocumenti")
            End If

            If IsDBNull(lettore("PermessiBanco")) = True Then
                PermessiBanco.CheckState = CheckState.Unchecked
            Else
                PermessiBanco.CheckState = lettore("PermessiBanco")
            End If

            If IsDBNull(lettore("PermessiStampaMultiplaDocumenti")) = True Then
                PermessiStampaMultiplaDocumenti.CheckState = CheckState.Unchecked
            Else
                PermessiStampaMultiplaDocumenti.CheckState = lettore("PermessiStampaMultiplaDocumenti")
            End If

            If IsDBNull(lettore("PermessiPrimaNota")) = True Then
                PermessiPrimaNota.CheckState = CheckState.Unchecked
            Else
                PermessiPrimaNota.CheckState = lettore("PermessiPrimaNota")
            End If

            If IsDBNull(lettore("PermessiElencoClientiFornitori")) = True Then
                PermessiElencoClientiFornitori.CheckState = CheckState.Unchecked
            Else
                PermessiElencoClientiFornitori.CheckState = lettore("PermessiElencoClientiFornitori")
            End If

            If IsDBNull(lettore("PermessiDiarioPresenze")) = True Then
                PermessiDiarioPresenze.CheckState = CheckState.Unchecked
            Else
                PermessiDiarioPresenze.CheckState = lettore("PermessiDiarioPresenze")
            End If

            If IsDBNull(lettore("PermessiGestioneAutomezziAziendali")) = True Then
                PermessiGestioneAutomezziAziendali.CheckState = CheckState.Unchecked
            Else
                PermessiGestioneAutomezziAziendali.CheckState = lettore("PermessiGestioneAutomezziAziendali")
            End If

            If IsDBNull(lettore("PermessiStampaEtichette")) = True Then
                PermessiStampaEtichette.CheckState = CheckState.Unchecked
            Else
                PermessiStampaEtichette.CheckState = lettore("PermessiStampaEtichette")
            End If

            If IsDBNull(lettore("PermessiConsultazioneCommesse")) = True Then
                PermessiConsultazioneCommesse.CheckState = CheckState.Unchecked
            Else
                PermessiConsultazioneCommesse.CheckState = lettore("PermessiConsultazioneCommesse")
            End If

            If IsDBNull(lettore("PermessiRitenuteDAcconto")) = True Then
                PermessiRitenuteDAcconto.CheckState = CheckState.Unchecked
            Else
                PermessiRitenuteDAcconto.CheckState = lettore("PermessiRitenuteDAcconto")
            End If

            If IsDBNull(lettore("PermessiSollecitiPagamenti")) = True Then
                PermessiSollecitiPagamenti.CheckState = CheckState.Unchecked
            Else
                PermessiSollecitiPagamenti.CheckState = lettore("PermessiSollecitiPagamenti")
            End If

            If IsDBNull(lettore("PermessiCalendarioAppuntamenti")) = True Then
                PermessiCalendarioAppuntamenti.CheckState = CheckState.Unchecked
            Else
                PermessiCalendarioAppuntamenti.CheckState = lettore("PermessiCalendarioAppuntamenti")
            End If

            If IsDBNull(lettore("PermessiInterventi")) = True Then
                PermessiInterventi.CheckState = CheckState.Unchecked
            Else
                PermessiInterventi.CheckState = lettore("PermessiInterventi")
            End If

        End If
        ' The reader is closed so the shared connection is free for the next command.
        lettore.Close()
    End Sub

    ''' <summary>
    ''' Pressing "new" only clears the panel. Nothing is written until the insert button is used.
    ''' </summary>
    Private Sub NuovoUtente_Click(sender As Object, e As EventArgs) Handles NuovoUtente.Click
        PulisciCampiUtente()
    End Sub

    Private Sub GrigliaUtenti_KeyPress(sender As Object, e As KeyPressEventArgs) Handles GrigliaUtenti.KeyPress
        Dim Tasto As Short
        ' Key code 27 is Escape, which drops the current selection and empties the fields.
        Tasto = Asc(e.KeyChar)

        If Tasto = 27 Then
            PulisciCampiUtente()
        End If
    End Sub

    ''' <summary>
    ''' The fields are cleared because the grid has just been re-sorted, so the selected row no
    ''' longer lines up with the form. Then the new sort is saved.
    ''' </summary>
    Private Sub GrigliaUtenti_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaUtenti.ColumnHeaderMouseClick
        PulisciCampiUtente()
        GrigliaUtenti.ClearSelection()
        ' The clicked column index is passed along, but SalvaOrdinamentoGrigliaUtenti reads the
        ' grid's SortedColumn and SortOrder. This relies on the header click's sort already being
        ' applied.
        SalvaOrdinamentoGrigliaUtenti(Me.Name, GrigliaUtenti.Name, e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Upserts one row per form and grid pair. The code looks for an existing row by Form and
    ''' Griglia, then chooses between INSERT and UPDATE.
    ''' </summary>
    Sub SalvaOrdinamentoGrigliaUtenti(ByVal NomeForm As String, ByVal NomeGriglia As String, ByVal NumeroColonnaCliccata As Integer)
        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader

        g_Comando = "Select Indice from TabellaOrdinamentoGriglia WHERE Form = '" & ConvertiInStringa(NomeForm) & "' and Griglia = '" & ConvertiInStringa(NomeGriglia) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader

        ' HasRows reports whether the SELECT found a row whatever Read returns, so it picks the
        ' branch.
        Lettore.Read()
        If Not Lettore.HasRows = True Then
            g_Comando = "INSERT INTO TabellaOrdinamentoGriglia (Form,Griglia,Colonna,NomeColonnaDB,Ordinamento) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'" & ConvertiInStringa(NomeForm) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(NomeGriglia) & "',"
            ' Colonna stores the index of the column the grid is now sorted by, taken from the
            ' grid that owns the clicked column.
            g_Comando = g_Comando & "" & Val(GrigliaUtenti.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ","
            ' NomeColonnaDB stores the data field bound to the clicked column.
            g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaUtenti.Columns(NumeroColonnaCliccata).DataPropertyName) & "',"
            ' SortOrder is None=0, Ascending=1, Descending=2, so subtracting 1 stores 0 for
            ' ascending, 1 for descending and -1 for unsorted. For example, Descending gives 2 − 1
            ' = 1.
            g_Comando = g_Comando & "" & Val(GrigliaUtenti.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & ""
            g_Comando = g_Comando & ")"
        Else
            g_Comando = "UPDATE TabellaOrdinamentoGriglia SET "
            g_Comando = g_Comando & "Form = '" & ConvertiInStringa(NomeForm) & "', "
            g_Comando = g_Comando & "Griglia = '" & ConvertiInStringa(NomeGriglia) & "', "
            g_Comando = g_Comando & "Colonna = " & Val(GrigliaUtenti.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ", "
            g_Comando = g_Comando & "NomeColonnaDB = '" & ConvertiInStringa(GrigliaUtenti.Columns(NumeroColonnaCliccata).DataPropertyName) & "', "
            g_Comando = g_Comando & "Ordinamento = " & Val(GrigliaUtenti.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & " "
            ' The WHERE clause matches the same pair found by the SELECT, so only that row's
            ' column and direction change.
            g_Comando = g_Comando & "WHERE Form = '" & ConvertiInStringa(NomeForm) & "' and Griglia = '" & ConvertiInStringa(NomeGriglia) & "'"
        End If
        ' The reader must be closed before the same connection runs ExecuteNonQuery. OleDb refuses
        ' a second command while a reader is open.
        Lettore.Close()

        ' The command object is reused with the INSERT or UPDATE text now held in g_Comando.
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

    End Sub

    Private Sub GrigliaUtenti_MouseDown(sender As Object, e As MouseEventArgs) Handles GrigliaUtenti.MouseDown
        ' Each mouse press on the grid resets the shared NoGrigliaClick flag to False.
        NoGrigliaClick = False
    End Sub

    Private Sub CancellaUtente_Click(sender As Object, e As EventArgs) Handles CancellaUtente.Click
        CancellaUt()
    End Sub

    ''' <summary>
    ''' Deletes the user whose index is in IndiceSelezioneUtente after a confirmation, logs it, then
    ''' refreshes the grid and clears the panel.
    ''' </summary>
    Sub CancellaUt()
        Dim Comando As New OleDb.OleDbCommand

        ' An empty or non-numeric index gives Val 0, which means no user is selected, so nothing
        ' is deleted.
        If Val(IndiceSelezioneUtente.Text) = 0 Then
            MsgBox("Attenzione selezionare l'utente da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Answering No leaves the record and the panel unchanged.
        If MsgBox("Attenzione cancellare l'utente selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        g_Comando = "DELETE from TabellaUtenti where indice = " & Val(IndiceSelezioneUtente.Text)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' The log is written before PulisciCampiUtente so NomeUtente.Text still holds the deleted
        ' user's name.
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now(), "Cancellato utente (" & NomeUtente.Text & ")", False)
        End If

        ' The grid is reloaded before the fields are cleared, so the deleted row disappears and
        ' the form returns to insert mode.
        AggiornaGrigliaUtenti()
        PulisciCampiUtente()

    End Sub

    Private Sub GrigliaUtenti_KeyDown(sender As Object, e As KeyEventArgs) Handles GrigliaUtenti.KeyDown
        ' Enter is swallowed so the grid does not move to the next row.
        If e.KeyCode = Keys.Enter Then : e.SuppressKeyPress = True : End If

        If e.KeyCode = Keys.Delete Then
            ' Delete goes through the button handler, which ignores its arguments and calls
            ' CancellaUt, with the same checks and confirmation.
            CancellaUtente_Click("", AcceptButton)
        End If
    End Sub

    ''' <summary>
    ''' Instead of clearing the selection inside the event, a one-shot timer does it on its next
    ''' tick.
    ''' </summary>
    Private Sub TabUtenti_Enter(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Mono raises the page's Enter at every focus move inside it: the users tab is entered when it is selected.
        If TabControl1.SelectedTab Is TabUtenti Then TimerTabUtenti.Start()
    End Sub

    Private Sub TabUtentiMobili_Enter(sender As Object, e As EventArgs) Handles TabUtentiMobili.Enter
        ' Entering the mobile-users tab starts its own timer.
        TimerTabUtentiDispositiviMobili.Start()
    End Sub

    ''' <summary>
    ''' Runs once per start: it clears the grid selection and then stops itself, so the users tab
    ''' opens with no user selected.
    ''' </summary>
    Private Sub TimerTabUtenti_Tick(sender As Object, e As EventArgs) Handles TimerTabUtenti.Tick
        GrigliaUtenti.ClearSelection()
        TimerTabUtenti.Stop()
        TimerTabUtenti.Enabled = False
    End Sub

    ''' <summary>
    ''' Each company-data field marks the configuration as modified and redraws the font samples,
    ''' because those samples show these texts.
    ''' </summary>
    Private Sub RagioneSociale_TextChanged(sender As Object, e As EventArgs) Handles RagioneSociale.TextChanged
        Modificato = True
        CaricaEsempiFont()
    End Sub

    Private Sub Indirizzo_TextChanged(sender As Object, e As EventArgs) Handles Indirizzo.TextChanged
        Modificato = True
        CaricaEsempiFont()
    End Sub

    Private Sub Cap_TextChanged(sender As Object, e As EventArgs) Handles Cap.TextChanged
        Modificato = True
        CaricaEsempiFont()
    End Sub

    Private Sub Comune_TextChanged(sender As Object, e As EventArgs) Handles Comune.TextChanged
        Modificato = True
        CaricaEsempiFont()
    End Sub

    Private Sub Provincia_TextChanged(sender As Object, e As EventArgs) Handles Provincia.TextChanged
        Modificato = True
        CaricaEsempiFont()
    End Sub

    ''' <summary>
    ''' Like the other company fields, a change here sets Modificato and refreshes the font
    ''' samples.
    ''' </summary>
    Private Sub Nazione_TextChanged(sender As Object, e As EventArgs) Handles Nazione.TextChanged
        Modificato = True
        CaricaEsempiFont()
    End Sub

    Private Sub PIva_TextChanged(sender As Object, e As EventArgs) Handles PIva.TextChanged
        Modificato = True
        CaricaEsempiFont()
    End Sub

    Private Sub CodiceFiscale_TextChanged(sender As Object, e As EventArgs) Handles CodiceFiscale.TextChanged
        Modificato = True
        CaricaEsempiFont()
    End Sub

    Private Sub Riga1_TextChanged(sender As Object, e As EventArgs) Handles Riga1.TextChanged
        Modificato = True
        CaricaEsempiFont()
    End Sub

    Private Sub Riga2_TextChanged(sender As Object, e As EventArgs) Handles Riga2.TextChanged
        Modificato = True
        CaricaEsempiFont()
    End Sub

    Private Sub Riga3_TextChanged(sender As Object, e As EventArgs) Handles Riga3.TextChanged
        Modificato = True
        CaricaEsempiFont()
    End Sub

    ''' <summary>
    ''' Password and recovery fields mark the configuration as modified but do not touch the font
    ''' samples.
    ''' </summary>
    Private Sub PasswordProgramma_TextChanged(sender As Object, e As EventArgs) Handles PasswordProgramma.TextChanged
        Modificato = True
    End Sub

    Private Sub ConfermaPasswordProgramma_TextChanged(sender As Object, e As EventArgs) Handles ConfermaPasswordProgramma.TextChanged
        Modificato = True
    End Sub

    Private Sub DomandaRecuperoPassword_TextChanged(sender As Object, e As EventArgs) Handles DomandaRecuperoPassword.TextChanged
        Modificato = True
    End Sub

    Private Sub RispostaRecuperoPassword_LostFocus(sender As Object, e As EventArgs) Handles RispostaRecuperoPassword.LostFocus
        ' Trimming changes the text when there were outer spaces, which raises TextChanged and
        ' sets Modificato.
        RispostaRecuperoPassword.Text = Trim(RispostaRecuperoPassword.Text)
    End Sub

    Private Sub RispostaRecuperoPassword_TextChanged(sender As Object, e As EventArgs) Handles RispostaRecuperoPassword.TextChanged
        Modificato = True
    End Sub

    Private Sub SuggerimentoRecuperoPassword_TextChanged(sender As Object, e As EventArgs) Handles SuggerimentoRecuperoPassword.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Switches between insert and edit mode whenever the selected index changes. Val turns empty
    ''' or non-numeric text into 0, which means insert mode.
    ''' </summary>
    Private Sub IndiceSelezioneUtente_TextChanged(sender As Object, e As EventArgs) Handles IndiceSelezioneUtente.TextChanged

        On Error Resume Next
        If Val(IndiceSelezioneUtente.Text) = 0 Then
            GrigliaUtenti.ClearSelection()
            InserisciUtente.Text = "Inserisci"
            ' ButtonBase's BackColor setter turns off UseVisualStyleBackColor, so the assignment
            ' made last decides the look. Here the visual style is restored.
            InserisciUtente.BackColor = CancellaUtente.BackColor
            InserisciUtente.UseVisualStyleBackColor = True
            CancellaUtente.Enabled = False
        Else
            ' Selecting the row raises SelectionChanged, which calls GrigliaUtenti_Click while no
            ' mouse button is held. An error here, such as an empty grid, is skipped by On Error
            ' Resume Next.
            GrigliaUtenti.Rows(TrovaRowSelezionata(Val(IndiceSelezioneUtente.Text))).Selected = True
            InserisciUtente.Text = "Modifica"
            InserisciUtente.UseVisualStyleBackColor = True
            ' The yellow background is set after UseVisualStyleBackColor, so in edit mode the
            ' yellow is what shows.
            InserisciUtente.BackColor = txtpercoloregiallo.BackColor
            CancellaUtente.Enabled = True
        End If
        On Error GoTo 0


    End Sub

    ''' <summary>
    ''' Returns the position of the first grid row whose first cell shows IndiceTMP. If no row
    ''' matches, it returns 0, the same as a match in the first row.
    ''' </summary>
    Function TrovaRowSelezionata(ByVal IndiceTMP As Integer) As Integer
        On Error Resume Next
        Dim Counter As Integer
        Dim Blocca As Integer


        TrovaRowSelezionata = 0
        Blocca = 0
        ' Blocca is always 0, so the scan starts at the top and stops at the first match.
        For Counter = Blocca To GrigliaUtenti.RowCount - 1
            ' The displayed text is compared with an Integer, so for example a cell showing "12"
            ' matches IndiceTMP 12. A row whose comparison fails is skipped because of On Error
            ' Resume Next.
            If GrigliaUtenti.Rows(Counter).Cells(0).FormattedValue = IndiceTMP Then
                TrovaRowSelezionata = Counter
                Exit For
            End If
        Next
        On Error GoTo 0
    End Function

    Private Sub GrigliaUtenti_SelectionChanged(sender As Object, e As EventArgs) Handles GrigliaUtenti.SelectionChanged
        ' Mono moves the selection while a mouse press is still making a cell current: the Click that
        ' follows does the work, so a delete does not rebuild the grid under the press.
        If Control.MouseButtons <> MouseButtons.None Then Exit Sub
        ' A selected row loads the user through the click handler. An empty selection clears the
        ' panel.
        If GrigliaUtenti.SelectedRows.Count > 0 Then
            GrigliaUtenti_Click("", AcceptButton)
        Else
            PulisciCampiUtente()
        End If
    End Sub

    Private Sub PermessiAnagrafiche_CheckedChanged(sender As Object, e As EventArgs) Handles PermessiAnagrafiche.CheckedChanged
        ' Advanced customer search is only allowed with the customer permission. Unchecking the
        ' parent also revokes and locks the child.
        If PermessiAnagrafiche.Checked = True Then
            PermessiAnagraficheRicercaAvanzata.Enabled = True
        Else
            PermessiAnagraficheRicercaAvanzata.Checked = False
            PermessiAnagraficheRicercaAvanzata.Enabled = False
        End If
    End Sub

    Private Sub PermessiDocumenti_CheckedChanged(sender As Object, e As EventArgs) Handles PermessiDocumenti.CheckedChanged
        ' The same rule applies to documents: the advanced search box follows the main documents
        ' permission.
        If PermessiDocumenti.Checked = True Then
            PermessiDocumentiRicercaAvanzata.Enabled = True
        Else
            PermessiDocumentiRicercaAvanzata.Checked = False
            PermessiDocumentiRicercaAvanzata.Enabled = False
        End If
    End Sub

    Private Sub DecimaliPrezzo_LostFocus(sender As Object, e As EventArgs) Handles DecimaliPrezzo.LostFocus
        ' Val reads the leading number and stops at the first character it cannot use. So "3,5"
        ' becomes 3, "abc" becomes 0, and "2.7" stays 2.7 because it is not rounded.
        DecimaliPrezzo.Text = Val(DecimaliPrezzo.Text)
        ' The value is then clamped to 0–6: "-2" becomes 0 and "9" becomes 6.
        If Val(DecimaliPrezzo.Text) < 0 Then DecimaliPrezzo.Text = "0"
        If Val(DecimaliPrezzo.Text) > 6 Then DecimaliPrezzo.Text = "6"
    End Sub

    Private Sub DecimaliQta_LostFocus(sender As Object, e As EventArgs) Handles DecimaliQta.LostFocus
        ' Quantity decimals use the same rule as price decimals: convert with Val, then clamp to
        ' 0–6.
        DecimaliQta.Text = Val(DecimaliQta.Text)
        If Val(DecimaliQta.Text) < 0 Then DecimaliQta.Text = "0"
        If Val(DecimaliQta.Text) > 6 Then DecimaliQta.Text = "6"
    End Sub

    Private Sub DecimaliValuta_LostFocus(sender As Object, e As EventArgs) Handles DecimaliValuta.LostFocus
        ' Currency decimals use the same rule as price decimals: convert with Val, then clamp to
        ' 0–6.
        DecimaliValuta.Text = Val(DecimaliValuta.Text)
        If Val(DecimaliValuta.Text) < 0 Then DecimaliValuta.Text = "0"
        If Val(DecimaliValuta.Text) > 6 Then DecimaliValuta.Text = "6"
    End Sub

    Private Sub DecimaliPrezzoIngresso_LostFocus(sender As Object, e As EventArgs) Handles DecimaliPrezzoIngresso.LostFocus
        ' Purchase-price decimals use the same rule as price decimals: convert with Val, then
        ' clamp to 0–6.
        DecimaliPrezzoIngresso.Text = Val(DecimaliPrezzoIngresso.Text)
        If Val(DecimaliPrezzoIngresso.Text) < 0 Then DecimaliPrezzoIngresso.Text = "0"
        If Val(DecimaliPrezzoIngresso.Text) > 6 Then DecimaliPrezzoIngresso.Text = "6"
    End Sub

End Class
