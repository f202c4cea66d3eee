' Lets the user pick articles from an article grid and place them into the rows of the
' RigheAssistenza grid, and reprices those rows when the price list changes. Typing in CodiceRic
' or DescrizioneRic starts TimerGrigliaArticoli on key-up. Its tick runs AggiornaGrigliaArticoli
' once and then stops, so the grid reloads after the typing. Enter in either search box, or the
' two insert buttons, adds the chosen article with InserisciArticoloInRiga, and every path first
' calls TrovatoArticoloGiaInDocumento and asks before adding a duplicate. Changing Listino stores
' the choice for the current scheda code, refreshes the article grid and offers to reprice the
' article rows through ModificaPrezziRighe.
Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"
#End Region

#Region "GRIGLIA ARTICOLI"
    ''' <summary>
    ''' Esc closes the article panel and returns focus to the rows. Enter inserts the article whose
    ''' code is in CodiceArticolo at row RigaInserimentoArticolo. When the article grid has no rows,
    ''' Enter does nothing here, although it is still swallowed at the end.
    ''' </summary>
    Private Sub CodiceRic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceRic.KeyPress
        ' 13 is the carriage-return code, so this case is the Enter key.
        Select Case Asc(e.KeyChar)
            Case 27 'Premuto ESC
                ' The flag is set before the panel is closed and focus moves, so handlers fired by
                ' those steps already see it as True.
                EscCliccatoInMagazzinoNonEseguireCellEndEdit = True
                AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                RigheAssistenza.Focus()
            Case 13 'Premuto Invio
                If GrigliaArticoli.RowCount > 0 Then
                    ' The duplicate check uses the code in CodiceArticolo, not the search text
                    ' typed in CodiceRic, so CodiceArticolo must already hold the code of the
                    ' highlighted article when Enter arrives.
                    If TrovatoArticoloGiaInDocumento((CodiceArticolo.Text), RigaInserimentoArticolo) = False Then
                        ' When the target is the grid's last row, a row is added first so a
                        ' trailing row remains after the insertion. For example, with 4 rows and
                        ' target 3, a fifth row is added and row 3 is filled.
                        If RigheAssistenza.RowCount - 1 = RigaInserimentoArticolo Then
                            RigheAssistenza.Rows.Add(1)
                        End If
                        ' The article's Tipologia is looked up with TrovaDatiArticolo and passed
                        ' as the third argument, so the insertion can treat kinds of article
                        ' differently.
                        InserisciArticoloInRiga(CodiceArticolo.Text, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
                        AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                        RigheAssistenza.Focus()
                        ' Column 3 is the quantity cell, the one
                        ' ControllaCampiMovimentazioneMagazzino reads as quantity. The cursor
                        ' lands there so the user can edit the amount right after insertion.
                        RigheAssistenza.CurrentCell = RigheAssistenza(3, RigaInserimentoArticolo)
                        ' For a kit article, the cursor moves to column 0 of the last row,
                        ' overriding the column 3 position just set, and RimaniInCodice is set.
                        ' TrovaDatiArticolo is called a second time here for the same code.
                        If (TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit") Then
                            RigheAssistenza.CurrentCell = RigheAssistenza(0, RigheAssistenza.RowCount - 1)
                            RimaniInCodice = True
                        End If
                    Else
                        ' If the user declines the duplicate, the panel closes, the cursor goes to
                        ' column 0 of the target row and PulisciRiga empties that row. If the user
                        ' accepts, the same steps as the non-duplicate path run.
                        If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            RigheAssistenza.Focus()
                            RigheAssistenza.CurrentCell = RigheAssistenza(0, RigaInserimentoArticolo)
                            PulisciRiga(RigaInserimentoArticolo)
                        Else
                            If RigheAssistenza.RowCount - 1 = RigaInserimentoArticolo Then
                                RigheAssistenza.Rows.Add(1)
                            End If
                            InserisciArticoloInRiga(CodiceArticolo.Text, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
                            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            RigheAssistenza.Focus()
                            RigheAssistenza.CurrentCell = RigheAssistenza(3, RigaInserimentoArticolo)
                            If (TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit") Then
                                RigheAssistenza.CurrentCell = RigheAssistenza(0, RigheAssistenza.RowCount - 1)
                                RimaniInCodice = True
                            End If
                        End If
                    End If
                End If
        End Select
        ' Only Enter (13) is marked handled, so the text box never receives it. Every other key,
        ' Esc included, still reaches the control.
        Dim Codice As Integer
        Codice = Convert.ToInt32(e.KeyChar)
        e.Handled = (Codice = 13)
    End Sub

    ''' <summary>
    ''' Records that the article search was entered from the description field. Form-level key
    ''' preview is turned off while this box has focus, so the form's own key handlers don't see its
    ''' keystrokes; LostFocus turns preview back on.
    ''' </summary>
    Private Sub DescrizioneRic_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneRic.GotFocus
        ChiApreArticoli = "Descrizione"
        KeyPreview = False
    End Sub

    Private Sub DescrizioneRic_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneRic.LostFocus
        KeyPreview = True
    End Sub

    ''' <summary>
    ''' Any key press stops a pending grid refresh and the matching KeyUp starts it again, so typing
    ''' quickly does not reload the grid on every character. Up or Down moves focus into the article
    ''' grid so the arrows browse the results.
    ''' </summary>
    Private Sub DescrizioneRic_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DescrizioneRic.KeyDown
        TimerGrigliaArticoli.Stop()
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            GrigliaArticoli.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as CodiceRic_KeyPress, with two differences: Esc does not set
    ''' EscCliccatoInMagazzinoNonEseguireCellEndEdit, and a declined duplicate leaves the cursor in
    ''' column 1 instead of column 0.
    ''' </summary>
    Private Sub DescrizioneRic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DescrizioneRic.KeyPress
        Select Case Asc(e.KeyChar)
            Case 27 'Premuto ESC
                AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                RigheAssistenza.Focus()
            Case 13 'Premuto Invio
                If GrigliaArticoli.RowCount > 0 Then
                    If TrovatoArticoloGiaInDocumento((CodiceArticolo.Text), RigaInserimentoArticolo) = False Then
                        If RigheAssistenza.RowCount - 1 = RigaInserimentoArticolo Then
                            RigheAssistenza.Rows.Add(1)
                        End If
                        InserisciArticoloInRiga(CodiceArticolo.Text, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
                        AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                        RigheAssistenza.Focus()
                        RigheAssistenza.CurrentCell = RigheAssistenza(3, RigaInserimentoArticolo)
                        If (TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit") Then
                            RigheAssistenza.CurrentCell = RigheAssistenza(0, RigheAssistenza.RowCount - 1)
                            RimaniInCodice = True
                        End If
                    Else
                        If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            RigheAssistenza.Focus()
                            RigheAssistenza.CurrentCell = RigheAssistenza(1, RigaInserimentoArticolo)
                            PulisciRiga(RigaInserimentoArticolo)
                        Else
                            If RigheAssistenza.RowCount - 1 = RigaInserimentoArticolo Then
                                RigheAssistenza.Rows.Add(1)
                            End If
                            InserisciArticoloInRiga(CodiceArticolo.Text, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
                            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            RigheAssistenza.Focus()
                            RigheAssistenza.CurrentCell = RigheAssistenza(3, RigaInserimentoArticolo)
                            If (TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit") Then
                                RigheAssistenza.CurrentCell = RigheAssistenza(0, RigheAssistenza.RowCount - 1)
                                RimaniInCodice = True
                            End If
                        End If
                    End If
                End If
        End Select
        Dim Codice As Integer
        Codice = Convert.ToInt32(e.KeyChar)
        e.Handled = (Codice = 13)
    End Sub

    ''' <summary>
    ''' Starts the delayed refresh after a key in the code field. The tick handler performs the
    ''' refresh once and stops the timer.
    ''' </summary>
    Private Sub CodiceRic_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceRic.KeyUp
        TimerGrigliaArticoli.Start()
    End Sub

    ''' <summary>
    ''' Because DescrizioneRic_KeyDown stops the timer, the refresh fires one timer interval after
    ''' the last key is released in the description field.
    ''' </summary>
    Private Sub DescrizioneRic_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DescrizioneRic.KeyUp
        TimerGrigliaArticoli.Start()
    End Sub

    ''' <summary>
    ''' Toggles the article panel. If it is visible, it is closed and focus goes back to the rows.
    ''' Otherwise the grid is refreshed before the panel opens, so it shows current data.
    ''' GroupBoxTrasformaIn is hidden in both cases, the button caption follows the new state, and
    ''' CliccatoF4 is cleared on both paths.
    ''' </summary>
    Private Sub ApriMagazzino_Click(sender As Object, e As EventArgs) Handles ApriMagazzino.Click
        GroupBoxTrasformaIn.Visible = False
        If GroupBoxArticoli.Visible = True Then
            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
            ApriMagazzino.Text = "Apri Elenco Articoli"
            RigheAssistenza.Focus()
        Else
            AggiornaGrigliaArticoli()
            AbilitaDisabilitaGroupBoxArticoli("Abilita")
            ApriMagazzino.Text = "Chiudi Elenco Articoli"
            GrigliaArticoli.Focus()
        End If
        CliccatoF4 = False
    End Sub

    Private Sub AggiungiArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiungiArticolo.Click
        ' With On Error Resume Next, any runtime error in this handler skips to the next statement
        ' instead of raising; On Error GoTo 0 at the end turns that handling off.
        On Error Resume Next
        Dim InserireDocumento As Boolean = False
        If GrigliaArticoli.RowCount = 0 Then Exit Sub
        ' The duplicate test takes the code from column 1 of the highlighted article row and
        ' passes RowCount - 1, the grid's last row, as the row argument.
        If TrovatoArticoloGiaInDocumento(GrigliaArticoli.Rows(GrigliaArticoli.CurrentRow.Index).Cells(1).Value, RigheAssistenza.RowCount - 1) = False Then
            InserireDocumento = True
        Else
            If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                InserireDocumento = False
            Else
                InserireDocumento = True
            End If
        End If
        If InserireDocumento = True Then
            ' A row is appended and the article goes into RowCount - 2, the row before the new
            ' last one. For example, with 3 rows, adding makes 4 and row 2 is filled, leaving row
            ' 3 as the trailing row.
            RigheAssistenza.Rows.Add(1)
            InserisciArticoloInRiga(CodiceArticolo.Text, RigheAssistenza.RowCount - 2, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
            RigheAssistenza.ClearSelection()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Inserts the highlighted article at RigaAttuale. After the duplicate check, a second
    ''' confirmation is asked with the target row highlighted, so the user sees where the article
    ''' will land.
    ''' </summary>
    Private Sub InserisciArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserisciArticolo.Click
        If GrigliaArticoli.RowCount = 0 Then Exit Sub
        Dim RigaVuota As Boolean
        Dim InserireDocumento As Boolean
        If TrovatoArticoloGiaInDocumento(GrigliaArticoli.Rows(GrigliaArticoli.CurrentRow.Index).Cells(1).Value, RigaAttuale) = False Then
            InserireDocumento = True
        Else
            If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                InserireDocumento = False
            Else
                InserireDocumento = True
            End If
        End If

        If InserireDocumento = True Then
            ' A negative RigaAttuale is raised to 0 so the row indexing below stays in range.
            If RigaAttuale < 0 Then RigaAttuale = 0
            ' Inserting at the last row first adds a row and makes it the target.
            ' RigaVuota remembers the added row so it can be removed if the user declines.
            If RigheAssistenza.RowCount - 1 = RigaAttuale Then
                RigheAssistenza.Rows.Add(1)
                ' After the add, RowCount - 2 is the previous last row, so RigaAttuale keeps the
                ' same index. For example, with 5 rows and RigaAttuale 4, a sixth row is added and
                ' RigaAttuale stays 4.
                RigaAttuale = RigheAssistenza.RowCount - 2
                RigheAssistenza.ClearSelection()
                RigaVuota = True
            End If
            RigheAssistenza.Rows(RigaAttuale).Selected = True
            If MsgBox("Inserire l'articolo selezionato nella posizione evidenziata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                ' Removing one row brings the row count back to what it was before the add, then
                ' the method exits without inserting.
                If RigaVuota = True Then RigheAssistenza.Rows.RemoveAt(RigaAttuale)
                RigheAssistenza.ClearSelection()
                Exit Sub
            End If
            InserisciArticoloInRiga(CodiceArticolo.Text, RigaAttuale, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
            RigheAssistenza.ClearSelection()
        End If
    End Sub

    Private Sub QtaInserimentoArticoloInGriglia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QtaInserimentoArticoloInGriglia.GotFocus
        ' Selecting all the text lets a newly typed quantity replace the old one without deleting
        ' it first.
        QtaInserimentoArticoloInGriglia.SelectAll()
    End Sub

    Private Sub QtaInserimentoArticoloInGriglia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QtaInserimentoArticoloInGriglia.KeyPress
        Select Case Asc(e.KeyChar)
            ' A typed dot is turned into a comma, so the decimal mark in this field is always a
            ' comma. Enter is swallowed so the box does not act on it.
            Case 46 'Punto
                e.KeyChar = ","c
            Case 13
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Normalises the quantity when the field is left. The text is parsed and rewritten with
    ''' g_DecimaliQta decimals, and a zero or negative result is reset to 1, so an entry of 0 ends
    ''' up as 1 with that many decimals. The final value is then saved with ScriviVarDouble under a
    ''' fixed key.
    ''' </summary>
    Private Sub QtaInserimentoArticoloInGriglia_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QtaInserimentoArticoloInGriglia.LostFocus
        QtaInserimentoArticoloInGriglia.Text = FormatNumber(ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text), g_DecimaliQta)
        If ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text) <= 0 Then
            QtaInserimentoArticoloInGriglia.Text = FormatNumber(1, g_DecimaliQta)
        End If
        ScriviVarDouble("F_Documenti_QtaInserimentoArticoloInGriglia", ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text))
    End Sub
#End Region

#Region "AGENTI E MAGAZZINO"
    ''' <summary>
    ''' For each row whose NumColArticolo cell equals 1, copies the column 3 quantity into the
    ''' NumColScarica column. Other rows keep whatever that column already holds.
    ''' </summary>
    Sub ControllaCampiMovimentazioneMagazzino()
        Dim I As Integer
        Dim Qta As Double
        For I = 0 To RigheAssistenza.RowCount - 1
            If RigheAssistenza.Rows(I).Cells(NumColArticolo).Value = 1 Then
                Qta = ConvertiInNumero(RigheAssistenza.Rows(I).Cells(3).Value)
                RigheAssistenza.Rows(I).Cells(NumColScarica).Value = Qta
            End If
        Next
    End Sub

#End Region

#Region "MODIFICA PREZZI"
    ''' <summary>
    ''' The timer is stopped right after the refresh, so each start produces at most one reload and
    ''' a new key release is needed for the next.
    ''' </summary>
    Private Sub TimerGrigliaArticoli_Tick(sender As Object, e As EventArgs) Handles TimerGrigliaArticoli.Tick
        AggiornaGrigliaArticoli()
        TimerGrigliaArticoli.Stop()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when the grid has more than one row, and otherwise exits without
    ''' asking. The loop stops at RowCount - 2, so the last row is never repriced. Each block
    ''' matches one Listino text, so at most one block applies to a row.
    ''' </summary>
    Sub ModificaPrezziRighe()
        If RigheAssistenza.RowCount > 1 Then
            If MsgBox("Modificare i prezzi degli articoli inseriti nela scheda in base al listino selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        Dim I As Integer
        For I = 0 To RigheAssistenza.RowCount - 2
            'Imposto prezzo Acquisto
            If Listino.Text = "Acquisto" Then
                ' A row is repriced only if its column 0 code is non-empty, its NumColArticolo
                ' cell equals 1 and EsistenzaCodice confirms the code as Articolo. Other rows keep
                ' their price and discounts.
                If RigheAssistenza.Rows(I).Cells(0).FormattedValue <> "" And RigheAssistenza.Rows(I).Cells(NumColArticolo).Value = 1 Then
                    If EsistenzaCodice(RigheAssistenza.Rows(I).Cells(0).FormattedValue, "Articolo") = True Then
                        ' Column 4 gets the price from the Acquisto list, taking IvaInclusa into
                        ' account, formatted with g_DecimaliPrezzo decimals. The two discounts are
                        ' read from g_Sconto1ArticoloCercato and g_Sconto2ArticoloCercato right
                        ' after the price lookup, and a zero discount is written as an empty cell
                        ' rather than 0.
                        RigheAssistenza.Rows(I).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(RigheAssistenza.Rows(I).Cells(0).Value, "Acquisto", IvaInclusa.Checked, "Prezzo"), g_DecimaliPrezzo)
                        If g_Sconto1ArticoloCercato <> 0 Then
                            RigheAssistenza.Rows(I).Cells(6).Value = g_Sconto1ArticoloCercato
                        Else
                            RigheAssistenza.Rows(I).Cells(6).Value = ""
                        End If
                        If g_Sconto2ArticoloCercato <> 0 Then
                            RigheAssistenza.Rows(I).Cells(7).Value = g_Sconto2ArticoloCercato
                        Else
                            RigheAssistenza.Rows(I).Cells(7).Value = ""
                        End If
                    End If
                End If
            End If
            'Imposto prezzo Vendita 1
            If Listino.Text = "Vendita 1" Then
                If RigheAssistenza.Rows(I).Cells(0).FormattedValue <> "" And RigheAssistenza.Rows(I).Cells(NumColArticolo).Value = 1 Then
                    If EsistenzaCodice(RigheAssistenza.Rows(I).Cells(0).FormattedValue, "Articolo") = True Then
                        ' Same steps as the Acquisto block, using the Vendita 1 list.
                        RigheAssistenza.Rows(I).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(RigheAssistenza.Rows(I).Cells(0).Value, "Vendita 1", IvaInclusa.Checked, "Prezzo"), g_DecimaliPrezzo)
                        If g_Sconto1ArticoloCercato <> 0 Then
                            RigheAssistenza.Rows(I).Cells(6).Value = g_Sconto1ArticoloCercato
                        Else
                            RigheAssistenza.Rows(I).Cells(6).Value = ""
                        End If
                        If g_Sconto2ArticoloCercato <> 0 Then
                            RigheAssistenza.Rows(I).Cells(7).Value = g_Sconto2ArticoloCercato
                        Else
                            RigheAssistenza.Rows(I).Cells(7).Value = ""
                        End If
                    End If
                End If
            End If
            'Imposto prezzo Vendita 2
            If Listino.Text = "Vendita 2" Then
                If RigheAssistenza.Rows(I).Cells(0).FormattedValue <> "" And RigheAssistenza.Rows(I).Cells(NumColArticolo).Value = 1 Then
                    If EsistenzaCodice(RigheAssistenza.Rows(I).Cells(0).FormattedValue, "Articolo") = True Then
                        ' Same steps for Vendita 2; here the code is passed as the cell's
                        ' FormattedValue rather than its Value.
                        RigheAssistenza.Rows(I).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(RigheAssistenza.Rows(I).Cells(0).FormattedValue, "Vendita 2", IvaInclusa.Checked, "Prezzo"), g_DecimaliPrezzo)
                        If g_Sconto1ArticoloCercato <> 0 Then
                            RigheAssistenza.Rows(I).Cells(6).Value = g_Sconto1ArticoloCercato
                        Else
                            RigheAssistenza.Rows(I).Cells(6).Value = ""
                        End If
                        If g_Sconto2ArticoloCercato <> 0 Then
                            RigheAssistenza.Rows(I).Cells(7).Value = g_Sconto2ArticoloCercato
                        Else
                            RigheAssistenza.Rows(I).Cells(7).Value = ""
                        End If
                    End If
                End If
            End If
            'Imposto prezzo Vendita 3
            If Listino.Text = "Vendita 3" Then
                If RigheAssistenza.Rows(I).Cells(0).FormattedValue <> "" And RigheAssistenza.Rows(I).Cells(NumColArticolo).Value = 1 Then
                    If EsistenzaCodice(RigheAssistenza.Rows(I).Cells(0).FormattedValue, "Articolo") = True Then
                        ' Same steps for Vendita 3.
                        RigheAssistenza.Rows(I).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(RigheAssistenza.Rows(I).Cells(0).Value, "Vendita 3", IvaInclusa.Checked, "Prezzo"), g_DecimaliPrezzo)
                        If g_Sconto1ArticoloCercato <> 0 Then
                            RigheAssistenza.Rows(I).Cells(6).Value = g_Sconto1ArticoloCercato
                        Else
                            RigheAssistenza.Rows(I).Cells(6).Value = ""
                        End If
                        If g_Sconto2ArticoloCercato <> 0 Then
                            RigheAssistenza.Rows(I).Cells(7).Value = g_Sconto2ArticoloCercato
                        Else
                            RigheAssistenza.Rows(I).Cells(7).Value = ""
                        End If
                    End If
                End If
            End If
            'Imposto prezzo Vendita 4
            If Listino.Text = "Vendita 4" Then
                If RigheAssistenza.Rows(I).Cells(0).FormattedValue <> "" And RigheAssistenza.Rows(I).Cells(NumColArticolo).Value = 1 Then
                    If EsistenzaCodice(RigheAssistenza.Rows(I).Cells(0).FormattedValue, "Articolo") = True Then
                        ' Same steps for Vendita 4.
                        RigheAssistenza.Rows(I).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(RigheAssistenza.Rows(I).Cells(0).Value, "Vendita 4", IvaInclusa.Checked, "Prezzo"), g_DecimaliPrezzo)
                        If g_Sconto1ArticoloCercato <> 0 Then
                            RigheAssistenza.Rows(I).Cells(6).Value = g_Sconto1ArticoloCercato
                        Else
                            RigheAssistenza.Rows(I).Cells(6).Value = ""
                        End If
                        If g_Sconto2ArticoloCercato <> 0 Then
                            RigheAssistenza.Rows(I).Cells(7).Value = g_Sconto2ArticoloCercato
                        Else
                            RigheAssistenza.Rows(I).Cells(7).Value = ""
                        End If
                    End If
                End If
            End If
            'Imposto prezzo Vendita 5
            If Listino.Text = "Vendita 5" Then
                If RigheAssistenza.Rows(I).Cells(0).FormattedValue <> "" And RigheAssistenza.Rows(I).Cells(NumColArticolo).Value = 1 Then
                    If EsistenzaCodice(RigheAssistenza.Rows(I).Cells(0).FormattedValue, "Articolo") = True Then
                        ' Same steps for Vendita 5. A Listino text that matches none of the five
                        ' blocks leaves price and discounts untouched.
                        RigheAssistenza.Rows(I).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(RigheAssistenza.Rows(I).Cells(0).Value, "Vendita 5", IvaInclusa.Checked, "Prezzo"), g_DecimaliPrezzo)
                        If g_Sconto1ArticoloCercato <> 0 Then
                            RigheAssistenza.Rows(I).Cells(6).Value = g_Sconto1ArticoloCercato
                        Else
                            RigheAssistenza.Rows(I).Cells(6).Value = ""
                        End If
                        If g_Sconto2ArticoloCercato <> 0 Then
                            RigheAssistenza.Rows(I).Cells(7).Value = g_Sconto2ArticoloCercato
                        Else
                            RigheAssistenza.Rows(I).Cells(7).Value = ""
                        End If
                    End If
                End If
            End If
            ' The row total in column 9 is recomputed with TotaleRiga for every row the loop
            ' visits, repriced or not, formatted with g_DecimaliValuta. After the loop,
            ' CalcolaTotali runs once.
            RigheAssistenza.Rows(I).Cells(9).Value = FormatNumber(TotaleRiga(I), g_DecimaliValuta) 'Aggiorno il totale
        Next
        CalcolaTotali()
    End Sub

