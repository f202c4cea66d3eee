' Clears and closes the scadenza entry form when the user cancels. Cancella_Click checks
' Modificato and lets VerificaModificato decide whether closing may go on. Closing continues only
' on a True result. It then runs the two payment routines and blanks the fields through
' PulisciCampi and its helpers. Finally it resets the shared g_ values for the current scadenza
' and closes the form.
Partial Public Class F_InserimentoScadenza
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni Varibili"
#End Region

#Region "Verifica Modifiche"
    Function VerificaModificato() As Boolean
        ' Yes saves through Inserisci_Click and returns whether the save completed, and No returns
        ' True. Cancel leaves by Exit Function, so the Boolean default False is returned and the
        ' form stays open.
        Select Case MsgBox("Salvare le modifiche apportate alla scadenza?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question)
            Case MsgBoxResult.Yes
                Inserisci_Click("", EventArgs.Empty)

                g_AggiornaF_ScadenzarioInActivated = True

                If RegistrazioneCompletata Then
                    Return True
                Else
                    Return False
                End If
            Case MsgBoxResult.No
                Return True
            Case MsgBoxResult.Cancel
                Exit Function
        End Select
    End Function
#End Region

#Region "Cancella"
    Private Sub Cancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancella.Click
        On Error Resume Next

        ' Reset first so the flag ends up True only when the user chose to save.
        g_AggiornaF_ScadenzarioInActivated = False

        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        ' These run before PulisciCampi, while the form's fields still hold their values.
        Call ImpostaPagamentiDaCancellareComeDefinitivi()
        Call CancellaPagamentiTemporanei()
        Call PulisciCampi()

        g_IndiceScadenza = 0
        g_DataScadenza = New DateTime()
        g_IndiceAnagraficaScadenza = 0
        g_AnagraficaScadenza = ""
        g_DescrizioneScadenza = ""
        g_RiferimentoScadenza = ""
        g_CodiceBancaScadenza = ""
        g_BancaScadenza = ""
        g_CodicePagamentoScadenza = ""
        g_PagamentoScadenza = ""
        g_DareScadenza = 0
        g_AvereScadenza = 0
        g_StatoScadenza = ""

        Me.Close()

        On Error GoTo 0
    End Sub

    Sub PulisciCampi()
        On Error Resume Next

        Indice.Text = ""
        Data.Text = ""
        DataSaldo.Text = ""
        IndiceAnagrafica.Text = ""
        Anagrafica.Text = ""
        Descrizione.Text = ""
        Riferimento.Text = ""
        CodiceBanca.Text = ""
        Banca.Text = ""
        CodicePagamento.Text = ""
        Pagamento.Text = ""
        Dare.Text = ""
        Avere.Text = ""
        MetodoDiPagamento.Text = ""
        ' The cleared state leaves the scadenza marked as open.
        Aperta.Checked = True
        BancaFornitore.Text = ""
        IBANFornitore.Text = ""
        Note.Text = ""

        ' These helpers have no handler of their own, so an error in them returns to PulisciCampi,
        ' whose Resume Next goes on to the following statement.
        Call PulisciCampiPagamenti()
        Call PulisciCampiCommessa()

        On Error GoTo 0
    End Sub

    Sub PulisciCampiPagamenti()
        IndicePagamento.Text = ""
        DataPagamento.Text = ""
        DescrizionePagamento.Text = ""
        ImportoPagamento.Text = ""
        Griglia.ClearSelection()
    End Sub

    Sub PulisciCampiCommessa()
        IndiceCommessa.Text = ""
        CodiceCommessa.Text = ""
        DescrizioneCommessa.Text = ""
        AnnotazioniCommessa.Text = ""
    End Sub
#End Region

End Class
