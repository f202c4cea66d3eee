' Handles the focus, click and keyboard events of F_Documenti's main address and tax fields and of
' its delivery-address fields. Most fields have a caption label that shows over the field only
' while it is empty and not focused; clicking a label hides it and moves focus into its field.
' Enter moves focus along a fixed chain, and that chain skips PartitaIva and CodiceUfficio when
' their Location equals PosizioneNascosta. Each TextChanged handler sets the form-wide Modificato
' flag. The CAP fields accept a town match shown in the found-value controls, and the VAT and
' tax-code fields can offer to load an existing record while IndiceAnagrafica reads as zero.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every KeyPress handler in this form follows one pattern. The key whose code equals
    ''' 13 (Enter) moves focus to the next field of the entry order, and that character is then
    ''' suppressed.
    ''' </summary>
    Private Sub Indirizzo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Indirizzo.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ' From the address, Enter goes to the CAP field, which is where a displayed town match
            ' can be accepted.
            Cap.Focus()
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub Indirizzo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Indirizzo.LostFocus
        ' On leaving, the caption label comes back only over an empty field, so it acts as a
        ' placeholder for the value that is missing.
        If Indirizzo.Text = "" Then
            LabelIndirizzo.Visible = True
        Else
            LabelIndirizzo.Visible = False
        End If
    End Sub
    Private Sub Indirizzo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Indirizzo.TextChanged
        ' Modificato is set on any change to the text, including text assigned by code, such as
        ' the values the lookup copies in further down, and not only on typing.
        Modificato = True
        ' The Focused test keeps the label hidden while the user clears the field during editing;
        ' LostFocus shows it again once focus has left. VB's And evaluates both sides, which does
        ' no harm here.
        If Indirizzo.Text = "" And Not Indirizzo.Focused Then
            LabelIndirizzo.Visible = True
        Else
            LabelIndirizzo.Visible = False
        End If
    End Sub
    Private Sub LabelCap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCap.Click
        ' The label sits over its field, so it is hidden before focus moves in; Cap_GotFocus hides
        ' it as well, so the field is covered both when it is clicked and when it is tabbed into.
        LabelCap.Visible = False
        Cap.Focus()
    End Sub
    Private Sub Cap_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cap.GotFocus
        LabelCap.Visible = False
        ' Selecting the existing value means the first keystroke replaces the whole value instead
        ' of adding to it.
        If Cap.Text <> "" Then
            Cap.SelectAll()
        End If
    End Sub
    Private Sub Cap_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Cap.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ' A visible ComuneTrovato marks a displayed match, and Enter then accepts it; without
            ' one, Enter just moves on to the town field for manual entry.
            If ComuneTrovato.Visible = True Then
                ' Letter case follows the address. If the address equals its upper-case form, as
                ' "VIA ROMA 1" does, the found values are copied upper-cased; "Via Roma 1" copies
                ' them exactly as they were found.
                If Indirizzo.Text = UCase(Indirizzo.Text) Then
                    Cap.Text = UCase(CapTrovato.Text)
                    Comune.Text = UCase(ComuneTrovato.Text)
                    Provincia.Text = UCase(ProvinciaTrovata.Text)
                Else
                    Cap.Text = CapTrovato.Text
                    Comune.Text = ComuneTrovato.Text
                    Provincia.Text = ProvinciaTrovata.Text
                End If
                ' After the copy, ChiudiCampiRiceraComuni runs first, and focus then skips Comune
                ' and Provincia, which were just filled, and goes straight to Stato.
                ChiudiCampiRiceraComuni()
                Stato.Focus()
            Else
                Comune.Focus()
            End If
        End If
        ' The Esc key (27) dismisses the lookup without copying anything. This character
        ' is not marked handled, so it still reaches the text box.
        If KeyAscii = 27 Then
            ChiudiCampiRiceraComuni()
            ' After Esc, focus goes to the town field so that it can be typed by hand.
            Comune.Focus()
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub Cap_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cap.LostFocus
        If Cap.Text = "" Then
            LabelCap.Visible = True
        Else
            LabelCap.Visible = False
        End If
        ' Leaving the CAP field by Tab or by a click calls ChiudiCampiRiceraComuni whenever
        ' CapTrovato is visible, and nothing is copied on that path.
        If CapTrovato.Visible = True Then
            ChiudiCampiRiceraComuni()
        End If
    End Sub
    Private Sub Cap_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cap.TextChanged
        Modificato = True
        If Cap.Text = "" And Not Cap.Focused Then
            LabelCap.Visible = True
        Else
            LabelCap.Visible = False
        End If
    End Sub
    Private Sub LabelComune_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelComune.Click
        LabelComune.Visible = False
        Comune.Focus()
    End Sub
    Private Sub Comune_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comune.GotFocus
        LabelComune.Visible = False
        If Comune.Text <> "" Then
            Comune.SelectAll()
        End If
    End Sub
    Private Sub Comune_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Comune.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ' Town goes on to province, and province goes on to Stato, in the manual-entry path.
            Provincia.Focus()
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub Comune_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comune.LostFocus
        If Comune.Text = "" Then
            LabelComune.Visible = True
        Else
            LabelComune.Visible = False
        End If
        ' Leaving the town field accepts the displayed match only while both CAP and province are
        ' still empty, so values the user has already typed are not overwritten. Focus is not
        ' moved here.
        If ComuneTrovato.Visible = True And Cap.Text = "" And Provincia.Text = "" Then
            ' The same case rule as in Cap_KeyPress applies: an address with no lower-case letters
            ' gets upper-cased copies.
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
    Private Sub Comune_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comune.TextChanged
        Modificato = True
        If Comune.Text = "" And Not Comune.Focused Then
            LabelComune.Visible = True
        Else
            LabelComune.Visible = False
        End If
    End Sub
    Private Sub LabelProvincia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelProvincia.Click
        LabelProvincia.Visible = False
        Provincia.Focus()
    End Sub
    Private Sub Provincia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Provincia.GotFocus
        LabelProvincia.Visible = False
        If Provincia.Text <> "" Then
            Provincia.SelectAll()
        End If
    End Sub
    Private Sub Provincia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Provincia.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ' From the province, Enter goes to the state field, whose caption label is named
            ' LabelNazione.
            Stato.Focus()
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub Provincia_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Provincia.LostFocus
        If Provincia.Text = "" Then
            LabelProvincia.Visible = True
        Else
            LabelProvincia.Visible = False
        End If
    End Sub
    Private Sub Provincia_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Provincia.TextChanged
        Modificato = True
        If Provincia.Text = "" And Not Provincia.Focused Then
            LabelProvincia.Visible = True
        Else
            LabelProvincia.Visible = False
        End If
    End Sub
    Private Sub LabelNazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelNazione.Click
        LabelNazione.Visible = False
        Stato.Focus()
    End Sub
    Private Sub Stato_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stato.GotFocus
        LabelNazione.Visible = False
        If Stato.Text <> "" Then
            Stato.SelectAll()
        End If
    End Sub
    Private Sub Stato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Stato.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ' PartitaIva is skipped when its Location equals PosizioneNascosta, so it is the
            ' position, not Visible, that marks the field as left out of the chain. Focus then
            ' goes directly to CodiceFiscale.
            If PartitaIva.Location <> PosizioneNascosta Then
                PartitaIva.Focus()
            Else
                CodiceFiscale.Focus()
            End If
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub Stato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stato.LostFocus
        If Stato.Text = "" Then
            LabelNazione.Visible = True
        Else
            LabelNazione.Visible = False
        End If
    End Sub
    Private Sub Stato_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stato.TextChanged
        Modificato = True
        If Stato.Text = "" And Not Stato.Focused Then
            LabelNazione.Visible = True
        Else
            LabelNazione.Visible = False
        End If
    End Sub
    Private Sub LabelPartitaIva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelPartitaIva.Click
        LabelPartitaIva.Visible = False
        PartitaIva.Focus()
    End Sub
    Private Sub PartitaIva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.GotFocus
        ' Entering the field resets any error colour to white, and LostFocus decides the colour
        ' again. So a value whose length is neither 11 nor 13 is white after any visit to the
        ' field.
        PartitaIva.BackColor = Color.White
        LabelPartitaIva.Visible = False
        If PartitaIva.Text <> "" Then
            PartitaIva.SelectAll()
        End If
    End Sub
    Private Sub PartitaIva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PartitaIva.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ' Val gives 0 for text that is blank or doesn't start with a number: Val("abc") and
            ' Val("0") both give 0, while Val("12") gives 12. The search is therefore offered only
            ' when IndiceAnagrafica holds no non-zero number and a VAT number has been typed.
            If Val(IndiceAnagrafica.Text) = 0 And Not (PartitaIva.Text = "") Then
                ' The Boolean result of CercaAnagraficaDa gates the question, and
                ' CaricaDatiAnagrafica is called, with the same key name, only after a Yes. This
                ' search runs only on Enter, not when the field is left some other way.
                If CercaAnagraficaDa("PartitaIva") Then
                    If MsgBox("La partita iva corrisponde ad un'anagrafica esistente, caricarla?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        CaricaDatiAnagrafica("PartitaIva")
                    End If
                End If
            End If
            ' Focus moves to CodiceFiscale whether or not a record was loaded. Its GotFocus
            ' handler may then copy this VAT number into it if the tax code is empty.
            CodiceFiscale.Focus()
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub PartitaIva_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.LostFocus
        If PartitaIva.Text = "" Then
            LabelPartitaIva.Visible = True
        Else
            LabelPartitaIva.Visible = False
        End If
        ' A value of length 11 is checked whole. Any other length except
        ' 13 is not checked, and its back colour is left as it was.
        If Len(PartitaIva.Text) = 11 Then
            If ControllaPIVA(PartitaIva.Text) = False Then
                ' ColorePIvaErrata serves only as a colour source here: its BackColor marks a
                ' value that failed ControllaPIVA.
                PartitaIva.BackColor = ColorePIvaErrata.BackColor
            Else
                PartitaIva.BackColor = Color.White
            End If
        ElseIf Len(PartitaIva.Text) = 13 Then
            ' At length 13 the first two characters are a prefix. They are upper-cased
            ' and only the rest is checked, so "ab" plus the digits becomes "AB" plus the same
            ' digits.
            PartitaIva.Text = UCase(Mid(PartitaIva.Text, 1, 2)) & Mid(PartitaIva.Text, 3, Len(PartitaIva.Text))
            ' Mid from position 3 with length Len returns the rest of the string, which is 13 - 2
            ' = 11 characters. That is the same length that the branch above checks whole.
            If ControllaPIVA(Mid(PartitaIva.Text, 3, Len(PartitaIva.Text))) = False Then
                PartitaIva.BackColor = ColorePIvaErrata.BackColor
            Else
                PartitaIva.BackColor = Color.White
            End If
        End If
    End Sub
    Private Sub PartitaIva_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.TextChanged
        ' Upper-casing the prefix in LostFocus also assigns Text, so it comes through here too.
        Modificato = True
        If PartitaIva.Text = "" And Not PartitaIva.Focused Then
            LabelPartitaIva.Visible = True
        Else
            LabelPartitaIva.Visible = False
        End If
    End Sub
    Private Sub LabelCodiceFiscale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCodiceFiscale.Click
        LabelCodiceFiscale.Visible = False
        CodiceFiscale.Focus()
    End Sub
    Private Sub CodiceFiscale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceFiscale.GotFocus
        LabelCodiceFiscale.Visible = False
        If CodiceFiscale.Text <> "" Then
            CodiceFiscale.SelectAll()
        End If
        ' The tax code is checked on entry only when it is exactly 16 characters long. A failure
        ' turns the field red, and that colour lasts only while the field has focus, because
        ' LostFocus always resets it.
        If Len(CodiceFiscale.Text) = 16 Then
            If ControllaCF(CodiceFiscale.Text) = False Then
                CodiceFiscale.BackColor = Color.Red
            Else
                ' For a private user the field takes RagioneSociale's back colour, otherwise
                ' white; LostFocus applies the same rule.
                If UtentePrivato.Checked = True Then
                    CodiceFiscale.BackColor = RagioneSociale.BackColor
                Else
                    CodiceFiscale.BackColor = Color.White
                End If
            End If
        Else
            If UtentePrivato.Checked = True Then
                CodiceFiscale.BackColor = RagioneSociale.BackColor
            Else
                CodiceFiscale.BackColor = Color.White
            End If
        End If
        ' An empty tax code is pre-filled from the VAT number and the text is selected, so typing
        ' replaces it at once. This happens after the colour check, so the copied value is not
        ' validated here. The assignment raises TextChanged, which marks the form modified.
        If CodiceFiscale.Text = "" Then
            If PartitaIva.Text <> "" Then
                CodiceFiscale.Text = PartitaIva.Text
                CodiceFiscale.SelectAll()
            End If
        End If
    End Sub
    Private Sub CodiceFiscale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceFiscale.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ' CodiceUfficio is left out of the chain by the same PosizioneNascosta test, and in
            ' that case Enter goes straight to PEC.
            If CodiceUfficio.Location <> PosizioneNascosta Then
                CodiceUfficio.Focus()
            Else
                PEC.Focus()
            End If
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub CodiceFiscale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceFiscale.LostFocus
        ' Leaving always drops the red error colour set in GotFocus and goes back to the
        ' private-user or white colour.
        If UtentePrivato.Checked = True Then
            CodiceFiscale.BackColor = RagioneSociale.BackColor
        Else
            CodiceFiscale.BackColor = Color.White
        End If
        If CodiceFiscale.Text = "" Then
            LabelCodiceFiscale.Visible = True
        Else
            LabelCodiceFiscale.Visible = False
        End If
        ' Unlike the VAT search, this one runs in LostFocus, so it runs however the field is left:
        ' by Enter, by Tab or by a click. It uses the same Val test on IndiceAnagrafica.
        If Val(IndiceAnagrafica.Text) = 0 And Not (CodiceFiscale.Text = "") Then
            If CercaAnagraficaDa("CodiceFiscale") Then
                If MsgBox("Il codice fiscale corrisponde ad un'anagrafica esistente, caricarla?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    CaricaDatiAnagrafica("CodiceFiscale")
                End If
            End If
        End If
    End Sub
    Private Sub CodiceFiscale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceFiscale.TextChanged
        Modificato = True
        If CodiceFiscale.Text = "" And Not CodiceFiscale.Focused Then
            LabelCodiceFiscale.Visible = True
        Else
            LabelCodiceFiscale.Visible = False
        End If
    End Sub
    Private Sub LabelCodiceUfficio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCodiceUfficio.Click
        LabelCodiceUfficio.Visible = False
        CodiceUfficio.Focus()
    End Sub
    Private Sub CodiceUfficio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceUfficio.GotFocus
        LabelCodiceUfficio.Visible = False
        If CodiceUfficio.Text <> "" Then
            CodiceUfficio.SelectAll()
        End If
    End Sub
    Private Sub CodiceUfficio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceUfficio.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ' The office code is followed by PEC, and PEC by Altro, which is the last field of the
            ' first group.
            PEC.Focus()
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub CodiceUfficio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceUfficio.LostFocus
        If CodiceUfficio.Text = "" Then
            LabelCodiceUfficio.Visible = True
        Else
            LabelCodiceUfficio.Visible = False
        End If
    End Sub
    Private Sub CodiceUfficio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceUfficio.TextChanged
        Modificato = True
        If CodiceUfficio.Text = "" And Not CodiceUfficio.Focused Then
            LabelCodiceUfficio.Visible = True
        Else
            LabelCodiceUfficio.Visible = False
        End If
    End Sub
    Private Sub LabelPEC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelPEC.Click
        LabelPEC.Visible = False
        PEC.Focus()
    End Sub
    Private Sub PEC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PEC.GotFocus
        LabelPEC.Visible = False
        If PEC.Text <> "" Then
            PEC.SelectAll()
        End If
    End Sub
    Private Sub PEC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PEC.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            Altro.Focus()
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub PEC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PEC.LostFocus
        If PEC.Text = "" Then
            LabelPEC.Visible = True
        Else
            LabelPEC.Visible = False
        End If
    End Sub
    Private Sub PEC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PEC.TextChanged
        Modificato = True
        If PEC.Text = "" And Not PEC.Focused Then
            LabelPEC.Visible = True
        Else
            LabelPEC.Visible = False
        End If
    End Sub
    Private Sub LabelCampoAltro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampoAltro.Click
        LabelCampoAltro.Visible = False
        Altro.Focus()
    End Sub
    Private Sub Altro_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Altro.GotFocus
        LabelCampoAltro.Visible = False
        If Altro.Text <> "" Then
            Altro.SelectAll()
        End If
    End Sub
    Private Sub Altro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Altro.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        ' Altro ends the first chain: Enter is suppressed as in the other fields, but no focus
        ' change follows.
        e.Handled = (conv = 13)
    End Sub
    Private Sub Altro_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Altro.LostFocus
        If Altro.Text = "" Then
            LabelCampoAltro.Visible = True
        Else
            LabelCampoAltro.Visible = False
        End If
    End Sub
    Private Sub Altro_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Altro.TextChanged
        Modificato = True
        If Altro.Text = "" And Not Altro.Focused Then
            LabelCampoAltro.Visible = True
        Else
            LabelCampoAltro.Visible = False
        End If
    End Sub

    Private Sub LabelRagioneSocialeDestinazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelRagioneSocialeDestinazione.Click
        LabelRagioneSocialeDestinazione.Visible = False
        ' The delivery labels follow the same pattern, with each click hiding the label and
        ' focusing the field that matches it.
        RagioneSocialeDestinazione.Focus()
    End Sub
    Private Sub RagioneSocialeDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSocialeDestinazione.GotFocus
        LabelRagioneSocialeDestinazione.Visible = False
        If RagioneSocialeDestinazione.Text <> "" Then
            RagioneSocialeDestinazione.SelectAll()
        End If
    End Sub
    Private Sub RagioneSocialeDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSocialeDestinazione.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ' The delivery fields form a second chain: company name, address, CAP, town, province,
            ' state, and then TelefonoDestinazione.
            IndirizzoDestinazione.Focus()
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub RagioneSocialeDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSocialeDestinazione.LostFocus
        If RagioneSocialeDestinazione.Text = "" Then
            LabelRagioneSocialeDestinazione.Visible = True
        Else
            LabelRagioneSocialeDestinazione.Visible = False
        End If
    End Sub
    Private Sub RagioneSocialeDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSocialeDestinazione.TextChanged
        Modificato = True
        If RagioneSocialeDestinazione.Text = "" And Not RagioneSocialeDestinazione.Focused Then
            LabelRagioneSocialeDestinazione.Visible = True
        Else
            LabelRagioneSocialeDestinazione.Visible = False
        End If
    End Sub
    Private Sub LabelIndirizzoDestinazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelIndirizzoDestinazione.Click
        LabelIndirizzoDestinazione.Visible = False
        IndirizzoDestinazione.Focus()
    End Sub
    Private Sub IndirizzoDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndirizzoDestinazione.GotFocus
        LabelIndirizzoDestinazione.Visible = False
        If IndirizzoDestinazione.Text <> "" Then
            IndirizzoDestinazione.SelectAll()
        End If
    End Sub
    Private Sub IndirizzoDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IndirizzoDestinazione.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            CapDestinazione.Focus()
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub IndirizzoDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndirizzoDestinazione.LostFocus
        If IndirizzoDestinazione.Text = "" Then
            LabelIndirizzoDestinazione.Visible = True
        Else
            LabelIndirizzoDestinazione.Visible = False
        End If
    End Sub
    Private Sub IndirizzoDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndirizzoDestinazione.TextChanged
        Modificato = True
        If IndirizzoDestinazione.Text = "" And Not IndirizzoDestinazione.Focused Then
            LabelIndirizzoDestinazione.Visible = True
        Else
            LabelIndirizzoDestinazione.Visible = False
        End If
    End Sub
    Private Sub LabelCapDestinazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCapDestinazione.Click
        LabelCapDestinazione.Visible = False
        CapDestinazione.Focus()
    End Sub
    Private Sub CapDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CapDestinazione.GotFocus
        LabelCapDestinazione.Visible = False
        If CapDestinazione.Text <> "" Then
            CapDestinazione.SelectAll()
        End If
    End Sub
    Private Sub CapDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CapDestinazione.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ' This is the same flow as Cap_KeyPress, but it works through its own lookup controls,
            ' ComuneTrovato2, CapTrovato2 and ProvinciaTrovata2, and closes them with
            ' ChiudiCampiRiceraComuni2.
            If ComuneTrovato2.Visible = True Then
                ' Here the letter case follows IndirizzoDestinazione, not the main address.
                If IndirizzoDestinazione.Text = UCase(IndirizzoDestinazione.Text) Then
                    CapDestinazione.Text = UCase(CapTrovato2.Text)
                    ComuneDestinazione.Text = UCase(ComuneTrovato2.Text)
                    ProvinciaDestinazione.Text = UCase(ProvinciaTrovata2.Text)
                Else
                    CapDestinazione.Text = CapTrovato2.Text
                    ComuneDestinazione.Text = ComuneTrovato2.Text
                    ProvinciaDestinazione.Text = ProvinciaTrovata2.Text
                End If
                ChiudiCampiRiceraComuni2()
                ' After accepting a match, focus skips the delivery town and province and goes to
                ' StatoDestinazione.
                StatoDestinazione.Focus()
            Else
                ComuneDestinazione.Focus()
            End If
        End If
        ' The Esc key (27) dismisses the delivery lookup without copying.
        If KeyAscii = 27 Then
            ChiudiCampiRiceraComuni2()
            ComuneDestinazione.Focus()
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub CapDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CapDestinazione.LostFocus
        If CapDestinazione.Text = "" Then
            LabelCapDestinazione.Visible = True
        Else
            LabelCapDestinazione.Visible = False
        End If
        ' As with the main CAP, leaving this field without Enter closes the second lookup whenever
        ' CapTrovato2 is visible.
        If CapTrovato2.Visible = True Then
            ChiudiCampiRiceraComuni2()
        End If
    End Sub
    Private Sub CapDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CapDestinazione.TextChanged
        Modificato = True
        If CapDestinazione.Text = "" And Not CapDestinazione.Focused Then
            LabelCapDestinazione.Visible = True
        Else
            LabelCapDestinazione.Visible = False
        End If
    End Sub
    Private Sub LabelComuneDestinazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelComuneDestinazione.Click
        LabelComuneDestinazione.Visible = False
        ComuneDestinazione.Focus()
    End Sub
    Private Sub ComuneDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComuneDestinazione.GotFocus
        LabelComuneDestinazione.Visible = False
        If ComuneDestinazione.Text <> "" Then
            ComuneDestinazione.SelectAll()
        End If
    End Sub
    Private Sub ComuneDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComuneDestinazione.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ProvinciaDestinazione.Focus()
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub ComuneDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComuneDestinazione.LostFocus
        If ComuneDestinazione.Text = "" Then
            LabelComuneDestinazione.Visible = True
        Else
            LabelComuneDestinazione.Visible = False
        End If
        ' A delivery match is taken on leaving the town field only while the delivery CAP and
        ' province are both still empty.
        If ComuneTrovato2.Visible = True And CapDestinazione.Text = "" And ProvinciaDestinazione.Text = "" Then
            If IndirizzoDestinazione.Text = UCase(IndirizzoDestinazione.Text) Then
                CapDestinazione.Text = UCase(CapTrovato2.Text)
                ComuneDestinazione.Text = UCase(ComuneTrovato2.Text)
                ProvinciaDestinazione.Text = UCase(ProvinciaTrovata2.Text)
            Else
                CapDestinazione.Text = CapTrovato2.Text
                ComuneDestinazione.Text = ComuneTrovato2.Text
                ProvinciaDestinazione.Text = ProvinciaTrovata2.Text
            End If
            ChiudiCampiRiceraComuni2()
        End If
    End Sub
    Private Sub ComuneDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComuneDestinazione.TextChanged
        Modificato = True
        If ComuneDestinazione.Text = "" And Not ComuneDestinazione.Focused Then
            LabelComuneDestinazione.Visible = True
        Else
            LabelComuneDestinazione.Visible = False
        End If
    End Sub
    Private Sub LabelProvinciaDestinazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelProvinciaDestinazione.Click
        LabelProvinciaDestinazione.Visible = False
        ProvinciaDestinazione.Focus()
    End Sub
    Private Sub ProvinciaDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProvinciaDestinazione.GotFocus
        LabelProvinciaDestinazione.Visible = False
        If ProvinciaDestinazione.Text <> "" Then
            ProvinciaDestinazione.SelectAll()
        End If
    End Sub
    Private Sub ProvinciaDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ProvinciaDestinazione.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ' The delivery province leads to the delivery state.
            StatoDestinazione.Focus()
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
    Private Sub ProvinciaDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProvinciaDestinazione.LostFocus
        If ProvinciaDestinazione.Text = "" Then
            LabelProvinciaDestinazione.Visible = True
        Else
            LabelProvinciaDestinazione.Visible = False
        End If
    End Sub
    Private Sub ProvinciaDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProvinciaDestinazione.TextChanged
        Modificato = True
        If ProvinciaDestinazione.Text = "" And Not ProvinciaDestinazione.Focused Then
            LabelProvinciaDestinazione.Visible = True
        Else
            LabelProvinciaDestinazione.Visible = False
        End If
    End Sub
    Private Sub LabelStatoDestinazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelStatoDestinazione.Click
        LabelStatoDestinazione.Visible = False
        StatoDestinazione.Focus()
    End Sub
    Private Sub StatoDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatoDestinazione.GotFocus
        LabelStatoDestinazione.Visible = False
        If StatoDestinazione.Text <> "" Then
            StatoDestinazione.SelectAll()
        End If
    End Sub
    Private Sub StatoDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles StatoDestinazione.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ' Enter in the delivery state leaves this set of fields for TelefonoDestinazione.
            TelefonoDestinazione.Focus()
        End If
        Dim conv As Int32
        conv = Convert.ToInt32(e.KeyChar)
        e.Handled = (conv = 13)
    End Sub
End Class
