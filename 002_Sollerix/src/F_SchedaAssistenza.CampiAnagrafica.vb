' Handles the customer-record fields of the assistance form. A button checks the typed VAT number,
' offers to load a matching archived record or download company data from a web service into the
' address fields, and can then show a rating report; a timer shows that button on its first tick.
' For each text field, a placeholder label covers the box while it is empty and unfocused,
' clicking the label focuses the box, Enter moves focus along a fixed chain and TextChanged sets
' the shared Modificato flag. Archive lookups run only while IndiceAnagrafica is zero, meaning the
' form is not yet tied to a stored record.
Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    Private Sub AggiornaAnagraficaWebService_Click(sender As Object, e As System.EventArgs) Handles AggiornaAnagraficaWebService.Click

        ' From here, any runtime error, including one from the web-service calls, is skipped and
        ' execution resumes at the next statement. So a failure does not stop the routine, and the
        ' cursor reset near the end still runs.
        On Error Resume Next

        ' Without activation, nothing is validated or downloaded: a warning is shown and the
        ' licence form is opened modally, after any open instance of it is closed.
        If Not g_Attivato Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation, "Ricerca Web dati anagrafica - Versione BETA")
            F_Licenza.Close()
            F_Licenza.ShowDialog()
        Else
            ' A zero setting makes the button do nothing and show no message. The wait cursor is
            ' only set after this check.
            If g_AggiornamentoDatiAnagraficaTramiteWebService = 0 Then Exit Sub

            Me.Cursor = Cursors.WaitCursor

            Dim strPartitaIva As String

            ' Only two trimmed lengths are accepted, 11 and 13. Any other length
            ' leaves without a message, after the cursor is restored.
            If Len(Trim(PartitaIva.Text)) = 11 Then
                strPartitaIva = Trim(PartitaIva.Text)
            ElseIf Len(Trim(PartitaIva.Text)) = 13 Then
                ' Only the first two characters are upper-cased and the rest stays as typed, e.g.
                ' "it01234567890" becomes "IT01234567890". Mid with a length past the end of the
                ' string simply returns the remainder.
                strPartitaIva = UCase(Mid(Trim(PartitaIva.Text), 1, 2)) & Mid(Trim(PartitaIva.Text), 3, Len(Trim(PartitaIva.Text)))
            Else
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' When ControllaPIVA rejects the value, the routine leaves silently, the same way as
            ' for a wrong length.
            If Not ControllaPIVA(strPartitaIva) Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' AggiornaScheda starts as False. It becomes True only when the form already has a
            ' record index or when no archived record matches the VAT number. If a match exists,
            ' the user may load it, but the web download and report are skipped whichever answer
            ' is given.
            Dim AggiornaScheda As Boolean

            If Val(IndiceAnagrafica.Text) > 0 Then
                AggiornaScheda = True
            Else
                ' CercaAnagraficaDa("PartitaIva") is the same archive lookup used when Enter is
                ' pressed in PartitaIva. A True result means a stored record shares this VAT
                ' number.
                If CercaAnagraficaDa("PartitaIva") Then
                    If MsgBox("La partita iva esiste corrisponde ad un'anagrafica presente in archivio, caricarla?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        CaricaDatiAnagrafica("PartitaIva")
                    End If
                Else
                    AggiornaScheda = True
                End If
            End If

            If AggiornaScheda Then

                If MsgBox("Scaricare dal web i dati relativi alla partita iva inserita?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Ricerca Web dati anagrafica - Versione BETA") = MsgBoxResult.Yes Then
                    ' ScaricaDatiAnagraficiDaWebService reports through globals. Fields are
                    ' overwritten only when g_EsitoRichiestaDatiAnagraficiWebService equals
                    ' "Positivo"; any other outcome leaves the form untouched.
                    ScaricaDatiAnagraficiDaWebService(strPartitaIva)
                    If g_EsitoRichiestaDatiAnagraficiWebService = "Positivo" Then
                        RagioneSociale.Text = g_RagioneSocialeWebService
                        ' Cognome and Nome are blanked, so the downloaded company name in
                        ' RagioneSociale is the only name left on the record.
                        Cognome.Text = ""
                        Nome.Text = ""
                        Indirizzo.Text = g_IndirizzoWebService
                        Cap.Text = g_CapWebService
                        Comune.Text = g_ComuneWebService
                        Provincia.Text = g_ProvinciaWebService
                        CodiceFiscale.Text = g_CodiceFiscaleWebService
                    End If
                End If

                ' The report offer depends on the VAT number stored in configuration, not on the
                ' one typed here. It is made even if the user declined the download or the
                ' download failed.
                If PartitaIvaAbilitataAScaricareReportCreditSafe(g_PartitaIvaInseritaInConfigurazioni) Then
                    If MsgBox("Visualizzare i dati aggiuntivi relativi alla partita iva inserita?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        ScaricaReportAziendaleWebService(strPartitaIva)

                        If g_EsitoRichiestaReportAnagraficiWebService = "Positivo" Then
                            ' The production value line is added only when the value is non-empty.
                            ' It is converted with ConvertiInNumero and formatted with
                            ' g_DecimaliValuta decimals. vbLf & vbCr separates the lines of the
                            ' message.
                            If g_ValoreUltimaProduzione <> "" Then
                                MsgBox("Valore Produzione: " & FormatNumber(ConvertiInNumero(g_ValoreUltimaProduzione), g_DecimaliValuta) _
                                         & " €" & vbLf & vbCr & "Rischio: " & g_Rischio & " (" & g_RischioValore & ")" & vbLf & vbCr _
                                         & "Punteggio Rating: " & g_ValoreRating & "/100", MsgBoxStyle.Information)
                            Else
                                MsgBox("Rischio: " & g_Rischio & " (" & g_RischioValore & ")" & vbLf & vbCr _
                                         & "Punteggio Rating: " & g_ValoreRating & "/100", MsgBoxStyle.Information)
                            End If
                        End If

                    End If
                End If

            End If

            ' Reached on every path that passes the checks. The caret is placed after the last
            ' character of PartitaIva, so the user can keep typing.
            Me.Cursor = Cursors.Default
            PartitaIva.Focus()
            PartitaIva.SelectionStart = PartitaIva.Text.Length
        End If

        ' Turns off the resume-next handling. The early Exit Sub paths skip this line, but the
        ' handler ends with the procedure anyway.
        On Error GoTo 0
    End Sub

    Private Sub TimerAggiornamentoAnagraficaTramiteWebService_Tick(sender As System.Object, e As System.EventArgs) Handles TimerAggiornamentoAnagraficaTramiteWebService.Tick
        ' The global is compared with 0 in the button handler and used as a Boolean here, so any
        ' non-zero value both shows the button and lets it run. The label and box are narrowed to
        ' make room for the button.
        If g_AggiornamentoDatiAnagraficaTramiteWebService Then
            AggiornaAnagraficaWebService.Visible = True
            LabelPartitaIva.Width = 110
            PartitaIva.Width = 113
        End If

        ' The timer stops on its first tick, so this layout change happens once per run of the
        ' timer.
        TimerAggiornamentoAnagraficaTramiteWebService.Stop()
        TimerAggiornamentoAnagraficaTramiteWebService.Enabled = False

    End Sub

    '*** TIPO ANAGRAFICA ***

    Private Sub AziendaPrivata_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles AziendaPrivata.MouseUp
        ' The form is marked modified on every mouse release, even when the selection did not
        ' change. All three type handlers write the same key through ScriviVarString, each with
        ' its own value, so the last clicked type is the one stored.
        Modificato = True
        If AziendaPrivata.Checked Then
            ScriviVarString("F_SchedaAssistenza_TipoAnagrafica", "Azienda")
        End If
    End Sub

    Private Sub UtentePrivato_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles UtentePrivato.MouseUp
        Modificato = True
        If UtentePrivato.Checked Then
            ScriviVarString("F_SchedaAssistenza_TipoAnagrafica", "UtentePrivato")
        End If
    End Sub

    Private Sub PubblicaAmministrazione_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PubblicaAmministrazione.MouseUp
        Modificato = True
        If PubblicaAmministrazione.Checked Then
            ScriviVarString("F_SchedaAssistenza_TipoAnagrafica", "PubblicaAmministrazione")
        End If
    End Sub

    Private Sub LabelCodiceAnagrafica_Click(sender As System.Object, e As System.EventArgs) Handles LabelCodiceAnagrafica.Click
        ' The placeholder label sits over its field. Clicking it hides it and hands focus to the
        ' field, and every field below uses this same pattern.
        LabelCodiceAnagrafica.Visible = False
        CodiceAnagrafica.Focus()
    End Sub

    Private Sub CodiceAnagrafica_GotFocus(sender As Object, e As System.EventArgs) Handles CodiceAnagrafica.GotFocus
        LabelCodiceAnagrafica.Visible = False
        ' Selecting existing text on focus lets new typing replace it instead of appending to it.
        If CodiceAnagrafica.Text <> "" Then CodiceAnagrafica.SelectAll()
    End Sub

    Private Sub CodiceAnagrafica_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceAnagrafica.KeyPress
        Dim Carattere As Short
        ' Asc gives the key code as a number: 13 is Enter and 27 is Esc, the two keys these
        ' handlers react to.
        Carattere = Asc(e.KeyChar)
        If Carattere = 13 Then
            ' This checks Indice, not IndiceAnagrafica. With no index, Enter loads a stored record
            ' by its code. Focus moves to RagioneSociale in both cases.
            If Val(Indice.Text) = 0 Then CaricaDatiAnagrafica("Codice")
            RagioneSociale.Focus()
        End If
        ' The key is marked handled only when it is Enter (13), so the text box does not
        ' take it as input. Every other key is typed normally.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub CodiceAnagrafica_LostFocus(sender As Object, e As System.EventArgs) Handles CodiceAnagrafica.LostFocus
        ' Shows the placeholder again only when the field is left empty.
        If CodiceAnagrafica.Text = "" Then LabelCodiceAnagrafica.Visible = True Else LabelCodiceAnagrafica.Visible = False
    End Sub

    Private Sub CodiceAnagrafica_TextChanged(sender As Object, e As System.EventArgs) Handles CodiceAnagrafica.TextChanged
        Modificato = True
        ' The focus test keeps the label hidden while the user clears the box by typing. An empty
        ' value set by code on an unfocused field shows the label at once.
        If CodiceAnagrafica.Text = "" And Not CodiceAnagrafica.Focused Then LabelCodiceAnagrafica.Visible = True Else LabelCodiceAnagrafica.Visible = False
    End Sub

    Private Sub LabelRagioneSociale_Click(sender As System.Object, e As System.EventArgs) Handles LabelRagioneSociale.Click
        LabelRagioneSociale.Visible = False
        RagioneSociale.Focus()
    End Sub

    Private Sub RagioneSociale_GotFocus(sender As Object, e As System.EventArgs) Handles RagioneSociale.GotFocus
        LabelRagioneSociale.Visible = False
        ' Each time the name field gets focus, these two controls are hidden as well.
        InfoAnagrafica.Visible = False
        CaricaAnagraficaGiaPresente.Visible = False
        If RagioneSociale.Text <> "" Then RagioneSociale.SelectAll()
    End Sub

    Private Sub RagioneSociale_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSociale.KeyPress
        Dim Carattere As Short
        Carattere = Asc(e.KeyChar)
        If Carattere = 13 Then Indirizzo.Focus()
        ' Esc closes the whole form only when g_AperturaConInvio is True. Esc is not marked
        ' handled, so the text box still receives it.
        If Carattere = 27 And g_AperturaConInvio = True Then Me.Close()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub RagioneSociale_LostFocus(sender As Object, e As System.EventArgs) Handles RagioneSociale.LostFocus
        If RagioneSociale.Text = "" Then LabelRagioneSociale.Visible = True Else LabelRagioneSociale.Visible = False
        ' Leaving a non-empty name on a form with no record index passes the name and the code to
        ' ControllaEsistenzaAnagrafica.
        If RagioneSociale.Text <> "" And Val(IndiceAnagrafica.Text) = 0 Then ControllaEsistenzaAnagrafica(RagioneSociale.Text, CodiceAnagrafica.Text)
    End Sub

    Private Sub RagioneSociale_TextChanged(sender As Object, e As System.EventArgs) Handles RagioneSociale.TextChanged
        Modificato = True
        If RagioneSociale.Text = "" And Not RagioneSociale.Focused Then LabelRagioneSociale.Visible = True Else LabelRagioneSociale.Visible = False
    End Sub

    Private Sub LabelIndirizzo_Click(sender As System.Object, e As System.EventArgs) Handles LabelIndirizzo.Click
        LabelIndirizzo.Visible = False
        Indirizzo.Focus()
    End Sub

    Private Sub Indirizzo_GotFocus(sender As Object, e As System.EventArgs) Handles Indirizzo.GotFocus
        LabelIndirizzo.Visible = False
        If Indirizzo.Text <> "" Then Indirizzo.SelectAll()
    End Sub

    Private Sub Indirizzo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Indirizzo.KeyPress
        Dim Carattere As Short
        Carattere = Asc(e.KeyChar)
        If Carattere = 13 Then Cap.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub Indirizzo_LostFocus(sender As Object, e As System.EventArgs) Handles Indirizzo.LostFocus
        If Indirizzo.Text = "" Then LabelIndirizzo.Visible = True Else LabelIndirizzo.Visible = False
    End Sub

    Private Sub Indirizzo_TextChanged(sender As Object, e As System.EventArgs) Handles Indirizzo.TextChanged
        Modificato = True
        If Indirizzo.Text = "" And Not Indirizzo.Focused Then LabelIndirizzo.Visible = True Else LabelIndirizzo.Visible = False
    End Sub

    Private Sub LabelCap_Click(sender As System.Object, e As System.EventArgs) Handles LabelCap.Click
        LabelCap.Visible = False
        Cap.Focus()
    End Sub

    Private Sub Cap_GotFocus(sender As Object, e As System.EventArgs) Handles Cap.GotFocus
        LabelCap.Visible = False
        If Cap.Text <> "" Then Cap.SelectAll()
    End Sub

    Private Sub Cap_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Cap.KeyPress
        Dim Carattere As Short
        Carattere = Asc(e.KeyChar)
        If Carattere = 13 Then
            ' When a place suggestion is visible, Enter copies the suggested Cap, Comune and
            ' Provincia into the fields. They are upper-cased when Indirizzo is all upper-case:
            ' "VIA ROMA 1" gives upper-case values, while "Via Roma 1" keeps them as found. An
            ' empty Indirizzo equals its UCase, so it also gives upper case.
            If ComuneTrovato.Visible Then
                If Indirizzo.Text = UCase(Indirizzo.Text) Then
                    Cap.Text = UCase(CapTrovato.Text)
                    Comune.Text = UCase(ComuneTrovato.Text)
                    Provincia.Text = UCase(ProvinciaTrovata.Text)
                Else
                    Cap.Text = CapTrovato.Text
                    Comune.Text = ComuneTrovato.Text
                    Provincia.Text = ProvinciaTrovata.Text
                End If
                ChiudiCampiRiceraComuni()
                ' After a suggestion is accepted, focus jumps straight to Stato, skipping Comune
                ' and Provincia because they are already filled.
                Stato.Focus()
            Else
                Comune.Focus()
            End If
        End If
        ' Esc closes the suggestion fields without copying anything and moves on to Comune for
        ' manual entry.
        If Carattere = 27 Then
            ChiudiCampiRiceraComuni()
            Comune.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub Cap_LostFocus(sender As Object, e As System.EventArgs) Handles Cap.LostFocus
        If Cap.Text = "" Then LabelCap.Visible = True Else LabelCap.Visible = False
        ' Leaving Cap by any means other than Enter calls ChiudiCampiRiceraComuni whenever
        ' CapTrovato is visible, and nothing is copied.
        If CapTrovato.Visible Then ChiudiCampiRiceraComuni()
    End Sub

    Private Sub Cap_TextChanged(sender As System.Object, e As System.EventArgs) Handles Cap.TextChanged
        Modificato = True
        If Cap.Text = "" And Not Cap.Focused Then LabelCap.Visible = True Else LabelCap.Visible = False
    End Sub

    Private Sub LabelComune_Click(sender As System.Object, e As System.EventArgs) Handles LabelComune.Click
        LabelComune.Visible = False
        Comune.Focus()
    End Sub

    Private Sub Comune_GotFocus(sender As Object, e As System.EventArgs) Handles Comune.GotFocus
        LabelComune.Visible = False
        If Comune.Text <> "" Then Comune.SelectAll()
    End Sub

    Private Sub Comune_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Comune.KeyPress
        Dim Carattere As Short
        Carattere = Asc(e.KeyChar)
        If Carattere = 13 Then Provincia.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub Comune_LostFocus(sender As Object, e As System.EventArgs) Handles Comune.LostFocus
        If Comune.Text = "" Then LabelComune.Visible = True Else LabelComune.Visible = False
        ' The suggestion is applied on leaving Comune only when both Cap and Provincia are still
        ' empty, so values typed there are never overwritten. Comune itself is replaced by the
        ' suggested name, with the same casing rule as Cap_KeyPress.
        If ComuneTrovato.Visible And Cap.Text = "" And Provincia.Text = "" Then
            If Indirizzo.Text = UCase(Indirizzo.Text) Then
                Cap.Text = UCase(CapTrovato.Text)
                Comune.Text = UCase(ComuneTrovato.Text)
                Provincia.Text = UCase(ProvinciaTrovata.Text)
            Else
                Cap.Text = CapTrovato.Text
                Comune.Text = ComuneTrovato.Text
                Provincia.Text = ProvinciaTrovata.Text
            End If
            ChiudiCampiRiceraComuni()
        End If
    End Sub

    Private Sub Comune_TextChanged(sender As Object, e As System.EventArgs) Handles Comune.TextChanged
        Modificato = True
        If Comune.Text = "" And Not Comune.Focused Then LabelComune.Visible = True Else LabelComune.Visible = False
    End Sub

    Private Sub LabelProvincia_Click(sender As System.Object, e As System.EventArgs) Handles LabelProvincia.Click
        LabelProvincia.Visible = False
        Provincia.Focus()
    End Sub

    Private Sub Provincia_GotFocus(sender As Object, e As System.EventArgs) Handles Provincia.GotFocus
        LabelProvincia.Visible = False
        If Provincia.Text <> "" Then Provincia.SelectAll()
    End Sub

    Private Sub Provincia_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Provincia.KeyPress
        Dim Carattere As Short
        Carattere = Asc(e.KeyChar)
        If Carattere = 13 Then Stato.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub Provincia_LostFocus(sender As Object, e As System.EventArgs) Handles Provincia.LostFocus
        If Provincia.Text = "" Then LabelProvincia.Visible = True Else LabelProvincia.Visible = False
    End Sub

    Private Sub Provincia_TextChanged(sender As Object, e As System.EventArgs) Handles Provincia.TextChanged
        Modificato = True
        If Provincia.Text = "" And Not Provincia.Focused Then LabelProvincia.Visible = True Else LabelProvincia.Visible = False
    End Sub

    Private Sub LabelNazione_Click(sender As System.Object, e As System.EventArgs) Handles LabelNazione.Click
        LabelNazione.Visible = False
        Stato.Focus()
    End Sub

    Private Sub Stato_GotFocus(sender As Object, e As System.EventArgs) Handles Stato.GotFocus
        LabelNazione.Visible = False
        If Stato.Text <> "" Then Stato.SelectAll()
    End Sub

    Private Sub Stato_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Stato.KeyPress
        Dim Carattere As Short
        Carattere = Asc(e.KeyChar)
        If Carattere = 13 Then
            ' A field whose Location equals PosizioneNascosta is treated as hidden, so Enter skips
            ' PartitaIva and goes to CodiceFiscale.
            If PartitaIva.Location <> PosizioneNascosta Then
                PartitaIva.Focus()
            Else
                CodiceFiscale.Focus()
            End If
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub Stato_LostFocus(sender As Object, e As System.EventArgs) Handles Stato.LostFocus
        If Stato.Text = "" Then LabelNazione.Visible = True Else LabelNazione.Visible = False
    End Sub

    Private Sub Stato_TextChanged(sender As Object, e As System.EventArgs) Handles Stato.TextChanged
        Modificato = True
        If Stato.Text = "" And Not Stato.Focused Then LabelNazione.Visible = True Else LabelNazione.Visible = False

    End Sub

    '*** PARTITA IVA ***

    Private Sub LabelPartitaIva_Click(sender As System.Object, e As System.EventArgs) Handles LabelPartitaIva.Click
        LabelPartitaIva.Visible = False
        PartitaIva.Focus()
    End Sub

    Private Sub PartitaIva_GotFocus(sender As Object, e As System.EventArgs) Handles PartitaIva.GotFocus
        ' Resets the background to white, clearing the error colour PartitaIva_LostFocus may have
        ' set.
        PartitaIva.BackColor = Color.White
        LabelPartitaIva.Visible = False
        If PartitaIva.Text <> "" Then PartitaIva.SelectAll()
    End Sub

    Private Sub PartitaIva_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles PartitaIva.KeyPress
        Dim Carattere As Short
        Carattere = Asc(e.KeyChar)
        If Carattere = 13 Then
            ' The archive is searched only for a form with no record index and a non-empty VAT
            ' number. Focus still moves on to CodiceFiscale whatever the user answers.
            If Val(IndiceAnagrafica.Text) = 0 And PartitaIva.Text <> "" Then
                If CercaAnagraficaDa("PartitaIva") Then
                    If MsgBox("La partita iva corrisponde ad un'anagrafica esistente, caricarla?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then CaricaDatiAnagrafica("PartitaIva")
                End If
            End If
            CodiceFiscale.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub PartitaIva_LostFocus(sender As Object, e As System.EventArgs) Handles PartitaIva.LostFocus
        If PartitaIva.Text = "" Then LabelPartitaIva.Visible = True Else LabelPartitaIva.Visible = False
        ' Only lengths 11 and 13 are validated. Any other length keeps the white background set on
        ' focus. The error colour is borrowed from F_Documenti.ColorePIvaErrata.
        If Len(PartitaIva.Text) = 11 Then
            If Not ControllaPIVA(PartitaIva.Text) Then PartitaIva.BackColor = F_Documenti.ColorePIvaErrata.BackColor Else PartitaIva.BackColor = Color.White
        ElseIf Len(PartitaIva.Text) = 13 Then
            ' The box is rewritten with its first two characters upper-cased. Only the text from
            ' the third character, 11 characters for a 13-character entry, is passed to
            ' ControllaPIVA.
            PartitaIva.Text = UCase(Mid(PartitaIva.Text, 1, 2)) & Mid(PartitaIva.Text, 3, Len(PartitaIva.Text))
            If Not ControllaPIVA(Mid(PartitaIva.Text, 3, Len(PartitaIva.Text))) Then PartitaIva.BackColor = F_Documenti.ColorePIvaErrata.BackColor Else PartitaIva.BackColor = Color.White
        End If
    End Sub

    Private Sub PartitaIva_TextChanged(sender As Object, e As System.EventArgs) Handles PartitaIva.TextChanged
        Modificato = True
        If PartitaIva.Text = "" And Not PartitaIva.Focused Then LabelPartitaIva.Visible = True Else LabelPartitaIva.Visible = False
    End Sub

    '*** CODICE FISCALE ***

    Private Sub LabelCodiceFiscale_Click(sender As System.Object, e As System.EventArgs) Handles LabelCodiceFiscale.Click
        LabelCodiceFiscale.Visible = False
        CodiceFiscale.Focus()
    End Sub

    Private Sub CodiceFiscale_GotFocus(sender As Object, e As System.EventArgs) Handles CodiceFiscale.GotFocus
        LabelCodiceFiscale.Visible = False
        If CodiceFiscale.Text <> "" Then CodiceFiscale.SelectAll()

        ' The colour is computed on entering the field. Red marks a 16-character value that
        ' ControllaCF rejects. Otherwise a private user gets RagioneSociale's background and any
        ' other type gets white.
        If Len(CodiceFiscale.Text) = 16 Then
            If Not ControllaCF(CodiceFiscale.Text) Then
                CodiceFiscale.BackColor = Color.Red
            Else
                If UtentePrivato.Checked Then CodiceFiscale.BackColor = RagioneSociale.BackColor Else CodiceFiscale.BackColor = Color.White
            End If
        Else
            If UtentePrivato.Checked Then CodiceFiscale.BackColor = RagioneSociale.BackColor Else CodiceFiscale.BackColor = Color.White
        End If

        ' An empty fiscal code is prefilled from PartitaIva and selected, so typing replaces it
        ' and Enter accepts it. This sets Modificato through TextChanged.
        If CodiceFiscale.Text = "" Then
            If PartitaIva.Text <> "" Then
                CodiceFiscale.Text = PartitaIva.Text
                CodiceFiscale.SelectAll()
            End If
        End If
    End Sub

    Private Sub CodiceFiscale_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceFiscale.KeyPress
        Dim Carattere As Short
        Carattere = Asc(e.KeyChar)
        If Carattere = 13 Then
            ' As in Stato_KeyPress, CodiceUfficio is skipped when it sits at PosizioneNascosta,
            ' and focus moves to PEC instead.
            If CodiceUfficio.Location <> PosizioneNascosta Then
                CodiceUfficio.Focus()
            Else
                PEC.Focus()
            End If
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub CodiceFiscale_LostFocus(sender As Object, e As System.EventArgs) Handles CodiceFiscale.LostFocus
        ' The background is reset on leaving without calling ControllaCF, so the red warning is
        ' visible only while the field has focus.
        If UtentePrivato.Checked Then CodiceFiscale.BackColor = RagioneSociale.BackColor Else CodiceFiscale.BackColor = Color.White

        If CodiceFiscale.Text = "" Then LabelCodiceFiscale.Visible = True Else LabelCodiceFiscale.Visible = False

        ' Runs for a prefilled value too. A fiscal code copied from the VAT number can therefore
        ' trigger a second archive match prompt.
        If Val(IndiceAnagrafica.Text) = 0 And CodiceFiscale.Text <> "" Then
            If CercaAnagraficaDa("CodiceFiscale") Then
                If MsgBox("Il codice fiscale corrisponde ad un'anagrafica esistente, caricarla?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then CaricaDatiAnagrafica("CodiceFiscale")
            End If
        End If
    End Sub

    Private Sub CodiceFiscale_TextChanged(sender As System.Object, e As System.EventArgs) Handles CodiceFiscale.TextChanged
        Modificato = True
        If CodiceFiscale.Text = "" And Not CodiceFiscale.Focused Then LabelCodiceFiscale.Visible = True Else LabelCodiceFiscale.Visible = False
    End Sub

    '*** CODICE UFFICIO ***

    Private Sub LabelCodiceUfficio_Click(sender As System.Object, e As System.EventArgs) Handles LabelCodiceUfficio.Click
        LabelCodiceUfficio.Visible = False
        CodiceUfficio.Focus()
    End Sub

    Private Sub CodiceUfficio_GotFocus(sender As Object, e As System.EventArgs) Handles CodiceUfficio.GotFocus
        LabelCodiceUfficio.Visible = False
        If CodiceUfficio.Text <> "" Then CodiceUfficio.SelectAll()
    End Sub

    Private Sub CodiceUfficio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceUfficio.KeyPress
        Dim Carattere As Short
        Carattere = Asc(e.KeyChar)
        ' The Enter chain ends PEC to Email. Both CodiceUfficio and CodiceFiscale, when
        ' CodiceUfficio is hidden, lead to PEC.
        If Carattere = 13 Then PEC.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub CodiceUfficio_LostFocus(sender As Object, e As System.EventArgs) Handles CodiceUfficio.LostFocus
        If CodiceUfficio.Text = "" Then LabelCodiceUfficio.Visible = True Else LabelCodiceUfficio.Visible = False
    End Sub

    Private Sub CodiceUfficio_TextChanged(sender As Object, e As System.EventArgs) Handles CodiceUfficio.TextChanged
        Modificato = True
        If CodiceUfficio.Text = "" And Not CodiceUfficio.Focused Then LabelCodiceUfficio.Visible = True Else LabelCodiceUfficio.Visible = False
    End Sub

    '*** PEC ***

    Private Sub LabelPEC_Click(sender As System.Object, e As System.EventArgs) Handles LabelPEC.Click
        LabelPEC.Visible = False
        PEC.Focus()
    End Sub

    Private Sub PEC_GotFocus(sender As Object, e As System.EventArgs) Handles PEC.GotFocus
        LabelPEC.Visible = False
        If PEC.Text <> "" Then PEC.SelectAll()
    End Sub

    Private Sub PEC_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles PEC.KeyPress
        Dim Carattere As Short
        Carattere = Asc(e.KeyChar)
        ' Enter in PEC hands focus to Email, the last field in the chain that these handlers
        ' define.
        If Carattere = 13 Then Email.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub PEC_LostFocus(sender As Object, e As System.EventArgs) Handles PEC.LostFocus
        If PEC.Text = "" Then LabelPEC.Visible = True Else LabelPEC.Visible = False
    End Sub

    Private Sub PEC_TextChanged(sender As Object, e As System.EventArgs) Handles PEC.TextChanged
        Modificato = True
        If PEC.Text = "" And Not PEC.Focused Then LabelPEC.Visible = True Else LabelPEC.Visible = False
    End Sub

    '*** EMAIL ***

    Private Sub LabelEmail_Click(sender As System.Object, e As System.EventArgs) Handles LabelEmail.Click
        ' Same placeholder pattern as the other fields: the label is hidden and Email takes focus.
        LabelEmail.Visible = False
        Email.Focus()
    End Sub

End Class