#End Region

#Region "MAGAZZINI NELLE RIGHE"

    ''' <summary>
    ''' DimensionaGrigliaRighe runs before the cursor is moved, so the new current cell is set on
    ''' the resized grid. When the checkbox is on, the cursor goes to NumColCodiceMagazzino in row
    ''' 0; when it is off, it goes to column 0 of the last row.
    ''' </summary>
    Private Sub VisualizzaMagazziniInRighe_MouseUp(sender As Object, e As MouseEventArgs) Handles VisualizzaMagazziniInRighe.MouseUp
        DimensionaGrigliaRighe()
        If VisualizzaMagazziniInRighe.Checked = True Then
            RigheAssistenza.Focus()
            RigheAssistenza.CurrentCell = RigheAssistenza(NumColCodiceMagazzino, 0)
        Else
            RigheAssistenza.Focus()
            RigheAssistenza.CurrentCell = RigheAssistenza(0, RigheAssistenza.RowCount - 1)
        End If
    End Sub

#End Region

#Region "Listino"
    Private Sub Listino_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Listino.SelectedIndexChanged
        ' The key is the fixed prefix joined with the CodiceSchedaAssistenza text, so each scheda
        ' keeps its own price list choice. The refresh runs before ModificaPrezziRighe, which then
        ' offers to reprice the rows with the new list.
        ScriviVarString("F_SchedaAssistenza_ListinoInUso" + CodiceSchedaAssistenza.Text, Listino.Text)
        AggiornaGrigliaArticoli()
        ModificaPrezziRighe()
    End Sub

#End Region

End Class
