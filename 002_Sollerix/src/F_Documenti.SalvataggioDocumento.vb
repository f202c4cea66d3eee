Imports System.Data.OleDb

Partial Public Class F_Documenti
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Saves the document on the form in a fixed order: field and credit-limit checks, party record
	''' creation, a header INSERT or UPDATE chosen by whether Indice already exists, a second header
	''' UPDATE once the index is known, then references, rows, lots, VAT grid, due dates, prima
	''' nota, VAT liquidation, agent movements and the log. It ends by reloading the document. Every
	''' step reads values straight from the form's controls. Errors jump to Canc, which retries once
	''' from BloccoRegistrazione for error 5 and otherwise reports failure.
	''' </summary>
	Sub SalvaDocumento_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalvaDocumento.Click

		' Row counter for the withholding loop that follows the number check.
		Dim contatore_registrazioni As Integer

		' Set before the first statement that can raise, so any runtime error from here on,
		' including an unreadable DataDocumento in DateValue below, is handled at Canc.
		On Error GoTo Canc

		Dim MySqlCom As New OleDb.OleDbCommand
		' Separate command used only for the DELETE on TabellaLiquidazioneIva near the end.
		Dim MySqlCom2 As New OleDb.OleDbCommand
		Dim MyStopWatch As New Stopwatch
		' True only for an "Autofattura". It skips due dates, prima nota and agent movements, and
		' sends the VAT movement down the autofattura branch.
		Dim SalvaConMovimentoIva As Boolean
		' Local, so each click starts with one retry available in Canc.
		Dim RegistrazioneRiprovata As Boolean = False

		' Moving the current cell to the last grid row ends any pending cell edit, so the row
		' values read later are the committed ones.
		Righe.Focus()
		Righe.CurrentCell = Righe.Item(0, Righe.RowCount - 1)
		
		' DateValue runs ahead of ControllaCampi. Text that is not a date raises here and is
		' handled at Canc, not by the field check.
		Dim DataDoc As Date = DateValue(DataDocumento.Text)
		' Only a warning: a future date does not stop the save.
		If DataDoc > Now.Date Then
			MsgBox("Attenzione, si sta creando un documento con data successiva a quella odierna!", MsgBoxStyle.Exclamation)
		End If

		' ControllaCampi has already shown its message and focused the field, so this returns
		' without further feedback.
		If ControllaCampi() = False Then Exit Sub

		' When the VAT settlement date is editable but blank or invalid, it falls back to the
		' document date, or to the supplier document date for documents "da terzi". This keeps
		' DateValue(DataLiquidazioneIva.Text) in the VAT movement below from receiving empty text
		' in that case.
		If DataLiquidazioneIva.Enabled = True Then
			If DaTerzi.Checked = False Then
				If Not IsDate(DataLiquidazioneIva.Text) Or Trim(DataLiquidazioneIva.Text) = "" Then
					DataLiquidazioneIva.Text = DataDocumento.Text
				End If
			Else
				If Not IsDate(DataLiquidazioneIva.Text) Or Trim(DataLiquidazioneIva.Text) = "" Then
					DataLiquidazioneIva.Text = DataDocumentoRiferimento.Text
				End If
			End If
		End If

		' The overwrite question is asked only for an existing document (Indice non-zero) and only
		' when neither the global flag nor NoMSGConfermaOperazione suppresses it. Answering No
		' leaves everything unsaved.
		If DichiarazioniGenerali.g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False Then
			If Val(Indice.Text) <> 0 Then
				If Not NoMSGConfermaOperazione Then
					If MsgBox("Attenzione salvare le modifiche apportate al documento visualizzato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
				End If
			End If
		End If
		
		'-----------VERIFICA FIDO ANAGRAFICA------------------
		If Not Val(IndiceAnagrafica.Text) = 0 And (Val(Indice.Text) = 0 Or DocumentoEsistenteMaSenzaCliente() = True Or DocumentoEsistenteMaConImportoDiverso() = True) Then
			' Reached for a linked party on a new document, on one saved without customer, or on
			' one whose amount changed. A FidoAnagrafica of zero or less means no limit is
			' checked.
			If FidoAnagrafica > 0 Then
				' The party's existing debts, excluding this document's index, plus this
				' document's due amounts are compared with the limit; reaching it counts. For
				' example, a limit of 1000 with 800 outstanding and 200 in scadenze gives 1000 >=
				' 1000, so the warning path is taken.
				If CalcolaDebitiDebitiVersoAnagrafica(Val(Indice.Text), Val(IndiceAnagrafica.Text)) + SommaImportiScadenze() >= FidoAnagrafica Then
					' Blocking applies only to documents that create a credit or debit and are not
					' marked paid. Other documents get an informational message, and only when
					' AvvisaSuperamentoFidoInTuttiIDocumenti is set.
					If (CreaCredito.Checked = True Or CreaDebito.Checked = True) And ImpostaDocumentoComePagato.Checked = False Then
						If BloccaSuperamentoFidoAnagrafica Then
							' With the "only non-administrator" option, a user whose name is
							' exactly "Amministratore" gets a warning and may continue. Everyone
							' else is stopped.
							If BloccaSuperamentoFidoAnagraficaSoloSeNonAmministratore Then
								If g_Utente <> "Amministratore" Then
									MsgBox("Impossibile salvare il documento, fido superato!", MsgBoxStyle.Critical)
									Exit Sub
								Else
									MsgBox("Attenzione, fido superato!", MsgBoxStyle.Exclamation)
								End If
							Else
								' Blocking without the administrator exception stops every user.
								MsgBox("Impossibile salvare il documento, fido superato!", MsgBoxStyle.Critical)
								Exit Sub
							End If
						Else
							MsgBox("Attenzione, fido superato!", MsgBoxStyle.Exclamation)
						End If
					Else
						If AvvisaSuperamentoFidoInTuttiIDocumenti Then
							MsgBox("Attenzione, fido superato!", MsgBoxStyle.Information)
						End If
					End If
				End If
			End If
		End If

		' A simplified electronic invoice always goes to the generic customer. The fixed code
		' "CLIGEN" makes the next block skip creating or updating a party record.
		If TipoFatturaElettronicaSemplificata.Checked = True Then
			CodiceAnagrafica.Text = "CLIGEN"
			RagioneSociale.Text = "CLIENTE GENERICO"
		End If

		If Not CodiceAnagrafica.Text = "CLIGEN" Then
			' Party handling runs when ControlloPerVerificareSeCreareAnagrafica asks for a new
			' record or a party is already linked. Otherwise the typed code is discarded.
			If ControlloPerVerificareSeCreareAnagrafica() Or Not Val(IndiceAnagrafica.Text) = 0 Then

				' IndiceAnagrafica of zero means no record is linked yet, so a new one is created
				' from the form.
				If Val(IndiceAnagrafica.Text) = 0 Then
					If Trim(CodiceAnagrafica.Text) = "" Then
						MsgBox("Attenzione, inserire il codice anagrafica!", MsgBoxStyle.Critical)
						CodiceAnagrafica.Focus()
						Exit Sub
					End If
					' A private person with no company name gets "Cognome Nome" as company name.
					' NonAggiornareAnagrafica is True only while that text is assigned.
					If UtentePrivato.Checked = True And RagioneSociale.Text = "" Then
						NonAggiornareAnagrafica = True
						RagioneSociale.Text = Cognome.Text + " " + Nome.Text
						NonAggiornareAnagrafica = False
					End If
					If Not RagioneSociale.Text = "" Then
						' The code is checked for duplicates before creation; on a duplicate the
						' whole save stops.
						If EsistenzaCodiceAnagrafica(Val(IndiceAnagrafica.Text), CodiceAnagrafica.Text) Then
							MsgBox("Attenzione il codice anagrafica è già presente in archivio!", MsgBoxStyle.Critical)
							Exit Sub
						End If
						CreaAggiornaAnagrafica(0, "Crea")
						TipoAnagraficheCaricate = ""
					End If
				Else
					' An already linked party is rewritten only when AggiornaAnagraficaSi is
					' checked and a name is present.
					If Not RagioneSociale.Text = "" Then
						If AggiornaAnagraficaSi.Checked Then
							CreaAggiornaAnagrafica(Val(IndiceAnagrafica.Text), "Aggiorna")
							TipoAnagraficheCaricate = ""
						End If
					End If
				End If
			Else
				' No party to create or link, so the code is blanked and the document is saved
				' without one.
				CodiceAnagrafica.Text = ""
			End If
		End If

		' A document with no name and at most one grid row is refused. Focus goes to the
		' simplified-invoice VAT number or tax code, following PredefinitoPartitaIva, when that
		' group is shown, and to RagioneSociale otherwise.
		If Trim(RagioneSociale.Text) = "" And Righe.RowCount <= 1 Then
			MsgBox("Attenzione, impossibile memorizzare un documento vuoto, la ""Ragione Sociale"" deve essere valorizzata!", MsgBoxStyle.Critical)
			If GroupBoxIntestatarioFatturaSemplificata.Visible = True Then
				If PredefinitoPartitaIva.Checked = True Then
					PartitaIvaFatturaSemplificata.Focus()
					PartitaIvaFatturaSemplificata.SelectionStart = PartitaIvaFatturaSemplificata.Text.Length
				Else
					CodiceFiscaleFatturaSemplificata.Focus()
					CodiceFiscaleFatturaSemplificata.SelectionStart = CodiceFiscaleFatturaSemplificata.Text.Length
				End If
			Else
				RagioneSociale.Focus()
			End If
            Exit Sub
        End If
		
		' With agents disabled the agent code and name are emptied before CaricaDatiAgente runs,
		' so the header stores no agent.
		If Not Agenti.Checked Then
			CodiceAgente.Text = ""
			Agente.Text = ""
			CaricaDatiAgente()
		End If
		
' Canc resumes here on its single retry, so the number and date checks and everything after them
' run again.
BloccoRegistrazione:

		' A duplicate number always ends this save. The user may accept a proposed number, but
		' must then press save again.
		If EsistenzaNumeroDocumento() = True Then
			If MsgBox("Proporre il primo numero disponibile?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
				'------------Proponi numero documento-----------------
				ProponiNumeroDocumento()
				MsgBox("Procedere nuovamente con la registrazione ...", MsgBoxStyle.Information)
			End If
			Exit Sub
		End If

		' EsistenzaDataDocumentoAntecedente returning True stops the save with focus on the date.
		If EsistenzaDataDocumentoAntecedente() Then
			DataDocumento.Focus()
			Exit Sub
		End If

		' With the party option to withhold on all rows, every row with a non-zero total is
		' flagged for withholding. Rows totalling zero keep their flag.
		If ApplicaRitenutaATutteLeRigheAnagrafica And AbilitaRitenuta.Checked Then
			For contatore_registrazioni = 0 To Righe.RowCount - 1
				If Not ConvertiInNumeroPerDB(Righe.Rows(contatore_registrazioni).Cells(NumColPrezzoTotale).FormattedValue) = 0 Then
					Righe.Rows(contatore_registrazioni).Cells(NumColRitenuta).Value = True
				End If
			Next
        Else
            ' Withholding enabled with no row flagged is switched off together with its spese and
            ' paid options, so the header stores no withholding.
            If (AbilitaRitenuta.Checked = True And NessunaRitenutaSelezionata() = True) Then
				AbilitaRitenuta.Checked = False
				RitenutaSuSpese.Checked = False
				RitenutaPagata.Checked = False
			End If
		End If

		' The same rule for Enasarco: enabled but with no row selected means disabled and not
		' paid.
		If AbilitaEnasarco.Checked And NessunEnasarcoSelezionato() Then
			AbilitaEnasarco.Checked = False
			EnasarcoPagato.Checked = False
		End If
		' The manual RiBa and transfer flags are kept only while manual due dates are in use.
		If UtilizzaScadenzeManuali.Checked = False Then
			RiBaPagamentoManuale.Checked = False
			BonificoPagamentoManuale.Checked = False
		End If

		' A net-to-pay discount with a percentage of zero or less is cleared and disabled before
		' it is stored.
		If AbilitaScontoNettoDaPagare.Checked And ConvertiInNumero(PercentualeScontoNettoDaPagare.Text) <= 0 Then
			PercentualeScontoNettoDaPagare.Text = ""
			AbilitaScontoNettoDaPagare.Checked = False
		End If

		' From here the form is disabled with a wait cursor. The exit after
		' ControllaCorrettezzaRighe, the normal end and both branches of Canc restore Enabled.
		Me.Cursor = Cursors.WaitCursor
		NonAggiornareMenu = True
		Enabled = False

		' Errors from the background worker calls are ignored here, such as RunWorkerAsync raising
		' while a previous run is still busy. The Canc handler is restored straight after.
		If g_ArchivioinCloud And g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False Then
			On Error Resume Next
			BackgroundWorker1.CancelAsync()
			BackgroundWorker1.RunWorkerAsync()
			On Error GoTo Canc
		End If

        Dim RegistraDocumento As Boolean
		' A row check failure undoes the disabled state set just above before leaving.
		If ControllaCorrettezzaRighe() = False Then
			Enabled = True
			Me.Cursor = Cursors.Default
			Exit Sub
		End If

		If TipologiaParametriDocumento.Text = "Autofattura" Then SalvaConMovimentoIva = True

		' The article panel is closed and its button text reset before saving.
		GroupBoxArticoli.Visible = False
		ApriMagazzino.Text = "Apri Elenco Articoli"

		'----------------------------------------------------------

		MyStopWatch.Start()

		' Totals are recalculated first, so the total text boxes read into the SQL below match the
		' current rows.
		CalcolaTotali()

		Application.DoEvents()

		' The cloud indicator goes to "Rosso" for the write phase and back to "Verde" at the end
		' or in Canc.
		If g_ArchivioinCloud Then Semaforo("Rosso")

		' When an amount is zero its description and VAT fields are emptied too, so no description
		' is saved without an amount. The acconto, bollo and add/subtract blocks below follow the
		' same rule.
		If ConvertiInNumero(ImportoSpese.Text) = 0 Then
			DescrizioneSpese.Text = ""
			ImportoSpese.Text = ""
			IvaSpese.Text = ""
        End If
		
		If ConvertiInNumero(ImportoAcconto.Text) = 0 Then
			DescrizioneAcconto.Text = ""
			CodicePagamentoAcconto.Text = ""
			PagamentoAcconto.Text = ""
			ImportoAcconto.Text = ""
		End If

		If ConvertiInNumero(ImportoBollo.Text) = 0 Then
			DescrizioneBollo.Text = ""
			NumeroBollo.Text = ""
			ImportoBollo.Text = ""
			IvaBollo.Text = ""
		End If

		If ConvertiInNumero(ImportoSottraiAggiungi.Text) = 0 Then
			DescrizioneSottraiAggiungi.Text = ""
			ImportoSottraiAggiungi.Text = ""
		End If

		'----------------------Crea anagrafiche articoli--------------------------
		If CreaAutomaticamenteAnagraficaArticolo.Checked Then
			' Runs before the header write when automatic article creation is checked.
			CreaAnagraficheArticoli()
		End If
		'_____________________________________________________________________

		'------------------ verifica esistenza del documento-----------------------------------------
		g_Comando = "Select Indice from TabellaDocumenti where indice = " & Val(Indice.Text) & " "
		MySqlCom.CommandText = g_Comando
		MySqlCom.Connection = ConnessioneDB
		Dim MyReader As OleDbDataReader = MySqlCom.ExecuteReader


		'-----------------------------------------------------------
		'--------------------------UPDATE TABELLA DOCUMENTI---------
		If MyReader.HasRows Then

			' The header is rebuilt in full as one string. Text values go through
			' ConvertiInStringa inside quotes, numbers through Str, and check boxes through
			' GetHashCode.
			g_Comando = "UPDATE TabellaDocumenti SET "
			g_Comando += "CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "', "
			g_Comando += "TipoDocumento = '" & ConvertiInStringa(TipoDocumento.Text) & "', "
			g_Comando += "NumeroDocumento = " & Val(NumeroDocumento.Text) & ", "
			g_Comando += "SerieDocumento = '" & ConvertiInStringa(SerieDocumento.Text) & "', "
			g_Comando += "DataDocumento = '" & DateValue(DataDocumento.Text) & "', "
			' The three reference columns are always written empty or NULL, in both the UPDATE and
			' the INSERT.
			g_Comando += "Riferimento = '', "
			g_Comando += "DataRiferimento = NULL, "
			g_Comando += "NumeroRiferimento = '', "

			g_Comando += "IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & ", "

			' A code equal to CalcolaCodiceAnagrafica() with no name is stored as empty, so an
			' unused code is not saved.
			If CodiceAnagrafica.Text = CalcolaCodiceAnagrafica() And RagioneSociale.Text = "" Then
				g_Comando += "CodiceAnagrafica = '', "
			Else
				g_Comando += "CodiceAnagrafica = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "', "
			End If

			g_Comando += "RagioneSociale = '" & ConvertiInStringa(RagioneSociale.Text) & "', "
			g_Comando += "Indirizzo = '" & ConvertiInStringa(Indirizzo.Text) & "', "
			g_Comando += "Cap = '" & ConvertiInStringa(Cap.Text) & "', "
			g_Comando += "Comune = '" & ConvertiInStringa(Comune.Text) & "', "
			g_Comando += "Provincia = '" & ConvertiInStringa(Provincia.Text) & "', "

            ' When the simplified-invoice holder group is shown, VAT number and tax code come from
            ' its fields and the main ones are ignored.
            If GroupBoxIntestatarioFatturaSemplificata.Visible = True Then
                g_Comando += "PartitaIva = '" & ConvertiInStringa(PartitaIvaFatturaSemplificata.Text) & "', "
                g_Comando += "CodiceFiscale = '" & ConvertiInStringa(CodiceFiscaleFatturaSemplificata.Text) & "', "
            Else
                g_Comando += "PartitaIva = '" & ConvertiInStringa(PartitaIva.Text) & "', "
                g_Comando += "CodiceFiscale = '" & ConvertiInStringa(CodiceFiscale.Text) & "', "
            End If

			g_Comando += "Stato = '" & ConvertiInStringa(Stato.Text) & "', "
			g_Comando += "CodiceBanca = '" & ConvertiInStringa(CodiceBanca.Text) & "', "
			g_Comando += "Banca = '" & ConvertiInStringa(Banca.Text) & "', "
			g_Comando += "Agenzia = '" & ConvertiInStringa(Agenzia.Text) & "', "
			g_Comando += "Iban = '" & ConvertiInStringa(Trim(Iban.Text)) & "', "
			g_Comando += "Bic = '" & ConvertiInStringa(Bic.Text) & "', "
			g_Comando += "CodicePagamento = '" & ConvertiInStringa(CodicePagamento.Text) & "', "
			g_Comando += "Pagamento = '" & ConvertiInStringa(Pagamento.Text) & "', "
			' Boolean.GetHashCode gives 1 for True and 0 for False, which is the value stored in
			' these flag columns.
			g_Comando += "ScadenzeAutomatiche = " & ScadenzeAutomatiche.Checked.GetHashCode & ", "
			g_Comando += "ScadenzeManuali = " & ScadenzeManuali.Checked.GetHashCode & ", "

			g_Comando += "BancaCliente = null, "
			g_Comando += "BancaPropria = null, "
			g_Comando += "[NoteDocumento] = '" & ConvertiInStringa(NoteDocumento.Text) & "', "

			g_Comando += "TrasportoAMezzoDi = '" & ConvertiInStringa(TrasportoAMezzoDi.Text) & "', "

			'-------------------data inizio trasporto-----------------------
			If IsDateCris(DataInizioTrasporto.Text) Then
				g_Comando += "DataInizioTrasporto = '" & DateValue(DataInizioTrasporto.Text) & "', "
			Else
				g_Comando += "DataInizioTrasporto = NULL, "
			End If

			g_Comando += "OraInizioTrasporto = '" & ConvertiInStringa(OraInizioTrasporto.Text) & "', "

			g_Comando += "Causale = '" & ConvertiInStringa(Causale.Text) & "', "
			g_Comando += "Porto = '" & ConvertiInStringa(Porto.Text) & "', "
			g_Comando += "Aspetto = '" & ConvertiInStringa(Aspetto.Text) & "', "
			' Str always uses a period as decimal separator, so numbers keep a valid SQL form
			' whatever the regional settings.
			g_Comando += "Colli = " & Str(ConvertiInNumero(Colli.Text)) & ", "
			g_Comando += "Peso = " & Str(ConvertiInNumero(Peso.Text)) & ", "
			g_Comando += "UMPeso = '" & ConvertiInStringa(UMPeso.Text) & "', "
			g_Comando += "CodiceAutomezzo = '" & ConvertiInStringa(CodiceAutomezzo.Text) & "', "
			g_Comando += "DescrizioneAutomezzo = '" & ConvertiInStringa(DescrizioneAutomezzo.Text) & "', "
			g_Comando += "Modello = '" & ConvertiInStringa(Modello.Text) & "', "
			g_Comando += "Targa = '" & ConvertiInStringa(Targa.Text) & "', "
			g_Comando += "Proprietario = '" & ConvertiInStringa(Proprietario.Text) & "', "
			g_Comando += "RagioneSocialeDestinazione = '" & ConvertiInStringa(RagioneSocialeDestinazione.Text) & "', "
			g_Comando += "IndirizzoDestinazione = '" & ConvertiInStringa(IndirizzoDestinazione.Text) & "', "
			g_Comando += "CapDestinazione = '" & ConvertiInStringa(CapDestinazione.Text) & "', "
			g_Comando += "ComuneDestinazione = '" & ConvertiInStringa(ComuneDestinazione.Text) & "', "
			g_Comando += "ProvinciaDestinazione = '" & ConvertiInStringa(ProvinciaDestinazione.Text) & "', "
			g_Comando += "StatoDestinazione = '" & ConvertiInStringa(StatoDestinazione.Text) & "', "
			g_Comando += "TelefonoDestinazione = '" & ConvertiInStringa(TelefonoDestinazione.Text) & "', "
			g_Comando += "[NoteDestinazione] = '" & ConvertiInStringa(NoteDestinazione.Text) & "', "

			g_Comando += "IndiceVettore = " & Val(IndiceVettore.Text) & ", "
			g_Comando += "CodiceVettore = '" & ConvertiInStringa(CodiceVettore.Text) & "', "
			g_Comando += "RagioneSocialeVettore = '" & ConvertiInStringa(RagioneSocialeVettore.Text) & "', "
			g_Comando += "IndirizzoVettore = '" & ConvertiInStringa(IndirizzoVettore.Text) & "', "
			g_Comando += "CapVettore = '" & ConvertiInStringa(CapVettore.Text) & "', "
			g_Comando += "ComuneVettore = '" & ConvertiInStringa(ComuneVettore.Text) & "', "
			g_Comando += "ProvinciaVettore = '" & ConvertiInStringa(ProvinciaVettore.Text) & "', "
			g_Comando += "PartitaIvaVettore = '" & ConvertiInStringa(PartitaIvaVettore.Text) & "', "
			g_Comando += "NumeroIscrizioneAlboVettore = '" & ConvertiInStringa(NumeroIscrizioneAlboVettore.Text) & "', "

			g_Comando += "DescrizioneSpese = '" & ConvertiInStringa(DescrizioneSpese.Text) & "', "
			g_Comando += "ImportoSpese = " & Str(ConvertiInNumero(ImportoSpese.Text)) & ", "
            g_Comando += "IvaSpese = '" & ConvertiInStringa(IvaSpese.Text) & "', "

			g_Comando += "DescrizioneAcconto = '" & ConvertiInStringa(DescrizioneAcconto.Text) & "', "
			g_Comando += "CodicePagamentoAcconto = '" & ConvertiInStringa(CodicePagamentoAcconto.Text) & "', "

			g_Comando += "PagamentoAcconto = '" & ConvertiInStringa(PagamentoAcconto.Text) & "', "
			g_Comando += "ImportoAcconto = " & Str(ConvertiInNumero(ImportoAcconto.Text)) & ", "

			g_Comando += "DescrizioneBollo = '" & ConvertiInStringa(DescrizioneBollo.Text) & "', "
			g_Comando += "ImportoBollo = " & Str(ConvertiInNumero(ImportoBollo.Text)) & ", "
			g_Comando += "IvaBollo = '" & ConvertiInStringa(IvaBollo.Text) & "', "
			g_Comando += "DescrizioneSottraiAggiungi = '" & ConvertiInStringa(DescrizioneSottraiAggiungi.Text) & "', "
			g_Comando += "ImportoSottraiAggiungi = " & Str(ConvertiInNumero(ImportoSottraiAggiungi.Text)) & ", "

			g_Comando += "PercentualeRitenuta = " & Str(ConvertiInNumero(PercentualeRitenuta.Text)) & ", "
			g_Comando += "TotaleRitenuta = " & Str(ConvertiInNumero(TotaleRitenuta.Text)) & ", "
			g_Comando += "AbilitaRitenuta = " & AbilitaRitenuta.Checked.GetHashCode & ", "

            ' For ModelloX documents, VAT and taxable totals come from the OFT calculations and
            ' the document total from TotaleOFT. The same switch is repeated for the absolute and
            ' signed totals.
            If ModelloX.Checked = False Then
                g_Comando += "TotaleIva = " & Str(ConvertiInNumero(TotaleIva.Text)) & ", "
                g_Comando += "TotaleImponibile = " & Str(ConvertiInNumero(TotaleImponibile.Text)) & ", "
                g_Comando += "TotaleDocumento = " & Str(ConvertiInNumero(TotaleDocumento.Text)) & ", "
            Else
                g_Comando += "TotaleIva = " & Str(CalcolaTotaleIvaOFT()) & ", "
                g_Comando += "TotaleImponibile = " & Str(CalcolaTotaleImponibileOFT()) & ", "
                g_Comando += "TotaleDocumento = " & Str(ConvertiInNumero(TotaleOFT.Text)) & ", "
            End If

			g_Comando += "NettoDaPagare = " & Str(ConvertiInNumero(NettoDaPagare.Text)) & ", "
			g_Comando += "RitenutaSpese = 0, "

			g_Comando += "Fatturato = " & Fatturato.Checked.GetHashCode & ", "
			g_Comando += "NascondiScadenzeInStampa = " & NascondiScadenzeInStampa.Checked.GetHashCode & ", "
			g_Comando += "TotaleImponibileRitenuta = " & Str(ConvertiInNumero(TotaleImponibileRitenuta.Text)) & ", "
			g_Comando += "DescrizioneBancaCliente = '" & ConvertiInStringa(DescrizioneBancaCliente.Text) & "', "
			g_Comando += "AgenziaBancaCliente = '" & ConvertiInStringa(AgenziaBancaCliente.Text) & "', "
			g_Comando += "IbanBancaCliente = '" & ConvertiInStringa(Trim(IbanBancaCliente.Text)) & "', "
			g_Comando += "BicBancaCliente = '" & ConvertiInStringa(BicBancaCliente.Text) & "', "
			g_Comando += "CodiceAgente = '" & ConvertiInStringa(CodiceAgente.Text) & "', "
			g_Comando += "Agente = '" & ConvertiInStringa(Agente.Text) & "', "
			g_Comando += "PercentualeProvvigioneAgente = " & Str(ConvertiInNumero(PercentualeProvvigioneAgente.Text)) & ", "
			g_Comando += "ModelloX = " & ModelloX.Checked.GetHashCode & ", "
			g_Comando += "OggettoOFT = '" & ConvertiInStringa(OggettoOFT.Text) & "', "
			g_Comando += "[AnnotazioniOFT] = '" & ConvertiInStringa(AnnotazioniOFT.Text) & "', "
			

            If ModelloX.Checked = False Then

                ' Only debit documents not marked "da terzi" get negated absolute totals. For
                ' example, TotaleDocumento 1220 is stored as -1220, while a "da terzi" debit keeps
                ' +1220.
                If CreaCreditoDebito.Text = "Debito" And DaTerzi.Checked = False Then
                    g_Comando += "TotaleImponibileAssoluto = " & Str(ConvertiInNumero(TotaleImponibile.Text) * -1) & ", "
                    g_Comando += "TotaleIvaAssoluto = " & Str(ConvertiInNumero(TotaleIva.Text) * -1) & ", "
                    g_Comando += "TotaleDocumentoAssoluto = " & Str(ConvertiInNumero(TotaleDocumento.Text) * -1) & ", "
                Else
                    g_Comando += "TotaleImponibileAssoluto = " & Str(ConvertiInNumero(TotaleImponibile.Text)) & ", "
                    g_Comando += "TotaleIvaAssoluto = " & Str(ConvertiInNumero(TotaleIva.Text)) & ", "
                    g_Comando += "TotaleDocumentoAssoluto = " & Str(ConvertiInNumero(TotaleDocumento.Text)) & ", "
                End If

                ' The search list total is NettoDaPagare when non-zero, else TotaleDocumento. For
                ' example, total 1220 and net 1000 stores 1000; net 0 stores 1220.
                If ConvertiInNumero(NettoDaPagare.Text) = 0 Then
                    g_Comando += "TotaleDaVisualizzareInCercaDocumenti = " & Str(ConvertiInNumero(TotaleDocumento.Text)) & ", "
                Else
                    g_Comando += "TotaleDaVisualizzareInCercaDocumenti = " & Str(ConvertiInNumero(NettoDaPagare.Text)) & ", "
                End If

            Else

                If CreaCreditoDebito.Text = "Debito" And DaTerzi.Checked = False Then
                    g_Comando += "TotaleImponibileAssoluto = " & Str(CalcolaTotaleImponibileOFT() * -1) & ", "
                    g_Comando += "TotaleIvaAssoluto = " & Str(CalcolaTotaleIvaOFT() * -1) & ", "
                    g_Comando += "TotaleDocumentoAssoluto = " & Str(ConvertiInNumero(TotaleOFT.Text) * -1) & ", "
                Else
                    g_Comando += "TotaleImponibileAssoluto = " & Str(CalcolaTotaleImponibileOFT()) & ", "
                    g_Comando += "TotaleIvaAssoluto = " & Str(CalcolaTotaleIvaOFT()) & ", "
                    g_Comando += "TotaleDocumentoAssoluto = " & Str(ConvertiInNumero(TotaleOFT.Text)) & ", "
                End If

                ' ModelloX documents always show TotaleOFT in the search list, with no net-to-pay
                ' fallback.
                g_Comando += "TotaleDaVisualizzareInCercaDocumenti = " & Str(ConvertiInNumero(TotaleOFT.Text)) & ", "

            End If

			g_Comando += "IvaInclusa = " & IvaInclusa.Checked.GetHashCode & ", "
			g_Comando += "NumeroBollo = '" & ConvertiInStringa(NumeroBollo.Text) & "', "
			g_Comando += "ProgressivoInvioFatturaPA = '" & ConvertiInStringa(LabelProgressivoFE.Text) & "', "

			g_Comando += "FatturaPA = " & EsportazioneXML.Checked.GetHashCode & ", "

			g_Comando += "DescrizioneSpeseIncasso = '" & ConvertiInStringa(DescrizioneSpeseIncasso.Text) & "', "
			g_Comando += "ImportoSpeseIncasso = " & Str(ConvertiInNumero(ImportoSpeseIncasso.Text)) & ", "
			g_Comando += "CodiceIvaSpeseIncasso = '" & ConvertiInStringa(CodiceIvaSpeseIncasso.Text) & "', "
            g_Comando += "PercentualeCalcoloRitenuta = " & Str(ConvertiInNumero(PercentualeCalcoloRitenuta.Text)) & ", "

            g_Comando += "CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "', "

            ' SplitPayment is the last SET column and has no trailing comma. A new column must be
            ' added before it with its own comma.
            g_Comando += "SplitPayment = " & SplitPayment.Checked.GetHashCode & " "

            g_Comando += "WHERE indice = " & Val(Indice.Text) & " "

			'-------------------------fine UPDATE dettagli documento------------------------
			RegistraDocumento = False

			' DocumentoModificato and DocumentoCreatoTMP are form-level state. An update sets the
			' second False and an insert sets it True.
			DocumentoModificato = True
            DocumentoCreatoTMP = False

        Else

            '---------------------------INSERT dettagli documento-------------------------

            g_Comando = "INSERT INTO TabellaDocumenti (CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, Riferimento, DataRiferimento, NumeroRiferimento, " & _
                         " IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Stato, " & _
                         " CodiceBanca, Banca, Agenzia, Iban, Bic, CodicePagamento, Pagamento, ScadenzeAutomatiche, ScadenzeManuali, BancaCliente, BancaPropria, [NoteDocumento], " & _
                         " TrasportoAMezzoDi, DataInizioTrasporto, OraInizioTrasporto, Causale, Porto, Aspetto, Colli, Peso, UMPeso, " & _
                         " CodiceAutomezzo, DescrizioneAutomezzo, " & _
                         " Modello, Targa, Proprietario, RagioneSocialeDestinazione, IndirizzoDestinazione, " & _
                         " CapDestinazione, ComuneDestinazione, ProvinciaDestinazione, StatoDestinazione, TelefonoDestinazione, [NoteDestinazione], IndiceVettore, CodiceVettore, " & _
                         " RagioneSocialeVettore, IndirizzoVettore, CapVettore, ComuneVettore, ProvinciaVettore, PartitaIvaVettore, NumeroIscrizioneAlboVettore, " & _
                         " DescrizioneSpese, ImportoSpese, " & _
                         " IvaSpese, DescrizioneAcconto, CodicePagamentoAcconto, PagamentoAcconto, ImportoAcconto, DescrizioneBollo, ImportoBollo, IvaBollo, DescrizioneSottraiAggiungi, ImportoSottraiAggiungi, " & _
                         " PercentualeRitenuta, TotaleRitenuta, AbilitaRitenuta, TotaleIva, TotaleImponibile, TotaleDocumento, NettoDaPagare, RitenutaSpese, Fatturato, " & _
                         " NascondiScadenzeInStampa, TotaleImponibileRitenuta, DescrizioneBancaCliente, AgenziaBancaCliente, IbanBancaCliente, BicBancaCliente, " & _
                         " CodiceAgente, Agente, PercentualeProvvigioneAgente, ModelloX, OggettoOFT, [AnnotazioniOFT], TotaleImponibileAssoluto, TotaleIvaAssoluto, TotaleDocumentoAssoluto, TotaleDaVisualizzareInCercaDocumenti, " & _
                         " IvaInclusa, NumeroBollo, ProgressivoInvioFatturaPA, FatturaPA, DescrizioneSpeseIncasso, ImportoSpeseIncasso, CodiceIvaSpeseIncasso, PercentualeCalcoloRitenuta, EsigibilitaIva, CodiceMagazzino, SplitPayment ) "
            ' The value order below must follow the column list exactly, and every column has one
            ' value.
            g_Comando += "VALUES ("
			
			g_Comando += "'" & ConvertiInStringa(CodiceDocumento.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(TipoDocumento.Text) & "', "
			g_Comando += "" & Val(NumeroDocumento.Text) & ", "
			g_Comando += "'" & ConvertiInStringa(SerieDocumento.Text) & "', "
			g_Comando += "'" & DateValue(DataDocumento.Text) & "', "
			g_Comando += "'', "
			g_Comando += "NULL, "
			g_Comando += "'', "
			g_Comando += "" & Val(IndiceAnagrafica.Text) & ", "
			
			' The same rule as in the UPDATE: an unused calculated code with no name is stored as
			' empty.
			If CodiceAnagrafica.Text = CalcolaCodiceAnagrafica() And RagioneSociale.Text = "" Then
				g_Comando += "'', "
			Else
				g_Comando += "'" & ConvertiInStringa(CodiceAnagrafica.Text) & "', "
			End If
			
			g_Comando += "'" & ConvertiInStringa(RagioneSociale.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Indirizzo.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Cap.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Comune.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Provincia.Text) & "', "

            If GroupBoxIntestatarioFatturaSemplificata.Visible = True Then
                g_Comando += "'" & ConvertiInStringa(PartitaIvaFatturaSemplificata.Text) & "', "
                g_Comando += "'" & ConvertiInStringa(CodiceFiscaleFatturaSemplificata.Text) & "', "
            Else
                g_Comando += "'" & ConvertiInStringa(PartitaIva.Text) & "', "
                g_Comando += "'" & ConvertiInStringa(CodiceFiscale.Text) & "', "
            End If

            g_Comando += "'" & ConvertiInStringa(Stato.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(CodiceBanca.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Banca.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Agenzia.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Trim(Iban.Text)) & "', "
			g_Comando += "'" & ConvertiInStringa(Bic.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(CodicePagamento.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Pagamento.Text) & "', "
			' As in the UPDATE, GetHashCode turns each check box into 1 or 0.
			g_Comando += "" & ScadenzeAutomatiche.Checked.GetHashCode & ", "
			g_Comando += "" & ScadenzeManuali.Checked.GetHashCode & ", "
			g_Comando += "null, "
			g_Comando += "null, "
            g_Comando += "'" & ConvertiInStringa(NoteDocumento.Text) & "', "
            
			g_Comando += "'" & ConvertiInStringa(TrasportoAMezzoDi.Text) & "', "

			'-------------------data inizio trasporto-----------------------
			If IsDateCris(DataInizioTrasporto.Text) Then
				g_Comando += "'" & DateValue(DataInizioTrasporto.Text) & "', "
			Else
				g_Comando += "NULL, "

			End If

			g_Comando += "'" & ConvertiInStringa(OraInizioTrasporto.Text) & "', "


			g_Comando += "'" & ConvertiInStringa(Causale.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Porto.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Aspetto.Text) & "', "
			g_Comando += "" & Str(ConvertiInNumero(Colli.Text)) & ", "
			g_Comando += "" & Str(ConvertiInNumero(Peso.Text)) & ", "
			g_Comando += "'" & ConvertiInStringa(UMPeso.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(CodiceAutomezzo.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(DescrizioneAutomezzo.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Modello.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Targa.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Proprietario.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(RagioneSocialeDestinazione.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(IndirizzoDestinazione.Text) & "', "
            g_Comando += "'" & ConvertiInStringa(CapDestinazione.Text) & "', "
            g_Comando += "'" & ConvertiInStringa(ComuneDestinazione.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(ProvinciaDestinazione.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(StatoDestinazione.Text) & "', "
            g_Comando += "'" & ConvertiInStringa(TelefonoDestinazione.Text) & "', "
            g_Comando += "'" & ConvertiInStringa(NoteDestinazione.Text) & "', "
            g_Comando += "" & Val(IndiceVettore.Text) & ", "
            g_Comando += "'" & ConvertiInStringa(CodiceVettore.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(RagioneSocialeVettore.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(IndirizzoVettore.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(CapVettore.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(ComuneVettore.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(ProvinciaVettore.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(PartitaIvaVettore.Text) & "', "
            g_Comando += "'" & ConvertiInStringa(NumeroIscrizioneAlboVettore.Text) & "', "

			g_Comando += "'" & ConvertiInStringa(DescrizioneSpese.Text) & "', "
			g_Comando += "" & Str(ConvertiInNumero(ImportoSpese.Text)) & ", "
			g_Comando += "'" & ConvertiInStringa(IvaSpese.Text) & "', "

			g_Comando += "'" & ConvertiInStringa(DescrizioneAcconto.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(CodicePagamentoAcconto.Text) & "', "

			g_Comando += "'" & ConvertiInStringa(PagamentoAcconto.Text) & "', "
			g_Comando += "" & Str(ConvertiInNumero(ImportoAcconto.Text)) & ", "


			g_Comando += "'" & ConvertiInStringa(DescrizioneBollo.Text) & "', "
			g_Comando += "" & Str(ConvertiInNumero(ImportoBollo.Text)) & ", "
			g_Comando += "'" & ConvertiInStringa(IvaBollo.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(DescrizioneSottraiAggiungi.Text) & "', "
			g_Comando += "" & Str(ConvertiInNumero(ImportoSottraiAggiungi.Text)) & ", "
			g_Comando += "" & Str(ConvertiInNumero(PercentualeRitenuta.Text)) & ", "
			g_Comando += "" & Str(ConvertiInNumero(TotaleRitenuta.Text)) & ", "
			g_Comando += "" & AbilitaRitenuta.Checked.GetHashCode & ", "

                        
            ' The ModelloX switch picks OFT totals, in the same order as TotaleIva,
            ' TotaleImponibile and TotaleDocumento in the column list.
            If ModelloX.Checked = False Then
                g_Comando += "" & Str(ConvertiInNumero(TotaleIva.Text)) & ", "
                g_Comando += "" & Str(ConvertiInNumero(TotaleImponibile.Text)) & ", "
                g_Comando += "" & Str(ConvertiInNumero(TotaleDocumento.Text)) & ", "
            Else
                g_Comando += "" & Str(CalcolaTotaleIvaOFT()) & ", "
                g_Comando += "" & Str(CalcolaTotaleImponibileOFT()) & ", "
                g_Comando += "" & Str(ConvertiInNumero(TotaleOFT.Text)) & ", "
            End If

			g_Comando += "" & Str(ConvertiInNumero(NettoDaPagare.Text)) & ", "
			g_Comando += "0, "

			g_Comando += "" & Fatturato.Checked.GetHashCode & ", "
			g_Comando += "" & NascondiScadenzeInStampa.Checked.GetHashCode & ", "
			g_Comando += "" & Str(ConvertiInNumero(TotaleImponibileRitenuta.Text)) & ", "
			g_Comando += "'" & ConvertiInStringa(DescrizioneBancaCliente.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(AgenziaBancaCliente.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Trim(IbanBancaCliente.Text)) & "', "
			g_Comando += "'" & ConvertiInStringa(BicBancaCliente.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(CodiceAgente.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(Agente.Text) & "', "
            g_Comando += "" & Str(ConvertiInNumero(PercentualeProvvigioneAgente.Text)) & ", "
			g_Comando += "" & ModelloX.Checked.GetHashCode & ", "
			g_Comando += "'" & ConvertiInStringa(OggettoOFT.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(AnnotazioniOFT.Text) & "', "

            If ModelloX.Checked = False Then

                ' The same sign rule as in the UPDATE: negative only for a debit not marked "da
                ' terzi".
                If CreaCreditoDebito.Text = "Debito" And DaTerzi.Checked = False Then
                    g_Comando += "" & Str(ConvertiInNumero(TotaleImponibile.Text) * -1) & ", "
                    g_Comando += "" & Str(ConvertiInNumero(TotaleIva.Text) * -1) & ", "
                    g_Comando += "" & Str(ConvertiInNumero(TotaleDocumento.Text) * -1) & ", "
                Else
                    g_Comando += "" & Str(ConvertiInNumero(TotaleImponibile.Text)) & ", "
                    g_Comando += "" & Str(ConvertiInNumero(TotaleIva.Text)) & ", "
                    g_Comando += "" & Str(ConvertiInNumero(TotaleDocumento.Text)) & ", "
                End If

                ' The search list total is net to pay when non-zero, else the document total.
                If ConvertiInNumero(NettoDaPagare.Text) = 0 Then
                    g_Comando += "" & Str(ConvertiInNumero(TotaleDocumento.Text)) & ", "
                Else
                    g_Comando += "" & Str(ConvertiInNumero(NettoDaPagare.Text)) & ", "
                End If

            Else

                If CreaCreditoDebito.Text = "Debito" And DaTerzi.Checked = False Then
                    g_Comando += "" & Str(CalcolaTotaleImponibileOFT() * -1) & ", "
                    g_Comando += "" & Str(CalcolaTotaleIvaOFT() * -1) & ", "
                    g_Comando += "" & Str(ConvertiInNumero(TotaleOFT.Text) * -1) & ", "
                Else
                    g_Comando += "" & Str(CalcolaTotaleImponibileOFT()) & ", "
                    g_Comando += "" & Str(CalcolaTotaleIvaOFT()) & ", "
                    g_Comando += "" & Str(ConvertiInNumero(TotaleOFT.Text)) & ", "
                End If

                g_Comando += "" & Str(ConvertiInNumero(TotaleOFT.Text)) & ", "

            End If

			g_Comando += "" & IvaInclusa.Checked.GetHashCode & ", "
			g_Comando += "'" & ConvertiInStringa(NumeroBollo.Text) & "', "
			g_Comando += "'" & ConvertiInStringa(LabelProgressivoFE.Text) & "', "
			g_Comando += "" & EsportazioneXML.Checked.GetHashCode & ", "

			g_Comando += "'" & ConvertiInStringa(DescrizioneSpeseIncasso.Text) & "', "
			g_Comando += "" & Str(ConvertiInNumero(ImportoSpeseIncasso.Text)) & ", "
			g_Comando += "'" & ConvertiInStringa(CodiceIvaSpeseIncasso.Text) & "', "
            g_Comando += "" & Str(ConvertiInNumero(PercentualeCalcoloRitenuta.Text)) & ", "

            ' EsigibilitaIva is written only here. It is "Differita" under the cash VAT regime and
            ' "Immediata" otherwise, and later updates never change it.
            If g_IvaPerCassa Then
				g_Comando += "'Differita', "
			Else
				g_Comando += "'Immediata', "
			End If

            g_Comando += "'" & ConvertiInStringa(CodiceMagazzino.Text) & "', "

            g_Comando += "" & SplitPayment.Checked.GetHashCode & " "

            g_Comando += ") "


            ' True marks an insert, so the new index is read back before the second UPDATE.
            RegistraDocumento = True

            DocumentoModificato = True
            DocumentoCreatoTMP = True

        End If
		
		' The existence reader is closed before the same command is used for the write.
		MyReader.Close()

		MySqlCom.CommandText = g_Comando
		MySqlCom.Connection = ConnessioneDB
		MySqlCom.ExecuteNonQuery()
		MySqlCom.Dispose()

		Application.DoEvents()

		Me.Cursor = Cursors.WaitCursor

		' A new document's index is found by code, number, series and date. These are the values
		' the number check has just confirmed, so at most one match is expected.
		If RegistraDocumento Then
			g_Comando = "Select Indice from TabellaDocumenti where " & _
					"CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "' and " & _
					"NumeroDocumento = " & Val(NumeroDocumento.Text) & " and " & _
					"SerieDocumento = '" & ConvertiInStringa(SerieDocumento.Text) & "' and " & _
					"DataDocumento = datevalue('" & ConvertiInStringa(DataDocumento.Text) & "') "

            ' The query uses Access's datevalue. For the cloud archive it passes through
            ' TraduciQueryPerSQL before running.
            If g_ArchivioinCloud Then
                g_Comando = TraduciQueryPerSQL(g_Comando)
            End If

            MySqlCom.CommandText = g_Comando
			MySqlCom.Connection = ConnessioneDB
			Dim MyReader2 As OleDbDataReader = MySqlCom.ExecuteReader
			' If nothing matches, Indice.Text keeps its previous value, and the UPDATE and saves
			' below use that value.
			If MyReader2.HasRows Then
				MyReader2.Read()
				Indice.Text = MyReader2.Item("Indice")
			End If
            MyReader2.Close()

        End If

		'----------------aggiorna con insert completata ovvero con indice-------------------------------
		g_Comando = "UPDATE TabellaDocumenti SET "

		' An invalid or blank settlement date is stored as NULL.
		If IsDateCris(DataLiquidazioneIva.Text) Then
			g_Comando += "DataLiquidazioneIva = '" & DateValue(DataLiquidazioneIva.Text) & "', "
		Else
			g_Comando += "DataLiquidazioneIva = Null, "
		End If

		g_Comando += "RiBaPagamentoManuale = " & RiBaPagamentoManuale.Checked.GetHashCode & ", "
        g_Comando += "TipoSottraiAggiungi = '" & ConvertiInStringa(TipoSottraiAggiungi.Text) & "', "
        ' A commessa is stored only with a positive index; otherwise the index is NULL and the
        ' code is empty.
        If Val(IndiceCommessa.Text) > 0 Then
            g_Comando += "IndiceCommessa = " & Val(IndiceCommessa.Text) & ", "
            g_Comando += "CodiceCommessa = '" & ConvertiInStringa(CodiceCommessa.Text) & "', "
        Else
            g_Comando += "IndiceCommessa = Null, "
            g_Comando += "CodiceCommessa = '', "
        End If

        ' The signed totals follow the credit and debit boxes, not "da terzi". For a debit the
        ' literal "* -1" is appended, so the database does the negation: Str gives " 500" and the
        ' column gets " 500 * -1" = -500. With neither box checked the totals stay positive.
        If CreaCredito.Checked = True Or CreaDebito.Checked = True Then


            If CreaCredito.Checked = True Then
                If ModelloX.Checked = False Then
                    g_Comando += "TotaleImponibileConSegno = " & Str(ConvertiInNumero(TotaleImponibile.Text)) & ", "
                Else
                    g_Comando += "TotaleImponibileConSegno = " & Str(CalcolaTotaleImponibileOFT()) & ", "
                End If
                
                ' As elsewhere, a zero net to pay falls back to the document total.
                If ConvertiInNumero(NettoDaPagare.Text) = 0 Then
                    g_Comando += "TotaleDaVisualizzareInCercaDocumentiConSegno = " & Str(ConvertiInNumero(TotaleDocumento.Text)) & ", "
                Else
                    g_Comando += "TotaleDaVisualizzareInCercaDocumentiConSegno = " & Str(ConvertiInNumero(NettoDaPagare.Text)) & ", "
                End If


            Else
                If ModelloX.Checked = False Then
                    g_Comando += "TotaleImponibileConSegno = " & Str(ConvertiInNumero(TotaleImponibile.Text)) & " * -1, "
                Else
                    g_Comando += "TotaleImponibileConSegno = " & Str(CalcolaTotaleImponibileOFT()) & " * -1, "
                End If

                If ConvertiInNumero(NettoDaPagare.Text) = 0 Then
                    g_Comando += "TotaleDaVisualizzareInCercaDocumentiConSegno = " & Str(ConvertiInNumero(TotaleDocumento.Text)) & " * -1, "
                Else
                    g_Comando += "TotaleDaVisualizzareInCercaDocumentiConSegno = " & Str(ConvertiInNumero(NettoDaPagare.Text)) & " * -1,  "
                End If

            End If

        Else

            If ModelloX.Checked = False Then
                g_Comando += "TotaleImponibileConSegno = " & Str(ConvertiInNumero(TotaleImponibile.Text)) & ", "
            Else
                g_Comando += "TotaleImponibileConSegno = " & Str(CalcolaTotaleImponibileOFT()) & ", "
            End If


            If ConvertiInNumero(NettoDaPagare.Text) = 0 Then
                g_Comando += "TotaleDaVisualizzareInCercaDocumentiConSegno = " & Str(ConvertiInNumero(TotaleDocumento.Text)) & ", "
            Else
                g_Comando += "TotaleDaVisualizzareInCercaDocumentiConSegno = " & Str(ConvertiInNumero(NettoDaPagare.Text)) & ", "
            End If

        End If

		g_Comando += "RitenutaSuSpese = " & RitenutaSuSpese.Checked.GetHashCode & ", "
        g_Comando += "RitenutaPagata = " & RitenutaPagata.Checked.GetHashCode & ", "
        g_Comando += "Altro = '" & ConvertiInStringa(Altro.Text) & "', "

        g_Comando += "BonificoPagamentoManuale = " & BonificoPagamentoManuale.Checked.GetHashCode & ", "
		g_Comando += "PercentualeEnasarco = " & Str(ConvertiInNumero(PercentualeEnasarco.Text)) & ", "
		g_Comando += "TotaleEnasarco = " & Str(ConvertiInNumero(TotaleEnasarco.Text)) & ", "
        g_Comando += "AbilitaEnasarco = " & AbilitaEnasarco.Checked.GetHashCode & ", "
        g_Comando += "TotaleImponibileEnasarco = " & Str(ConvertiInNumero(TotaleImponibileEnasarco.Text)) & ", "
        g_Comando += "PercentualeCalcoloEnasarco = " & Str(ConvertiInNumero(PercentualeCalcoloEnasarco.Text)) & ", "
		g_Comando += "EnasarcoPagato = " & EnasarcoPagato.Checked.GetHashCode & ", "

		'------------------DATA RIFERIMENTO ENASARCO-------------------
		If IsDateCris(DataRiferimentoEnasarco.Text) Then
			g_Comando += "DataRiferimentoEnasarco = '" & DateValue(DataRiferimentoEnasarco.Text) & "', "
		Else
			g_Comando += "DataRiferimentoEnasarco = Null, "
		End If

		' The office code and PEC for a simplified invoice come from the simplified-holder fields.
		If TipoFatturaElettronicaSemplificata.Checked Then
			g_Comando += "CodiceUfficio = '" & ConvertiInStringa(CodiceUfficioFatturaSemplificata.Text) & "', "
			g_Comando += "PEC = '" & ConvertiInStringa(PECFatturaSemplificata.Text) & "', "
		Else
			g_Comando += "CodiceUfficio = '" & ConvertiInStringa(CodiceUfficio.Text) & "', "
			g_Comando += "PEC = '" & ConvertiInStringa(PEC.Text) & "', "
		End If

		g_Comando += "ComboRiferimentoDocumento = '" & ConvertiInStringa(ComboRiferimentoDocumento.Text) & "', "
        g_Comando += "Cognome = '" & Trim(ConvertiInStringa(Cognome.Text)) & "', "
        g_Comando += "Nome = '" & Trim(ConvertiInStringa(Nome.Text)) & "', "

		' Each checked type appends its own assignment. If none is checked, TipoAnagrafica is not
		' written and keeps its stored value.
		If AziendaPrivata.Checked Then
			g_Comando += "TipoAnagrafica = 'AziendaPrivata', "
		End If
		If UtentePrivato.Checked Then
			g_Comando += "TipoAnagrafica = 'UtentePrivato', "
		End If
		If PubblicaAmministrazione.Checked Then
			g_Comando += "TipoAnagrafica = 'PubblicaAmministrazione', "
        End If

        g_Comando += "NoteBancaCliente = '" + ConvertiInStringa(Trim(NoteBancaCliente.Text)) + "', "

		'****************sconto netto da pagare********************
		g_Comando += "AbilitaScontoNettoDaPagare = " & AbilitaScontoNettoDaPagare.Checked.GetHashCode & ", "
		g_Comando += "PercentualeScontoNettoDaPagare = " & Str(ConvertiInNumero(PercentualeScontoNettoDaPagare.Text)) & ", "

        g_Comando += "CodiceDestinazione = '" & ConvertiInStringa(CodiceDestinazione.Text) & "', "

        g_Comando += "CausaleFE = '" & ConvertiInStringa(Trim(CausaleFE.Text)) & "', "
        g_Comando += "TipoDato = '" & ConvertiInStringa(Trim(TipoDato.Text)) & "', "
        g_Comando += "RiferimentoTesto = '" & ConvertiInStringa(Trim(RiferimentoTesto.Text)) & "', "
        g_Comando += "RiferimentoNumero = " & Str(ConvertiInNumero(RiferimentoNumero.Text)) & ", "

        ' RiferimentoData is the last SET column, without a comma, and is NULL when not a valid
        ' date.
        If IsDateCris(RiferimentoData.Text) Then
            g_Comando += "RiferimentoData = '" & DateValue(RiferimentoData.Text) & "' "
        Else
            g_Comando += "RiferimentoData = Null "
        End If

        ' Indice here is the read-back index for a new document and the existing one for an
        ' update.
        g_Comando += "WHERE indice = " & Val(Indice.Text) & " "


        MySqlCom.CommandText = g_Comando
		MySqlCom.Connection = ConnessioneDB
		MySqlCom.ExecuteNonQuery()
		MySqlCom.Dispose()

		'-------------------salvataggio documenti di riferimento--------------------

		SalvaDocumentiDiRiferimento()

		Application.DoEvents()

		'--------------------------------------------

		SalvaRigheDocumento()

		' Lots are created only when automatic lot creation is checked.
		If CreaAutomaticamenteLotto.Checked Then
			Application.DoEvents()
			CreaLotti()
		End If

		Application.DoEvents()

		'---------------------------------------
		'----------------------------salvataggio grigilia iva--------------------------------
		SalvaGrigliaIva()

		Application.DoEvents()

		Me.Cursor = Cursors.WaitCursor

        '_________________scritture in prima nota_______________

        If Not SalvaConMovimentoIva Then

			If Not CreaCreditoDebito.Text = "" Then

				' With automatic due dates, an empty payment code gives one automatic due date and
				' a filled code gives CreaScadenze. The two separate Ifs read CodicePagamento
				' again after CreaScadenzaAutomatica.
				If Not UtilizzaScadenzeManuali.Checked Then
					If CodicePagamento.Text = "" Then
						CreaScadenzaAutomatica()
					End If

					If Not CodicePagamento.Text = "" Then
						CreaScadenze()
					End If
				Else
                    ' With manual due dates, an automatic one is created only when the grid has no
                    ' rows, so a credit or debit document is not left with none.
                    If GrigliaScadenze.RowCount = 0 Then
                        CreaScadenzaAutomatica()
                    End If
                End If
            End If

            ' SalvaScadenze runs for every non-autofattura document, even with an empty
            ' CreaCreditoDebito.
            SalvaScadenze()

            ' RiBa records are saved only for credit documents.
            If CreaCreditoDebito.Text = "Credito" Then
                SalvaRiba()
            End If

            Application.DoEvents()

            If Not CreaCreditoDebito.Text = "" Then

                AggionaSituazioneScadenze()

                ' A positive advance replaces this document's prima nota movements with one new
                ' movement: "Entrate" with the document's type, number and date for a credit, or
                ' "Uscite" with the supplier reference for a debit. Its account comes from the
                ' advance's payment code.
                If ConvertiInNumero(ImportoAcconto.Text) > 0 Then

                    CancellaMovimentiInPrimaNota(0, Val(Indice.Text))

                    Dim ContoAccontoPrimaNota As String = TrovaDatiPagamentoDaCodice(CodicePagamentoAcconto.Text, "Conto")

                    If CreaCreditoDebito.Text = "Credito" Then
                        InserisciMovimentoInPrimaNota(Val(Indice.Text), 0, DateValue(DataDocumento.Text), ContoAccontoPrimaNota, TipoDocumento.Text & " N° " & NumeroDocumento.Text & " del " & DataDocumento.Text & "  " & DescrizioneAcconto.Text, CodicePagamentoAcconto.Text, RagioneSociale.Text, ConvertiInNumero(ImportoAcconto.Text), "Entrate", 0, 0)
                    End If

                    If CreaCreditoDebito.Text = "Debito" Then
                        InserisciMovimentoInPrimaNota(Val(Indice.Text), 0, DateValue(DataDocumento.Text), ContoAccontoPrimaNota, Riferimento.Text & " N° " & NumeroRiferimento.Text & " del " & DataRiferimento.Text & "  " & DescrizioneAcconto.Text, CodicePagamentoAcconto.Text, RagioneSociale.Text, ConvertiInNumero(ImportoAcconto.Text), "Uscite", 0, 0)
                    End If


                End If

            Else

                ' A document creating neither credit nor debit has its associated due dates
                ' removed.
                CancellaScadenzeAssociate()

            End If

        End If

        '_________________movimenti liquidazione iva_______________

        Dim ComandoLiquidazioneIva As String
        ' VAT liquidation rows for this document are deleted first, so saving again replaces the
        ' movement instead of adding a second one.
        ComandoLiquidazioneIva = "DELETE from TabellaLiquidazioneIva where IndiceDocumento = " & Val(Indice.Text)
		MySqlCom2.CommandText = ComandoLiquidazioneIva
		MySqlCom2.Connection = ConnessioneDB
		MySqlCom2.ExecuteNonQuery()
		MySqlCom2.Dispose()

		Application.DoEvents()

		Dim Esigibilita, RegistroIvaParam As String
		Dim ImportoDocumento As Double

		' The label text includes literal quote marks, so the match is against "IMMEDIATA" with
		' quotes. Any other text counts as deferred.
		If LabelEsigibilitaIva.Text = """IMMEDIATA""" Then
			Esigibilita = "Immediata"
		Else
			Esigibilita = "Differita"
		End If

		' The same amount rule as the search total: net to pay when non-zero, else the document
		' total.
		If Not ConvertiInNumero(NettoDaPagare.Text) = 0 Then
			ImportoDocumento = ConvertiInNumero(NettoDaPagare.Text)
		Else
			ImportoDocumento = ConvertiInNumero(TotaleDocumento.Text)
        End If

        ' With split payment the VAT credit or debit amount passed below is forced to zero. The
        ' field belongs to the form, so it stays zero after the save.
        If SplitPayment.Checked Then
            TotaleIvaACreditoDebito = 0
        End If

        ' Register names become their singular form; any other register passes an empty string.
        Select Case RegistroIva.Text
            Case "Acquisti"
                RegistroIvaParam = "Acquisto"
            Case "Vendite"
                RegistroIvaParam = "Vendita"
            Case "Corrispettivi"
                RegistroIvaParam = "Corrispettivo"
            Case Else
                RegistroIvaParam = ""
        End Select

		' Sign of the VAT movement: "da terzi" debit is positive and "da terzi" credit negative.
		' Otherwise credit or Autofattura is positive and debit negative. For example, a non "da
		' terzi" debit with ImportoDocumento 1220 is sent as -1220 with its VAT negated too. Other
		' cases insert no movement.
		If DaTerzi.Checked = True Then

			If CreaCreditoDebito.Text = "Debito" Then
				' "Da terzi" movements use the supplier reference and DataRiferimento, which
				' ControllaCampi has already required to be a valid date.
				InserisciMovimentoLiquidazioneIva(Val(Indice.Text), RegistroIvaParam, ConvertiInStringa(CodiceDocumento.Text) & " N° " & ConvertiInStringa(NumeroDocumento.Text) & ConvertiInStringa(SerieDocumento.Text) & " del " & DateValue(DataDocumento.Text), ConvertiInStringa(Riferimento.Text), ConvertiInStringa(NumeroRiferimento.Text), "", DateValue(DataRiferimento.Text), ConvertiInStringa(RagioneSociale.Text), ImportoDocumento, ConvertiInNumero(TotaleIva.Text), TotaleIvaACreditoDebito, Esigibilita, "Documento", DateValue(DataLiquidazioneIva.Text), SplitPayment.Checked.GetHashCode)
			Else
				If CreaCreditoDebito.Text = "Credito" Then
                    InserisciMovimentoLiquidazioneIva(Val(Indice.Text), RegistroIvaParam, ConvertiInStringa(CodiceDocumento.Text) & " N° " & ConvertiInStringa(NumeroDocumento.Text) & ConvertiInStringa(SerieDocumento.Text) & " del " & DateValue(DataDocumento.Text), ConvertiInStringa(Riferimento.Text), ConvertiInStringa(NumeroRiferimento.Text), "", DateValue(DataRiferimento.Text), ConvertiInStringa(RagioneSociale.Text), ImportoDocumento * -1, ConvertiInNumero(TotaleIva.Text) * -1, TotaleIvaACreditoDebito * -1, Esigibilita, "Documento", DateValue(DataLiquidazioneIva.Text), SplitPayment.Checked.GetHashCode)
                End If
			End If

		Else

			If CreaCreditoDebito.Text = "Credito" Or SalvaConMovimentoIva = True Then
				If SalvaConMovimentoIva = True Then
                    ' The Autofattura movement describes the original reference in place of the
                    ' party name.
                    InserisciMovimentoLiquidazioneIva(Val(Indice.Text), RegistroIvaParam, "", ConvertiInStringa(TipoDocumento.Text), ConvertiInStringa(NumeroDocumento.Text), ConvertiInStringa(SerieDocumento.Text), DateValue(DataDocumento.Text), "rif. " & Riferimento.Text & " N° " & NumeroRiferimento.Text & " del " & DataRiferimento.Text, ImportoDocumento, ConvertiInNumero(TotaleIva.Text), TotaleIvaACreditoDebito, Esigibilita, "Documento", DateValue(DataLiquidazioneIva.Text), SplitPayment.Checked.GetHashCode)
                Else
                    InserisciMovimentoLiquidazioneIva(Val(Indice.Text), RegistroIvaParam, "", ConvertiInStringa(TipoDocumento.Text), ConvertiInStringa(NumeroDocumento.Text), ConvertiInStringa(SerieDocumento.Text), DateValue(DataDocumento.Text), ConvertiInStringa(RagioneSociale.Text), ImportoDocumento, ConvertiInNumero(TotaleIva.Text), TotaleIvaACreditoDebito, Esigibilita, "Documento", DateValue(DataLiquidazioneIva.Text), SplitPayment.Checked.GetHashCode)
                End If
			Else
				If CreaCreditoDebito.Text = "Debito" Then
                    InserisciMovimentoLiquidazioneIva(Val(Indice.Text), RegistroIvaParam, "", ConvertiInStringa(TipoDocumento.Text), ConvertiInStringa(NumeroDocumento.Text), ConvertiInStringa(SerieDocumento.Text), DateValue(DataDocumento.Text), ConvertiInStringa(RagioneSociale.Text), ImportoDocumento * -1, ConvertiInNumero(TotaleIva.Text) * -1, TotaleIvaACreditoDebito * -1, Esigibilita, "Documento", DateValue(DataLiquidazioneIva.Text), SplitPayment.Checked.GetHashCode)
                End If
			End If

		End If
		'------------------------------------------------------

		Application.DoEvents()

		' Agent movements and matured commissions are updated only outside Autofattura, after the
		' VAT movements.
		If Not SalvaConMovimentoIva Then
            InserisciMovimentoInTabellaMovimentiAgenti()
            AggiornaSituazioneProvvigioniMaturateAgente(Val(Indice.Text))
        End If

		'----------------------------------------------------
		If g_DisabilitaLogOperazioni = False Then
			If g_CreazioneDocumentoDaBanco Then
				ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Creazione documento da banco (" & TipoDocumento.Text & " N° " & NumeroDocumento.Text & " " & SerieDocumento.Text & " del " & DataDocumento.Text & ")", False)
			Else
				If RegistraDocumento Then
					ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Creazione documento (" & TipoDocumento.Text & " N° " & NumeroDocumento.Text & " " & SerieDocumento.Text & " del " & DataDocumento.Text & ")", False)
				Else
					If DocumentoModificato = True Then
						ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica documento (" & TipoDocumento.Text & " N° " & NumeroDocumento.Text & " " & SerieDocumento.Text & " del " & DataDocumento.Text & ")", False)
					End If
				End If
			End If
		End If

		' Paired with "Rosso" before the writes.
		If g_ArchivioinCloud Then Semaforo("Verde")

		' The combos are reloaded so they include a party created during this save.
		CaricaCombo()

		CaricaComboRagioneSociale()

        Application.DoEvents()

        ' CliccatoPulsanteSalva is True only while CaricaDocumento reloads the saved document.
        CliccatoPulsanteSalva = True

        CaricaDocumento()

		CliccatoPulsanteSalva = False

		If AggiornaPrezziArticoli.Visible Then AggiornaPrezziArticoli.Checked = False

		' Flags the open payments form for a refresh.
		If F_SituazioneCompletaPagamentiDocumenti.Visible = True Then g_AggiornaF_SituazionePagamentiDocumenti = True

        Me.Cursor = Cursors.Default
		RegistrazioneCompletata = True
		Modificato = False
		MyStopWatch.Stop()
		' The elapsed save time is shown in seconds with two decimals.
		TempoRegistrazione.Text = FormatNumber(MyStopWatch.Elapsed.TotalSeconds, 2)
		MyStopWatch.Reset()

		NonAggiornareMenu = False
        Enabled = True

        If g_ArchivioinCloud And g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False Then g_ChiudiFormComunicazioneDatabaseWeb = True

        ' When the global suppression flag is set it is reset to False, so it covers one save
        ' only. Otherwise the local archive shows F_MsgBox and the cloud archive closes its
        ' communication form.
        If g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False Then
            If Not g_ArchivioinCloud Then F_MsgBox.ShowDialog()
        Else
            g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False
        End If

		' Error handling is switched off before the normal exit, so the code at Canc runs only
		' through an error jump.
		On Error GoTo 0
		Exit Sub

Canc:

		' Error 5 (e.g. a failed command) goes back once to the number check; a second one ends
		' the save below instead of retrying for ever.
		If Err.Number = 5 And RegistrazioneRiprovata = False Then
			' The UI state is restored before resuming. The number and date checks at
			' BloccoRegistrazione can exit early without passing the code that re-enables the
			' form.
			RegistrazioneRiprovata = True
			Me.Cursor = Cursors.Default
			NonAggiornareMenu = False
			Enabled = True
			If g_ArchivioinCloud Then
				Semaforo("Verde")
				If g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False Then g_ChiudiFormComunicazioneDatabaseWeb = True
			End If
			Resume BloccoRegistrazione
		Else
			' Any other error, or a second error 5, ends the save with this message after
			' restoring cursor, indicator, menu flag and form.
			MsgBox("Errore durante la registrazione del documento, ripetere l'operazione!", MsgBoxStyle.Exclamation)
			Me.Cursor = Cursors.Default
			If g_ArchivioinCloud Then
				Semaforo("Verde")
				If g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False Then g_ChiudiFormComunicazioneDatabaseWeb = True
			End If
			NonAggiornareMenu = False
			Enabled = True
			Exit Sub
		End If

	End Sub

	
	''' <summary>
	''' Checks the header before a save; the first failure shows a message, focuses the field and
	''' returns False.
	''' </summary>
	Public Function ControllaCampi() As Boolean
		' True unless a check fails. The checks run in the order shown, so the first failing field
		' is the one focused.
		ControllaCampi = True

		If Trim(CodiceDocumento.Text) = "" Then
			MsgBox("Attenzione, selezionare il tipo di documento!", vbCritical)
			CodiceDocumento.Focus()
			Return False
		End If

		' IsDateCris decides whether the date text is accepted.
		If IsDateCris(DataDocumento.Text) = False Then
			MsgBox("Attenzione la data del documento non è corretta!", vbCritical)
			DataDocumento.Focus()
			Return False
		End If

		' Val reads only a leading number, so "abc" gives 0 and is refused, while "12a" gives 12
		' and passes.
		If Val(NumeroDocumento.Text) <= 0 Then
			MsgBox("Attenzione il numero del documento non è corretto!", vbCritical)
			NumeroDocumento.Focus()
			Return False
		End If

		' A document that creates a credit or a debit needs its customer or supplier, unless it is
		' a simplified e-invoice, which the save turns into the generic customer.
		If CreaCreditoDebito.Text <> "" And TipoFatturaElettronicaSemplificata.Checked = False Then
			' The holder passes if either the company name or the surname is filled.
			If Trim(RagioneSociale.Text) = "" And Trim(Cognome.Text) = "" Then
				MsgBox("Attenzione, valorizzare l'intestatario del documento!", vbCritical)
				RagioneSociale.Focus()
				Return False
			End If
		End If

		' "Da terzi" documents need a valid supplier document date, which the VAT liquidation step
		' passes through DateValue.
		If DaTerzi.Checked = True Then
			If IsDateCris(DataRiferimento.Text) = False Then
				MsgBox("Attenzione la data del documento del fornitore non è corretta!", vbCritical)
				DataRiferimento.Focus()
				Return False
			End If
		End If
	End Function

End Class
