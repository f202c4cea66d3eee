' Partial form code that drives the statistics filter panel: it turns a month and year choice into
' a Dal/Al text range, keeps hint labels laid over the search boxes in step with their focus and
' content, and lets the reference-document fields only be cleared. It also places the totals
' labels under the outgoing and incoming grids according to the view mode, and finishes a print by
' opening the preview. Most filter changes end in a call to Aggiorna. TipoVisualizzazione changes
' first reload both document lists under suppression flags, so Aggiorna runs only once, with the
' new lists.
Partial Public Class F_StatisticheNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the range as dd/MM/yyyy text by joining the month's first and last day to Anno.Text,
    ''' e.g. Mese "Aprile" with Anno "X" gives Dal "01/04/X" and Al "30/04/X". With an empty year it
    ''' returns before touching Dal, Al or Aggiorna. Text matching no Case keeps the previous range
    ''' but still refreshes.
    ''' </summary>
    Private Sub Mese_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mese.SelectedIndexChanged
        If Anno.Text = "" Then Exit Sub
        Select Case Mese.Text
            Case "Gennaio" : Dal.Text = "01/01/" & Anno.Text : Al.Text = "31/01/" & Anno.Text
            ' February is the only month whose last day is not a literal; GiorniMese is asked for
            ' month 2 of the typed year, and its result is joined as text.
            Case "Febbraio" : Dal.Text = "01/02/" & Anno.Text : Al.Text = GiorniMese(2, Anno.Text) & "/02/" & Anno.Text
            Case "Marzo" : Dal.Text = "01/03/" & Anno.Text : Al.Text = "31/03/" & Anno.Text
            Case "Aprile" : Dal.Text = "01/04/" & Anno.Text : Al.Text = "30/04/" & Anno.Text
            Case "Maggio" : Dal.Text = "01/05/" & Anno.Text : Al.Text = "31/05/" & Anno.Text
            Case "Giugno" : Dal.Text = "01/06/" & Anno.Text : Al.Text = "30/06/" & Anno.Text
            Case "Luglio" : Dal.Text = "01/07/" & Anno.Text : Al.Text = "31/07/" & Anno.Text
            Case "Agosto" : Dal.Text = "01/08/" & Anno.Text : Al.Text = "31/08/" & Anno.Text
            Case "Settembre" : Dal.Text = "01/09/" & Anno.Text : Al.Text = "30/09/" & Anno.Text
            Case "Ottobre" : Dal.Text = "01/10/" & Anno.Text : Al.Text = "31/10/" & Anno.Text
            Case "Novembre" : Dal.Text = "01/11/" & Anno.Text : Al.Text = "30/11/" & Anno.Text
            Case "Dicembre" : Dal.Text = "01/12/" & Anno.Text : Al.Text = "31/12/" & Anno.Text
            ' An empty month widens the range to the whole year, 01/01 to 31/12 of Anno.Text.
            Case "" : If Anno.Text <> "" Then Dal.Text = "01/01/" & Anno.Text : Al.Text = "31/12/" & Anno.Text Else Dal.Text = "" : Al.Text = ""
        End Select

        ' Runs after every month change with a non-empty year, so the grids always follow the new
        ' Dal/Al text.
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Fills the range for the month of the system clock and then refreshes. The month is joined
    ''' without zero padding, so in March Dal reads "01/3/" plus the year, unlike the padded
    ''' "01/03/" built by Mese_SelectedIndexChanged.
    ''' </summary>
    Private Sub MeseCorrente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeseCorrente.Click
        Dal.Text = "01/" & Now.Month & "/" & Now.Year
        ' The last day comes from GiorniMese for the current month and year, so short months and
        ' February follow that function rather than a fixed table.
        Al.Text = GiorniMese(Now.Month, Now.Year) & "/" & Now.Month & "/" & Now.Year
        ' Anno and Mese are set after Dal and Al. If assigning Mese.Text changes its selected
        ' index, Mese_SelectedIndexChanged runs and rewrites Dal/Al in padded form and calls
        ' Aggiorna before the explicit call below.
        Anno.Text = Now.Year
        Mese.Text = ConvertiMeseInStringa(Now.Month)
        Aggiorna()
    End Sub

#Region "Filtro Documenti"

#Region "Gestione Rif. Documento"

#Region "Gestione LabelCampo1"
    ''' <summary>
    ''' LabelCampo1 is a hint drawn over Campo1; clicking it hides the hint and hands focus to the
    ''' box so typing goes there.
    ''' </summary>
    Private Sub LabelCampo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo1.Click
        LabelCampo1.Visible = False
        Campo1.Focus()
    End Sub
    ''' <summary>
    ''' On entry the hint is hidden and any existing text is selected, so one keystroke, or
    ''' Back/Delete in Campo1_KeyDown, acts on the whole value.
    ''' </summary>
    Private Sub Campo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.GotFocus
        LabelCampo1.Visible = False
        If Campo1.Text <> "" Then Campo1.SelectAll()
    End Sub
    ''' <summary>
    ''' On exit the hint comes back only if the box is empty.
    ''' </summary>
    Private Sub Campo1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.LostFocus
        If Campo1.Text = "" Then LabelCampo1.Visible = True Else LabelCampo1.Visible = False
    End Sub
    ''' <summary>
    ''' Checking Focused keeps the hint hidden while the box is cleared with focus (as
    ''' Campo1_KeyDown does); text cleared while unfocused brings it back.
    ''' </summary>
    Private Sub Campo1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo1.TextChanged
        If Campo1.Text = "" And Campo1.Focused = False Then LabelCampo1.Visible = True Else LabelCampo1.Visible = False
    End Sub
#End Region

#Region "Gestione LabelCampo2"
    ''' <summary>
    ''' Same hint handling as Campo1, for LabelCampo2 and Campo2.
    ''' </summary>
    Private Sub LabelCampo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo2.Click
        LabelCampo2.Visible = False
        Campo2.Focus()
    End Sub
    Private Sub Campo2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.GotFocus
        LabelCampo2.Visible = False
        If Campo2.Text <> "" Then Campo2.SelectAll()
    End Sub
    Private Sub Campo2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.LostFocus
        If Campo2.Text = "" Then LabelCampo2.Visible = True Else LabelCampo2.Visible = False
    End Sub
    Private Sub Campo2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo2.TextChanged
        ' Hint reappears only for an empty, unfocused Campo2.
        If Campo2.Text = "" And Campo2.Focused = False Then LabelCampo2.Visible = True Else LabelCampo2.Visible = False
    End Sub
#End Region

#Region "Gestione LabelCampo3"
    ''' <summary>
    ''' Same hint handling as Campo1, for LabelCampo3 and Campo3.
    ''' </summary>
    Private Sub LabelCampo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo3.Click
        LabelCampo3.Visible = False
        Campo3.Focus()
    End Sub
    Private Sub Campo3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.GotFocus
        LabelCampo3.Visible = False
        If Campo3.Text <> "" Then Campo3.SelectAll()
    End Sub
    Private Sub Campo3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.LostFocus
        If Campo3.Text = "" Then LabelCampo3.Visible = True Else LabelCampo3.Visible = False
    End Sub
    Private Sub Campo3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo3.TextChanged
        If Campo3.Text = "" And Campo3.Focused = False Then LabelCampo3.Visible = True Else LabelCampo3.Visible = False
    End Sub
#End Region

#Region "Gestione LabelCampo4"
    ''' <summary>
    ''' Same hint handling as Campo1, for LabelCampo4 and Campo4.
    ''' </summary>
    Private Sub LabelCampo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo4.Click
        LabelCampo4.Visible = False
        Campo4.Focus()
    End Sub
    Private Sub Campo4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.GotFocus
        LabelCampo4.Visible = False
        If Campo4.Text <> "" Then Campo4.SelectAll()
    End Sub
    Private Sub Campo4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.LostFocus
        If Campo4.Text = "" Then LabelCampo4.Visible = True Else LabelCampo4.Visible = False
    End Sub
    Private Sub Campo4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo4.TextChanged
        If Campo4.Text = "" And Campo4.Focused = False Then LabelCampo4.Visible = True Else LabelCampo4.Visible = False
    End Sub
#End Region

#Region "Gestione LabelCampo5"
    ''' <summary>
    ''' Same hint handling as Campo1, for LabelCampo5 and Campo5.
    ''' </summary>
    Private Sub LabelCampo5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo5.Click
        LabelCampo5.Visible = False
        Campo5.Focus()
    End Sub
    Private Sub Campo5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo5.GotFocus
        LabelCampo5.Visible = False
        If Campo5.Text <> "" Then Campo5.SelectAll()
    End Sub
    Private Sub Campo5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo5.LostFocus
        If Campo5.Text = "" Then LabelCampo5.Visible = True Else LabelCampo5.Visible = False
    End Sub
    Private Sub Campo5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo5.TextChanged
        If Campo5.Text = "" And Campo5.Focused = False Then LabelCampo5.Visible = True Else LabelCampo5.Visible = False
    End Sub
#End Region

#End Region

#Region "Gestione Codice Anagrafica"

    ''' <summary>
    ''' Hint handling for the customer code box follows the Campo1 pattern: the click hides
    ''' LabelCodice and moves focus.
    ''' </summary>
    Private Sub LabelCodice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCodice.Click
        LabelCodice.Visible = False
        CodiceAnagrafica.Focus()
    End Sub
    Private Sub CodiceAnagrafica_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.GotFocus
        LabelCodice.Visible = False
        If CodiceAnagrafica.Text <> "" Then CodiceAnagrafica.SelectAll()
    End Sub
    Private Sub CodiceAnagrafica_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.LostFocus
        If CodiceAnagrafica.Text = "" Then LabelCodice.Visible = True Else LabelCodice.Visible = False
    End Sub
    ''' <summary>
    ''' Empty and unfocused shows LabelCodice; any text, or focus, hides it.
    ''' </summary>
    Private Sub CodiceAnagrafica_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.TextChanged
        If CodiceAnagrafica.Text = "" And CodiceAnagrafica.Focused = False Then LabelCodice.Visible = True Else LabelCodice.Visible = False
    End Sub

#End Region

#Region "Gestione Ragione Sociale"

    ''' <summary>
    ''' Same hint pattern for the company-name box and LabelRagioneSociale.
    ''' </summary>
    Private Sub LabelRagioneSociale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelRagioneSociale.Click
        LabelRagioneSociale.Visible = False
        RagioneSociale.Focus()
    End Sub
    Private Sub RagioneSociale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.GotFocus
        LabelRagioneSociale.Visible = False
        If RagioneSociale.Text <> "" Then RagioneSociale.SelectAll()
    End Sub
    Private Sub RagioneSociale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.LostFocus
        If RagioneSociale.Text = "" Then LabelRagioneSociale.Visible = True Else LabelRagioneSociale.Visible = False
    End Sub
    Private Sub RagioneSociale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RagioneSociale.TextChanged
        If RagioneSociale.Text = "" And RagioneSociale.Focused = False Then LabelRagioneSociale.Visible = True Else LabelRagioneSociale.Visible = False
    End Sub

#End Region

#Region "Gestione Partita Iva"

    ''' <summary>
    ''' Same hint pattern for the VAT-number box and LabelPartitaIva.
    ''' </summary>
    Private Sub LabelPartitaIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPartitaIva.Click
        LabelPartitaIva.Visible = False
        PartitaIva.Focus()
    End Sub
    Private Sub PartitaIva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.GotFocus
        LabelPartitaIva.Visible = False
        If PartitaIva.Text <> "" Then PartitaIva.SelectAll()
    End Sub
    Private Sub PartitaIva_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.LostFocus
        If PartitaIva.Text = "" Then LabelPartitaIva.Visible = True Else LabelPartitaIva.Visible = False
    End Sub
    Private Sub PartitaIva_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartitaIva.TextChanged
        If PartitaIva.Text = "" And PartitaIva.Focused = False Then LabelPartitaIva.Visible = True Else LabelPartitaIva.Visible = False
    End Sub

#End Region

#Region "Gestione Codice Fiscale"

    ''' <summary>
    ''' Same hint pattern for the fiscal-code box and LabelCodiceFiscale.
    ''' </summary>
    Private Sub LabelCodiceFiscale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCodiceFiscale.Click
        LabelCodiceFiscale.Visible = False
        CodiceFiscale.Focus()
    End Sub
    Private Sub CodiceFiscale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceFiscale.GotFocus
        LabelCodiceFiscale.Visible = False
        If CodiceFiscale.Text <> "" Then CodiceFiscale.SelectAll()
    End Sub
    Private Sub CodiceFiscale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceFiscale.LostFocus
        If CodiceFiscale.Text = "" Then LabelCodiceFiscale.Visible = True Else LabelCodiceFiscale.Visible = False
    End Sub
    Private Sub CodiceFiscale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceFiscale.TextChanged
        If CodiceFiscale.Text = "" And CodiceFiscale.Focused = False Then LabelCodiceFiscale.Visible = True Else LabelCodiceFiscale.Visible = False
    End Sub

#End Region

#End Region

#Region "Gestione Griglia Documenti"

    ''' <summary>
    ''' Campo1 cannot be typed into: Backspace or Delete wipes the whole value and refreshes at
    ''' once. Every other key is marked handled.
    ''' </summary>
    Private Sub Campo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo1.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo1.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Setting Handled in KeyDown does not stop the KeyPress that follows, so character input is
    ''' blocked here as well; without this, typed characters would still reach Campo1.
    ''' </summary>
    Private Sub Campo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo1.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Same clear-only behaviour as Campo1_KeyDown, for Campo2.
    ''' </summary>
    Private Sub Campo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo2.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo2.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Blocks every typed character in Campo2, matching its KeyDown handler.
    ''' </summary>
    Private Sub Campo2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo2.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Same clear-only behaviour, for Campo3.
    ''' </summary>
    Private Sub Campo3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo3.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo3.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub Campo3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo3.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Same clear-only behaviour, for Campo4.
    ''' </summary>
    Private Sub Campo4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo4.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo4.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub Campo4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo4.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Same clear-only behaviour, for Campo5.
    ''' </summary>
    Private Sub Campo5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo5.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo5.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub Campo5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo5.KeyPress
        e.Handled = True
    End Sub

#End Region


#Region "Gestione Totali Uscita / Entrata"
    ''' <summary>
    ''' Shows the totals labels for the current view mode and sets their X from the form width. Each
    ''' X is Me.Width - 1280 plus a column offset, so they track the grid's right-aligned columns as
    ''' the form widens. For Me.Width 1400 in document mode without withholding and with the
    ''' outgoing scrollbar shown, the taxable total lands at 1400 - 1280 + 229 + 62 = 411. The three
    ''' mode checks are separate Ifs on Contains: text with none of the words changes nothing, and
    ''' text with several runs each matching block, the last one winning.
    ''' </summary>
    Public Sub PosizionaTotali()
        If TipoVisualizzazione.Text.Contains("Documenti") = True Then

            TotaleQuantitaArticoliUscita.Visible = False
            TotaleImponibileUscita.Visible = True
            TotaleIvaUscita.Visible = True
            TotaleUscita.Visible = True
            ' The withholding totals appear only while EsistenzaDocumentiConRitenutaTMP is True;
            ' that shared flag also picks which offset set is used below.
            TotaleRitenutaUscita.Visible = EsistenzaDocumentiConRitenutaTMP
            If EsistenzaDocumentiConRitenutaTMP = True Then
                ' First throws if GrigliaUscita.Controls holds no VScrollBar. When the bar is
                ' visible the labels take the base offsets; when hidden they move 13 further
                ' right.
                If GrigliaUscita.Controls.OfType(Of VScrollBar)().First.Visible = True Then
                    TotaleImponibileUscita.Location = New Point(Me.Width - 1280 + 229, 12)
                    TotaleIvaUscita.Location = New Point(Me.Width - 1280 + 329, 12)
                    TotaleUscita.Location = New Point(Me.Width - 1280 + 400, 12)
                    TotaleRitenutaUscita.Location = New Point(Me.Width - 1280 + 501, 12)
                Else
                    TotaleImponibileUscita.Location = New Point(Me.Width - 1280 + 229 + 13, 12)
                    TotaleIvaUscita.Location = New Point(Me.Width - 1280 + 329 + 13, 12)
                    TotaleUscita.Location = New Point(Me.Width - 1280 + 400 + 13, 12)
                    TotaleRitenutaUscita.Location = New Point(Me.Width - 1280 + 501 + 13, 12)
                End If
            Else
                ' Without the withholding column, the three labels sit 62 to the right of the
                ' withholding layout with the scrollbar visible, 75 without it, e.g. 229 + 75 =
                ' 304 past the width shift.
                If GrigliaUscita.Controls.OfType(Of VScrollBar)().First.Visible = True Then
                    TotaleImponibileUscita.Location = New Point(Me.Width - 1280 + 229 + 62, 12)
                    TotaleIvaUscita.Location = New Point(Me.Width - 1280 + 329 + 62, 12)
                    TotaleUscita.Location = New Point(Me.Width - 1280 + 400 + 62, 12)
                Else
                    TotaleImponibileUscita.Location = New Point(Me.Width - 1280 + 229 + 75, 12)
                    TotaleIvaUscita.Location = New Point(Me.Width - 1280 + 329 + 75, 12)
                    TotaleUscita.Location = New Point(Me.Width - 1280 + 400 + 75, 12)
                End If
            End If

            TotaleQuantitaArticoliIngresso.Visible = False
            TotaleImponibileIngresso.Visible = True
            TotaleIvaIngresso.Visible = True
            TotaleIngresso.Visible = True
            ' Incoming side mirrors the outgoing layout exactly, but tests GrigliaIngresso's own
            ' scrollbar, so the two grids can end up with different offsets.
            TotaleRitenutaIngresso.Visible = EsistenzaDocumentiConRitenutaTMP
            If EsistenzaDocumentiConRitenutaTMP = True Then
                If GrigliaIngresso.Controls.OfType(Of VScrollBar)().First.Visible = True Then
                    TotaleImponibileIngresso.Location = New Point(Me.Width - 1280 + 229, 12)
                    TotaleIvaIngresso.Location = New Point(Me.Width - 1280 + 329, 12)
                    TotaleIngresso.Location = New Point(Me.Width - 1280 + 400, 12)
                    TotaleRitenutaIngresso.Location = New Point(Me.Width - 1280 + 501, 12)
                Else
                    TotaleImponibileIngresso.Location = New Point(Me.Width - 1280 + 229 + 13, 12)
                    TotaleIvaIngresso.Location = New Point(Me.Width - 1280 + 329 + 13, 12)
                    TotaleIngresso.Location = New Point(Me.Width - 1280 + 400 + 13, 12)
                    TotaleRitenutaIngresso.Location = New Point(Me.Width - 1280 + 501 + 13, 12)
                End If
            Else
                If GrigliaIngresso.Controls.OfType(Of VScrollBar)().First.Visible = True Then
                    TotaleImponibileIngresso.Location = New Point(Me.Width - 1280 + 229 + 62, 12)
                    TotaleIvaIngresso.Location = New Point(Me.Width - 1280 + 329 + 62, 12)
                    TotaleIngresso.Location = New Point(Me.Width - 1280 + 400 + 62, 12)
                Else
                    TotaleImponibileIngresso.Location = New Point(Me.Width - 1280 + 229 + 75, 12)
                    TotaleIvaIngresso.Location = New Point(Me.Width - 1280 + 329 + 75, 12)
                    TotaleIngresso.Location = New Point(Me.Width - 1280 + 400 + 75, 12)
                End If
            End If

        End If

        ' VAT view always hides withholding and uses the +75 offsets without testing either grid's
        ' scrollbar.
        If TipoVisualizzazione.Text.Contains("Iva") = True Then

            TotaleQuantitaArticoliUscita.Visible = False
            TotaleImponibileUscita.Visible = True
            TotaleIvaUscita.Visible = True
            TotaleUscita.Visible = True
            TotaleRitenutaUscita.Visible = False
            TotaleImponibileUscita.Location = New Point(Me.Width - 1280 + 229 + 75, 12)
            TotaleIvaUscita.Location = New Point(Me.Width - 1280 + 329 + 75, 12)
            TotaleUscita.Location = New Point(Me.Width - 1280 + 400 + 75, 12)

            TotaleQuantitaArticoliIngresso.Visible = False
            TotaleImponibileIngresso.Visible = True
            TotaleIvaIngresso.Visible = True
            TotaleIngresso.Visible = True
            TotaleRitenutaIngresso.Visible = False
            TotaleImponibileIngresso.Location = New Point(Me.Width - 1280 + 229 + 75, 12)
            TotaleIvaIngresso.Location = New Point(Me.Width - 1280 + 329 + 75, 12)
            TotaleIngresso.Location = New Point(Me.Width - 1280 + 400 + 75, 12)

        End If

        ' Article view shows quantity and taxable totals only; quantity sits at column offset 318
        ' and taxable at 400, the place the document total takes in the other views, with the same
        ' 62/75 scrollbar shift.
        If TipoVisualizzazione.Text.Contains("Articoli") = True Then

            TotaleQuantitaArticoliUscita.Visible = True
            TotaleImponibileUscita.Visible = True
            TotaleIvaUscita.Visible = False
            TotaleUscita.Visible = False
            TotaleRitenutaUscita.Visible = False
            If GrigliaUscita.Controls.OfType(Of VScrollBar)().First.Visible = True Then
                TotaleQuantitaArticoliUscita.Location = New Point(Me.Width - 1280 + 318 + 62, 12)
                TotaleImponibileUscita.Location = New Point(Me.Width - 1280 + 400 + 62, 12)
            Else
                TotaleQuantitaArticoliUscita.Location = New Point(Me.Width - 1280 + 318 + 75, 12)
                TotaleImponibileUscita.Location = New Point(Me.Width - 1280 + 400 + 75, 12)
            End If

            TotaleQuantitaArticoliIngresso.Visible = True
            TotaleImponibileIngresso.Visible = True
            TotaleIvaIngresso.Visible = False
            TotaleIngresso.Visible = False
            TotaleRitenutaIngresso.Visible = False
            ' Incoming article totals follow GrigliaIngresso's scrollbar, independent of the
            ' outgoing grid.
            If GrigliaIngresso.Controls.OfType(Of VScrollBar)().First.Visible = True Then
                TotaleQuantitaArticoliIngresso.Location = New Point(Me.Width - 1280 + 318 + 62, 12)
                TotaleImponibileIngresso.Location = New Point(Me.Width - 1280 + 400 + 62, 12)
            Else
                TotaleQuantitaArticoliIngresso.Location = New Point(Me.Width - 1280 + 318 + 75, 12)
                TotaleImponibileIngresso.Location = New Point(Me.Width - 1280 + 400 + 75, 12)
            End If

        End If
    End Sub

    ''' <summary>
    ''' One-shot: each start of TimerTotali lays the totals out once and stops, so the layout runs
    ''' after the event that started it has returned.
    ''' </summary>
    Private Sub TimerTotali_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTotali.Tick
        PosizionaTotali()
        TimerTotali.Stop()
    End Sub

    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        ' Switching tabs only starts the timer; PosizionaTotali then runs on the next tick, once
        ' the newly selected tab is in place.
        TimerTotali.Start()
    End Sub

#End Region

#Region "Gestione Stampa"

    ''' <summary>
    ''' Finishes a print job on the timer tick: opens the preview form, puts back the default
    ''' cursor, closes the shared database connection and zeroes the menu progress bar.
    ''' </summary>
    Private Sub TimerStampa_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerStampa.Tick

        Call F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
        ' Closes the connection held on DichiarazioniGenerali; code that needs it after the
        ' preview opens has to open it again.
        DichiarazioniGenerali.ConnessioneDBLSollerix.Close()
        ProgressBarMenu.Value = 0
        ' Stop and Enabled = False both leave the timer off, so the preview is shown once for each
        ' start of TimerStampa.
        TimerStampa.Stop()
        TimerStampa.Enabled = False

    End Sub

#End Region

    ''' <summary>
    ''' Any change of reference document refilters at once.
    ''' </summary>
    Private Sub ComboRiferimentoDocumento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboRiferimentoDocumento.SelectedIndexChanged
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Changing the view mode reloads both document lists before refreshing. NonEseguireAggiorna
    ''' spans both reloads and each NonFareSelectChange flag spans only its own reload, so code that
    ''' tests them can tell a reload is under way. Aggiorna then runs once, after all flags are
    ''' False again.
    ''' </summary>
    Private Sub TipoVisualizzazione_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TipoVisualizzazione.SelectedIndexChanged
        NonEseguireAggiorna = True
        NonFareSelectChangeCodiceDocumentoUscita = True
        Call CaricaDocumentiUscita()
        NonFareSelectChangeCodiceDocumentoUscita = False
        NonFareSelectChangeCodiceDocumentoIngresso = True
        Call CaricaDocumentiIngresso()
        NonFareSelectChangeCodiceDocumentoIngresso = False
        NonEseguireAggiorna = False
        Aggiorna()
    End Sub

#Region "Gestione Codice Filtro1"

    ''' <summary>
    ''' Hint over Campo1Anagrafiche: the click is the only handler here that hides it, and focus
    ''' then moves to the box.
    ''' </summary>
    Private Sub LabelCampo1Anagrafiche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo1Anagrafiche.Click
        LabelCampo1Anagrafiche.Visible = False
        Campo1Anagrafiche.Focus()
    End Sub

    ''' <summary>
    ''' Leaving Campo1Anagrafiche empty shows the hint again; there is no TextChanged handler for it
    ''' here, so a value cleared in code leaves the hint as it was.
    ''' </summary>
    Private Sub Campo1Anagrafiche_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1Anagrafiche.LostFocus
        If Campo1Anagrafiche.Text = "" Then LabelCampo1Anagrafiche.Visible = True Else LabelCampo1Anagrafiche.Visible = False
    End Sub

#End Region

End Class
