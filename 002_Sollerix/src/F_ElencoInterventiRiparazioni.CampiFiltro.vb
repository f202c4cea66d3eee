' Manages the filter text boxes of a repairs list form, each paired with a label that sits over
' its box as a placeholder while the box is empty. Clicking a label or focusing its box hides the
' label and selects any text already there. Leaving an empty box, or emptying it while it is
' unfocused, shows the label again; the Focused test in each TextChanged handler keeps the label
' hidden while the user is still typing. Date boxes are run through ConvertiInData when they lose
' focus and blanked when IsDateCris rejects the result, and the two intervention dates can also be
' filled from the F_Calendario dialog through the shared g_DataSelezionata value. Reset buttons,
' key releases in the article and destination boxes, and a change of Incaricato all end by calling
' AggiornaGriglia, so it runs after the filter values have changed.
Partial Public Class F_ElencoInterventiRiparazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The label is set from the text as typed, before conversion. If conversion or validation then
    ''' changes the text, TextChanged fires and the label rule is applied again to the new value.
    ''' </summary>
    Private Sub Al_LostFocus(sender As Object, e As System.EventArgs) Handles Al.LostFocus
        If Al.Text = "" Then
            LabelAlDocumento.Visible = True
        Else
            LabelAlDocumento.Visible = False
        End If

        'Traduco la data
        Al.Text = ConvertiInData(Al.Text)

        ' Anything IsDateCris does not accept is cleared, so a bad date never stays behind as a
        ' filter value.
        If IsDateCris(Al.Text) = False Then
            Al.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' This is the rule every TextChanged handler in this class follows: the label shows only when
    ''' the box is empty and not focused. For example, with the cursor in Al, deleting the last
    ''' character leaves Text = "" but Focused = True, so the label stays hidden. When ResetDate
    ''' clears Al while focus is on the button, Text = "" and Focused = False, so the label
    ''' reappears.
    ''' </summary>
    Private Sub Al_TextChanged(sender As Object, e As System.EventArgs) Handles Al.TextChanged
        If Al.Text = "" And Not Al.Focused Then
            LabelAlDocumento.Visible = True
        Else
            LabelAlDocumento.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The placeholder is hidden at once and focus moves into CodiceAnagrafica, so the label cannot
    ''' sit over the text being typed. GotFocus hides it as well, which covers focus that arrives by
    ''' Tab instead of by a click.
    ''' </summary>
    Private Sub LabelCodice_Click(sender As Object, e As System.EventArgs) Handles LabelCodice.Click
        LabelCodice.Visible = False
        CodiceAnagrafica.Focus()
    End Sub

    ''' <summary>
    ''' Existing text is selected on entry, so the first keystroke replaces the old filter value
    ''' instead of adding to it. An empty box has nothing to select.
    ''' </summary>
    Private Sub CodiceAnagrafica_GotFocus(sender As Object, e As System.EventArgs) Handles CodiceAnagrafica.GotFocus
        LabelCodice.Visible = False
        If CodiceAnagrafica.Text <> "" Then
            CodiceAnagrafica.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' On leaving, only emptiness decides the label: a box that still holds a filter value keeps
    ''' its text visible.
    ''' </summary>
    Private Sub CodiceAnagrafica_LostFocus(sender As Object, e As System.EventArgs) Handles CodiceAnagrafica.LostFocus
        If CodiceAnagrafica.Text = "" Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' When code clears the box while another control has focus, this is the handler that brings
    ''' the label back.
    ''' </summary>
    Private Sub CodiceAnagrafica_TextChanged(sender As Object, e As System.EventArgs) Handles CodiceAnagrafica.TextChanged
        If CodiceAnagrafica.Text = "" And Not CodiceAnagrafica.Focused Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The company name filter uses the same label/box pairing as CodiceAnagrafica, and so do the
    ''' tax fields below.
    ''' </summary>
    Private Sub LabelRagioneSociale_Click(sender As Object, e As System.EventArgs) Handles LabelRagioneSociale.Click
        LabelRagioneSociale.Visible = False
        RagioneSociale.Focus()
    End Sub

    Private Sub RagioneSociale_GotFocus(sender As Object, e As System.EventArgs) Handles RagioneSociale.GotFocus
        LabelRagioneSociale.Visible = False
        If RagioneSociale.Text <> "" Then
            RagioneSociale.SelectAll()
        End If
    End Sub

    Private Sub RagioneSociale_LostFocus(sender As Object, e As System.EventArgs) Handles RagioneSociale.LostFocus
        If RagioneSociale.Text = "" Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If
    End Sub

    Private Sub RagioneSociale_TextChanged(sender As Object, e As System.EventArgs) Handles RagioneSociale.TextChanged
        If RagioneSociale.Text = "" And Not RagioneSociale.Focused Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The VAT number filter follows the same pattern: clicking the label hides it and hands focus
    ''' to the box.
    ''' </summary>
    Private Sub LabelPartitaIva_Click(sender As Object, e As System.EventArgs) Handles LabelPartitaIva.Click
        LabelPartitaIva.Visible = False
        PartitaIva.Focus()
    End Sub

    Private Sub PartitaIva_GotFocus(sender As Object, e As System.EventArgs) Handles PartitaIva.GotFocus
        LabelPartitaIva.Visible = False
        If PartitaIva.Text <> "" Then
            PartitaIva.SelectAll()
        End If
    End Sub

    Private Sub PartitaIva_LostFocus(sender As Object, e As System.EventArgs) Handles PartitaIva.LostFocus
        If PartitaIva.Text = "" Then
            LabelPartitaIva.Visible = True
        Else
            LabelPartitaIva.Visible = False
        End If
    End Sub

    Private Sub PartitaIva_TextChanged(sender As Object, e As System.EventArgs) Handles PartitaIva.TextChanged
        If PartitaIva.Text = "" And Not PartitaIva.Focused Then
            LabelPartitaIva.Visible = True
        Else
            LabelPartitaIva.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The fiscal code filter has the same four handlers, and PulisciCampiRagioneSociale clears it
    ''' together with the other customer fields.
    ''' </summary>
    Private Sub LabelCodiceFiscale_Click(sender As Object, e As System.EventArgs) Handles LabelCodiceFiscale.Click
        LabelCodiceFiscale.Visible = False
        CodiceFiscale.Focus()
    End Sub

    Private Sub CodiceFiscale_GotFocus(sender As Object, e As System.EventArgs) Handles CodiceFiscale.GotFocus
        LabelCodiceFiscale.Visible = False
        If CodiceFiscale.Text <> "" Then
            CodiceFiscale.SelectAll()
        End If
    End Sub

    Private Sub CodiceFiscale_LostFocus(sender As Object, e As System.EventArgs) Handles CodiceFiscale.LostFocus
        If CodiceFiscale.Text = "" Then
            LabelCodiceFiscale.Visible = True
        Else
            LabelCodiceFiscale.Visible = False
        End If
    End Sub

    Private Sub CodiceFiscale_TextChanged(sender As Object, e As System.EventArgs) Handles CodiceFiscale.TextChanged
        If CodiceFiscale.Text = "" And Not CodiceFiscale.Focused Then
            LabelCodiceFiscale.Visible = True
        Else
            LabelCodiceFiscale.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' The destination block starts here. Each of its boxes also has a KeyUp handler further down,
    ''' and ResetDestinazione_Click clears all of them together.
    ''' </summary>
    Private Sub LabelCodiceDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelCodiceDestinazione.Click
        LabelCodiceDestinazione.Visible = False
        CodiceDestinazione.Focus()
    End Sub

    Private Sub CodiceDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles CodiceDestinazione.GotFocus
        LabelCodiceDestinazione.Visible = False
        If CodiceDestinazione.Text <> "" Then
            CodiceDestinazione.SelectAll()
        End If
    End Sub

    Private Sub CodiceDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles CodiceDestinazione.LostFocus
        If CodiceDestinazione.Text = "" Then
            LabelCodiceDestinazione.Visible = True
        Else
            LabelCodiceDestinazione.Visible = False
        End If
    End Sub

    Private Sub CodiceDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles CodiceDestinazione.TextChanged
        If CodiceDestinazione.Text = "" And Not CodiceDestinazione.Focused Then
            LabelCodiceDestinazione.Visible = True
        Else
            LabelCodiceDestinazione.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' LabelDestinazione covers RagioneSocialeDestinazione, not CodiceDestinazione, so the box it
    ''' focuses is named differently from the label.
    ''' </summary>
    Private Sub LabelDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelDestinazione.Click
        LabelDestinazione.Visible = False
        RagioneSocialeDestinazione.Focus()
    End Sub

    Private Sub RagioneSocialeDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles RagioneSocialeDestinazione.GotFocus
        LabelDestinazione.Visible = False
        If RagioneSocialeDestinazione.Text <> "" Then
            RagioneSocialeDestinazione.SelectAll()
        End If
    End Sub

    Private Sub RagioneSocialeDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles RagioneSocialeDestinazione.LostFocus
        If RagioneSocialeDestinazione.Text = "" Then
            LabelDestinazione.Visible = True
        Else
            LabelDestinazione.Visible = False
        End If
    End Sub

    Private Sub RagioneSocialeDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles RagioneSocialeDestinazione.TextChanged
        If RagioneSocialeDestinazione.Text = "" And Not RagioneSocialeDestinazione.Focused Then
            LabelDestinazione.Visible = True
        Else
            LabelDestinazione.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The address filter uses its own label. Its KeyUp handler calls AggiornaGriglia on each key
    ''' release, like the other destination boxes.
    ''' </summary>
    Private Sub LabelIndirizzoDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelIndirizzoDestinazione.Click
        LabelIndirizzoDestinazione.Visible = False
        IndirizzoDestinazione.Focus()
    End Sub

    Private Sub IndirizzoDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles IndirizzoDestinazione.GotFocus
        LabelIndirizzoDestinazione.Visible = False
        If IndirizzoDestinazione.Text <> "" Then
            IndirizzoDestinazione.SelectAll()
        End If
    End Sub

    Private Sub IndirizzoDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles IndirizzoDestinazione.LostFocus
        If IndirizzoDestinazione.Text = "" Then
            LabelIndirizzoDestinazione.Visible = True
        Else
            LabelIndirizzoDestinazione.Visible = False
        End If
    End Sub

    Private Sub IndirizzoDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles IndirizzoDestinazione.TextChanged
        If IndirizzoDestinazione.Text = "" And Not IndirizzoDestinazione.Focused Then
            LabelIndirizzoDestinazione.Visible = True
        Else
            LabelIndirizzoDestinazione.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The postcode filter has the same pairing; its text is passed to nothing here except the
    ''' placeholder checks.
    ''' </summary>
    Private Sub LabelCapDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelCapDestinazione.Click
        LabelCapDestinazione.Visible = False
        CapDestinazione.Focus()
    End Sub

    Private Sub CapDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles CapDestinazione.GotFocus
        LabelCapDestinazione.Visible = False
        If CapDestinazione.Text <> "" Then
            CapDestinazione.SelectAll()
        End If
    End Sub

    Private Sub CapDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles CapDestinazione.LostFocus
        If CapDestinazione.Text = "" Then
            LabelCapDestinazione.Visible = True
        Else
            LabelCapDestinazione.Visible = False
        End If
    End Sub

    Private Sub CapDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles CapDestinazione.TextChanged
        If CapDestinazione.Text = "" And Not CapDestinazione.Focused Then
            LabelCapDestinazione.Visible = True
        Else
            LabelCapDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelComuneDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelComuneDestinazione.Click
        LabelComuneDestinazione.Visible = False
        ComuneDestinazione.Focus()
    End Sub

    Private Sub ComuneDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles ComuneDestinazione.GotFocus
        LabelComuneDestinazione.Visible = False
        If ComuneDestinazione.Text <> "" Then
            ComuneDestinazione.SelectAll()
        End If
    End Sub

    Private Sub ComuneDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles ComuneDestinazione.LostFocus
        If ComuneDestinazione.Text = "" Then
            LabelComuneDestinazione.Visible = True
        Else
            LabelComuneDestinazione.Visible = False
        End If
    End Sub

    Private Sub ComuneDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles ComuneDestinazione.TextChanged
        If ComuneDestinazione.Text = "" And Not ComuneDestinazione.Focused Then
            LabelComuneDestinazione.Visible = True
        Else
            LabelComuneDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelProvinciaDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelProvinciaDestinazione.Click
        LabelProvinciaDestinazione.Visible = False
        ProvinciaDestinazione.Focus()
    End Sub

    Private Sub ProvinciaDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles ProvinciaDestinazione.GotFocus
        LabelProvinciaDestinazione.Visible = False
        If ProvinciaDestinazione.Text <> "" Then
            ProvinciaDestinazione.SelectAll()
        End If
    End Sub

    Private Sub ProvinciaDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles ProvinciaDestinazione.LostFocus
        If ProvinciaDestinazione.Text = "" Then
            LabelProvinciaDestinazione.Visible = True
        Else
            LabelProvinciaDestinazione.Visible = False
        End If
    End Sub

    Private Sub ProvinciaDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles ProvinciaDestinazione.TextChanged
        If ProvinciaDestinazione.Text = "" And Not ProvinciaDestinazione.Focused Then
            LabelProvinciaDestinazione.Visible = True
        Else
            LabelProvinciaDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelStatoDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelStatoDestinazione.Click
        LabelStatoDestinazione.Visible = False
        StatoDestinazione.Focus()
    End Sub

    Private Sub StatoDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles StatoDestinazione.GotFocus
        LabelStatoDestinazione.Visible = False
        If StatoDestinazione.Text <> "" Then
            StatoDestinazione.SelectAll()
        End If
    End Sub

    Private Sub StatoDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles StatoDestinazione.LostFocus
        If StatoDestinazione.Text = "" Then
            LabelStatoDestinazione.Visible = True
        Else
            LabelStatoDestinazione.Visible = False
        End If
    End Sub

    Private Sub StatoDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles StatoDestinazione.TextChanged
        If StatoDestinazione.Text = "" And Not StatoDestinazione.Focused Then
            LabelStatoDestinazione.Visible = True
        Else
            LabelStatoDestinazione.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The article filters start here. Unlike the customer fields, these boxes call AggiornaGriglia
    ''' from KeyUp, so results follow each keystroke.
    ''' </summary>
    Private Sub LabelCodiceArticolo_Click(sender As Object, e As System.EventArgs) Handles LabelCodiceArticolo.Click
        LabelCodiceArticolo.Visible = False
        CodiceArticolo.Focus()
    End Sub

    Private Sub CodiceArticolo_GotFocus(sender As Object, e As System.EventArgs) Handles CodiceArticolo.GotFocus
        LabelCodiceArticolo.Visible = False
        If CodiceArticolo.Text <> "" Then
            CodiceArticolo.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' KeyUp fires on every key release, including arrows and Shift, so AggiornaGriglia runs even
    ''' when the text did not change. Typing "ABC" calls it three times.
    ''' </summary>
    Private Sub CodiceArticolo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CodiceArticolo.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub CodiceArticolo_LostFocus(sender As Object, e As System.EventArgs) Handles CodiceArticolo.LostFocus
        If CodiceArticolo.Text = "" Then
            LabelCodiceArticolo.Visible = True
        Else
            LabelCodiceArticolo.Visible = False
        End If
    End Sub

    Private Sub CodiceArticolo_TextChanged(sender As Object, e As System.EventArgs) Handles CodiceArticolo.TextChanged
        If CodiceArticolo.Text = "" And Not CodiceArticolo.Focused Then
            LabelCodiceArticolo.Visible = True
        Else
            LabelCodiceArticolo.Visible = False
        End If
    End Sub

    Private Sub LabelDescrizioneArticolo_Click(sender As Object, e As System.EventArgs) Handles LabelDescrizioneArticolo.Click
        LabelDescrizioneArticolo.Visible = False
        DescrizioneArticolo.Focus()
    End Sub

    Private Sub DescrizioneArticolo_GotFocus(sender As Object, e As System.EventArgs) Handles DescrizioneArticolo.GotFocus
        LabelDescrizioneArticolo.Visible = False
        If DescrizioneArticolo.Text <> "" Then
            DescrizioneArticolo.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' The description filter also calls AggiornaGriglia on each key release, with the same per-key
    ''' cost as CodiceArticolo.
    ''' </summary>
    Private Sub DescrizioneArticolo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DescrizioneArticolo.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub DescrizioneArticolo_LostFocus(sender As Object, e As System.EventArgs) Handles DescrizioneArticolo.LostFocus
        If DescrizioneArticolo.Text = "" Then
            LabelDescrizioneArticolo.Visible = True
        Else
            LabelDescrizioneArticolo.Visible = False
        End If
    End Sub

    Private Sub DescrizioneArticolo_TextChanged(sender As Object, e As System.EventArgs) Handles DescrizioneArticolo.TextChanged
        If DescrizioneArticolo.Text = "" And Not DescrizioneArticolo.Focused Then
            LabelDescrizioneArticolo.Visible = True
        Else
            LabelDescrizioneArticolo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The telephone filter is the last of the destination boxes handled through a label.
    ''' </summary>
    Private Sub LabelTelefonoDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelTelefonoDestinazione.Click
        LabelTelefonoDestinazione.Visible = False
        TelefonoDestinazione.Focus()
    End Sub

    Private Sub TelefonoDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles TelefonoDestinazione.GotFocus
        LabelTelefonoDestinazione.Visible = False
        If TelefonoDestinazione.Text <> "" Then
            TelefonoDestinazione.SelectAll()
        End If
    End Sub

    Private Sub TelefonoDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles TelefonoDestinazione.LostFocus
        If TelefonoDestinazione.Text = "" Then
            LabelTelefonoDestinazione.Visible = True
        Else
            LabelTelefonoDestinazione.Visible = False
        End If
    End Sub

    Private Sub TelefonoDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles TelefonoDestinazione.TextChanged
        If TelefonoDestinazione.Text = "" And Not TelefonoDestinazione.Focused Then
            LabelTelefonoDestinazione.Visible = True
        Else
            LabelTelefonoDestinazione.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Public so it can be called outside these handlers. It does not call AggiornaGriglia, so a
    ''' caller that wants the result shown must call it afterwards, as ResetRagioneSociale_Click
    ''' does. IndiceAnagrafica is cleared along with the visible fields, so it cannot keep a value
    ''' from an earlier selection.
    ''' </summary>
    Public Sub PulisciCampiRagioneSociale()
        IndiceAnagrafica.Text = ""
        CodiceAnagrafica.Text = ""
        RagioneSociale.Text = ""
        PartitaIva.Text = ""
        CodiceFiscale.Text = ""
    End Sub

    ''' <summary>
    ''' Clears the document date range and number without calling AggiornaGriglia. Each assignment
    ''' raises TextChanged, which shows again the placeholder of any box that is not focused.
    ''' </summary>
    Public Sub PulisciCampiDate()

        Dal.Text = ""
        Al.Text = ""
        NumeroDocumento.Text = ""
    End Sub

    ''' <summary>
    ''' The fields are cleared first and AggiornaGriglia runs second, so it sees the emptied
    ''' customer filters.
    ''' </summary>
    Private Sub ResetRagioneSociale_Click(sender As Object, e As System.EventArgs) Handles ResetRagioneSociale.Click
        PulisciCampiRagioneSociale()
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Every destination box is emptied before the single AggiornaGriglia call, so it runs once
    ''' instead of once per field.
    ''' </summary>
    Private Sub ResetDestinazione_Click(sender As Object, e As System.EventArgs) Handles ResetDestinazione.Click
        CodiceDestinazione.Text = ""
        RagioneSocialeDestinazione.Text = ""
        IndirizzoDestinazione.Text = ""
        CapDestinazione.Text = ""
        ComuneDestinazione.Text = ""
        ProvinciaDestinazione.Text = ""
        StatoDestinazione.Text = ""
        TelefonoDestinazione.Text = ""
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' PulisciCampiDate leaves the intervention dates untouched; they have their own reset button,
    ''' ResetDateIntervento.
    ''' </summary>
    Private Sub ResetDate_Click(sender As Object, e As System.EventArgs) Handles ResetDate.Click
        PulisciCampiDate()
        NumeroDocumento.Text = ""
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' This handler and the seven after it give every destination box the same per-keystroke
    ''' refresh.
    ''' </summary>
    Private Sub CodiceDestinazione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CodiceDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub RagioneSocialeDestinazione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RagioneSocialeDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub IndirizzoDestinazione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles IndirizzoDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub CapDestinazione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CapDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub ComuneDestinazione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComuneDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub ProvinciaDestinazione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ProvinciaDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub StatoDestinazione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles StatoDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub TelefonoDestinazione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TelefonoDestinazione.KeyUp
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Clears both article filters, then calls AggiornaGriglia once.
    ''' </summary>
    Private Sub ResetCorpoDocumento_Click(sender As Object, e As System.EventArgs) Handles ResetCorpoDocumento.Click
        CodiceArticolo.Text = ""
        DescrizioneArticolo.Text = ""
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Choosing a different Incaricato takes effect at once; this is the only shown filter driven
    ''' by a list instead of a text box.
    ''' </summary>
    Private Sub Incaricato_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Incaricato.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Both intervention bounds are cleared before AggiornaGriglia is called once.
    ''' </summary>
    Private Sub ResetDateIntervento_Click(sender As Object, e As System.EventArgs) Handles ResetDateIntervento.Click
        DalIntervento.Text = ""
        AlIntervento.Text = ""
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' The label opens the calendar instead of simply focusing the box. On Error Resume Next makes
    ''' any failing step be skipped, and execution continues with the next statement.
    ''' </summary>
    Private Sub LabelDalIntervento_Click(sender As Object, e As System.EventArgs) Handles LabelDalIntervento.Click
        On Error Resume Next
        ' The current text is placed in g_DataSelezionata before the dialog opens, and that same
        ' variable is read back once the dialog closes.
        g_DataSelezionata = DalIntervento.Text

        ' ShowDialog is modal, so the lines below run only after F_Calendario has closed.
        F_Calendario.ShowDialog()

        ' An empty g_DataSelezionata after the dialog leaves the existing date in place.
        If g_DataSelezionata <> "" Then
            DalIntervento.Text = g_DataSelezionata
        End If
        ' AggiornaGriglia runs whether or not the date changed. Focus then returns to the box,
        ' whose GotFocus handler hides the label and selects the date.
        AggiornaGriglia()
        DalIntervento.Focus()

        ' Turns off the Resume Next handling set at the start, so errors later in the method are
        ' raised normally.
        On Error GoTo 0
    End Sub

    Private Sub DalIntervento_GotFocus(sender As Object, e As System.EventArgs) Handles DalIntervento.GotFocus
        LabelDalIntervento.Visible = False
        If DalIntervento.Text <> "" Then
            DalIntervento.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Al_LostFocus: the label is set from the raw text, the text is replaced by
    ''' ConvertiInData's result, and the box is emptied if IsDateCris refuses it.
    ''' </summary>
    Private Sub DalIntervento_LostFocus(sender As Object, e As System.EventArgs) Handles DalIntervento.LostFocus
        If DalIntervento.Text = "" Then
            LabelDalIntervento.Visible = True
        Else
            LabelDalIntervento.Visible = False
        End If

        'Traduco la data
        DalIntervento.Text = ConvertiInData(DalIntervento.Text)

        ' A value IsDateCris rejects is cleared here, so that value is never left in the box as a
        ' start date.
        If IsDateCris(DalIntervento.Text) = False Then
            DalIntervento.Text = ""
        End If
    End Sub

    Private Sub DalIntervento_TextChanged(sender As Object, e As System.EventArgs) Handles DalIntervento.TextChanged
        If DalIntervento.Text = "" And Not DalIntervento.Focused Then
            LabelDalIntervento.Visible = True
        Else
            LabelDalIntervento.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of LabelDalIntervento_Click for the end date, with the same Resume Next scope and the
    ''' same round trip through g_DataSelezionata.
    ''' </summary>
    Private Sub LabelAlIntervento_Click(sender As Object, e As System.EventArgs) Handles LabelAlIntervento.Click
        On Error Resume Next
        g_DataSelezionata = AlIntervento.Text

        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then
            AlIntervento.Text = g_DataSelezionata
        End If
        AggiornaGriglia()
        AlIntervento.Focus()

        On Error GoTo 0
    End Sub

    Private Sub AlIntervento_GotFocus(sender As Object, e As System.EventArgs) Handles AlIntervento.GotFocus
        LabelAlIntervento.Visible = False
        If AlIntervento.Text <> "" Then
            AlIntervento.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' End-date counterpart of DalIntervento_LostFocus. Note that AggiornaGriglia is not called
    ''' here after conversion or clearing.
    ''' </summary>
    Private Sub AlIntervento_LostFocus(sender As Object, e As System.EventArgs) Handles AlIntervento.LostFocus
        If AlIntervento.Text = "" Then
            LabelAlIntervento.Visible = True
        Else
            LabelAlIntervento.Visible = False
        End If

        'Traduco la data
        AlIntervento.Text = ConvertiInData(AlIntervento.Text)

        ' A value IsDateCris rejects is blanked, which raises TextChanged and brings the label
        ' back once focus has left.
        If IsDateCris(AlIntervento.Text) = False Then
            AlIntervento.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The same empty-and-unfocused rule as the other boxes; here it also covers a date cleared by
    ''' validation or by ResetDateIntervento.
    ''' </summary>
    Private Sub AlIntervento_TextChanged(sender As Object, e As System.EventArgs) Handles AlIntervento.TextChanged
        If AlIntervento.Text = "" And Not AlIntervento.Focused Then
            LabelAlIntervento.Visible = True
        Else
            LabelAlIntervento.Visible = False
        End If
    End Sub

End Class
