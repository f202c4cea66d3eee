' Fills the label grid with data from whichever form opened this one, named by the shared
' g_ChiChiamaStampaEtichetteNEW string. The click handler checks that this form is visible and
' holds something to import. It then requires at least one of the five row-content selectors to be
' set, and hands off to the matching Inserisci routine under a wait cursor.
Partial Public Class F_StampaEtichetteNEW
    Inherits System.Windows.Forms.Form

    Private Sub ImportaDati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaDati.Click

        ' Each caller has its own precondition: its form must be visible and hold a record index,
        ' grid rows or a name. Failing any check exits without a message, and a caller value
        ' matching no branch skips the checks entirely.
        If g_ChiChiamaStampaEtichetteNEW = "F_SchedaArticolo" Then
            If F_SchedaArticolo.Visible = False Then Exit Sub
            If F_SchedaArticolo.Indice.Text = "" Then Exit Sub
        ElseIf g_ChiChiamaStampaEtichetteNEW = "F_Magazzino" Then
            If F_Magazzino.Visible = False Then Exit Sub
            If F_Magazzino.Griglia.RowCount = 0 Then Exit Sub
        ElseIf g_ChiChiamaStampaEtichetteNEW = "F_SchedaAnagrafica" Then
            If F_SchedaAnagrafica.Visible = False Then Exit Sub
            If F_SchedaAnagrafica.Indice.Text = "" Then Exit Sub
        ElseIf g_ChiChiamaStampaEtichetteNEW = "F_ElencoAnagrafiche" Then
            If F_ElencoAnagrafiche.Visible = False Then Exit Sub
            If F_ElencoAnagrafiche.Griglia.RowCount = 0 Then Exit Sub
        ElseIf g_ChiChiamaStampaEtichetteNEW = "Documento_StampaRigheDocumento" Then
            If F_Documenti.Visible = False Then Exit Sub
            ' The document row grid needs at least two rows, so a count of one exits just like
            ' zero.
            If F_Documenti.Righe.RowCount <= 1 Then Exit Sub
        ElseIf g_ChiChiamaStampaEtichetteNEW = "Documento_StampaIntestatario" Then
            If F_Documenti.Visible = False Then Exit Sub
            If F_Documenti.IndiceAnagrafica.Text = "" Then Exit Sub
        ElseIf g_ChiChiamaStampaEtichetteNEW = "Documento_StampaDestinazione" Then
            If F_Documenti.Visible = False Then Exit Sub
            If F_Documenti.RagioneSocialeDestinazione.Text = "" Then Exit Sub
        End If

        ' Any single non-empty selector is enough for the import to go ahead.
        If TipoColonnaRiga1.Text = "" And TipoColonnaRiga2.Text = "" And TipoColonnaRiga3.Text = "" And TipoColonnaRiga4.Text = "" And TipoColonnaRiga5.Text = "" Then
            MsgBox("Effetturare la selezione di campi da importare!", MsgBoxStyle.Critical)
            ' Opens the first selector's list so a field can be chosen straight away.
            TipoColonnaRiga1.DroppedDown = True
            Return
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Mono makes a cell of the first added row current and, the grid editing on enter, writes
        ' its empty edit back over the imported text when the import moves on: the import starts
        ' from the button column, which has no edit.
        GrigliaEtichette.CurrentCell = GrigliaEtichette.Item(NumColCreaBarcode, GrigliaEtichette.RowCount - 1)
        ' With no Case Else, an unmatched caller only changes the cursor and current cell and
        ' imports nothing.
        Select Case g_ChiChiamaStampaEtichetteNEW
            Case "F_SchedaArticolo", "F_Magazzino" : InserisciArticoli()
            Case "F_SchedaAnagrafica", "F_ElencoAnagrafiche" : InserisciAnagrafiche()
            Case "Documento_StampaRigheDocumento" : InserisciRigheDocumento()
            Case "Documento_StampaIntestatario" : InserisciIntestatarioDocumento()
            Case "Documento_StampaDestinazione" : InserisciDestinazioneDocumento()
        End Select
        Me.Cursor = Cursors.Default

    End Sub

End Class
