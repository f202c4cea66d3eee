' Resets and prepares the customer/supplier record form for a new entry. Nuova_Click first asks
' VerificaModificato whether pending edits should be saved, discarded or kept. If it goes ahead,
' PulisciCampi clears every field, including the electronic-invoice and destination sub-sections,
' through PulisciCampiFatturaElettronica and PulisciCampiDestinazione. Nuova_Click then proposes a
' new code. Shared flags such as Modificato and NoMSGConfermaOperazione link the prompt, the save
' path and the reset. The Activated handler applies deferred work signalled by flags (zone reload,
' QR-code data) each time the form regains focus.
Partial Public Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form

    Function VerificaModificato() As Boolean
        ' A record whose code is "CLIGEN" never prompts and is always treated as safe to leave.
        If Codice.Text = "CLIGEN" Then Return True
        ' The style values add up as OkCancel 1 + AbortRetryIgnore 2 = 3, which is the YesNoCancel
        ' value, plus Question 32, so the box shows Yes, No and Cancel buttons.
        Select Case MsgBox("Salvare le modifiche apportate?", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question)
            Case MsgBoxResult.Yes
                ' The flag is raised only around the save call so that saving shows no separate
                ' confirmation message, and it is lowered straight afterwards.
                NoMSGConfermaOperazione = True
                Salva_Click("", AcceptButton)
                NoMSGConfermaOperazione = False
                ' The result follows whether the save actually completed, so a failed save keeps
                ' the user on the current record.
                If RegistrazioneCompletata Then
                    Return True
                Else
                    Return False
                End If
            Case MsgBoxResult.No
                Return True
            ' Cancel returns nothing explicitly, so the function yields the default False and the
            ' caller aborts.
            Case MsgBoxResult.Cancel
        End Select
    End Function
    Private Sub F_SchedaAnagrafica_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If ProponiCodiceAutomaticamente.Checked = True Then
            RagioneSociale.Focus()
        Else
            Codice.Focus()
        End If
        ' Zones are reloaded only when another part of the program has set this flag. Clearing the
        ' flag avoids reloading on every activation.
        If AggiornaComboZone = True Then
            CaricaComboZone()
            AggiornaComboZone = False
        End If
        ' Search is disabled while the list form is open.
        If VerificaFormAperto("F_ElencoAnagrafiche") Then
            Ricerca.Enabled = False
        Else
            Ricerca.Enabled = True
        End If
        ' QR-code data is copied into the fields once, right after that form was used, and the
        ' flag is reset so it is not copied again.
        If ApertoFormQRCode = True Then
            CaricaDatiQRCodeInCampi()
            ApertoFormQRCode = False
        End If
    End Sub
    Public Sub PulisciCampi()
        ' Any failing statement is skipped so that the rest of the reset still runs. For example,
        ' if the type grid has fewer than four rows, the missing row assignments are skipped.
        On Error Resume Next
        ' Only the first type row is ticked after a reset.
        GrigliaTipologiaAnagrafica.Rows(0).Cells(1).Value = True
        GrigliaTipologiaAnagrafica.Rows(1).Cells(1).Value = False
        GrigliaTipologiaAnagrafica.Rows(2).Cells(1).Value = False
        GrigliaTipologiaAnagrafica.Rows(3).Cells(1).Value = False

        Indice.Text = ""
        Attiva.Checked = True

        Codice.Text = ""
        RagioneSociale.Text = ""
        Cognome.Text = ""
        Nome.Text = ""
        Indirizzo.Text = ""
        Cap.Text = ""
        Comune.Text = ""
        Provincia.Text = ""
        Stato.Text = ""
        PartitaIva.Text = ""
        CodiceFiscale.Text = ""
        Altro.Text = ""
        NumeroIscrizioneAlbo.Text = ""
        NumeroRea.Text = ""
        DataNascita.Text = ""
        LuogoNascita.Text = ""
        StatoNascita.Text = ""
        RiferimentoPersona.Text = ""
        TelefonoCasa.Text = ""
        TelefonoUfficio.Text = ""
        CellularePrivato.Text = ""
        CellulareUfficio.Text = ""
        Fax.Text = ""
        Email1.Text = ""
        Email2.Text = ""
        SitoWeb1.Text = ""
        SitoWeb2.Text = ""
        Note.Text = ""
        Campo1.Text = ""
        Campo2.Text = ""
        Campo3.Text = ""
        Campo4.Text = ""
        Campo5.Text = ""
        Campo6.Text = ""
        Campo7.Text = ""
        Campo8.Text = ""
        Campo9.Text = ""
        Maschio.Checked = False
        Femmina.Checked = False
        CreazioneMultiplaDocumenti.Checked = False
        Banca.Text = ""
        Agenzia.Text = ""
        Iban.Text = ""
        Bic.Text = ""
        CodiceBancaAssociata.Text = ""
        BancaAssociata.Text = ""
        AgenziaAssociata.Text = ""
        IbanAssociata.Text = ""
        BicAssociata.Text = ""
        NoteBanca.Text = ""
        CodicePagamento.Text = ""
        Pagamento.Text = ""
        Listino.Text = ""
        Sconto1.Text = ""
        Sconto2.Text = ""
        ScontoTEXT.Text = ""
        CodiceIva.Text = ""
        DicituraIva.Text = ""
        CodiceAgente.Text = ""
        Agente.Text = ""
        ApplicaRitenutaATutteLeRighe.Checked = False
        RitenutaAcconto.Text = ""
        PercentualeCalcoloRitenuta.Text = ""
        DescrizioneSpese.Text = ""
        IvaSpese.Text = ""
        ImportoSpese.Text = ""
        ImportoFido.Text = ""
        NoteFido.Text = ""
        BloccaSuperamentoFido.Checked = False
        SoloSeAmministratore.Checked = False
        AvvisaSuperamentoFidoInTuttiIDocumenti.Checked = False
        PulisciCampiFatturaElettronica()
        PulisciCampiDestinazione()
        DimensionaGriglia()
        AttenzioneAnagraficaEsistente.Visible = False
        ' The placeholder image replaces any loaded picture, and the image checkbox and path are
        ' cleared to match.
        Immagine.Image = ImmagineNoImage.Image
        ImmagineAnagrafica.Checked = False
        PercorsoImmagine.Text = ""
        CaricaDatiBancaDaCodice()
        ChiudiCampiRiceraComuni()
        DimensionaGrigliaDestinazioni()

        PredefinitoEmail1.Checked = True
        PredefinitoSitoWeb1.Checked = True
        PartitaIva.BackColor = Color.White
        CodiceFiscale.BackColor = Color.White
        ' This flag is cleared so later operations show their confirmation again.
        NoMSGConfermaOperazione = False

        AggiornaLabelAllegati()
        ' Normal error handling is restored for whatever runs after this method.
        On Error GoTo 0
    End Sub
    Public Sub PulisciCampiDestinazione()
        CodiceDestinazione.Text = ""
        RagioneSocialeDestinazione.Text = ""
        IndirizzoDestinazione.Text = ""
        CapDestinazione.Text = ""
        ComuneDestinazione.Text = ""
        ProvinciaDestinazione.Text = ""
        StatoDestinazione.Text = ""
        TelefonoDestinazione.Text = ""
        NoteDestinazione.Text = ""
        ZonaDestinazione.Text = ""
        Predefinita.Checked = False
        RigaSelezionata.Text = ""
        ' Clearing the selection leaves no destination row bound to the now-empty fields.
        Griglia.ClearSelection()
    End Sub
    Public Sub PulisciCampiFatturaElettronica()
        AziendaPrivata.Checked = True
        PubblicaAmministrazione.Checked = False
        UtentePrivato.Checked = False
        ' This runs once after the customer-type options are reset and again after the remaining
        ' fields are cleared.
        AggiornaSituazioneCampiPA()
        CodiceUfficio.Text = ""
        PEC.Text = ""
        IndirizzoStabileOrganizzazione.Text = ""
        CapStabileOrganizzazione.Text = ""
        ComuneStabileOrganizzazione.Text = ""
        NazioneStabileOrganizzazione.Text = ""
        SplitPayment.Checked = False
        AggiornaSituazioneCampiPA()
    End Sub
    Private Sub Nuova_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nuova.Click
        ' The user is prompted only when there are unsaved edits. A False answer (Cancel or a
        ' failed save) leaves the current record untouched.
        If Modificato = True Then
            If Not VerificaModificato() Then
                Exit Sub
            End If
        End If
        PulisciCampi()
        CaricaComboRagioneSociale()
        If ProponiCodiceAutomaticamente.Checked = True Then
            Codice.Text = CalcolaCodiceAnagrafica()
        Else
            Codice.Text = ""
        End If
        ' Focus follows whether a code was proposed: with a code, the user starts on the company
        ' name; without one, they must type the code first.
        If Codice.Text <> "" Then
            RagioneSociale.Focus()
        Else
            Codice.Focus()
        End If
        NonFareSelectChangeRagioneSociale = False
        ' Both flags are reset last, so the freshly cleared record starts out unmodified.
        Modificato = False
    End Sub

End Class
