' Fills the electronic-invoice export form from three sources: values saved by earlier exports
' (read through LeggiVarString and LeggiVarInteger), the seller's global configuration values, and
' the controls of the open F_Documenti form, which must already hold the current document. The
' transmission format is chosen first, because the DDT grid at the end is only filled when that
' format starts with "FPA". The saved AltriDatiGestionali values load before the "TARGA" rule, so
' that rule can overwrite them. The simplified-invoice checkbox on F_Documenti decides which buyer
' fields are read and skips the customer, causale and reference-grid steps.
Partial Public Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads F_Documenti through its My.Forms default instance, so it sees whatever that form holds
    ''' at the moment of the call.
    ''' </summary>
    Public Sub CaricaDati()

        ' Counts DDT-type references in F_Documenti; it is only used when GrigliaDDT already has
        ' rows.
        Dim k As Integer = 0

        ' Both file-name blocks hold a fixed country prefix and the uppercased configured fiscal
        ' code, which also becomes the transmitter code below.
        NomeFileBlocco01.Text = "IT"
        NomeFileBlocco02.Text = UCase(g_CodiceFiscaleInseritoInConfigurazioni)

        PercorsoFile.Text = LeggiVarString("F_EsportazioneXML_PercorsoFile")
        ' An empty saved path, for example on the first export, falls back to the user's desktop
        ' folder.
        If PercorsoFile.Text = "" Then
            PercorsoFile.Text = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        End If

        ' Saved flags are strings; Val turns empty or non-numeric text into 0 before CInt and
        ' Converti10 produce the checked state.
        PersonaGiuridica.Checked = Converti10(CInt(Val(LeggiVarString("F_EsportazioneXML_PersonaGiuridica"))))
        PersonaFisica.Checked = Converti10(CInt(Val(LeggiVarString("F_EsportazioneXML_PersonaFisica"))))
        ' With neither flag saved, the legal-person option is the default.
        If PersonaGiuridica.Checked = False And PersonaFisica.Checked = False Then PersonaGiuridica.Checked = True

        IDPaeseTrasmittente.Text = "IT"
        IDCodiceTrasmittente.Text = UCase(g_CodiceFiscaleInseritoInConfigurazioni)

        ' These three checks are separate Ifs, not ElseIf, so the simplified-invoice check runs
        ' last and wins. Example: TipoAnagrafica "AziendaPrivata" with the simplified box checked
        ' sets "FPR12" and then "FSM10". If none matches, the format text is not set here.
        If My.Forms.F_Documenti.TipoAnagrafica = "PubblicaAmministrazione" Then
            FormatoTrasmissione.Text = "FPA12"
            ' Recipient codes are capped at 6 characters for public administration and 7 for the
            ' other cases.
            CodiceDestinatarioTrasmissione.MaxLength = 6
            CodiceDestinatarioTrasmissione.Text = My.Forms.F_Documenti.CodiceUfficio.Text
            ' The PEC address is cleared and disabled for public administration, so only the
            ' office code routes the invoice.
            PECDestinatario.Text = ""
            PECDestinatario.Enabled = False
        End If
        If My.Forms.F_Documenti.TipoAnagrafica = "AziendaPrivata" Or My.Forms.F_Documenti.TipoAnagrafica = "UtentePrivato" Then
            FormatoTrasmissione.Text = "FPR12"
            CodiceDestinatarioTrasmissione.MaxLength = 7
            CodiceDestinatarioTrasmissione.Text = My.Forms.F_Documenti.CodiceUfficio.Text
            PECDestinatario.Enabled = True
            ' For private recipients the PEC from the document is copied and stays editable.
            PECDestinatario.Text = My.Forms.F_Documenti.PEC.Text
        End If
        If My.Forms.F_Documenti.TipoFatturaElettronicaSemplificata.Checked = True Then
            FormatoTrasmissione.Text = "FSM10"
            CodiceDestinatarioTrasmissione.MaxLength = 7
            ' A simplified invoice takes its office code and PEC from the dedicated
            ' simplified-invoice fields, not the standard ones.
            CodiceDestinatarioTrasmissione.Text = My.Forms.F_Documenti.CodiceUfficioFatturaSemplificata.Text
            PECDestinatario.Enabled = True
            PECDestinatario.Text = My.Forms.F_Documenti.PECFatturaSemplificata.Text
        End If

        ' Runs before the buyer fields below are written.
        CaricaStabileOrganizzazioneCessionario()

        'CessionarioCommittente
        IndiceCessionario.Text = CStr(Val(My.Forms.F_Documenti.IndiceAnagrafica.Text))
        CodiceCessionario.Text = My.Forms.F_Documenti.CodiceAnagrafica.Text

        'Cedente
        IDPaeseCedente.Text = "IT"
        ' Seller identity, address and name come from the global configuration; only the personal
        ' name, surname and tax regime come from saved export values.
        IDCodiceCedente.Text = g_PartitaIvaInseritaInConfigurazioni
        DenominazioneCedente.Text = g_RagioneSocialeInseritaInConfigurazioni
        NomeCedente.Text = LeggiVarString("F_EsportazioneXML_NomeCedente")
        CognomeCedente.Text = LeggiVarString("F_EsportazioneXML_CognomeCedente")
        ' The saved regime text is mapped to a combo index; when that leaves the combo text empty,
        ' "RF01 - Ordinario" is used.
        RegimeFiscaleCedente.SelectedIndex = TrovaPosizioneRegimeFiscaleInCombo(LeggiVarString("F_EsportazioneXML_RegimeFiscaleCedente"))
        If RegimeFiscaleCedente.Text = "" Then
            RegimeFiscaleCedente.Text = "RF01 - Ordinario"
        End If
        RiferimentoAmministrazione.Text = LeggiVarString("F_EsportazioneXML_RiferimentoAmministrazione")
        IndirizzoCedente.Text = g_IndirizzoInseritoInConfigurazioni
        CapCedente.Text = g_CapInseritoInConfigurazioni
        ComuneCedente.Text = g_ComuneInseritoInConfigurazioni
        NazioneCedente.Text = "IT"

        'StabileOrganizzazione
        IndirizzoStabileOrganizzazione.Text = LeggiVarString("F_EsportazioneXML_IndirizzoStabileOrganizzazione")
        CapStabileOrganizzazione.Text = LeggiVarString("F_EsportazioneXML_CapStabileOrganizzazione")
        ComuneStabileOrganizzazione.Text = LeggiVarString("F_EsportazioneXML_ComuneStabileOrganizzazione")
        ' The saved country code of the permanent establishment is uppercased before display.
        NazioneStabileOrganizzazione.Text = UCase(LeggiVarString("F_EsportazioneXML_NazioneStabileOrganizzazione"))

        'AltriDatiAnagrafici
        Ufficio.Text = LeggiVarString("F_EsportazioneXML_Ufficio")
        NumeroREA.Text = LeggiVarString("F_EsportazioneXML_NumeroREA")
        CapitaleSociale.Text = LeggiVarString("F_EsportazioneXML_CapitaleSociale")
        SocioUnico.Checked = Converti10(CInt(Val(LeggiVarString("F_EsportazioneXML_SocioUnico"))))
        InLiquidazione.Checked = Converti10(CInt(Val(LeggiVarString("F_EsportazioneXML_InLiquidazione"))))

        'RappresentanteFiscale
        PersonaGiuridicaRappresentanteFiscale.Checked = Converti10(CInt(Val(LeggiVarString("F_EsportazioneXML_PersonaGiuridicaRappresentanteFiscale"))))
        PersonaFisicaRappresentanteFiscale.Checked = Converti10(CInt(Val(LeggiVarString("F_EsportazioneXML_PersonaFisicaRappresentanteFiscale"))))
        If PersonaGiuridicaRappresentanteFiscale.Checked = False And PersonaFisicaRappresentanteFiscale.Checked = False Then PersonaGiuridicaRappresentanteFiscale.Checked = True
        IDPaeseRappresentanteFiscale.Text = LeggiVarString("F_EsportazioneXML_IDPaeseRappresentanteFiscale")
        IDCodiceRappresentanteFiscale.Text = LeggiVarString("F_EsportazioneXML_IDCodiceRappresentanteFiscale")
        DenominazioneRappresentanteFiscale.Text = LeggiVarString("F_EsportazioneXML_DenominazioneRappresentanteFiscale")
        NomeRappresentanteFiscale.Text = LeggiVarString("F_EsportazioneXML_NomeRappresentanteFiscale")
        CognomeRappresentanteFiscale.Text = LeggiVarString("F_EsportazioneXML_CognomeRappresentanteFiscale")

        'DatiAnagraficiTerzoIntermediarioOSoggettoEmittente
        If My.Forms.F_Documenti.TipoFatturaElettronicaSemplificata.Checked = False Then
            ' Withholding causale and the Art73 flag are loaded only for non-simplified invoices.
            CodiceCausalePagamentoRitenuta.Text = LeggiVarString("F_EsportazioneXML_CodiceCausalePagamentoRitenuta")
            Art73.Checked = Converti10(LeggiVarInteger("F_EsportazioneXML_Art73"))
        End If
        ' The Enasarco causale also needs Enasarco enabled on the document.
        If My.Forms.F_Documenti.TipoFatturaElettronicaSemplificata.Checked = False And My.Forms.F_Documenti.AbilitaEnasarco.Checked = True Then
            CodiceCausalePagamentoEnasarco.Text = LeggiVarString("F_EsportazioneXML_CodiceCausalePagamentoEnasarco")
        End If

        'DatiTrasmissione
        InviaEmailPerVisione.Checked = Converti10(LeggiVarInteger("F_EsportazioneXML_InviaEmailPerVisione"))

        'DatiBeniServizi
        NonEsportareCodiciArticolo.Checked = Converti10(LeggiVarInteger("F_EsportazioneXML_NonEsportareCodiciArticolo"))


        'DatiGenerali
        NonEsportareImportoBollo.Checked = Converti10(LeggiVarInteger("F_EsportazioneXML_NonEsportareImportoBollo"))


        ' The causale key ends with the document's Indice, so each document keeps its own text;
        ' Indice "15" reads "F_EsportazioneXML_CausaleDocumento_15".
        If My.Forms.F_Documenti.TipoFatturaElettronicaSemplificata.Checked = False Then Causale.Text = LeggiVarString("F_EsportazioneXML_CausaleDocumento_" & My.Forms.F_Documenti.Indice.Text)

        ' The article-code label is saved per customer code; with no customer or no saved label it
        ' becomes "CodArt".
        If My.Forms.F_Documenti.CodiceAnagrafica.Text <> "" Then EtichettaCodiceArticoloCliente.Text = LeggiVarString("F_EsportazioneXML_EtichettaCodiceArticoloCliente_" & My.Forms.F_Documenti.CodiceAnagrafica.Text)
        If EtichettaCodiceArticoloCliente.Text = "" Then EtichettaCodiceArticoloCliente.Text = "CodArt"

        If My.Forms.F_Documenti.TipoFatturaElettronicaSemplificata.Checked = False Then
            ' The AltriDatiGestionali switch is saved per document; its detail fields are read
            ' only when it is on, otherwise they keep their current text.
            AbilitaSezioneAltriDatiGestionali.Checked = Converti10(LeggiVarInteger("F_EsportazioneXML_AbilitaSezioneAltriDatiGestionali_" & My.Forms.F_Documenti.Indice.Text))
            If AbilitaSezioneAltriDatiGestionali.Checked = True Then
                TipoDato.Text = LeggiVarString("F_EsportazioneXML_AltriDatiGestionali_TipoDato_" & My.Forms.F_Documenti.Indice.Text)
                RiferimentoTesto.Text = LeggiVarString("F_EsportazioneXML_AltriDatiGestionali_RiferimentoTesto_" & My.Forms.F_Documenti.Indice.Text)
                RiferimentoNumero.Text = LeggiVarString("F_EsportazioneXML_AltriDatiGestionali_RiferimentoNumero_" & My.Forms.F_Documenti.Indice.Text)
                RiferimentoData.Text = LeggiVarString("F_EsportazioneXML_AltriDatiGestionali_RiferimentoData_" & My.Forms.F_Documenti.Indice.Text)
                LineaAltriDatiGestionali.Text = LeggiVarString("F_EsportazioneXML_AltriDatiGestionali_LineaAltriDatiGestionali_" & My.Forms.F_Documenti.Indice.Text)
                NumeroLineaAltriDatiGestionali.Text = LeggiVarString("F_EsportazioneXML_AltriDatiGestionali_NumeroLineaAltriDatiGestionali_" & My.Forms.F_Documenti.Indice.Text)
            End If
        End If

        If My.Forms.F_Documenti.TipoFatturaElettronicaSemplificata.Checked = False Then
            ' When the document's "Altro" label contains "TARGA" in any case and the field is not
            ' blank, the section is forced on and TipoDato and RiferimentoTesto are replaced by
            ' the plate text; the number, date and line fields keep their loaded values.
            If UCase(My.Forms.F_Documenti.LabelCampoAltro.Text).Contains("TARGA") Then
                If Trim(My.Forms.F_Documenti.Altro.Text) <> "" Then
                    If AbilitaSezioneAltriDatiGestionali.Checked = False Then AbilitaSezioneAltriDatiGestionali.Checked = True
                    TipoDato.Text = "TARGA"
                    RiferimentoTesto.Text = Trim(My.Forms.F_Documenti.Altro.Text)
                End If
            End If
        End If

        If My.Forms.F_Documenti.TipoFatturaElettronicaSemplificata.Checked = False Then
            ' A private user becomes a natural person with surname and name copied from the
            ' document.
            If My.Forms.F_Documenti.UtentePrivato.Checked = True Then

                PersonaFisicaCessionario.Checked = True
                PersonaGiuridicaCessionario.Checked = False

                CognomeCessionario.Text = My.Forms.F_Documenti.Cognome.Text
                NomeCessionario.Text = My.Forms.F_Documenti.Nome.Text

                ' Country and code boxes get a white background for a natural person.
                IDPaeseCessionario.BackColor = Color.White
                IDCodiceCessionario.BackColor = Color.White

            Else

                PersonaGiuridicaCessionario.Checked = True
                PersonaFisicaCessionario.Checked = False

                CognomeCessionario.Text = ""
                NomeCessionario.Text = ""

                ' For a legal person the country and code boxes take the recipient-code box's
                ' background color, and the name fields are emptied.
                IDPaeseCessionario.BackColor = CodiceDestinatarioTrasmissione.BackColor
                IDCodiceCessionario.BackColor = CodiceDestinatarioTrasmissione.BackColor

            End If
        End If

        ' The two person-type options are taken out of the tab order, so keyboard navigation skips
        ' them.
        PersonaGiuridicaCessionario.TabStop = False
        PersonaFisicaCessionario.TabStop = False

        If My.Forms.F_Documenti.TipoFatturaElettronicaSemplificata.Checked = False Then
            ' Runs after the person type is set so the buyer fields reflect it.
            AggiornaAspettoDatiCessionario()
        End If


        If My.Forms.F_Documenti.TipoFatturaElettronicaSemplificata.Checked = True Then

            ' For a simplified invoice the VAT code comes from the simplified fields. An empty
            ' code leaves the country untouched.
            IDCodiceCessionario.Text = My.Forms.F_Documenti.PartitaIvaFatturaSemplificata.Text
            If IDCodiceCessionario.Text <> "" Then
                ' Office code "XXXXXXX", in any case, marks a foreign buyer: the country comes
                ' from the nation field, cut to its first two characters when longer. Any other
                ' code gives "IT".
                If UCase(My.Forms.F_Documenti.CodiceUfficioFatturaSemplificata.Text) <> "XXXXXXX" Then
                    IDPaeseCessionario.Text = "IT"
                Else
                    If Trim(My.Forms.F_Documenti.SiglaNazioneFatturaSemplificata.Text).Length > 2 Then
                        IDPaeseCessionario.Text = Mid(My.Forms.F_Documenti.SiglaNazioneFatturaSemplificata.Text, 1, 2)
                    Else
                        IDPaeseCessionario.Text = My.Forms.F_Documenti.SiglaNazioneFatturaSemplificata.Text
                    End If
                End If
                ' A VAT code that repeats the country prefix loses its first two characters:
                ' country "IT" and code "it01234567890" give "01234567890".
                If UCase(Mid(IDCodiceCessionario.Text, 1, 2)) = UCase(IDPaeseCessionario.Text) Then
                    IDCodiceCessionario.Text = Mid(IDCodiceCessionario.Text, 3, Len(IDCodiceCessionario.Text) - 2)
                End If
            End If

        Else

            ' Same derivation as above, but from the standard VAT, office code and Stato fields.
            IDCodiceCessionario.Text = My.Forms.F_Documenti.PartitaIva.Text
            If IDCodiceCessionario.Text <> "" Then
                If UCase(My.Forms.F_Documenti.CodiceUfficio.Text) <> "XXXXXXX" Then
                    IDPaeseCessionario.Text = "IT"
                Else
                    If Trim(My.Forms.F_Documenti.Stato.Text).Length > 2 Then
                        IDPaeseCessionario.Text = Mid(My.Forms.F_Documenti.Stato.Text, 1, 2)
                    Else
                        IDPaeseCessionario.Text = My.Forms.F_Documenti.Stato.Text
                    End If
                End If
                If UCase(Mid(IDCodiceCessionario.Text, 1, 2)) = UCase(IDPaeseCessionario.Text) Then
                    IDCodiceCessionario.Text = Mid(IDCodiceCessionario.Text, 3, Len(IDCodiceCessionario.Text) - 2)
                End If
            End If

        End If

        If My.Forms.F_Documenti.TipoFatturaElettronicaSemplificata.Checked = True Then

            ' For a simplified invoice only the fiscal code is copied; name and address fields are
            ' not set here.
            CodiceFiscaleCessionario.Text = UCase(My.Forms.F_Documenti.CodiceFiscaleFatturaSemplificata.Text)

        Else

            CodiceFiscaleCessionario.Text = UCase(My.Forms.F_Documenti.CodiceFiscale.Text)
            DenominazioneCessionario.Text = My.Forms.F_Documenti.RagioneSociale.Text
            IndirizzoCessionario.Text = My.Forms.F_Documenti.Indirizzo.Text
            ' A foreign buyer ("XXXXXXX" office code) gets postal code "00000" instead of the
            ' document's one.
            If UCase(My.Forms.F_Documenti.CodiceUfficio.Text) <> "XXXXXXX" Then
                CapCessionario.Text = My.Forms.F_Documenti.Cap.Text
            Else
                CapCessionario.Text = "00000"
            End If
            ComuneCessionario.Text = My.Forms.F_Documenti.Comune.Text
            ' Country is "IT" for domestic buyers; foreign buyers get the uppercased Stato text,
            ' cut to two characters when longer.
            If UCase(My.Forms.F_Documenti.CodiceUfficio.Text) <> "XXXXXXX" Then
                NazioneCessionario.Text = "IT"
            Else
                If Trim(My.Forms.F_Documenti.Stato.Text).Length > 2 Then
                    NazioneCessionario.Text = UCase(Mid(My.Forms.F_Documenti.Stato.Text, 1, 2))
                Else
                    NazioneCessionario.Text = UCase(My.Forms.F_Documenti.Stato.Text)
                End If
            End If

            ' The province is copied only when ControllaCorrettezzaProvincia accepts it; otherwise
            ' the field keeps its previous text.
            If ControllaCorrettezzaProvincia(My.Forms.F_Documenti.Provincia.Text) = True Then
                ProvinciaCessionario.Text = UCase(My.Forms.F_Documenti.Provincia.Text)
            End If

            ' Runs before the DDT step.
            CaricaDatiAggiuntivi()


            ' DDT references are copied only for FPA formats.
            If Mid(FormatoTrasmissione.Text, 1, 3) = "FPA" Then

                ' An empty DDT grid gets one row per reference whose type column (index 3) reads
                ' "DDT" or "D.D.T." in any case, copying column 5 into cell 0 and column 4 into
                ' cell 1.
                If GrigliaDDT.RowCount = 0 Then

                    If My.Forms.F_Documenti.GrigliaRiferimenti.RowCount > 0 Then
                        For n As Integer = 0 To My.Forms.F_Documenti.GrigliaRiferimenti.RowCount - 1
                            If UCase(My.Forms.F_Documenti.GrigliaRiferimenti.Rows(n).Cells(3).FormattedValue) = "DDT" Or UCase(My.Forms.F_Documenti.GrigliaRiferimenti.Rows(n).Cells(3).FormattedValue) = "D.D.T." Then
                                GrigliaDDT.Rows.Add()
                                GrigliaDDT.Rows(GrigliaDDT.RowCount - 1).Cells(0).Value = Trim(CStr(My.Forms.F_Documenti.GrigliaRiferimenti.Rows(n).Cells(5).FormattedValue))
                                GrigliaDDT.Rows(GrigliaDDT.RowCount - 1).Cells(1).Value = Trim(CStr(My.Forms.F_Documenti.GrigliaRiferimenti.Rows(n).Cells(4).FormattedValue))
                            End If
                        Next
                    End If

                Else

                    ' With rows already present, the DDT references are first counted into k.
                    If My.Forms.F_Documenti.GrigliaRiferimenti.RowCount > 0 Then
                        For n As Integer = 0 To My.Forms.F_Documenti.GrigliaRiferimenti.RowCount - 1
                            If UCase(My.Forms.F_Documenti.GrigliaRiferimenti.Rows(n).Cells(3).FormattedValue) = "DDT" Or UCase(My.Forms.F_Documenti.GrigliaRiferimenti.Rows(n).Cells(3).FormattedValue) = "D.D.T." Then
                                k = k + 1
                            End If
                        Next
                        ' The grid is rebuilt only when there are more DDT references than rows.
                        ' Example: 1 existing row and 3 references clears it and adds 3; 2 rows
                        ' and 2 references leave the rows as they are.
                        If k > GrigliaDDT.RowCount Then

                            ' Setting RowCount to 0 removes every row before the rebuild.
                            GrigliaDDT.RowCount = 0
                            For n As Integer = 0 To My.Forms.F_Documenti.GrigliaRiferimenti.RowCount - 1
                                If UCase(My.Forms.F_Documenti.GrigliaRiferimenti.Rows(n).Cells(3).FormattedValue) = "DDT" Or UCase(My.Forms.F_Documenti.GrigliaRiferimenti.Rows(n).Cells(3).FormattedValue) = "D.D.T." Then
                                    GrigliaDDT.Rows.Add()
                                    GrigliaDDT.Rows(GrigliaDDT.RowCount - 1).Cells(0).Value = Trim(CStr(My.Forms.F_Documenti.GrigliaRiferimenti.Rows(n).Cells(5).FormattedValue))
                                    GrigliaDDT.Rows(GrigliaDDT.RowCount - 1).Cells(1).Value = Trim(CStr(My.Forms.F_Documenti.GrigliaRiferimenti.Rows(n).Cells(4).FormattedValue))
                                End If
                            Next

                        End If
                    End If

                End If

            End If

            ' Selection is cleared on all reference grids so none shows a highlighted row after
            ' loading.
            GrigliaDDT.ClearSelection()
            GrigliaOrdini.ClearSelection()
            GrigliaContratto.ClearSelection()
            GrigliaConvenzione.ClearSelection()
            GrigliaRicezione.ClearSelection()
            GrigliaFatture.ClearSelection()

        End If

    End Sub

End Class
