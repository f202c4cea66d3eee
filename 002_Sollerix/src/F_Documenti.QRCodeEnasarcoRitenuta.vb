Partial Public Class F_Documenti
    Inherits Form

    ''' <summary>
    ''' Handles the rows action combo. The text of the chosen entry picks one grid operation. At the
    ''' end the combo text is set back to its header label, so picking the same entry again raises
    ''' the event again. Insert and delete act on the index held in RigaAttuale.
    ''' </summary>
    Private Sub FunzioniRighe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FunzioniRighe.SelectedIndexChanged
        Select Case FunzioniRighe.Text
            Case "Inserisci Riga"
                ' A grid holding exactly one row refuses insertion, and nothing else changes.
                If Righe.RowCount = 1 Then
                    MsgBox("Attenzione, impossibile inserire righe!", MsgBoxStyle.Critical)
                Else
                    ' The target row is highlighted while the question is shown. The selection is
                    ' cleared afterwards, whichever answer is given.
                    Righe.Rows(RigaAttuale).Selected = True
                    Dim Risposta = MsgBox("Attenzione, inserire una riga nella posizione selezionata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                    If Risposta = MsgBoxResult.Yes Then
                        ' Renumbering runs before the grid insert, while RigaAttuale still names
                        ' the old row. Rows.Insert then puts the blank row at that index and
                        ' pushes the old one down. For example, with RigaAttuale 3 the old row 3
                        ' becomes row 4 and the empty row sits at 3.
                        RiallineaNumeriRiga("Inserimento", RigaAttuale)
                        Righe.Rows.Insert(RigaAttuale, 1)
                        ColoraPulsanteAltriDati()
                        Righe.ClearSelection()
                        ' The cursor goes to the first column of the new row, so the user can type
                        ' into it at once.
                        Righe.CurrentCell = Righe.Item(0, RigaAttuale)
                        Righe.Focus()
                        CalcolaTotali()
                    Else
                        Righe.ClearSelection()
                    End If
                    ' Modificato is set even when the user answers No.
                    Modificato = True
                End If
            Case "Aggiungi Riga"
                ' Appends one empty row at the end, moves the cursor to it and recalculates the
                ' totals.
                Righe.Rows.Add(1)
                Righe.ClearSelection()
                Righe.CurrentCell = Righe.Item(0, Righe.RowCount - 1)
                Righe.Focus()
                CalcolaTotali()
                ' Scrolls so the last two rows are visible. For example, with 10 rows the first
                ' displayed row becomes index 8. With two rows or fewer no scrolling is needed.
                If Righe.RowCount > 2 Then Righe.FirstDisplayedScrollingRowIndex = Righe.RowCount - 2
                Modificato = True
            Case "Cancella Riga"
                ' With an empty grid nothing is asked, and only the final ClearSelection runs.
                If Righe.RowCount > 0 Then
                    Righe.Rows(RigaAttuale).Selected = True
                    Dim Risposta = MsgBox("Attenzione, cancellare la riga?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                    If Risposta = MsgBoxResult.Yes Then
                        ' A deletion needs a non-negative index and at least two rows. The grid's
                        ' last row is never removed. If either condition fails, the code still
                        ' recalculates totals and sets Modificato.
                        If RigaAttuale >= 0 And Righe.RowCount > 1 Then
                            If Not RigaAttuale = Righe.RowCount - 1 Then
                                ' Linked rows in the other data are removed, and numbers
                                ' realigned, while RigaAttuale still points at the row. Only then
                                ' is the grid row itself removed.
                                CancellaRigheCorrispondentiAltriDati(RigaAttuale)
                                RiallineaNumeriRiga("Cancellazione", RigaAttuale)
                                Righe.Rows.RemoveAt(RigaAttuale)
                                ColoraPulsanteAltriDati()
                                Righe.ClearSelection()
                            Else
                                MsgBox("Attenzione impossibile cancellare l'ultima riga!", MsgBoxStyle.Critical)
                                Righe.ClearSelection()
                            End If
                        End If
                        CalcolaTotali()
                        Modificato = True
                    Else
                        Righe.ClearSelection()
                    End If
                End If
                ' Runs on every path of the delete branch, including the empty grid.
                Righe.ClearSelection()
            ' The three calculated-row entries all delegate to InserisciRigaCalcolata. Only the
            ' label string passed to it differs.
            Case "Inserisci Rivalsa INPS"
                InserisciRigaCalcolata("Rivalsa INPS")
            Case "Inserisci Contributo Cassa"
                InserisciRigaCalcolata("Contributo cassa")
            Case "Inserisci Macro"
                InserisciRigaCalcolata("Inserisci macro ...")
            Case "Aggiungi saldo precedente"
                ' A previous balance can only be added once a document holder is linked, which
                ' shows as a non-zero IndiceAnagrafica.
                If Not Val(IndiceAnagrafica.Text) = 0 Then
                    ' The balance returned for the holder is sign-flipped before it is shown. For
                    ' example, a returned -150 becomes 150 on the row.
                    Dim Saldo As Double = SaldoPrecedenteAnagrafica(Val(Indice.Text), CodiceAnagrafica.Text, Val(IndiceAnagrafica.Text), "") * -1
                    ' A zero balance gives the information message. A NaN result matches neither
                    ' branch, so nothing is added and no message appears.
                    If Not Saldo = 0 And Not Double.IsNaN(Saldo) Then
                        ' Two blank rows are appended. The balance text goes into column 1 of the
                        ' first of them, and the cursor lands on the second, which is the last
                        ' row.
                        Righe.Rows.Add(2)
                        Righe.ClearSelection()
                        CalcolaTotali()
                        Me.Cursor = Cursors.WaitCursor
                        ' FormatNumber uses g_DecimaliValuta decimal places and the current
                        ' culture's separators. For example, 150 with 2 decimals is shown with two
                        ' decimal digits, followed by the euro sign.
                        Righe.Rows(Righe.RowCount - 2).Cells(1).Value = "Saldo precedente: " & FormatNumber(Saldo, g_DecimaliValuta) & " €"
                        Me.Cursor = Cursors.Default
                        Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
                        Righe.Focus()
                        If Righe.RowCount > 2 Then Righe.FirstDisplayedScrollingRowIndex = Righe.RowCount - 2
                        Modificato = True
                    ElseIf Saldo = 0 Then
                        MsgBox("Saldo precedente pari a zero!", MsgBoxStyle.Information)
                    End If
                Else
                    MsgBox("Selezionare l'intestatario del documento!", MsgBoxStyle.Information)
                End If
        End Select
        ' Restores the header text so no entry stays selected.
        FunzioniRighe.Text = "-----------------  Funzioni Righe"
    End Sub

    ''' <summary>
    ''' Toggles the notes panel. Only one of the notes and accompanying-data panels is shown at a
    ''' time, so opening notes hides the other panel.
    ''' </summary>
    Private Sub VisualizzaNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaNote.Click
        If GroupBoxNoteDocumento.Visible = False Then
            GroupBoxDatiAccompagnatori.Visible = False
            GroupBoxNoteDocumento.Location = New Point(4, 269)
            ' The panel is sized from the form: width is Me.Width minus 229, height is Me.Height
            ' minus 441. At 1280 by 725 this gives 1051 by 284. The four-side anchor keeps it
            ' growing and shrinking with later resizes.
            GroupBoxNoteDocumento.Size = New Size(Me.Width - 1280 + 1051, Me.Height - 725 + 284)
            GroupBoxNoteDocumento.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            GroupBoxNoteDocumento.Visible = True
            NoteDocumento.Focus()
        Else
            ' Closing the panel returns focus to the first cell of the grid's last row.
            GroupBoxNoteDocumento.Visible = False
            Righe.Focus()
            Righe.CurrentCell = Righe.Item(0, Righe.RowCount - 1)
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as for the notes, applied to the accompanying-data panel. Its background colour
    ''' is copied from GroupBox36.
    ''' </summary>
    Private Sub VisualizzaDatiAccompagnatori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaDatiAccompagnatori.Click
        If GroupBoxDatiAccompagnatori.Visible = False Then
            GroupBoxNoteDocumento.Visible = False
            GroupBoxDatiAccompagnatori.Location = New Point(4, 269)
            GroupBoxDatiAccompagnatori.BackColor = GroupBox36.BackColor
            GroupBoxDatiAccompagnatori.Size = New Size(Me.Width - 1280 + 1051, Me.Height - 725 + 284)
            GroupBoxDatiAccompagnatori.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            GroupBoxDatiAccompagnatori.Visible = True
            TrasportoAMezzoDi.Focus()
        Else
            GroupBoxDatiAccompagnatori.Visible = False
            Righe.Focus()
            Righe.CurrentCell = Righe.Item(0, Righe.RowCount - 1)
        End If
    End Sub

    ''' <summary>
    ''' Places the price-type combo just right of the first four grid columns, at y 273. For
    ''' example, widths 40, 300, 60 and 80 put it at x 485. With fewer than four columns the move is
    ''' skipped, because Columns(3) would not exist.
    ''' </summary>
    Public Sub PosizionaComboTipoPrezzi()
        If Not Righe.ColumnCount < 4 Then
            ComboPrezziIvaInclusa.Location = New Point(Righe.Columns(0).Width + Righe.Columns(1).Width + Righe.Columns(2).Width + Righe.Columns(3).Width + 5, 273)
        End If
    End Sub

    Private Sub LinkLabelChiudiAnteprimaDocumento_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelChiudiAnteprimaDocumento.LinkClicked
        ' Hides the viewer and its link, and unchecks the preview toggle, so the toggle matches
        ' what is on screen.
        Viewer1.Visible = False
        LinkLabelChiudiAnteprimaDocumento.Visible = False
        VisualizzaAnteprima.Checked = False
    End Sub

    Private Sub VisualizzaAnteprima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaAnteprima.Click
    End Sub

    Private Sub BonificoPagamentoManuale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BonificoPagamentoManuale.CheckedChanged
        ' The two manual payment boxes are mutually exclusive: checking one unchecks the other.
        ' Unchecking a box changes nothing else. Modificato is set in the MouseUp handlers, not
        ' here, because CheckedChanged also fires when code sets Checked.
        If BonificoPagamentoManuale.Checked = True Then RiBaPagamentoManuale.Checked = False
    End Sub

    Private Sub RiBaPagamentoManuale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiBaPagamentoManuale.CheckedChanged
        If RiBaPagamentoManuale.Checked = True Then BonificoPagamentoManuale.Checked = False
    End Sub

    Private Sub BonificoPagamentoManuale_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BonificoPagamentoManuale.MouseUp
        Modificato = True
    End Sub

    Private Sub RiBaPagamentoManuale_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RiBaPagamentoManuale.MouseUp
        Modificato = True
    End Sub

    Private Sub QRCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QRCode.Click
        ' Pending changes must first pass VerificaModificato. A False result stops here, before
        ' the dialog opens.
        If Modificato Then If Not VerificaModificato() Then Exit Sub
        ApertoFormQRCode = True
        ' Disposing the default instance first makes the ShowDialog call below build a fresh form,
        ' so no state carries over from a previous opening.
        F_QrCode.Dispose()
        F_QrCode.ShowDialog()
        F_Documenti_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes
    End Sub

    ''' <summary>
    ''' Copies the data read from a QR code into the holder fields. It returns at once when no VAT
    ''' number was read.
    ''' </summary>
    Public Sub CaricaDatiQRCodeInCampi()
        If g_PartitaIvaQRCode = "" Then Exit Sub
        ' A holder that is already linked is cleared first, so its data is not mixed with the QR
        ' values.
        If Not Val(IndiceAnagrafica.Text) = 0 Then ResetCampiAnagrafica_Click("", AcceptButton)
        If Not g_PartitaIvaQRCode = "" Then
            PartitaIva.Text = g_PartitaIvaQRCode
            ' When the VAT number matches a stored record, the user may load it. The QR values
            ' below still overwrite the name, address, postcode, town, province and tax code
            ' afterwards.
            If CercaAnagraficaDa("PartitaIva") Then
                Dim Risp = MsgBox("La partita iva corrisponde ad un'anagrafica esistente, caricarla?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                If Risp = MsgBoxResult.Yes Then CaricaDatiAnagrafica("PartitaIva")
            End If
        End If
        ' NonAggiornareAnagrafica stays True during the block assignment and is reset to False
        ' right after it.
        NonAggiornareAnagrafica = True
        RagioneSociale.Text = g_RagioneSocialeQRCode
        Indirizzo.Text = g_IndirizzoQRCode
        Cap.Text = g_CapQRCode
        Comune.Text = g_ComuneQRCode
        Provincia.Text = g_ProvinciaQRCode
        CodiceFiscale.Text = g_CodiceFiscaleQRCode
        ' The recipient code and the certified mail address are only replaced when the QR code
        ' supplies them. The fields above are always overwritten, even with empty strings.
        If Not g_CodiceDestinatarioQRCode = "" Then CodiceUfficio.Text = g_CodiceDestinatarioQRCode
        If Not g_PECQRCode = "" Then PEC.Text = g_PECQRCode
        NonAggiornareAnagrafica = False
        CodiceFiscale.Focus()
    End Sub

    ''' <summary>
    ''' Sets TotaleEnasarcoAnnoAnagrafica to the signed Enasarco total of the same holder's earlier
    ''' documents that share this document's reference year. With no linked holder the total stays
    ''' 0, and the labels show the document's year.
    ''' </summary>
    Public Sub CalcolaEnasarcoAnagrafica()
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim AnnoApplicazione As String
        TotaleEnasarcoAnnoAnagrafica = 0
        If Val(IndiceAnagrafica.Text) = 0 Then
            'Applico il dato del documento 
            LabelCalcoloEnasarco.Text = "Provvigioni del " & Year(DateValue(DataDocumento.Text)) & " »"
            LabelCalcoloEnasarcoImporto.Text = FormatNumber(TotaleEnasarcoAnnoAnagrafica, g_DecimaliValuta) & " €"
        Else
            'Applico il dato in archivio
            ' A document without Enasarco has no reference date: nothing to add up.
            If Not IsDateCris(DataRiferimentoEnasarco.Text) Then Exit Sub
            AnnoApplicazione = Year(DateValue(DataRiferimentoEnasarco.Text))
            ' For each document the amount is TotaleImponibileEnasarco / 100 *
            ' PercentualeCalcoloEnasarco. It is positive for credit-creating document types and
            ' negative for the rest. For example, 1000 at 50 gives +500 or -500. Only documents
            ' strictly before this one count: an earlier date, or the same date with a lower
            ' number.
            g_Comando = "Select SUM(IIF(TabellaParametriDocumenti.CreaCredito = 1, (TotaleImponibileEnasarco / 100) * PercentualeCalcoloEnasarco, ((TotaleImponibileEnasarco / 100) * PercentualeCalcoloEnasarco) * -1)) as SommaDiTotaleImponibileEnasarco From TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento where AbilitaEnasarco = 1 and (DataDocumento < datevalue('" & ConvertiInStringa(DataDocumento.Text) & "') or (DataDocumento = datevalue('" & ConvertiInStringa(DataDocumento.Text) & "') and NumeroDocumento < " & Val(NumeroDocumento.Text) & ")) and year(DataRiferimentoEnasarco) = Year(datevalue('" & ConvertiInStringa(DataRiferimentoEnasarco.Text) & "')) and CodiceAnagrafica = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "' "
            ' For the cloud archive, the Access-style query text is rewritten by
            ' TraduciQueryPerSQL before it runs.
            If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)
            Command.CommandText = g_Comando
            Command.Connection = ConnessioneDB
            Dim Reader As OleDb.OleDbDataReader
            Reader = Command.ExecuteReader
            If Reader.HasRows Then
                Reader.Read()
                ' SUM over no matching documents yields a null. The IsDBNull check turns that into
                ' 0.
                If Not IsDBNull(Reader("SommaDiTotaleImponibileEnasarco")) Then TotaleEnasarcoAnnoAnagrafica = Reader("SommaDiTotaleImponibileEnasarco") Else TotaleEnasarcoAnnoAnagrafica = 0
            End If
            Reader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Shows the stored total plus this document's own Enasarco, so CalcolaEnasarcoAnagrafica must
    ''' have run first. For example, stored 500 with 1000 at 50 gives 1000 for a credit and 0 for a
    ''' debit. Both dates must be valid, or nothing changes.
    ''' </summary>
    Public Sub AggiornaEnasarcoAnagrafica()
        If Not IsDateCris(DataDocumento.Text) Or Not IsDateCris(DataRiferimentoEnasarco.Text) Then Exit Sub
        LabelCalcoloEnasarco.Text = "Tot. Cliente al " & DateValue(DataRiferimentoEnasarco.Text) & " »"
        If CreaCredito.Checked Then LabelCalcoloEnasarcoImporto.Text = FormatNumber(TotaleEnasarcoAnnoAnagrafica + (ConvertiInNumeroPerDB(TotaleImponibileEnasarco.Text) / 100 * ConvertiInNumero(PercentualeCalcoloEnasarco.Text)), g_DecimaliValuta)
        If CreaDebito.Checked Then LabelCalcoloEnasarcoImporto.Text = FormatNumber(TotaleEnasarcoAnnoAnagrafica - (ConvertiInNumeroPerDB(TotaleImponibileEnasarco.Text) / 100 * ConvertiInNumero(PercentualeCalcoloEnasarco.Text)), g_DecimaliValuta)
    End Sub

    ''' <summary>
    ''' Sets TotaleRitenutaAnnoAnagrafica to the holder's withholding total from 1 January of the
    ''' document's year up to the document date. Documents with the same number as this one are left
    ''' out.
    ''' </summary>
    Public Sub CalcolaRitenutaAnagrafica()
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim AnnoApplicazione As String
        TotaleRitenutaAnnoAnagrafica = 0
        If Val(IndiceAnagrafica.Text) = 0 Then
            'Applico il dato del documento 
            LabelCalcoloRitenuta.Text = "Ritenute del " & Year(DateValue(DataDocumento.Text)) & " »"
            LabelCalcoloRitenutaImporto.Text = FormatNumber(TotaleRitenutaAnnoAnagrafica, g_DecimaliValuta) & " €"
        Else
            'Applico il dato in archivio
            AnnoApplicazione = Year(DateValue(DataDocumento.Text))
            g_Comando = "Select SUM(IIF(TabellaParametriDocumenti.CreaCredito = 1, TotaleRitenuta, TotaleRitenuta * -1)) as SommaDiTotaleRitenuta From TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento where AbilitaRitenuta = 1 and DataDocumento <= datevalue('" & ConvertiInStringa(DataDocumento.Text) & "') and DataDocumento >= datevalue('01/01/" & AnnoApplicazione & "') and NumeroDocumento <> " & Val(NumeroDocumento.Text) & " and CodiceAnagrafica = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "'"
            If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)
            Command.CommandText = g_Comando
            Command.Connection = ConnessioneDB
            Dim Reader As OleDb.OleDbDataReader
            Reader = Command.ExecuteReader
            If Reader.HasRows Then
                Reader.Read()
                ' In SQL, credit types add and the others subtract, and the whole sum is then
                ' negated. For example, one credit document with 200 withheld leaves -200 here.
                If Not IsDBNull(Reader("SommaDiTotaleRitenuta")) Then TotaleRitenutaAnnoAnagrafica = Reader("SommaDiTotaleRitenuta") * -1 Else TotaleRitenutaAnnoAnagrafica = 0
            End If
            Reader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Adds this document's withholding to the stored total for the label. For a credit the current
    ''' amount is subtracted: stored -200 with 100 withheld gives -300. For a debit it is added
    ''' back, giving -100.
    ''' </summary>
    Public Sub AggiornaRitenutaAnagrafica()
        If Not IsDateCris(DataDocumento.Text) Then Exit Sub
        LabelCalcoloRitenuta.Text = "Ritenute al " & DateValue(DataDocumento.Text) & " »"
        If CreaCredito.Checked Then LabelCalcoloRitenutaImporto.Text = FormatNumber(TotaleRitenutaAnnoAnagrafica + (ConvertiInNumeroPerDB(TotaleRitenuta.Text) * -1), g_DecimaliValuta)
        If CreaDebito.Checked Then LabelCalcoloRitenutaImporto.Text = FormatNumber(TotaleRitenutaAnnoAnagrafica - (ConvertiInNumeroPerDB(TotaleRitenuta.Text) * -1), g_DecimaliValuta)
    End Sub

    Private Sub DataRiferimentoEnasarco_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRiferimentoEnasarco.DoubleClick
        'seleziono la data dal calendario INIZIO
        On Error Resume Next
        ' The calendar form exchanges its date through g_DataSelezionata. It starts from the
        ' current reference date, or from the document date when the reference date is not valid.
        If Not IsDateCris(DataRiferimentoEnasarco.Text) Then g_DataSelezionata = DataDocumento.Text Else g_DataSelezionata = DataRiferimentoEnasarco.Text
        F_Calendario.ShowDialog()
        ' Only a changed date reloads the proposed Enasarco percentages for that year and
        ' recalculates the holder total and the document totals. Under On Error Resume Next, any
        ' step that fails is skipped and the next one runs.
        If Not g_DataSelezionata = DataRiferimentoEnasarco.Text Then
            DataRiferimentoEnasarco.Text = g_DataSelezionata
            ValorizzaVariabiliEnasarco(CStr(Year(DateValue(DataRiferimentoEnasarco.Text))))
            PercentualeEnasarco.Text = g_EnasarcoProposto
            PercentualeCalcoloEnasarco.Text = g_PercentualeCalcoloEnasarcoProposto
            CalcolaEnasarcoAnagrafica()
            CalcolaTotali()
        End If
        'seleziono la data dal calendario FINE
        On Error GoTo 0
    End Sub

    Private Sub DataRiferimentoEnasarco_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataRiferimentoEnasarco.KeyUp
        ' Any key released in the box only shows this hint; the date is changed through the
        ' double-click calendar.
        MsgBox("Doppio click per modificare la data!", MsgBoxStyle.Information)
    End Sub

    Private Sub DataRiferimentoEnasarco_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRiferimentoEnasarco.LostFocus
    End Sub

    ''' <summary>
    ''' A valid date, with Enasarco enabled, reloads the proposed percentages for its year. Unlike
    ''' the double-click path, this does not recompute the holder total. Modificato is set on every
    ''' change, including changes made by code.
    ''' </summary>
    Private Sub DataRiferimentoEnasarco_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRiferimentoEnasarco.TextChanged
        If AbilitaEnasarco.Enabled Then
            If IsDateCris(DataRiferimentoEnasarco.Text) Then
                ValorizzaVariabiliEnasarco(CStr(Year(DateValue(DataRiferimentoEnasarco.Text))))
                PercentualeEnasarco.Text = g_EnasarcoProposto
                PercentualeCalcoloEnasarco.Text = g_PercentualeCalcoloEnasarcoProposto
                CalcolaTotali()
            End If
        End If
        Modificato = True
    End Sub

    Public Function EnasarcoNonCompatibileConLeConfigurazioniDellaTipologiaDiDocumento()
        ' False only for the exact combination: ModelloX unchecked, both sections "Standard", and
        ' format "A4 - Completo". Any other setting returns True.
        If ModelloX.Checked Or Not SezioneTotaliInStampa.Text = "Standard" Or Not ModelloDocumento.Text = "Standard" Or Not FormatoStampa.Text = "A4 - Completo" Then Return True
        Return False
    End Function

    Private Sub LabelCodiceAnagrafica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCodiceAnagrafica.Click
        ' The label acts as a placeholder over the empty box. Clicking it hides the label and
        ' moves focus into the box.
        LabelCodiceAnagrafica.Visible = False
        CodiceAnagrafica.Focus()
    End Sub

    Private Sub CodiceAnagrafica_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.GotFocus
        LabelCodiceAnagrafica.Visible = False
        ' Selecting existing text lets the user overwrite the whole code with one entry.
        If Not CodiceAnagrafica.Text = "" Then CodiceAnagrafica.SelectAll()
    End Sub

    Private Sub CodiceAnagrafica_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceAnagrafica.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        'procedo solo se ho premuto invio
        If KeyAscii = 13S Then
            ' Enter looks the holder up by code only while Indice is zero. Focus then moves to the
            ' name field either way.
            If Val(Indice.Text) = 0 Then CaricaDatiAnagrafica("Codice")
            RagioneSociale.Focus()
        End If
        If KeyAscii = 13S Then
            ' Marking Enter as handled keeps the key from being passed on to the text box.
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub CodiceAnagrafica_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.LostFocus
        ' The placeholder comes back only when the box is left empty.
        If CodiceAnagrafica.Text = "" Then LabelCodiceAnagrafica.Visible = True Else LabelCodiceAnagrafica.Visible = False
    End Sub

    Private Sub CodiceAnagrafica_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.TextChanged
        Modificato = True
        ' While the box has focus the placeholder stays hidden, even when the text is cleared.
        If CodiceAnagrafica.Text = "" And Not CodiceAnagrafica.Focused Then LabelCodiceAnagrafica.Visible = True Else LabelCodiceAnagrafica.Visible = False
    End Sub

    Private Sub LabelRagioneSociale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelRagioneSociale.Click
        LabelRagioneSociale.Visible = False
        RagioneSociale.Focus()
    End Sub

    Private Sub RagioneSociale_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RagioneSociale.GotFocus
        LabelRagioneSociale.Visible = False
        GroupBoxInfoAnagrafica.Visible = False
        If Not RagioneSociale.Text = "" Then RagioneSociale.SelectAll()
    End Sub

    Private Sub RagioneSociale_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSociale.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        'procedo solo se ho premuto invio
        If KeyAscii = 13S Then Indirizzo.Focus()
        If KeyAscii = 13S And g_AperturaConInvio Then
            Me.Close()
        End If
        If KeyAscii = 13S Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub RagioneSociale_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RagioneSociale.LostFocus
        If RagioneSociale.Text = "" Then LabelRagioneSociale.Visible = True Else LabelRagioneSociale.Visible = False
        ' Leaving a non-empty name while no holder is linked passes the name and code to
        ' ControllaEsistenzaAnagrafica.
        If Not RagioneSociale.Text = "" And Val(IndiceAnagrafica.Text) = 0 Then ControllaEsistenzaAnagrafica(RagioneSociale.Text, CodiceAnagrafica.Text)
    End Sub

    Private Sub RagioneSociale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RagioneSociale.TextChanged
        Modificato = True
        If RagioneSociale.Text = "" And Not RagioneSociale.Focused Then LabelRagioneSociale.Visible = True Else LabelRagioneSociale.Visible = False
    End Sub

    Private Sub LabelIndirizzo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelIndirizzo.Click
        LabelIndirizzo.Visible = False
        Indirizzo.Focus()
    End Sub

    ''' <summary>
    ''' Same placeholder pattern as the code and name fields, applied to the address box.
    ''' </summary>
    Private Sub Indirizzo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indirizzo.GotFocus
        LabelIndirizzo.Visible = False
        If Not Indirizzo.Text = "" Then Indirizzo.SelectAll()
    End Sub

End Class
