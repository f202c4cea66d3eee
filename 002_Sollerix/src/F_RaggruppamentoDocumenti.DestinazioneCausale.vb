' Manages the destination, causale and filter controls of the document-grouping form. Each
' destination text box and the causale box is overlaid by a placeholder label, which hides while
' the box has focus or text and reappears when the box is empty and unfocused. Key releases in
' those boxes, a causale selection and the reset button all call AggiornaGriglia. Tipologia
' switches the form between a document mode and an intervention mode, rearranging the layout and
' lists before refreshing. The month shortcut fills Dal and Al, and the insert-all link copies
' each row of GrigliaDocumenti into GrigliaDocumentiDaRaggruppare, skipping rows that
' DocumentoGiaInserito reports as already present.
Partial Public Class F_RaggruppamentoDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides the placeholder as soon as the box is entered, and selects existing text only when
    ''' there is some, so typing replaces the old value.
    ''' </summary>
    Private Sub ProvinciaDestinazione_GotFocus(sender As Object, e As EventArgs) Handles ProvinciaDestinazione.GotFocus
        Me.LabelProvinciaDestinazione.Visible = False
        If Me.ProvinciaDestinazione.Text <> "" Then Me.ProvinciaDestinazione.SelectAll()
    End Sub
    ''' <summary>
    ''' On leaving, the placeholder comes back only if the box was left empty.
    ''' </summary>
    Private Sub ProvinciaDestinazione_LostFocus(sender As Object, e As EventArgs) Handles ProvinciaDestinazione.LostFocus
        If Me.ProvinciaDestinazione.Text = "" Then
            Me.LabelProvinciaDestinazione.Visible = True
        Else
            Me.LabelProvinciaDestinazione.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The Focused test keeps the label from covering the box when the user deletes all text while
    ''' still inside it. A programmatic clear of an unfocused box, as in ResetDestinazione_Click,
    ''' brings the label back.
    ''' </summary>
    Private Sub ProvinciaDestinazione_TextChanged(sender As Object, e As EventArgs) Handles ProvinciaDestinazione.TextChanged
        If Me.ProvinciaDestinazione.Text = "" And Me.ProvinciaDestinazione.Focused = False Then
            Me.LabelProvinciaDestinazione.Visible = True
        Else
            Me.LabelProvinciaDestinazione.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The label sits over its box, so a click on it hides it and moves focus into the box. That
    ''' focus change then fires the GotFocus handler.
    ''' </summary>
    Private Sub LabelStatoDestinazione_Click(sender As Object, e As EventArgs) Handles LabelStatoDestinazione.Click
        Me.LabelStatoDestinazione.Visible = False
        Me.StatoDestinazione.Focus()
    End Sub
    ''' <summary>
    ''' Same placeholder rule as the province box, applied to the country box.
    ''' </summary>
    Private Sub StatoDestinazione_GotFocus(sender As Object, e As EventArgs) Handles StatoDestinazione.GotFocus
        Me.LabelStatoDestinazione.Visible = False
        If Me.StatoDestinazione.Text <> "" Then Me.StatoDestinazione.SelectAll()
    End Sub
    Private Sub StatoDestinazione_LostFocus(sender As Object, e As EventArgs) Handles StatoDestinazione.LostFocus
        If Me.StatoDestinazione.Text = "" Then
            Me.LabelStatoDestinazione.Visible = True
        Else
            Me.LabelStatoDestinazione.Visible = False
        End If
    End Sub
    Private Sub StatoDestinazione_TextChanged(sender As Object, e As EventArgs) Handles StatoDestinazione.TextChanged
        If Me.StatoDestinazione.Text = "" And Me.StatoDestinazione.Focused = False Then
            Me.LabelStatoDestinazione.Visible = True
        Else
            Me.LabelStatoDestinazione.Visible = False
        End If
    End Sub
    Private Sub LabelTelefonoDestinazione_Click(sender As Object, e As EventArgs) Handles LabelTelefonoDestinazione.Click
        Me.LabelTelefonoDestinazione.Visible = False
        Me.TelefonoDestinazione.Focus()
    End Sub
    ''' <summary>
    ''' Same placeholder rule, applied to the phone box.
    ''' </summary>
    Private Sub TelefonoDestinazione_GotFocus(sender As Object, e As EventArgs) Handles TelefonoDestinazione.GotFocus
        Me.LabelTelefonoDestinazione.Visible = False
        If Me.TelefonoDestinazione.Text <> "" Then Me.TelefonoDestinazione.SelectAll()
    End Sub
    Private Sub TelefonoDestinazione_LostFocus(sender As Object, e As EventArgs) Handles TelefonoDestinazione.LostFocus
        If Me.TelefonoDestinazione.Text = "" Then
            Me.LabelTelefonoDestinazione.Visible = True
        Else
            Me.LabelTelefonoDestinazione.Visible = False
        End If
    End Sub
    Private Sub TelefonoDestinazione_TextChanged(sender As Object, e As EventArgs) Handles TelefonoDestinazione.TextChanged
        If Me.TelefonoDestinazione.Text = "" And Me.TelefonoDestinazione.Focused = False Then
            Me.LabelTelefonoDestinazione.Visible = True
        Else
            Me.LabelTelefonoDestinazione.Visible = False
        End If
    End Sub
    Private Sub LabelCausale_Click(sender As Object, e As EventArgs) Handles LabelCausale.Click
        Me.LabelCausale.Visible = False
        Me.Causale.Focus()
    End Sub
    ''' <summary>
    ''' Same placeholder rule, applied to the causale box.
    ''' </summary>
    Private Sub Causale_GotFocus(sender As Object, e As EventArgs) Handles Causale.GotFocus
        Me.LabelCausale.Visible = False
        If Me.Causale.Text <> "" Then Me.Causale.SelectAll()
    End Sub
    Private Sub Causale_LostFocus(sender As Object, e As EventArgs) Handles Causale.LostFocus
        If Me.Causale.Text = "" Then
            Me.LabelCausale.Visible = True
        Else
            Me.LabelCausale.Visible = False
        End If
    End Sub
    Private Sub Causale_TextChanged(sender As Object, e As EventArgs) Handles Causale.TextChanged
        If Me.Causale.Text = "" And Me.Causale.Focused = False Then
            Me.LabelCausale.Visible = True
        Else
            Me.LabelCausale.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' KeyUp covers typed values and SelectedIndexChanged covers values picked from the list. A key
    ''' that changes the selection can trigger both handlers, so AggiornaGriglia may run twice.
    ''' </summary>
    Private Sub Causale_KeyUp(sender As Object, e As KeyEventArgs) Handles Causale.KeyUp
        AggiornaGriglia()
    End Sub
    Private Sub Causale_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Causale.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Each assignment fires that box's TextChanged, which restores the placeholder labels of
    ''' unfocused boxes. AggiornaGriglia is called once at the end, after every filter is empty.
    ''' </summary>
    Private Sub ResetDestinazione_Click(sender As Object, e As EventArgs) Handles ResetDestinazione.Click
        Me.RagioneSocialeDestinazione.Text = ""
        Me.IndirizzoDestinazione.Text = ""
        Me.CapDestinazione.Text = ""
        Me.ComuneDestinazione.Text = ""
        Me.ProvinciaDestinazione.Text = ""
        Me.StatoDestinazione.Text = ""
        Me.TelefonoDestinazione.Text = ""
        Me.Causale.Text = ""
        AggiornaGriglia()
    End Sub
    ''' <summary>
    ''' Runs on every key release, including navigation keys that leave the text unchanged.
    ''' </summary>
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
    ''' Both lists are emptied before CaricaPagamenti runs so the reload starts from empty lists.
    ''' The handler uses MouseUp, so toggling the option with the keyboard does not reload.
    ''' </summary>
    Private Sub CaricaSoloPagamentiConfigurati_MouseUp(sender As Object, e As MouseEventArgs) Handles CaricaSoloPagamentiConfigurati.MouseUp
        Me.Pagamento.Items.Clear()
        Me.CodicePagamento.Items.Clear()
        CaricaPagamenti()
    End Sub
    ''' <summary>
    ''' The flag lets code assign Tipologia without triggering the mode switch and the refresh.
    ''' </summary>
    Private Sub Tipologia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Tipologia.SelectedIndexChanged
        If Me.NonEffettuareSelectedIndexChangedTipologia = True Then Exit Sub
        ImpostaDocumentiInterventi()
    End Sub

    ''' <summary>
    ''' Uses the text of Tipologia to pick a layout. A value other than the two handled cases
    ''' changes only Label2 and then refreshes.
    ''' </summary>
    Sub ImpostaDocumentiInterventi()
        Me.Label2.Text = Me.Tipologia.Text & " ..."
        Select Case Me.Tipologia.Text
            Case "Documenti"
                Me.Label4.Text = "Documenti"
                CaricaDocumenti()
                ' Document mode shows the grouping and agent boxes and puts GroupBox10 back at its
                ' fixed position below them.
                Me.CambiaOrdinamento.Location = New Point(358, 30)
                Me.GroupBox8.Visible = True
                Me.GroupBoxAgente.Visible = True
                Me.GroupBox10.Location = New Point(4, 538)
                Me.Panel1.BackColor = Color.Silver
            Case "Interventi"
                Me.Label4.Text = "Tipo Intervento"
                ' Doc and CodiceDocumentoPartenza are filled in parallel, so index 0 pairs INT
                ' with Interventi and index 1 pairs RIP with Riparazioni.
                Me.Doc.Items.Clear()
                Me.CodiceDocumentoPartenza.Items.Clear()
                Me.CodiceDocumentoPartenza.Items.Add("INT")
                Me.CodiceDocumentoPartenza.Items.Add("RIP")
                Me.Doc.Items.Add("Interventi")
                Me.Doc.Items.Add("Riparazioni")
                Me.CodiceDocumentoPartenza.Text = "INT"
                Me.Doc.Text = "Interventi"
                Me.GroupBox8.Visible = False
                Me.GroupBoxAgente.Visible = False
                Me.CambiaOrdinamento.Location = New Point(308, 30)
                ' GroupBox10 takes the slot of the now hidden GroupBox8, closing the gap in the
                ' layout.
                Me.GroupBox10.Location = Me.GroupBox8.Location
                Me.Panel1.BackColor = g_ColoreInterventi
        End Select
        ' Every branch ends here, so the grid always reflects the newly chosen mode.
        AggiornaGriglia()
    End Sub
    Private Sub ProponiMesePrecedente_MouseUp(sender As Object, e As MouseEventArgs) Handles ProponiMesePrecedente.MouseUp
        ' Acts only when the box becomes checked; unchecking leaves Dal and Al as they are.
        If Me.ProponiMesePrecedente.Checked = True Then
            ' The string is built day-first and parsed with DateValue, so this relies on a culture
            ' that reads the day before the month. One day before the first of the current month
            ' gives the last day of the previous month. For example, any day in March sets Al to
            ' the last day of February.
            Me.Al.Text = DateAdd(DateInterval.Day, -1, DateValue("01/" & Now.Month & "/" & Now.Year))
            ' Dal becomes the first of the same month as Al. For the March example this is the
            ' first of February.
            Me.Dal.Text = "01/" & DateValue(Me.Al.Text).Month & "/" & DateValue(Me.Al.Text).Year
            AggiornaGriglia()
        End If
    End Sub
    ''' <summary>
    ''' Copies every visible row, not only the selected ones.
    ''' </summary>
    Private Sub LabelInserisciTutti_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LabelInserisciTutti.LinkClicked
        Dim DataRegistrazione As String
        Dim Documento, NumeroDocumento, CodiceDestinatario, RagioneSociale As String
        Dim Pagamento, Stato As String

        For i As Integer = 0 To GrigliaDocumenti.RowCount - 1
            ' IndiceTMP is not declared here, so this loop overwrites whatever value it held. Val
            ' yields 0 for a non-numeric cell.
            IndiceTMP = Val(GrigliaDocumenti.Rows(i).Cells(0).FormattedValue)
            CodiceDestinatario = GrigliaDocumenti.Rows(i).Cells(2).FormattedValue
            NumeroDocumento = GrigliaDocumenti.Rows(i).Cells(3).FormattedValue
            Documento = GrigliaDocumenti.Rows(i).Cells(4).FormattedValue
            RagioneSociale = GrigliaDocumenti.Rows(i).Cells(5).FormattedValue
            ' The date is reformatted to the short date pattern. A cell that DateValue cannot
            ' parse raises an exception, which ends the loop at that row.
            DataRegistrazione = FormatDateTime(DateValue(GrigliaDocumenti.Rows(i).Cells(6).FormattedValue), vbShortDate)
            Pagamento = GrigliaDocumenti.Rows(i).Cells(9).FormattedValue
            Stato = GrigliaDocumenti.Rows(i).Cells(12).FormattedValue

            ' Rows whose index is already in the target grid are skipped, so repeated clicks do
            ' not add duplicates.
            If DocumentoGiaInserito(IndiceTMP) = False Then
                ' Target columns are shifted relative to the source: source cells 2 to 6 map to 1
                ' to 5, cell 9 to 6 and cell 12 to 8. Target column 7 is left empty.
                GrigliaDocumentiDaRaggruppare.Rows.Add(1)
                GrigliaDocumentiDaRaggruppare.Rows(GrigliaDocumentiDaRaggruppare.RowCount - 1).Cells(0).Value = IndiceTMP
                GrigliaDocumentiDaRaggruppare.Rows(GrigliaDocumentiDaRaggruppare.RowCount - 1).Cells(1).Value = CodiceDestinatario
                GrigliaDocumentiDaRaggruppare.Rows(GrigliaDocumentiDaRaggruppare.RowCount - 1).Cells(2).Value = NumeroDocumento
                GrigliaDocumentiDaRaggruppare.Rows(GrigliaDocumentiDaRaggruppare.RowCount - 1).Cells(3).Value = Documento
                GrigliaDocumentiDaRaggruppare.Rows(GrigliaDocumentiDaRaggruppare.RowCount - 1).Cells(4).Value = RagioneSociale
                GrigliaDocumentiDaRaggruppare.Rows(GrigliaDocumentiDaRaggruppare.RowCount - 1).Cells(5).Value = DataRegistrazione
                GrigliaDocumentiDaRaggruppare.Rows(GrigliaDocumentiDaRaggruppare.RowCount - 1).Cells(6).Value = Pagamento
                GrigliaDocumentiDaRaggruppare.Rows(GrigliaDocumentiDaRaggruppare.RowCount - 1).Cells(8).Value = Stato
            End If
        Next
    End Sub

End Class
