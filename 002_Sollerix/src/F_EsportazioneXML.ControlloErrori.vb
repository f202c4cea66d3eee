' Loads, checks and helps prepare the data for exporting a document as an electronic invoice XML
' file, where the cedente comes from the document open in F_Documenti and the cessionario is the
' company in the program's configuration. CaricaDatiFatturaContoTerzi fills the form from
' F_Documenti, global configuration values and settings saved under keys that end with the
' cedente's tax code. ControllaErrori runs every check and adds each failure to the error grid,
' while ControllaCampi stops at the first missing field and shows it in a message box.
' ControllaErrori also calls ControllaSeAssociazioniEseguite, which asks the database whether
' reference rows are linked to document lines. The recipient code length set while loading is the
' exact length that both checks later require.
Partial Public Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the whole form: the transmitter and cessionario come from the global configuration
    ''' values, the cedente mostly from F_Documenti, and the remaining choices from values saved
    ''' earlier with LeggiVarString.
    ''' </summary>
    Public Sub CaricaDatiFatturaContoTerzi()
        NomeFileBlocco01.Text = "IT"
        NomeFileBlocco02.Text = UCase(g_CodiceFiscaleInseritoInConfigurazioni)

        ' Reuses the last saved export folder and falls back to the user's desktop when nothing
        ' was saved.
        PercorsoFile.Text = LeggiVarString("F_EsportazioneXML_PercorsoFile")
        If PercorsoFile.Text = "" Then PercorsoFile.Text = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        IDPaeseTrasmittente.Text = "IT"
        IDCodiceTrasmittente.Text = UCase(g_CodiceFiscaleInseritoInConfigurazioni)
        FormatoTrasmissione.Text = "FPR12"
        ' ControllaErrori and ControllaCampi both compare the recipient code's length with this
        ' MaxLength, so 7 is also the exact length they accept.
        CodiceDestinatarioTrasmissione.MaxLength = 7
        CodiceDestinatarioTrasmissione.Text = g_IdentificativoAziendaleFatturaElettronica
        PECDestinatario.Enabled = True
        PECDestinatario.Text = g_PECInseritaInConfigurazioni

        IDPaeseCedente.Text = "IT"
        ' This tax code is the suffix of every per-cedente settings key read below, so it must be
        ' set before those reads.
        IDCodiceCedente.Text = F_Documenti.PartitaIva.Text

        ' The saved flags are parsed with Val; when neither flag comes back as checked, the
        ' cedente defaults to a legal person so that one of the two options is always selected.
        PersonaGiuridica.Checked = Converti10(CInt(Val(LeggiVarString("F_EsportazioneXML_PersonaGiuridica_" & IDCodiceCedente.Text))))
        PersonaFisica.Checked = Converti10(CInt(Val(LeggiVarString("F_EsportazioneXML_PersonaFisica_" & IDCodiceCedente.Text))))
        If PersonaGiuridica.Checked = False And PersonaFisica.Checked = False Then PersonaGiuridica.Checked = True

        PersonaGiuridica.TabStop = False
        PersonaFisica.TabStop = False
        DenominazioneCedente.Text = F_Documenti.RagioneSociale.Text
        CognomeCedente.Text = F_Documenti.Cognome.Text
        NomeCedente.Text = F_Documenti.Nome.Text
        ' A natural person gets white country and code fields; otherwise the fields copy the
        ' recipient code field's background colour.
        If PersonaFisica.Checked Then
            IDPaeseCedente.BackColor = Color.White
            IDCodiceCedente.BackColor = Color.White
        Else
            IDPaeseCedente.BackColor = CodiceDestinatarioTrasmissione.BackColor
            IDCodiceCedente.BackColor = CodiceDestinatarioTrasmissione.BackColor
        End If

        ' Saved name and surname are used only when the document has no surname; in that case the
        ' saved name also replaces the document's name.
        If CognomeCedente.Text = "" Then
            NomeCedente.Text = LeggiVarString("F_EsportazioneXML_NomeCedente_" & IDCodiceCedente.Text)
            CognomeCedente.Text = LeggiVarString("F_EsportazioneXML_CognomeCedente_" & IDCodiceCedente.Text)
        End If

        ' Selects the combo item whose first four characters match the saved regime, or item 0
        ' when none matches.
        RegimeFiscaleCedente.SelectedIndex = TrovaPosizioneRegimeFiscaleInCombo(LeggiVarString("F_EsportazioneXML_RegimeFiscaleCedente_" & IDCodiceCedente.Text))
        RiferimentoAmministrazione.Text = LeggiVarString("F_EsportazioneXML_RiferimentoAmministrazione_" & IDCodiceCedente.Text)

        IndirizzoCedente.Text = F_Documenti.Indirizzo.Text
        CapCedente.Text = F_Documenti.Cap.Text
        ComuneCedente.Text = F_Documenti.Comune.Text
        NazioneCedente.Text = "IT"

        ' The cessionario is always reset to legal person, and AggiornaAspettoDatiCessionario runs
        ' only after both flags are set so it sees the final state.
        PersonaGiuridicaCessionario.Checked = True
        PersonaFisicaCessionario.Checked = False
        PersonaGiuridicaCessionario.TabStop = False
        PersonaFisicaCessionario.TabStop = False
        AggiornaAspettoDatiCessionario()

        IDPaeseCessionario.Text = "IT"
        IDCodiceCessionario.Text = g_PartitaIvaInseritaInConfigurazioni
        CodiceFiscaleCessionario.Text = UCase(g_CodiceFiscaleInseritoInConfigurazioni)
        DenominazioneCessionario.Text = g_RagioneSocialeInseritaInConfigurazioni
        CognomeCessionario.Text = ""
        NomeCessionario.Text = ""
        IndirizzoCessionario.Text = g_IndirizzoInseritoInConfigurazioni
        CapCessionario.Text = g_CapInseritoInConfigurazioni
        ComuneCessionario.Text = g_ComuneInseritoInConfigurazioni
        NazioneCessionario.Text = "IT"
        ProvinciaCessionario.Text = UCase(g_ProvinciaInseritaInConfigurazioni)

        ' The stable-organisation values use fixed keys that do not end with the cedente's code,
        ' so every cedente shares them.
        IndirizzoCessionarioStabileOrganizzazione.Text = LeggiVarString("F_EsportazioneXML_IndirizzoStabileOrganizzazione")
        CapCessionarioStabileOrganizzazione.Text = LeggiVarString("F_EsportazioneXML_CapStabileOrganizzazione")
        ComuneCessionarioStabileOrganizzazione.Text = LeggiVarString("F_EsportazioneXML_ComuneStabileOrganizzazione")
        NazioneCessionarioStabileOrganizzazione.Text = UCase(LeggiVarString("F_EsportazioneXML_NazioneStabileOrganizzazione"))
    End Sub

    ''' <summary>
    ''' Returns the index of the first combo item whose first four characters equal the first four
    ''' of TestoTMP, for example "ABCD text" matches an item starting "ABCD". With no match the
    ''' function keeps the Integer default, 0.
    ''' </summary>
    Public Function TrovaPosizioneRegimeFiscaleInCombo(ByVal TestoTMP As String) As Integer
        ' Any runtime error inside the loop is skipped, so the caller still gets an index.
        On Error Resume Next
        Dim II As Integer
        For II = 0 To RegimeFiscaleCedente.Items.Count - 1
            If Mid(RegimeFiscaleCedente.Items(II), 1, 4) = Mid(TestoTMP, 1, 4) Then
                TrovaPosizioneRegimeFiscaleInCombo = II
                Exit Function
            End If
        Next
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Clears the message box and resizes the error grid, then runs every check in turn and never
    ''' stops early; each failure adds one line through InserisciMessaggio, so the user sees all
    ''' problems together.
    ''' </summary>
    Public Sub ControllaErrori()
        Messaggi.Text = ""

        DimensionaGrigliaErrori()

        If Trim(TipoDocumento.Text) = "" Then InserisciMessaggio("- Tipo di documento mancante o non corretto")

        ' The PEC address is optional and its format is checked only when the field has text.
        If PECDestinatario.Text <> "" Then
            If FormatoEmailCorretto(PECDestinatario.Text) = False Then InserisciMessaggio("- Indirizzo PEC destinatario non corretto")
        End If

        If Len(Trim(IDPaeseTrasmittente.Text)) <> 2 Then InserisciMessaggio("- Paese trasmittente non valido")
        If Trim(IDCodiceTrasmittente.Text) = "" Then
            InserisciMessaggio("- Codice Fiscale aziendale non valorizzato (controllare nelle configurazioni di Sollerix)")
        Else
            ' The transmitter code passes if it is valid either as a fiscal code or as a VAT
            ' number; it fails only when both checks reject it.
            If ControllaCF(Trim(IDCodiceTrasmittente.Text)) = False And ControllaPIVA(Trim(IDCodiceTrasmittente.Text)) = False Then
                InserisciMessaggio("- Codice Fiscale aziendale non corretto (controllare nelle configurazioni di Sollerix)")
            End If
        End If
        If Trim(FormatoTrasmissione.Text) = "" Then InserisciMessaggio("- Formato trasmissione non valorizzato")
        ' With MaxLength 7 from the loader, a 6-character code fails here, and so does an empty
        ' one.
        If Len(Trim(CodiceDestinatarioTrasmissione.Text)) <> CodiceDestinatarioTrasmissione.MaxLength Then InserisciMessaggio("- Codice Destinatario non valido")

        If Len(Trim(IDPaeseCedente.Text)) <> 2 Then InserisciMessaggio("- Sigla paese cedente non valida (es. IT)")
        If Len(Trim(IDCodiceCedente.Text)) < 1 Or Len(Trim(IDCodiceCedente.Text)) > 28 Then InserisciMessaggio("- Identificativo fiscale cedente non valido")
        ' Each of the two person types has its own checks, so the checks that run depend on which
        ' option is selected.
        If PersonaGiuridica.Checked = True Then
            If Len(Trim(DenominazioneCedente.Text)) < 1 Or Len(Trim(DenominazioneCedente.Text)) > 80 Then InserisciMessaggio("- La ragione sociale del cedente non può esser vuota o più lunga di 80 caratteri")
        End If
        If PersonaFisica.Checked Then
            If Len(Trim(NomeCedente.Text)) < 1 Or Len(Trim(NomeCedente.Text)) > 80 Then InserisciMessaggio("- Il nome del cedente non può esser vuoto o più lungo di 80 caratteri")
            If Len(Trim(CognomeCedente.Text)) < 1 Or Len(Trim(CognomeCedente.Text)) > 80 Then InserisciMessaggio("- Il cognome del cedente non può esser vuoto o più lungo di 80 caratteri")
        End If
        If RegimeFiscaleCedente.Text = "" Then InserisciMessaggio("- Regime fiscale non selezionato")
        If Len(Trim(IndirizzoCedente.Text)) < 1 Or Len(Trim(IndirizzoCedente.Text)) > 60 Then InserisciMessaggio("- L'indirizzo del cedente non può esser vuoto o più lungo di 60 caratteri")
        If Len(Trim(CapCedente.Text)) <> 5 Then InserisciMessaggio("- Cap cedente non valorizzato")
        If Len(Trim(ComuneCedente.Text)) < 1 Or Len(Trim(ComuneCedente.Text)) > 60 Then InserisciMessaggio("- Comune cedente non può esser vuoto o più lungo di 60 caratteri")
        If Len(Trim(NazioneCedente.Text)) <> 2 Then InserisciMessaggio("- Sigla nazione cedente non è stata correttamente valorizzata (es. IT)")

        ' The stable-organisation block is checked only when its address has text; a
        ' whitespace-only address enters the block and then fails the length check.
        If IndirizzoStabileOrganizzazione.Text <> "" Then
            If Len(Trim(IndirizzoStabileOrganizzazione.Text)) < 1 Or Len(Trim(IndirizzoStabileOrganizzazione.Text)) > 60 Then InserisciMessaggio("- L'indirizzo stabile organizzazione del cedente non può esser vuoto o più lungo di 60 caratteri")
            If Len(Trim(CapStabileOrganizzazione.Text)) <> 5 Then InserisciMessaggio("- Cap stabile organizzazione del cedente non valorizzato")
            If Len(Trim(ComuneStabileOrganizzazione.Text)) < 1 Or Len(Trim(ComuneStabileOrganizzazione.Text)) > 60 Then InserisciMessaggio("- Comune stabile organizzazione cedente non può esser vuoto o più lungo di 60 caratteri")
            If Len(Trim(NazioneStabileOrganizzazione.Text)) <> 2 Then InserisciMessaggio("- Sigla nazione stabile organizzazione cedente non è stata correttamente valorizzata (es. IT)")
        End If

        ' The REA number and capital are checked only when an office is given, and the capital
        ' only when it has text: "1000" passes (length 4, value above 0), while "999" fails on
        ' length.
        If Ufficio.Text <> "" Then
            If Len(Trim(Ufficio.Text)) <> 2 Then InserisciMessaggio("- L'ufficio del cedente non è stato correttamente valorizzato (es. RM, MI)")
            If Len(Trim(NumeroREA.Text)) < 1 Or Len(Trim(NumeroREA.Text)) > 20 Then InserisciMessaggio("- Il REA non è stato correttamente valorizzato")
            If CapitaleSociale.Text <> "" Then
                If Len(Trim(CapitaleSociale.Text)) < 4 Or Len(Trim(CapitaleSociale.Text)) > 15 Or ConvertiInNumero(CapitaleSociale.Text) <= 0 Then InserisciMessaggio("- Capitale sociale non valido")
            End If
        End If

        ' The fiscal representative is checked only when a name is present; because that trimmed
        ' name cannot be empty, only the 80-character limit can fail on the next company-name
        ' check.
        If Trim(DenominazioneRappresentanteFiscale.Text) <> "" Then
            If Len(Trim(IDPaeseRappresentanteFiscale.Text)) <> 2 Then InserisciMessaggio("- Sigla paese rappresentante fiscale non valida (es. IT)")
            If Len(Trim(IDCodiceRappresentanteFiscale.Text)) < 1 Or Len(Trim(IDCodiceRappresentanteFiscale.Text)) > 28 Then InserisciMessaggio("- Identificativo fiscale rappresentante legale non valido")
            If PersonaFisicaRappresentanteFiscale.Checked = False Then
                If Len(Trim(DenominazioneRappresentanteFiscale.Text)) < 1 Or Len(Trim(DenominazioneRappresentanteFiscale.Text)) > 80 Then InserisciMessaggio("- La ragione sociale del rappresentante fiscale non può esser vuota o più lunga di 80 caratteri")
            End If
            If PersonaFisicaRappresentanteFiscale.Checked Then
                If Len(Trim(NomeRappresentanteFiscale.Text)) < 1 Or Len(Trim(NomeRappresentanteFiscale.Text)) > 80 Then InserisciMessaggio("- Il nome del rappresentante fiscale non può esser vuoto o più lungo di 80 caratteri")
                If Len(Trim(CognomeRappresentanteFiscale.Text)) < 1 Or Len(Trim(CognomeRappresentanteFiscale.Text)) > 80 Then InserisciMessaggio("- Il cognome del rappresentante fiscale non può esser vuoto o più lungo di 80 caratteri")
            End If
        End If

        ' An optional cessionario fiscal code must be 11 to 16 characters long once trimmed.
        If Trim(CodiceFiscaleCessionario.Text) <> "" Then
            If Len(Trim(CodiceFiscaleCessionario.Text)) < 11 Or Len(Trim(CodiceFiscaleCessionario.Text)) > 16 Then InserisciMessaggio("- Codice fiscale cessionario non valido")
        End If

        ' None of the cessionario checks in this block run for a simplified electronic invoice.
        If F_Documenti.TipoFatturaElettronicaSemplificata.Checked = False Then
            ' Country and code are validated together as soon as either one has text.
            If IDPaeseCessionario.Text <> "" Or IDCodiceCessionario.Text <> "" Then
                If Len(Trim(IDPaeseCessionario.Text)) <> 2 Then InserisciMessaggio("- Sigla paese cessionario non valida (es. IT)")
                If Len(Trim(IDCodiceCessionario.Text)) < 1 Or Len(Trim(IDCodiceCessionario.Text)) > 28 Then InserisciMessaggio("- Identificativo fiscale cessionario non valido")
            End If
            ' At least one cessionario identifier is required: the fiscal code or the tax
            ' identification code.
            If Trim(CodiceFiscaleCessionario.Text) = "" And Trim(IDCodiceCessionario.Text) = "" Then InserisciMessaggio("- Valorizzare almeno il codice fiscale del cessionario")
            If PersonaGiuridicaCessionario.Checked Then
                If Len(Trim(DenominazioneCessionario.Text)) < 1 Or Len(Trim(DenominazioneCessionario.Text)) > 80 Then InserisciMessaggio("- La ragione sociale del cessionario non può esser vuota o più lunga di 80 caratteri")
            End If
            If PersonaFisicaCessionario.Checked Then
                If Len(Trim(NomeCessionario.Text)) < 1 Or Len(Trim(NomeCessionario.Text)) > 80 Then InserisciMessaggio("- Il nome del cessionario non può esser vuoto o più lungo di 80 caratteri")
                If Len(Trim(CognomeCessionario.Text)) < 1 Or Len(Trim(CognomeCessionario.Text)) > 80 Then InserisciMessaggio("- Il cognome del cessionario non può esser vuoto o più lungo di 80 caratteri")
            End If
            If Len(Trim(IndirizzoCessionario.Text)) < 1 Or Len(Trim(IndirizzoCessionario.Text)) > 60 Then InserisciMessaggio("- L'indirizzo del cessionario non può esser vuoto o più lungo di 60 caratteri")
            If Len(Trim(CapCessionario.Text)) <> 5 Then InserisciMessaggio("- Cap del cessionario non valorizzato")
            If Len(Trim(ComuneCessionario.Text)) < 1 Or Len(Trim(ComuneCessionario.Text)) > 60 Then InserisciMessaggio("- Comune del cessionario non può esser vuoto o più lungo di 60 caratteri")
            If Len(Trim(NazioneCessionario.Text)) <> 2 Then InserisciMessaggio("- Sigla nazione cessionario non è stata correttamente valorizzata (es. IT)")

        End If

        ' Withholding and Enasarco need a payment reason code; the message names form 770S when
        ' the format starts with "FPA" and form CU otherwise, so the FPR12 default set while
        ' loading gives the CU message.
        If F_Documenti.AbilitaRitenuta.Checked = True Then
            If Trim(CodiceCausalePagamentoRitenuta.Text) = "" Then
                If Mid(FormatoTrasmissione.Text, 1, 3) = "FPA" Then
                    InserisciMessaggio("- Valorizzare il codice della causale del pagamento ritenuta (modello 770S)")
                Else
                    InserisciMessaggio("- Valorizzare il codice della causale del pagamento ritenuta (modello CU)")
                End If
            End If
        End If

        If F_Documenti.AbilitaEnasarco.Checked = True Then
            If Trim(CodiceCausalePagamentoEnasarco.Text) = "" Then
                If Mid(FormatoTrasmissione.Text, 1, 3) = "FPA" Then
                    InserisciMessaggio("- Valorizzare il codice della causale del pagamento Enasarco (modello 770S)")
                Else
                    InserisciMessaggio("- Valorizzare il codice della causale del pagamento Enasarco (modello CU)")
                End If
            End If
        End If

        ' A selected payment code must have a value for the "CodicePerFatturaPA" field in the
        ' payment table.
        If F_Documenti.CodicePagamento.Text <> "" Then
            If TrovaDatiPagamentoDaCodice(F_Documenti.CodicePagamento.Text, "CodicePerFatturaPA") = "" Then
                InserisciMessaggio("- Codice di esportazione non impostato per la tipologia di pagamento selezionata (controllare le impostazioni del pagamento in ""Tabella Pagamenti"")")
            End If
        End If

        ' Having no payment is an error only when withholding or Enasarco is on; manual schedules
        ' count as no payment unless RiBa or bank transfer is checked.
        If F_Documenti.Pagamento.Text = "" Or (F_Documenti.ScadenzeManuali.Checked = True And F_Documenti.RiBaPagamentoManuale.Checked = False And F_Documenti.BonificoPagamentoManuale.Checked = False) Then
            If F_Documenti.AbilitaEnasarco.Checked = True Or F_Documenti.AbilitaRitenuta.Checked = True Then InserisciMessaggio("- Nessuna tipologia di pagamento selezionata nel documento")
        End If

        If ControllaSeAssociazioniEseguite() = False Then
            InserisciMessaggio("- Collegamenti tra i riferimenti inseriti e righe del documento non coerenti o mancanti.")
        End If

        ' Leaves no row highlighted after the grid is filled.
        GrigliaErrori.ClearSelection()
    End Sub

    ''' <summary>
    ''' Fills the line-number list of the other management data with the numbers that the export
    ''' gives the document lines (1, 2, ...): a line counts when it has a quantity and a
    ''' description, as in the export loop.
    ''' </summary>
    Public Sub CaricaLineeAltriDatiGestionali()
        Dim Riga As Integer
        Dim NumeroLinea As Integer = 0
        NumeroLineaAltriDatiGestionali.Items.Clear()
        For Riga = 0 To F_Documenti.Righe.RowCount - 1
            ' Column 3 is read as the quantity and column 1 as the description. For example, rows
            ' (2, "A"), (0, "B") and (1, "C") give the list 1, 2, because row "B" takes no number.
            If ConvertiInNumeroPerDB(F_Documenti.Righe.Rows(Riga).Cells(3).FormattedValue) > 0 And Trim(F_Documenti.Righe.Rows(Riga).Cells(1).FormattedValue) <> "" Then
                NumeroLinea += 1
                NumeroLineaAltriDatiGestionali.Items.Add(NumeroLinea)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The fields without which no file can be written: transmitter code, recipient code of the
    ''' right length, the progressive and, for the cedente, a name. Shows the first missing one and
    ''' returns False.
    ''' </summary>
    Public Function ControllaCampi() As Boolean
        ' The ElseIf chain reports only the first failing check in this order: transmitter,
        ' recipient code, cedente name, format.
        Dim Mancante As String = ""
        If Trim(IDPaeseTrasmittente.Text) = "" Or Trim(IDCodiceTrasmittente.Text) = "" Then
            Mancante = "Codice fiscale del trasmittente (configurazioni)"
        ElseIf Len(Trim(CodiceDestinatarioTrasmissione.Text)) <> CodiceDestinatarioTrasmissione.MaxLength Then
            Mancante = "Codice destinatario"
        ElseIf Trim(DenominazioneCedente.Text) = "" And (Trim(CognomeCedente.Text) = "" Or Trim(NomeCedente.Text) = "") Then
            Mancante = "Denominazione o nome e cognome del cedente"
        ElseIf Trim(FormatoTrasmissione.Text) = "" Then
            Mancante = "Formato trasmissione"
        End If
        If Mancante <> "" Then
            MsgBox("Attenzione, campo obbligatorio mancante o non corretto:" & vbCrLf & Mancante, MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' With more than one reference of a kind, every reference must be linked to at least one line
    ''' in TabellaAssociataDatiAggiuntiviPA (Tipo = grid name, NumeroDocumentoPA = column 1).
    ''' A single reference applies to the whole document and needs no link.
    ''' </summary>
    Public Function ControllaSeAssociazioniEseguite() As Boolean
        ' Each grid name is stored as the Tipo value of the link rows, so renaming a grid breaks
        ' its lookup.
        Dim Griglie() As DataGridView = {GrigliaDDT, GrigliaOrdini, GrigliaContratto, GrigliaConvenzione, GrigliaRicezione, GrigliaFatture}
        Dim Comando As New OleDb.OleDbCommand
        Comando.Connection = ConnessioneDB
        ' OleDb matches ? placeholders by position, so the parameters below must be added in this
        ' same order; the shared connection must already be open for ExecuteScalar.
        Comando.CommandText = "Select count(*) FROM TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = ? and Tipo = ? and NumeroDocumentoPA = ?"
        For Each Griglia As DataGridView In Griglie
            ' Grids with zero or one row are skipped because a single reference covers the whole
            ' document.
            If Griglia.RowCount > 1 Then
                For Riga As Integer = 0 To Griglia.RowCount - 1
                    ' The same command is reused for every row, so the old parameters are cleared
                    ' first to keep them from piling up.
                    Comando.Parameters.Clear()
                    ' The document index is read from F_Documenti's text field through Val and
                    ' passed as a Long.
                    Comando.Parameters.AddWithValue("@IndiceDocumento", CLng(Val(F_Documenti.Indice.Text)))
                    Comando.Parameters.AddWithValue("@Tipo", Griglia.Name)
                    Comando.Parameters.AddWithValue("@NumeroDocumentoPA", CStr(Griglia.Rows(Riga).Cells(1).FormattedValue))
                    ' The first row with no link ends the check with False, and the command is
                    ' disposed on this path as well as after the loop.
                    If CInt(Comando.ExecuteScalar()) = 0 Then
                        Comando.Dispose()
                        Return False
                    End If
                Next
            End If
        Next
        Comando.Dispose()
        Return True
    End Function

End Class
