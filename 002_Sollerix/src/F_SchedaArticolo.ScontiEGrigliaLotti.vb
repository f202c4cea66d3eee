' Runs the item card's input events: discount boxes turn a dot into a comma and swallow Enter, and
' price and discount boxes show a grey hint while empty and unfocused, tidy their text on leaving
' and set Modificato on each change. EtichettaDi and Menu_EnabledChanged pair controls through
' parallel arrays, so entry i of one array belongs with entry i of the other. The lots grid shares
' the NoGrigliaClick flag between Click and MouseDown, so only a real mouse click loads a lot into
' the fields. CancellaLotto deletes the selected lot by the index kept in IndiceSelezione, then
' reloads the grid and empties the fields.
Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    Private Sub ScontoAcquistoTEXT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoAcquistoTEXT.KeyPress

        Dim intChar As Short

        ' Keys.Delete has value 46, the code of '.', so a typed dot becomes a comma before it
        ' reaches the box.
        intChar = Asc(e.KeyChar)
        If intChar = Keys.Delete Then
            e.KeyChar = ","
        End If

        If intChar = Keys.Enter Then
            e.Handled = True
        End If


        ' This assignment alone decides Handled: it is True only for the carriage return (13,
        ' Keys.Enter), so Enter is swallowed without a beep and every other key passes.
        e.Handled = Convert.ToInt32(e.KeyChar) = CInt(Keys.Enter)

    End Sub

    Private Sub ScontoVendita1TEXT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoVendita1TEXT.KeyPress

        Dim intChar As Short

        ' Same handling as the purchase discount box: a dot becomes a comma, Enter is swallowed.
        intChar = Asc(e.KeyChar)
        If intChar = Keys.Delete Then
            e.KeyChar = ","
        End If

        If intChar = Keys.Enter Then
            e.Handled = True
        End If


        e.Handled = Convert.ToInt32(e.KeyChar) = CInt(Keys.Enter)

    End Sub

    Private Sub ScontoVendita2TEXT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoVendita2TEXT.KeyPress

        Dim intChar As Short

        ' Same handling as the purchase discount box: a dot becomes a comma, Enter is swallowed.
        intChar = Asc(e.KeyChar)
        If intChar = Keys.Delete Then
            e.KeyChar = ","
        End If

        If intChar = Keys.Enter Then
            e.Handled = True
        End If


        e.Handled = Convert.ToInt32(e.KeyChar) = CInt(Keys.Enter)

    End Sub

    Private Sub ScontoVendita3TEXT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoVendita3TEXT.KeyPress

        Dim intChar As Short

        ' Same handling as the purchase discount box: a dot becomes a comma, Enter is swallowed.
        intChar = Asc(e.KeyChar)
        If intChar = Keys.Delete Then
            e.KeyChar = ","
        End If

        If intChar = Keys.Enter Then
            e.Handled = True
        End If


        e.Handled = Convert.ToInt32(e.KeyChar) = CInt(Keys.Enter)

    End Sub

    Private Sub ScontoVendita4TEXT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoVendita4TEXT.KeyPress

        Dim intChar As Short

        ' Same handling as the purchase discount box: a dot becomes a comma, Enter is swallowed.
        intChar = Asc(e.KeyChar)
        If intChar = Keys.Delete Then
            e.KeyChar = ","
        End If

        If intChar = Keys.Enter Then
            e.Handled = True
        End If


        e.Handled = Convert.ToInt32(e.KeyChar) = CInt(Keys.Enter)

    End Sub

    Private Sub ScontoVendita5TEXT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoVendita5TEXT.KeyPress

        Dim intChar As Short

        ' Same handling as the purchase discount box: a dot becomes a comma, Enter is swallowed.
        intChar = Asc(e.KeyChar)
        If intChar = Keys.Delete Then
            e.KeyChar = ","
        End If

        If intChar = Keys.Enter Then
            e.Handled = True
        End If


        e.Handled = Convert.ToInt32(e.KeyChar) = CInt(Keys.Enter)

    End Sub

    Private Sub PrezzoFornitore_TextChanged(sender As Object, e As System.EventArgs) Handles PrezzoFornitore.TextChanged

    End Sub

    ''' <summary>
    ''' The price and discount boxes show a grey hint label while empty and not focused; a click
    ''' on the hint moves into its box.
    ''' </summary>
    Private Function EtichettaDi(Casella As Object) As Object
        ' The 18 boxes (imponibile, IVA-inclusive and discount for purchase and for five sale
        ' lists) must keep the same order as the 18 labels below, since the pairing is by
        ' position.
        Dim Caselle() As Control = {PrezzoAcquisto, PrezzoAcquistoIvaInclusa, ScontoAcquistoTEXT, PrezzoVendita1, PrezzoVendita1IvaInclusa, ScontoVendita1TEXT, PrezzoVendita2, PrezzoVendita2IvaInclusa, ScontoVendita2TEXT, PrezzoVendita3, PrezzoVendita3IvaInclusa, ScontoVendita3TEXT, PrezzoVendita4, PrezzoVendita4IvaInclusa, ScontoVendita4TEXT, PrezzoVendita5, PrezzoVendita5IvaInclusa, ScontoVendita5TEXT}
        Dim Etichette() As Label = {LabelListinoAcquistoImponibile, LabelListinoAcquistoIvato, LabelListinoAcquistoScontoTEXT, LabelListinoVendita1Imponibile, LabelListinoVendita1Ivato, LabelListinoVendita1ScontoTEXT, LabelListinoVendita2Imponibile, LabelListinoVendita2Ivato, LabelListinoVendita2ScontoTEXT, LabelListinoVendita3Imponibile, LabelListinoVendita3Ivato, LabelListinoVendita3ScontoTEXT, LabelListinoVendita4Imponibile, LabelListinoVendita4Ivato, LabelListinoVendita4ScontoTEXT, LabelListinoVendita5Imponibile, LabelListinoVendita5Ivato, LabelListinoVendita5ScontoTEXT}
        ' For a hint it gives its box, for a box its hint.
        If Array.IndexOf(Etichette, Casella) >= 0 Then Return Caselle(Array.IndexOf(Etichette, Casella))
        ' A box is looked up in Caselle and its label returned; the caller must pass one of the 18
        ' boxes or labels, since IndexOf gives -1 for any other control.
        Return Etichette(Array.IndexOf(Caselle, Casella))
    End Function
    Private Sub EtichettaListino_Click(sender As Object, e As EventArgs) Handles LabelListinoAcquistoImponibile.Click, LabelListinoAcquistoIvato.Click, LabelListinoAcquistoScontoTEXT.Click, LabelListinoVendita1Imponibile.Click, LabelListinoVendita1Ivato.Click, LabelListinoVendita1ScontoTEXT.Click, LabelListinoVendita2Imponibile.Click, LabelListinoVendita2Ivato.Click, LabelListinoVendita2ScontoTEXT.Click, LabelListinoVendita3Imponibile.Click, LabelListinoVendita3Ivato.Click, LabelListinoVendita3ScontoTEXT.Click, LabelListinoVendita4Imponibile.Click, LabelListinoVendita4Ivato.Click, LabelListinoVendita4ScontoTEXT.Click, LabelListinoVendita5Imponibile.Click, LabelListinoVendita5Ivato.Click, LabelListinoVendita5ScontoTEXT.Click
        ' The hint is hidden at once, and focusing the box then raises CasellaListino_GotFocus,
        ' which hides it again through the pairing.
        sender.Visible = False
        EtichettaDi(sender).Focus()
    End Sub
    Private Sub CasellaListino_GotFocus(sender As Object, e As EventArgs) Handles PrezzoAcquisto.GotFocus, PrezzoAcquistoIvaInclusa.GotFocus, ScontoAcquistoTEXT.GotFocus, PrezzoVendita1.GotFocus, PrezzoVendita1IvaInclusa.GotFocus, ScontoVendita1TEXT.GotFocus, PrezzoVendita2.GotFocus, PrezzoVendita2IvaInclusa.GotFocus, ScontoVendita2TEXT.GotFocus, PrezzoVendita3.GotFocus, PrezzoVendita3IvaInclusa.GotFocus, ScontoVendita3TEXT.GotFocus, PrezzoVendita4.GotFocus, PrezzoVendita4IvaInclusa.GotFocus, ScontoVendita4TEXT.GotFocus, PrezzoVendita5.GotFocus, PrezzoVendita5IvaInclusa.GotFocus, ScontoVendita5TEXT.GotFocus
        EtichettaDi(sender).Visible = False
    End Sub
    Private Sub CasellaListino_LostFocus(sender As Object, e As EventArgs) Handles PrezzoAcquisto.LostFocus, PrezzoAcquistoIvaInclusa.LostFocus, ScontoAcquistoTEXT.LostFocus, PrezzoVendita1.LostFocus, PrezzoVendita1IvaInclusa.LostFocus, ScontoVendita1TEXT.LostFocus, PrezzoVendita2.LostFocus, PrezzoVendita2IvaInclusa.LostFocus, ScontoVendita2TEXT.LostFocus, PrezzoVendita3.LostFocus, PrezzoVendita3IvaInclusa.LostFocus, ScontoVendita3TEXT.LostFocus, PrezzoVendita4.LostFocus, PrezzoVendita4IvaInclusa.LostFocus, ScontoVendita4TEXT.LostFocus, PrezzoVendita5.LostFocus, PrezzoVendita5IvaInclusa.LostFocus, ScontoVendita5TEXT.LostFocus
        ' A discount text is tidied as the supplier's discount box does (ScontoFornitoreTEXT); a
        ' price is formatted as the ad card's prices are, and an empty one stays empty.
        If sender.Name Like "Sconto*TEXT" Then
            sender.Text = PulisciStringaCampoScontoTEXT(sender.Text)
        ElseIf sender.Text <> "" Then
            ' With g_DecimaliPrezzo at 2, a value of 3.5 is shown with two decimals; a box left
            ' empty skips this and stays empty.
            sender.Text = FormatNumber(ConvertiInNumero(sender.Text), g_DecimaliPrezzo)
        End If
        ' The hint comes back only when the tidied text is empty, so a discount text that the
        ' cleaning step empties also shows it.
        EtichettaDi(sender).Visible = (sender.Text = "")
    End Sub
    Private Sub CasellaListino_TextChanged(sender As Object, e As EventArgs) Handles PrezzoAcquisto.TextChanged, PrezzoAcquistoIvaInclusa.TextChanged, ScontoAcquistoTEXT.TextChanged, PrezzoVendita1.TextChanged, PrezzoVendita1IvaInclusa.TextChanged, ScontoVendita1TEXT.TextChanged, PrezzoVendita2.TextChanged, PrezzoVendita2IvaInclusa.TextChanged, ScontoVendita2TEXT.TextChanged, PrezzoVendita3.TextChanged, PrezzoVendita3IvaInclusa.TextChanged, ScontoVendita3TEXT.TextChanged, PrezzoVendita4.TextChanged, PrezzoVendita4IvaInclusa.TextChanged, ScontoVendita4TEXT.TextChanged, PrezzoVendita5.TextChanged, PrezzoVendita5IvaInclusa.TextChanged, ScontoVendita5TEXT.TextChanged
        Modificato = True
        ' A change while the box has focus keeps the hint hidden; text emptied by code while
        ' another control has focus shows it.
        EtichettaDi(sender).Visible = (sender.Text = "" And Not sender.Focused)
    End Sub

    Private Sub CodiceDescrizione_GotFocus(sender As Object, e As EventArgs) Handles Codice.GotFocus, Descrizione.GotFocus
        ' The selection length is set to the whole text length, so with the caret at the start the
        ' full code or description is selected and typing replaces it.
        sender.SelectionLength = sender.TextLength
    End Sub

    Private Sub Scheda_Modificata(sender As Object, e As EventArgs) Handles Codice.TextChanged, Descrizione.TextChanged, ArticoloAttivo.CheckedChanged, NonMovimentaMagazzino.CheckedChanged
        ' Any edit to code, description or the two check boxes marks the card as changed, like the
        ' price boxes do.
        Modificato = True
    End Sub

    ''' <summary>
    ''' The menu entries show their coloured image when enabled and their grey one when not.
    ''' </summary>
    Private Sub Menu_EnabledChanged(sender As Object, e As EventArgs) Handles Allegati.EnabledChanged, CancellaArticolo.EnabledChanged, DuplicaArticolo.EnabledChanged, Movimenti.EnabledChanged, PubblicaInAnnuncio.EnabledChanged, Ricerca.EnabledChanged
        ' The six menu entries are in the same order as both image arrays; Immagini1 holds the
        ' coloured images and Immagini0 the grey ones.
        Dim Voci() As Object = {Allegati, CancellaArticolo, DuplicaArticolo, Movimenti, PubblicaInAnnuncio, Ricerca}
        Dim Immagini0() As PictureBox = {ImmagineAllegati0, ImmagineCancella0, ImmagineDuplica0, ImmagineMovimenti0, ImmaginePubblicaInAnnuncio0, ImmagineRicerca0}
        Dim Immagini1() As PictureBox = {ImmagineAllegati1, ImmagineCancella1, ImmagineDuplica1, ImmagineMovimenti1, ImmaginePubblicaInAnnuncio1, ImmagineRicerca1}
        If sender.Enabled = True Then
            sender.Image = Immagini1(Array.IndexOf(Voci, sender)).Image
            ' Enabled entries get black text, disabled ones white, along with the matching image.
            sender.ForeColor = Color.Black
        Else
            sender.Image = Immagini0(Array.IndexOf(Voci, sender)).Image
            sender.ForeColor = Color.White
        End If
    End Sub

    Private Sub CodiceFatturaPA_TextChanged(sender As Object, e As EventArgs) Handles CodiceFatturaPA.TextChanged
        ' The fuel codes note is offered only for the CARB type.
        InfoCodiciCarburanti.Visible = (CodiceFatturaPA.Text = "CARB")
    End Sub

    Private Sub InfoCodiciCarburanti_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles InfoCodiciCarburanti.LinkClicked
        ' The message tells the user which product code to give for the CARB type.
        MsgBox("Per il tipo CARB indicare come valore il codice prodotto della tabella dell'Agenzia delle Dogane.", MsgBoxStyle.Information)
    End Sub

    Private Sub UltimoPrezzo_CheckedChanged(sender As Object, e As EventArgs) Handles UltimoPrezzoImponibile.CheckedChanged, UltimoPrezzoIvaInclusa.CheckedChanged
        ' Either option changing reloads the last price shown, as taxable or VAT-inclusive
        ' according to the choice.
        CaricaUltimoPrezzo()
    End Sub

    Private Sub GeneraBarCode_Click(sender As Object, e As EventArgs) Handles GeneraBarCode.Click
        ' A new EAN13 that no item uses goes into the box; Inserisci stores it.
        CodiceABarre.Text = CreaBarcodeEAN13Random("")
        ' Focus goes to the new code so the user can see it or edit it before saving.
        CodiceABarre.Focus()
    End Sub

    Private Sub Etichette_Click(sender As Object, e As EventArgs) Handles Etichette.Click
        ' As in F_Magazzino: the label dialog reads this name to know which screen opened it.
        g_ChiChiamaStampaEtichetteNEW = Me.Name
        ' Disposing the default instance first makes the next reference create a new form, so each
        ' opening starts from a fresh dialog.
        F_StampaEtichetteNEW.Dispose()
        F_StampaEtichetteNEW.ShowDialog()
    End Sub

    ''' <summary>
    ''' The quantity asked is loaded (or, when negative, unloaded) in the warehouse in use as a
    ''' manual movement, then the balances are read again.
    ''' </summary>
    Private Sub ModificaQuantitaManualmente_Click(sender As Object, e As EventArgs) Handles ModificaQuantitaManualmente.Click
        ' NoAggiornaActivate stays True only while the InputBox is open, covering the form's
        ' reactivation when the box closes.
        NoAggiornaActivate = True
        Dim Quantita As String = InputBox("Quantità da caricare (negativa per scaricare):", "Modifica giacenza")
        NoAggiornaActivate = False
        ' A zero quantity ends here with no movement and no change to the balances.
        If ConvertiInNumero(Quantita) = 0 Then Exit Sub
        ' Giacenza receives the typed quantity before the movement is recorded, and
        ' CalcolaSaldiArticolo then recomputes the balances after it.
        Giacenza.Text = Quantita
        AggiornaGiacenzaArticoloManualmente()
        CalcolaSaldiArticolo()
        ' Puts back the normal cursor after the update.
        Cursor = Cursors.Default
    End Sub

    Private Sub PubblicaInAnnuncio_Click(sender As Object, e As EventArgs) Handles PubblicaInAnnuncio.Click
        ' Through the main window's new ad entry and its gates; the card it opens gets this item's code.
        F_PrimoAvvio.NuovoAnnuncioESollerix.PerformClick()
        ' The code is copied only when the ad card actually became visible.
        If F_E_SchedaArticolo.Visible Then F_E_SchedaArticolo.CodiceArticolo.Text = Codice.Text
    End Sub

    ''' <summary>
    ''' Lots grid: a click loads the lot into the fields for a change, a click on the button
    ''' column (6) or Delete removes it, Escape empties the fields.
    ''' </summary>
    Private Sub GrigliaLotti_Click(sender As Object, e As EventArgs) Handles GrigliaLotti.Click
        ' Errors are skipped, for instance a click when no row is current, so the handler just
        ' stops filling fields.
        On Error Resume Next
        ' NoGrigliaClick is True after a deletion or during loading; a Click without a preceding
        ' MouseDown then only clears the selection.
        If NoGrigliaClick = True Then
            GrigliaLotti.ClearSelection()
            Exit Sub
        End If
        NoGrigliaClick = True
        ' Columns used: 0 is the lot's table index, 3 the lot number, 4 the expiry, 5 the active
        ' flag.
        IndiceSelezione.Text = GrigliaLotti.CurrentRow.Cells(0).FormattedValue
        NumeroLotto.Text = GrigliaLotti.CurrentRow.Cells(3).FormattedValue
        ScadenzaLotto.Text = GrigliaLotti.CurrentRow.Cells(4).FormattedValue
        LottoAttivo.Checked = GrigliaLotti.CurrentRow.Cells(5).Value
        NoGrigliaClick = False
        ' Column 6 is the delete button; after CancellaLotto the flag stays True so a following
        ' click without a mouse press does not reload a removed row.
        If GrigliaLotti.CurrentCellAddress.X = 6 Then
            CancellaLotto()
            NoGrigliaClick = True
        End If
        On Error GoTo 0
    End Sub
    Private Sub GrigliaLotti_MouseDown(sender As Object, e As MouseEventArgs) Handles GrigliaLotti.MouseDown
        ' A real mouse press clears the guard, letting the next Click load the row.
        NoGrigliaClick = False
    End Sub
    Private Sub GrigliaLotti_KeyPress(sender As Object, e As KeyPressEventArgs) Handles GrigliaLotti.KeyPress
        ' Character 27 is Escape: the fields are emptied and focus goes to the lot number for a
        ' new entry.
        If Asc(e.KeyChar) = 27 Then
            PulisciCampiLotti()
            NumeroLotto.Focus()
        End If
    End Sub
    Private Sub GrigliaLotti_KeyDown(sender As Object, e As KeyEventArgs) Handles GrigliaLotti.KeyDown
        ' Enter is suppressed so the grid does not move to the next row.
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
        If e.KeyCode = Keys.Delete Then CancellaLotto()
    End Sub
    Private Sub GrigliaLotti_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaLotti.ColumnHeaderMouseClick
        ' A header click, which can reorder the rows, empties the fields so they no longer show a
        ' selected lot.
        PulisciCampiLotti()
    End Sub
    Private Sub GrigliaLotti_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles GrigliaLotti.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub GrigliaLotti_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaLotti.CellMouseMove
        ' The hand cursor marks column 6 as the clickable delete button.
        If e.ColumnIndex = 6 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Public Sub CancellaLotto()
        Dim Comando As New OleDb.OleDbCommand
        ' With no lot loaded the index text gives Val 0, so nothing is deleted and no question is
        ' asked.
        If Val(IndiceSelezione.Text) = 0 Then Exit Sub
        If MsgBox("Attenzione cancellare il lotto selezionato?", vbYesNo + vbQuestion) = vbNo Then
            GrigliaLotti.ClearSelection()
            Exit Sub
        End If
        Comando.CommandText = "DELETE FROM TabellaLotti WHERE Indice = ?"
        ' OleDb binds '?' placeholders by position, so this single parameter fills the one
        ' placeholder whatever its name.
        Comando.Parameters.AddWithValue("Indice", CLng(Val(IndiceSelezione.Text)))
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        ' The grid is reloaded first so the deleted row disappears, then the fields and
        ' IndiceSelezione are emptied.
        AggiornaGrigliaLotti()
        PulisciCampiLotti()
    End Sub
End Class
